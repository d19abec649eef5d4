Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection

Friend Module Helpers
    ''' <summary>Runs action and returns the titles of the modal windows that it opened, closing each.</summary>
    Friend Function DialogsDuring(ByVal action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If window.Modal Then titles.Add(window.Text) : window.Close()
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Dispose()
        Return titles
    End Function

    ''' <summary>Calls a control's protected On... method, as the user's click, key, wheel or drop does.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal name As String, ByVal args As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>A new folder holding the named files (pictures for .jpg, .gif and .bmp, text for the
    ''' rest) and the folders that their names give, such as "sub/" or "sub/a.jpg".</summary>
    Friend Function MakeFolder(ParamArray names() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "melnetor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In names
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, name)))
            If name.EndsWith("/") Then Continue For
            Dim format As ImageFormat = Nothing
            Select Case LCase(Path.GetExtension(name))
                Case ".jpg" : format = ImageFormat.Jpeg
                Case ".gif" : format = ImageFormat.Gif
                Case ".bmp" : format = ImageFormat.Bmp
            End Select
            If format Is Nothing Then
                File.WriteAllText(Path.Combine(folder, name), name)
            Else
                Using picture As New Bitmap(40, 30)
                    picture.Save(Path.Combine(folder, name), format)
                End Using
            End If
        Next
        Return folder
    End Function

    ''' <summary>Shows the browser and selects folder by expanding the tree from the drive down.</summary>
    Friend Function Browse(ByVal folder As String) As frmBrowser
        Dim form As New frmBrowser
        form.Show()
        Dim node As TreeNode = form.DirectoryListbox1.tvwFolders.Nodes(0)
        For Each name As String In folder.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode)().Single(Function(child) child.Text = name)
        Next
        form.DirectoryListbox1.tvwFolders.SelectedNode = node
        Return form
    End Function

    ''' <summary>Browses folder and double-clicks its first thumbnail.</summary>
    Friend Function OpenFirstInFullView(ByVal folder As String) As frmBrowser
        Dim form As frmBrowser = Browse(folder)
        form.lstImages.Items(0).Selected = True
        Raise(form.lstImages, "OnDoubleClick", EventArgs.Empty)
        Return form
    End Function

    Friend Function Thumbnails(ByVal form As frmBrowser) As String()
        Return form.lstImages.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    End Function
End Module
