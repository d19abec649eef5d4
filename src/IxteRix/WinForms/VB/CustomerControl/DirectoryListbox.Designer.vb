Namespace IxteRix.WinForms.VB.CustomerControl
Partial Class DirectoryListbox
    Inherits System.Windows.Forms.UserControl

    'DirectoryListbox overrides dispose to clean up the component list.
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DirectoryListbox))
        Me.tvwFolders = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'tvwFolders
        '
        Me.tvwFolders.AllowDrop = True
        Me.tvwFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwFolders.ImageList = Me.ImageList1
        Me.tvwFolders.Name = "tvwFolders"
        Me.tvwFolders.Size = New System.Drawing.Size(288, 240)
        Me.tvwFolders.TabIndex = 5
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'DirectoryListbox
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tvwFolders})
        Me.Name = "DirectoryListbox"
        Me.Size = New System.Drawing.Size(288, 240)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tvwFolders As System.Windows.Forms.TreeView

End Class
End Namespace
