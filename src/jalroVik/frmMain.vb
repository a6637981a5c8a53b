' Lists the programs described by "X-*.ini" files in the "..\..\XDrive" folder, keeping only those
' with a same-named .exe beside them, and fills each row from the ini's Version section. After the
' list is built on load, a background thread scans the same files again, extracts each
' executable's icon and passes it through Invoke to the UI thread, where it is attached to the row
' found by its Software text. Each row's Tag holds the ini path, which the menu handlers reopen to
' launch the program, open its web page or show its credits. On closing, the icon thread is
' aborted and the form keeps pumping messages until it ends.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Threading

Namespace jalroVik
Public Class frmMain

#Region "Routins"

#Region "Private Routines"

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles MyBase.FormClosing
        CloseApp()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTree()
        ' The thread starts only after LoadTree has filled the list, because each icon is matched
        ' to an existing row by its text.
        Thread = New Thread(AddressOf Thread_LoadIcons)
        Thread.Priority = ThreadPriority.Highest
        Thread.Start()
    End Sub

    Private Sub LoadTree()
        Dim ini As New IniFile("")
        Dim itmX As ListViewItem
        ' The status text is saved here and restored at the end, so loading leaves the status bar
        ' as it was.
        Dim oldMess As String = stbMessage.Text

        Dim iniFiles As ReadOnlyCollection(Of String)
        iniFiles = My.Computer.FileSystem.GetFiles("..\..\XDrive", _
            FileIO.SearchOption.SearchTopLevelOnly, _
            "X-*.ini")

        lstPrograms.Sorting = SortOrder.Ascending
        lstPrograms.Columns(0).Width = 194
        lstPrograms.Columns(1).Width = 131
        lstPrograms.Columns(2).Width = 80

        For Each fn As String In iniFiles
            Dim namePgm As String = Path.GetFileNameWithoutExtension(fn)
            ' For example, "..\..\XDrive\X-Foo.ini" gives "..\..\XDrive\X-Foo.exe"; an ini without
            ' that exe gets no row.
            Dim exeName As String = Path.GetDirectoryName(fn) & "\" & namePgm & ".exe"
            If File.Exists(exeName) Then
                ini.FileName = fn
                ' The Software value becomes the row text, which sorting and the later icon lookup
                ' both rely on.
                itmX = New ListViewItem(ini("Version", "Software"))
                itmX.Tag = fn
                itmX.SubItems.Add(ini("Version", "Soft.Version"))
                itmX.SubItems.Add(ini("Version", "Ini Revision"))
                lstPrograms.Items.Add(itmX)
            End If
        Next

        stbMessage.Text = oldMess
    End Sub

    Private Sub lstPrograms_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lstPrograms.DoubleClick, ExecuteToolStripMenuItem.Click
        Dim exeName As String
        If lstPrograms.SelectedItems.Count > 0 Then
            Dim ini As IniFile = New IniFile(lstPrograms.SelectedItems(0).Tag)
            ' Swapping the ini extension gives the same exe path that LoadTree checked for
            ' existence.
            exeName = Path.ChangeExtension(ini.FileName, "exe")
            Process.Start(exeName)
        End If
    End Sub

    Private Sub WebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebSiteToolStripMenuItem.Click
        ' Sito web
        If lstPrograms.SelectedItems.Count > 0 Then
            Dim ini As IniFile = New IniFile(lstPrograms.SelectedItems(0).Tag)
            ' The Web value is handed to the shell, which opens it with the associated handler.
            Process.Start(ini("Version", "Web"))
        End If
    End Sub

    Private Sub ObvitecWebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObvitecWebSiteToolStripMenuItem.Click
        ' Sito web prisania
        If lstPrograms.SelectedItems.Count > 0 Then
            Dim webLink As String = "http://www.prisania.example/main/search.php?q={0}&r=0&s=Cerca&in=&ex=&ep=&be=&t=downloads&adv=0"
            ' The program's display name, escaped, fills the q= search parameter.
            Process.Start(String.Format(webLink, Uri.EscapeDataString(lstPrograms.SelectedItems(0).Text)))
        End If
    End Sub

    Private Sub XCreditsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XCreditsToolStripMenuItem.Click
        ' Credits
        If lstPrograms.SelectedItems.Count > 0 Then
            Dim ini As IniFile = New IniFile(lstPrograms.SelectedItems(0).Tag)
            frmAboutAuthor.doShow( _
            lstPrograms.SelectedItems(0).Text, _
            ini("Version", "Ini Author"), _
            ini("Version", "Ini Revision"), _
            ini("Version", "Ini Rev.Author"), _
            ini("Version", "Ini Date"), _
            ini("Version", "Launcher") _
            )
        End If
    End Sub

    Private Sub CloseApp()
        Try
            ' Exceptions raised by the abort or the wait are ignored so that closing always
            ' continues.
            Thread.Abort()
            ' DoEvents keeps the UI thread processing messages, so a worker waiting inside Invoke
            ' can return while the abort takes effect.
            While Thread.IsAlive
                Application.DoEvents()
            End While
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private isPaint As Boolean


    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If Not isPaint Then
            isPaint = True
        End If
    End Sub

    Private Sub Thread_LoadIcons()
        Dim ini As New IniFile("")

        Dim iniFiles As ReadOnlyCollection(Of String)
        iniFiles = My.Computer.FileSystem.GetFiles("..\..\XDrive", _
            FileIO.SearchOption.SearchTopLevelOnly, _
            "X-*.ini")

        For Each fn As String In iniFiles
            Dim namePgm As String = Path.GetFileNameWithoutExtension(fn)
            Dim exeName As String = Path.GetDirectoryName(fn) & "\" & namePgm & ".exe"
            If File.Exists(exeName) Then
                ' The icon is copied to a bitmap and then disposed, so only the bitmap is passed
                ' on to the UI thread.
                Dim ic As Icon = Icon.ExtractAssociatedIcon(exeName)
                Dim img As Image = ic.ToBitmap
                ic.Dispose()
                ini.FileName = fn
                ' The row is identified by its Software name, not by the ini path stored in Tag.
                TS_changeProgramIcon(ini("Version", "Software"), img)
            End If
        Next

    End Sub

    Public Sub TS_changeProgramIcon(ByVal nameProgram As String, ByVal img As Image)
        ' Invoke blocks this worker until changeProgramIcon has finished on the UI thread, because
        ' only that thread may touch the ListView and ImageList.
        Me.Invoke(InvokechangeProgramIcon, nameProgram, img)
    End Sub

    Public Delegate Sub changeProgramIconCallBack(ByVal nameProgram As String, ByVal img As Image)

    ''' <summary>
    ''' The delegate is created once and reused for every icon.
    ''' </summary>
    Private InvokechangeProgramIcon As New changeProgramIconCallBack(AddressOf changeProgramIcon)
    Private Thread As Thread

    Private Sub changeProgramIcon(ByVal nameProgram As String, ByVal img As Image)
        ' FindItemWithText returns the first row whose text starts with nameProgram.
        Dim itm As ListViewItem = lstPrograms.FindItemWithText(nameProgram)
        ' The program name serves as the image key, so the row's ImageKey refers to this image.
        imlIcons.Images.Add(nameProgram, img)
        itm.ImageKey = nameProgram
    End Sub
#End Region

End Class
End Namespace
