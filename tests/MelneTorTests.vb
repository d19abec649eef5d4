Imports System.IO

''' <summary>One test for each thing the program does, then the rules they rest on.</summary>
Public Class MelneTorTests
    <Fact>
    Public Sub StartFillsTheTreeWithTheDrives()
        Dim form As New frmBrowser

        Assert.Empty(DialogsDuring(Sub() form.Show()))
        ' Showing the form must open no modal window; any error dialog raised while the drives are
        ' read would be closed and show up in the returned list instead of blocking the test.
        Dim root As TreeNode = form.DirectoryListbox1.tvwFolders.Nodes(0)
        Assert.Equal("/", root.Text)
        Assert.Equal(3, root.ImageIndex)
        Assert.Equal(7, form.DirectoryListbox1.ImageList1.Images.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ExpandListsSubfoldersAndSwitchesTheIcon()
        ' MakeFolder("a/b/", "c/") makes folder a with subfolder b and an empty folder c, so after
        ' expanding, a must carry one "." child node while c, having no subfolders, must carry
        ' none.
        Dim folder As String = MakeFolder("a/b/", "c/")
        Dim form As frmBrowser = Browse(folder)
        Dim node As TreeNode = form.DirectoryListbox1.tvwFolders.SelectedNode

        node.Expand()
        Assert.Equal(6, node.ImageIndex)
        ' The order of child nodes is not part of the rule, so the names are sorted before
        ' comparing.
        Assert.Equal({"a", "c"}, node.Nodes.Cast(Of TreeNode)().Select(Function(child) child.Text).OrderBy(Function(name) name))
        Assert.Equal(".", node.Nodes.Cast(Of TreeNode)().First(Function(child) child.Text = "a").Nodes(0).Text)
        Assert.Empty(node.Nodes.Cast(Of TreeNode)().First(Function(child) child.Text = "c").Nodes)
        node.Collapse()
        Assert.Equal(1, node.ImageIndex)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SelectingAFolderShowsItsPictures()
        ' Pictures in three formats plus an uppercase G.JPG sit in pics beside a .txt and a .png
        ' that must not be listed, and d.jpg sits one level up; broken.jpg, added next, has a
        ' picture's extension but text content.
        Dim folder As String = MakeFolder("pics/a.jpg", "pics/b.gif", "pics/c.bmp", "pics/e.txt", "pics/f.png", "pics/G.JPG", "d.jpg")
        Dim form As frmBrowser = Nothing
        File.WriteAllText(Path.Combine(folder, "pics", "broken.jpg"), "not a picture")

        ' Loading broken.jpg must show exactly one dialog titled "Error" and let the four readable
        ' pictures still load.
        Assert.Equal({"Error"}, DialogsDuring(Sub() form = Browse(Path.Combine(folder, "pics"))))
        ' Ordinal sorting puts "G.JPG" before the lowercase names because capital letters have
        ' lower code points; its presence shows the extension match ignores case.
        Assert.Equal({"G.JPG", "a.jpg", "b.gif", "c.bmp"}, Thumbnails(form).OrderBy(Function(name) name, StringComparer.Ordinal))
        ' Selecting the parent must replace the thumbnails and their image list, not add to them,
        ' leaving one item and one image.
        form.DirectoryListbox1.tvwFolders.SelectedNode = form.DirectoryListbox1.tvwFolders.SelectedNode.Parent
        Assert.Equal({"d.jpg"}, Thumbnails(form))
        Assert.Equal(1, form.FileImages.Images.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SelectingAThumbnailFillsThePreview()
        Dim form As frmBrowser = Browse(MakeFolder("a.jpg"))

        ' Selecting an item alone must fill the preview, with its image scaled to exactly the
        ' preview box's size.
        form.lstImages.Items(0).Selected = True
        Assert.Equal(form.picPreview.Size, form.picPreview.Image.Size)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheFullView()
        Dim folder As String = MakeFolder("a.gif")
        Dim form As frmBrowser = OpenFirstInFullView(folder)

        Assert.True(form.ImageForm.Visible)
        ' The title is the folder, "/" and the file name; MakeFolder writes 40 by 30 bitmaps, so a
        ' width of 40 shows the file itself was loaded.
        Assert.Equal(folder & "/a.gif", form.ImageForm.Text)
        Assert.Equal(40, form.ImageForm.picImage.Image.Width)
        form.ImageForm.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub StepsByButtonKeyAndWheel()
        Dim form As frmBrowser = OpenFirstInFullView(MakeFolder("a.jpg", "b.jpg", "c.jpg"))
        Dim names() As String = Thumbnails(form)
        Dim view As frmFullView = form.ImageForm
        ' The first image is kept so the test can check that stepping disposes it: reading Width
        ' on a disposed Bitmap throws ArgumentException.
        Dim first As Image = view.picImage.Image

        Raise(view.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(view.tbbNext))
        Assert.EndsWith("/" & names(1), view.Text)
        Assert.Throws(Of ArgumentException)(Function() first.Width)
        ' PageDown steps forward, while a wheel delta of +120 and PageUp each step back; the
        ' browser's selected thumbnail follows the view, ending at index 0.
        Raise(view, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
        Assert.EndsWith("/" & names(2), view.Text)
        Raise(view, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.EndsWith("/" & names(1), view.Text)
        Raise(view, "OnKeyDown", New KeyEventArgs(Keys.PageUp))
        Assert.EndsWith("/" & names(0), view.Text)
        Assert.Equal(0, form.lstImages.SelectedItems(0).Index)
        view.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ViewModes()
        Dim view As New frmFullView
        view.Show()

        view.mnuStrech.PerformClick()
        Assert.Equal(PictureBoxSizeMode.StretchImage, view.picImage.SizeMode)
        view.mnuNormal.PerformClick()
        Assert.Equal(PictureBoxSizeMode.AutoSize, view.picImage.SizeMode)
        Assert.Equal(DockStyle.None, view.picImage.Dock)
        view.mnuBestFit.PerformClick()
        Assert.Equal(DockStyle.Fill, view.picImage.Dock)
        Assert.Equal(PictureBoxSizeMode.Zoom, view.picImage.SizeMode)
        view.mnuCenter.PerformClick()
        Assert.Equal(PictureBoxSizeMode.CenterImage, view.picImage.SizeMode)
        view.Dispose()
    End Sub

    <Fact>
    Public Sub BrowseButtonClosesTheFullView()
        Dim view As New frmFullView
        view.Show()

        ' The Browse button must dispose the view, not just hide it.
        Raise(view.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(view.tbbBrowse))
        Assert.True(view.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileExitQuits()
        Dim form As frmBrowser = Nothing
        ' Application.Run needs its own thread with a message loop; the Shown handler clicks Exit
        ' once the form is up, IsBackground keeps a hung loop from holding the test process, and
        ' the 30-second Join fails the test if the loop never ends.
        Dim program As New Threading.Thread(Sub()
                                                form = New frmBrowser
                                                AddHandler form.Shown, Sub() form.mnuExit.PerformClick()
                                                Application.Run(form)
                                            End Sub) With {.IsBackground = True}

        program.Start()
        Assert.True(program.Join(30000))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        Dim form As New frmBrowser
        form.Show()

        ' Help About must open exactly one modal window, titled "About", which DialogsDuring
        ' closes.
        Assert.Equal({"About"}, DialogsDuring(Sub() form.mnuAbout.PerformClick()))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub DroppedFileMovesIntoTheSelectedFolder()
        Dim folder As String = MakeFolder("dest/", "a.jpg")
        Dim form As frmBrowser = Browse(Path.Combine(folder, "dest"))
        ' A FileDrop object holding one path, the form a dropped file arrives in, is dropped on
        ' the tree while dest is selected.
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(folder, "a.jpg")})
        Dim dropOnTree As New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)

        Raise(form.DirectoryListbox1.tvwFolders, "OnDragDrop", dropOnTree)
        Assert.True(File.Exists(Path.Combine(folder, "dest", "a.jpg")))
        Assert.False(File.Exists(Path.Combine(folder, "a.jpg")))
        ' Recreating a.jpg and dropping it again makes the move collide with the copy already in
        ' dest, which must show one "Error" dialog and leave the source file in place.
        File.WriteAllText(Path.Combine(folder, "a.jpg"), "another a.jpg")
        Assert.Equal({"Error"}, DialogsDuring(Sub() Raise(form.DirectoryListbox1.tvwFolders, "OnDragDrop", dropOnTree)))
        Assert.True(File.Exists(Path.Combine(folder, "a.jpg")))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub OpenRootsTheTreeAtAFolder()
        Dim folder As String = MakeFolder("a/", "b.txt")
        ' Open must root the tree at the folder with its root expanded, the tree must fill the
        ' control's client area after a resize, and a missing folder must throw
        ' DirectoryNotFoundException.
        Dim listbox As New MelneTor.IxteRix.WinForms.VB.CustomerControl.DirectoryListbox

        listbox.Open(folder)
        listbox.Size = New Size(150, 90)
        Assert.Equal(listbox.ClientSize, listbox.tvwFolders.Size)
        Dim root As TreeNode = listbox.tvwFolders.Nodes(0)
        Assert.Equal(folder, root.Text)
        Assert.True(root.IsExpanded)
        Assert.Equal("a", root.Nodes(0).Text)
        Assert.Throws(Of DirectoryNotFoundException)(Sub() listbox.Open(Path.Combine(folder, "missing")))
        listbox.Dispose()
    End Sub

    <Fact>
    Public Sub SteppingStaysAtEitherEnd()
        Dim form As frmBrowser = OpenFirstInFullView(MakeFolder("a.jpg", "b.jpg"))
        Dim names() As String = Thumbnails(form)
        Dim view As frmFullView = form.ImageForm

        ' Previous on the first picture stays on it; from there two wheel steps of -120 through
        ' two pictures must stop at the second, not wrap or fail.
        Raise(view.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(view.tbbPrevious))
        Assert.EndsWith("/" & names(0), view.Text)
        Assert.Equal(0, form.lstImages.SelectedItems(0).Index)
        Raise(view, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Raise(view, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Assert.EndsWith("/" & names(1), view.Text)
        Assert.Equal(1, form.lstImages.SelectedItems(0).Index)
        view.Dispose()
        form.Dispose()
    End Sub
End Class
