Namespace jalroVik
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutAuthor
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
	Friend WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutAuthor))
Me.LogoPictureBox = New System.Windows.Forms.PictureBox
Me.OKButton = New System.Windows.Forms.Button
Me.fraData = New System.Windows.Forms.GroupBox
Me.lblLauncher = New System.Windows.Forms.Label
Me.lblDate = New System.Windows.Forms.Label
Me.lblRevAuthor = New System.Windows.Forms.Label
Me.lblRevision = New System.Windows.Forms.Label
Me.lblOfAuthor = New System.Windows.Forms.Label
Me.lblOfRevision = New System.Windows.Forms.Label
Me.lblOfRevAuthor = New System.Windows.Forms.Label
Me.lblOfDate = New System.Windows.Forms.Label
Me.lblOfLauncher = New System.Windows.Forms.Label
Me.lblAuthor = New System.Windows.Forms.Label
CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
Me.fraData.SuspendLayout()
Me.SuspendLayout()
'
'LogoPictureBox
'
Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
Me.LogoPictureBox.Location = New System.Drawing.Point(12, 12)
Me.LogoPictureBox.Name = "LogoPictureBox"
Me.LogoPictureBox.Size = New System.Drawing.Size(164, 252)
Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.LogoPictureBox.TabIndex = 0
Me.LogoPictureBox.TabStop = False
'
'OKButton
'
Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.OKButton.Location = New System.Drawing.Point(400, 239)
Me.OKButton.Name = "OKButton"
Me.OKButton.Size = New System.Drawing.Size(75, 23)
Me.OKButton.TabIndex = 0
Me.OKButton.Text = "&OK"
'
'fraData
'
Me.fraData.Controls.Add(Me.lblLauncher)
Me.fraData.Controls.Add(Me.lblDate)
Me.fraData.Controls.Add(Me.lblRevAuthor)
Me.fraData.Controls.Add(Me.lblRevision)
Me.fraData.Controls.Add(Me.lblOfAuthor)
Me.fraData.Controls.Add(Me.lblOfRevision)
Me.fraData.Controls.Add(Me.lblOfRevAuthor)
Me.fraData.Controls.Add(Me.lblOfDate)
Me.fraData.Controls.Add(Me.lblOfLauncher)
Me.fraData.Controls.Add(Me.lblAuthor)
Me.fraData.Location = New System.Drawing.Point(182, 12)
Me.fraData.Name = "fraData"
Me.fraData.Size = New System.Drawing.Size(296, 126)
Me.fraData.TabIndex = 8
Me.fraData.TabStop = False
Me.fraData.Text = "X-Drive"
'
'lblLauncher
'
Me.lblLauncher.AutoSize = True
Me.lblLauncher.Location = New System.Drawing.Point(90, 96)
Me.lblLauncher.Name = "lblLauncher"
Me.lblLauncher.Size = New System.Drawing.Size(70, 13)
Me.lblLauncher.TabIndex = 17
Me.lblLauncher.Text = "XXXXXXXXX"
'
'lblDate
'
Me.lblDate.AutoSize = True
Me.lblDate.Location = New System.Drawing.Point(90, 76)
Me.lblDate.Name = "lblDate"
Me.lblDate.Size = New System.Drawing.Size(63, 13)
Me.lblDate.TabIndex = 16
Me.lblDate.Text = "XXXXXXXX"
'
'lblRevAuthor
'
Me.lblRevAuthor.AutoSize = True
Me.lblRevAuthor.Location = New System.Drawing.Point(90, 36)
Me.lblRevAuthor.Name = "lblRevAuthor"
Me.lblRevAuthor.Size = New System.Drawing.Size(91, 13)
Me.lblRevAuthor.TabIndex = 15
Me.lblRevAuthor.Text = "XXXXXXXXXXXX"
'
'lblRevision
'
Me.lblRevision.AutoSize = True
Me.lblRevision.Location = New System.Drawing.Point(90, 56)
Me.lblRevision.Name = "lblRevision"
Me.lblRevision.Size = New System.Drawing.Size(63, 13)
Me.lblRevision.TabIndex = 14
Me.lblRevision.Text = "XXXXXXXX"
'
'lblOfAuthor
'
Me.lblOfAuthor.AutoSize = True
Me.lblOfAuthor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblOfAuthor.Location = New System.Drawing.Point(9, 16)
Me.lblOfAuthor.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
Me.lblOfAuthor.MaximumSize = New System.Drawing.Size(0, 17)
Me.lblOfAuthor.Name = "lblOfAuthor"
Me.lblOfAuthor.Size = New System.Drawing.Size(48, 13)
Me.lblOfAuthor.TabIndex = 11
Me.lblOfAuthor.Text = "Author:"
Me.lblOfAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblOfRevision
'
Me.lblOfRevision.AutoSize = True
Me.lblOfRevision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblOfRevision.Location = New System.Drawing.Point(9, 56)
Me.lblOfRevision.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
Me.lblOfRevision.MaximumSize = New System.Drawing.Size(0, 17)
Me.lblOfRevision.Name = "lblOfRevision"
Me.lblOfRevision.Size = New System.Drawing.Size(56, 13)
Me.lblOfRevision.TabIndex = 9
Me.lblOfRevision.Text = "Revision"
Me.lblOfRevision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblOfRevAuthor
'
Me.lblOfRevAuthor.AutoSize = True
Me.lblOfRevAuthor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblOfRevAuthor.Location = New System.Drawing.Point(9, 36)
Me.lblOfRevAuthor.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
Me.lblOfRevAuthor.MaximumSize = New System.Drawing.Size(0, 17)
Me.lblOfRevAuthor.Name = "lblOfRevAuthor"
Me.lblOfRevAuthor.Size = New System.Drawing.Size(75, 13)
Me.lblOfRevAuthor.TabIndex = 8
Me.lblOfRevAuthor.Text = "Rev. Author"
Me.lblOfRevAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblOfDate
'
Me.lblOfDate.AutoSize = True
Me.lblOfDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblOfDate.Location = New System.Drawing.Point(9, 76)
Me.lblOfDate.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
Me.lblOfDate.MaximumSize = New System.Drawing.Size(0, 17)
Me.lblOfDate.Name = "lblOfDate"
Me.lblOfDate.Size = New System.Drawing.Size(34, 13)
Me.lblOfDate.TabIndex = 10
Me.lblOfDate.Text = "Date"
Me.lblOfDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblOfLauncher
'
Me.lblOfLauncher.AutoSize = True
Me.lblOfLauncher.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblOfLauncher.Location = New System.Drawing.Point(9, 96)
Me.lblOfLauncher.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
Me.lblOfLauncher.MaximumSize = New System.Drawing.Size(0, 17)
Me.lblOfLauncher.Name = "lblOfLauncher"
Me.lblOfLauncher.Size = New System.Drawing.Size(60, 13)
Me.lblOfLauncher.TabIndex = 12
Me.lblOfLauncher.Text = "Launcher"
Me.lblOfLauncher.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblAuthor
'
Me.lblAuthor.AutoSize = True
Me.lblAuthor.Location = New System.Drawing.Point(90, 16)
Me.lblAuthor.Name = "lblAuthor"
Me.lblAuthor.Size = New System.Drawing.Size(56, 13)
Me.lblAuthor.TabIndex = 13
Me.lblAuthor.Text = "XXXXXXX"
'
'frmAboutAuthor
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.OKButton
Me.ClientSize = New System.Drawing.Size(487, 274)
Me.Controls.Add(Me.fraData)
Me.Controls.Add(Me.LogoPictureBox)
Me.Controls.Add(Me.OKButton)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmAboutAuthor"
Me.Padding = New System.Windows.Forms.Padding(9)
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "PrisaNia Credits"
CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
Me.fraData.ResumeLayout(False)
Me.fraData.PerformLayout()
Me.ResumeLayout(False)

End Sub
#End Region
    Friend WithEvents fraData As System.Windows.Forms.GroupBox
    Friend WithEvents lblLauncher As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblRevAuthor As System.Windows.Forms.Label
    Friend WithEvents lblRevision As System.Windows.Forms.Label
    Friend WithEvents lblOfAuthor As System.Windows.Forms.Label
    Friend WithEvents lblOfRevision As System.Windows.Forms.Label
    Friend WithEvents lblOfRevAuthor As System.Windows.Forms.Label
    Friend WithEvents lblOfDate As System.Windows.Forms.Label
    Friend WithEvents lblOfLauncher As System.Windows.Forms.Label
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
End Class
End Namespace
