Imports System.IO
Public Class frmBrowser

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Set the working path
    Private WorkingPath As String
    'Create string varible to store current selected file path
    Private CurrentFilePath As String
    Friend WithEvents ImageForm As frmFullView

    'On Form Load
    Private Sub frmBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set cursor 
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            'Load directory list
            DirectoryListbox1.Open()
            'Set the focus to the DLB
            DirectoryListbox1.Select()

        Catch ioe As IO.DirectoryNotFoundException

            MsgBox(ioe.Message, MsgBoxStyle.Exclamation, "Error")

        Catch

            'any other error
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")

        Finally
            ' The cursor is reset whether the directory list opened or failed.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the directory list reports a selected folder, replacing the previous
    ''' thumbnails.
    ''' </summary>
    Private Sub LoadImages(ByVal PathValue As String) Handles DirectoryListbox1.FolderSelected
        'Procedure that loads the images from a specifided directory

        Dim MainPathInfo As System.IO.DirectoryInfo

        Dim FileInfo As System.IO.FileInfo
        Dim Files As System.IO.FileInfo()

        Dim Item As ListViewItem
        Dim TempImage As Bitmap
        Try

            'Set the WorkingPath Varible
            WorkingPath = PathValue

            'Clear out the image list stuff
            FileImages.Images.Clear()
            lstImages.Clear()

            'Create a MainpathInfo object that will define the directory
            MainPathInfo = New DirectoryInfo(PathValue)

            'Create a array that will list the files contain int the MainPathInfo(which is the selected directory in the DLB
            Files = MainPathInfo.GetFiles()

            For Each FileInfo In Files
                'This IF statement excludes all files that do not have the accepted extensions and accepted extensions are
                'all over to the LoadImages sub ".jpg", ".gif" or ".bmp", in any case
                If LCase(FileInfo.Extension) = ".jpg" OrElse LCase(FileInfo.Extension) = ".gif" Then
                ElseIf LCase(FileInfo.Extension) <> ".bmp" Then
                    GoTo NextIter
                End If
                'Set a item varible of items to be added to the listview
                Item = New ListViewItem
                Item.Text = FileInfo.Name
                'New bitmap object created out of the files is added to the treeview where the files path is the string path given
                ' An unreadable picture is reported and skipped, and the rest still load.
                Try
                    TempImage = New Bitmap(FileInfo.FullName)
                Catch
                    MessageBox.Show("Error loading image " & FileInfo.Name & ".", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo NextIter
                End Try
                'The bitmap object (the image) is added to the listview control that is named LstView, as a
                'copy the size of the thumbnails, so the picture and its file are released at once
                FileImages.Images.Add(New Bitmap(TempImage, FileImages.ImageSize))
                TempImage.Dispose()
                ' The list was cleared above, so the image just added is the last one and its
                ' index matches this item.
                Item.ImageIndex = FileImages.Images.Count - 1
                'Add the images to the listview control named LstView
                lstImages.Items.Add(Item)
                'The nextiter label below
NextIter:
            Next
        Catch

            Exit Sub
        End Try

    End Sub

    Private Sub lstImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstImages.SelectedIndexChanged
        'On the change of a listview item in the listview control called lstImages
        Try

            'Set picure box to nonthing(or empty), releasing the last preview
            If Not picPreview.Image Is Nothing Then picPreview.Image.Dispose()
            picPreview.Image = Nothing
            ' Selecting an item always refreshes CurrentFilePath, and double-click and
            ' next/previous read it from here. With no selection, Item(0) throws, the preview
            ' stays empty and the old path is kept.
            CurrentFilePath = WorkingPath & "/" & lstImages.SelectedItems.Item(0).Text
            'Set the picutrebox to the current selected index from the listview control and the .text property of that listview item
            picPreview.Image = Image.FromFile(WorkingPath & "/" & lstImages.SelectedItems.Item(0).Text)

            ' The thumbnail is stretched to the box size (296 x 232) without keeping the picture's
            ' aspect ratio.
            Dim FullImage As Image = picPreview.Image
            picPreview.Image = picPreview.Image.GetThumbnailImage(picPreview.Width, picPreview.Height, Nothing, IntPtr.Zero)
            FullImage.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstImages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstImages.DoubleClick
        'On double click of the listviewcontrol
        ImageForm = New frmFullView

        ' Each double-click makes a new form. Because ImageForm is WithEvents, only the newest
        ' form's NextImage and PreviousImage events reach this form.
        ImageForm.Show()

        'set the picturebox in the full view form 
        ImageForm.SetImage(CurrentFilePath)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        'exit
        Application.Exit()
    End Sub

    Public Sub GetNextImage() Handles ImageForm.NextImage
        Try
            Dim CurrentIndex As Integer
            ' Selecting the next item raises SelectedIndexChanged, which sets CurrentFilePath
            ' before SetImage reads it. Past the last item, Item(CurrentIndex) throws after the
            ' selection was already cleared, so the Catch has to reselect an item.
            CurrentIndex = lstImages.SelectedItems.Item(0).Index + 1
            lstImages.SelectedItems.Clear()
            lstImages.Items.Item(CurrentIndex).Selected = True
            ImageForm.SetImage(CurrentFilePath)
        Catch
            'past the end of the list view control the last image stays selected

            lstImages.Items.Item(lstImages.Items.Count - 1).Selected = True

        End Try
    End Sub

    Public Sub GetPreviousImage() Handles ImageForm.PreviousImage
        Try
            Dim CurrentIndex As Integer
            CurrentIndex = lstImages.SelectedItems.Item(0).Index - 1
            lstImages.SelectedItems.Clear()
            lstImages.Items.Item(CurrentIndex).Selected = True
            ImageForm.SetImage(CurrentFilePath)
        Catch
            'before the start of the list view control the first image
            'stays selected.
            lstImages.Items.Item(0).Selected = True

        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        MessageBox.Show("Written By Alex Carter" & vbCrLf & "Ryans Image Editor" & vbCrLf & "Version 1.3" & vbCrLf _
        & "Bluefield Software" & vbCrLf & "any questions or comments feel free to contact:  " & vbCrLf & "author@imageeditor.example" _
        & vbCrLf & vbCrLf & "Directory Listbox User Control" & vbCrLf & " Written in VB.NET by " & vbCrLf & " Jordan Blake" & vbCrLf _
        & " Senior Applications Architect" & vbCrLf & " jblake@components.example" & vbCrLf _
        & " Harbor Components Ltd." & vbCrLf _
        & " P.O. Box 100" & vbCrLf & " Springfield, XX 00000 " & vbCrLf _
        & " Tel: 555.010.0100   Fax: 555.010.0101" & vbCrLf & " www.components.example", "About")
    End Sub
End Class
