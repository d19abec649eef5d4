''' <summary>
''' Shows one image file in a picture box and lets the user choose how it is sized in the window.
''' The form never picks the next file itself. Toolbar buttons, PageUp/PageDown and the mouse wheel
''' only raise NextImage or PreviousImage, and a handler must call SetImage with a new path for the
''' picture to change.
''' </summary>
Public Class frmFullView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Event NextImage()
    Private CurrentPath As String
    Public Event PreviousImage()


    Public Sub SetImage(ByVal PathValue As String)

        Try
            ' The image shown before is released once the new one is in place.
            Dim OldImage As Image = Me.picImage.Image
            ' If FromFile throws, control jumps to the catch before the old image is replaced, so
            ' the previous picture, title and path stay as they were.
            Me.picImage.Image = Image.FromFile(PathValue)
            If Not OldImage Is Nothing Then OldImage.Dispose()
            Me.Text = PathValue
            Me.CurrentPath = PathValue
        Catch
            MessageBox.Show("Error loading image.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their position in the toolbar, so reordering them changes which
        ' action runs. Index 0 closes the form by disposing it.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 1 'Open
            Case 0 'Browse
                Me.Dispose()
            Case 6 'Back Image
                RaiseEvent PreviousImage()
            Case 7 'Next Image
                RaiseEvent NextImage()
        End Select
    End Sub

    Private Sub mnuCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCenter.Click
        ' Only this mode also makes the panel fill the form.
        Me.pnlImage.Dock = DockStyle.Fill
        picImage.Dock = DockStyle.Fill
        picImage.SizeMode = PictureBoxSizeMode.CenterImage
        Me.Refresh()
    End Sub

    Private Sub mnuBestFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBestFit.Click
        picImage.Dock = DockStyle.Fill
        picImage.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    Private Sub mnuStrech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStrech.Click
        picImage.Dock = DockStyle.Fill
        picImage.SizeMode = PictureBoxSizeMode.StretchImage

    End Sub

    Private Sub mnuNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNormal.Click
        picImage.Dock = DockStyle.None
        ' AutoSize gives the picture box the image's own pixel size. Both controls are invalidated
        ' so they repaint with the new layout.
        picImage.SizeMode = PictureBoxSizeMode.AutoSize
        Me.pnlImage.Invalidate()
        Me.picImage.Invalidate()

    End Sub

    Private Sub frmFullView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.PageDown
                RaiseEvent NextImage()
            Case Keys.PageUp
                RaiseEvent PreviousImage()

        End Select
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' A wheel turned away from the user gives a positive Delta, such as 120, and steps back. A
        ' negative one, such as -120, steps forward, and zero does nothing.
        Select Case e.Delta
            Case Is > 0

                RaiseEvent PreviousImage()
            Case Is < 0

                RaiseEvent NextImage()

        End Select
    End Sub

    Private Sub frmFullView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Images open centered at their own size until a menu choice changes the mode.
        picImage.SizeMode = PictureBoxSizeMode.CenterImage
    End Sub
End Class
