Namespace jalroVik
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lstPrograms = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExecuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XCreditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stbMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ObvitecWebSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuList.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(425, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lstPrograms
        '
        Me.lstPrograms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstPrograms.ContextMenuStrip = Me.mnuList
        Me.lstPrograms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPrograms.FullRowSelect = True
        Me.lstPrograms.Location = New System.Drawing.Point(0, 50)
        Me.lstPrograms.MultiSelect = False
        Me.lstPrograms.Name = "lstPrograms"
        Me.lstPrograms.Size = New System.Drawing.Size(425, 444)
        Me.lstPrograms.SmallImageList = Me.imlIcons
        Me.lstPrograms.TabIndex = 1
        Me.lstPrograms.UseCompatibleStateImageBehavior = False
        Me.lstPrograms.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Program"
        Me.ColumnHeader1.Width = 194
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Version"
        Me.ColumnHeader2.Width = 131
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "obvitec Revision"
        '
        'mnuList
        '
        Me.mnuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExecuteToolStripMenuItem, Me.WebSiteToolStripMenuItem, Me.ObvitecWebSiteToolStripMenuItem, Me.XCreditsToolStripMenuItem})
        Me.mnuList.Name = "ContextMenuStrip1"
        Me.mnuList.Size = New System.Drawing.Size(170, 114)
        '
        'ExecuteToolStripMenuItem
        '
        Me.ExecuteToolStripMenuItem.Image = CType(resources.GetObject("ExecuteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExecuteToolStripMenuItem.Name = "ExecuteToolStripMenuItem"
        Me.ExecuteToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExecuteToolStripMenuItem.Text = "Execute"
        '
        'WebSiteToolStripMenuItem
        '
        Me.WebSiteToolStripMenuItem.Image = CType(resources.GetObject("WebSiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WebSiteToolStripMenuItem.Name = "WebSiteToolStripMenuItem"
        Me.WebSiteToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.WebSiteToolStripMenuItem.Text = "Web Site"
        '
        'XCreditsToolStripMenuItem
        '
        Me.XCreditsToolStripMenuItem.Image = CType(resources.GetObject("XCreditsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.XCreditsToolStripMenuItem.Name = "XCreditsToolStripMenuItem"
        Me.XCreditsToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.XCreditsToolStripMenuItem.Text = "X-Credits"
        '
        'imlIcons
        '
        Me.imlIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stbMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 472)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(425, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stbMessage
        '
        Me.stbMessage.Name = "stbMessage"
        Me.stbMessage.Size = New System.Drawing.Size(302, 17)
        Me.stbMessage.Text = "double click to execute - right click contextual menu"
        '
        'ObvitecWebSiteToolStripMenuItem
        '
        Me.ObvitecWebSiteToolStripMenuItem.Image = CType(resources.GetObject("ObvitecWebSiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ObvitecWebSiteToolStripMenuItem.Name = "ObvitecWebSiteToolStripMenuItem"
        Me.ObvitecWebSiteToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ObvitecWebSiteToolStripMenuItem.Text = "obvitec Web Site"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 494)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lstPrograms)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(450, 1000)
        Me.Name = "frmMain"
        Me.Text = "PrisaNia X-Software Inventory"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuList.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lstPrograms As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents imlIcons As System.Windows.Forms.ImageList
    Friend WithEvents stbMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExecuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XCreditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObvitecWebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
