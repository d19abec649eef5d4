Partial Class frmBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DirectoryListbox1 = New MelneTor.IxteRix.WinForms.VB.CustomerControl.DirectoryListbox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.FileImages = New System.Windows.Forms.ImageList(Me.components)
        Me.lstImages = New System.Windows.Forms.ListView
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.PanelDLB = New System.Windows.Forms.Panel
        Me.PanelListView = New System.Windows.Forms.Panel
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.PanelDLB.SuspendLayout()
        Me.PanelListView.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirectoryListbox1
        '
        Me.DirectoryListbox1.AllowDrop = True
        Me.DirectoryListbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DirectoryListbox1.Name = "DirectoryListbox1"
        Me.DirectoryListbox1.Size = New System.Drawing.Size(200, 680)
        Me.DirectoryListbox1.TabIndex = 0
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem7, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExit})
        Me.MenuItem1.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 0
        Me.mnuExit.Text = "E&xit"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6})
        Me.MenuItem3.Text = "&Edit"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Cu&t"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "&Copy"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "&Paste"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "&Window"
        '
        'FileImages
        '
        Me.FileImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.FileImages.ImageSize = New System.Drawing.Size(110, 110)
        Me.FileImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'lstImages
        '
        Me.lstImages.AllowDrop = True
        Me.lstImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstImages.LargeImageList = Me.FileImages
        Me.lstImages.Name = "lstImages"
        Me.lstImages.Size = New System.Drawing.Size(500, 680)
        Me.lstImages.TabIndex = 3
        '
        'picPreview
        '
        Me.picPreview.Location = New System.Drawing.Point(720, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(296, 232)
        Me.picPreview.TabIndex = 4
        Me.picPreview.TabStop = False
        '
        'PanelDLB
        '
        Me.PanelDLB.AllowDrop = True
        Me.PanelDLB.AutoScroll = True
        Me.PanelDLB.Controls.AddRange(New System.Windows.Forms.Control() {Me.DirectoryListbox1})
        Me.PanelDLB.Location = New System.Drawing.Point(8, 8)
        Me.PanelDLB.Name = "PanelDLB"
        Me.PanelDLB.Size = New System.Drawing.Size(200, 680)
        Me.PanelDLB.TabIndex = 5
        '
        'PanelListView
        '
        Me.PanelListView.AutoScroll = True
        Me.PanelListView.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstImages})
        Me.PanelListView.Location = New System.Drawing.Point(216, 8)
        Me.PanelListView.Name = "PanelListView"
        Me.PanelListView.Size = New System.Drawing.Size(500, 680)
        Me.PanelListView.TabIndex = 6
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
        Me.MenuItem2.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 0
        Me.mnuAbout.Text = "&About"
        '
        'frmBrowser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 725)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelListView, Me.PanelDLB, Me.picPreview})
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBrowser"
        Me.Text = "Quavivo's Image Editor"
        Me.PanelDLB.ResumeLayout(False)
        Me.PanelListView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DirectoryListbox1 As MelneTor.IxteRix.WinForms.VB.CustomerControl.DirectoryListbox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents FileImages As System.Windows.Forms.ImageList
    Friend WithEvents lstImages As System.Windows.Forms.ListView
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents PanelListView As System.Windows.Forms.Panel
    Friend WithEvents PanelDLB As System.Windows.Forms.Panel
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
End Class
