' Shows a non-modal about window whose caption and labels come from the strings passed in, and
' closes it when OK is clicked.
Namespace jalroVik
Public NotInheritable Class frmAboutAuthor
    Public Shared Sub doShow(ByVal Title As String, ByVal Author As String, ByVal Revision As String, ByVal RevAuthor As String, ByVal rilDate As String, ByVal Launcher As String)
        Dim f As frmAboutAuthor
        f = New frmAboutAuthor
        ' Keeps the designer caption and appends the title in parentheses, e.g. "About (Editor)".
        f.Text = f.Text + " (" + Title + ")"
        f.fraData.Text = Title
        f.lblAuthor.Text = Author
        f.lblRevision.Text = Revision
        f.lblRevAuthor.Text = RevAuthor
        f.lblDate.Text = rilDate
        f.lblLauncher.Text = Launcher
        ' Show is non-modal, so the call returns at once and each call opens another window.
        f.Show()
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
