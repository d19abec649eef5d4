' A folder-browser user control that fills the tvwFolders tree lazily, one level at a time. Open
' lists the logical drives, or Open(path) lists one root folder, and each node gets a single "."
' placeholder child if it has subfolders, so the expand glyph shows without loading that level.
' Expanding a node replaces its children with the real subfolders. Selecting a node raises
' FolderSelected with a path rebuilt from the node's FullPath, and dropping a file moves it into
' the selected folder.
Imports System.IO
Imports System.Management

Namespace IxteRix.WinForms.VB.CustomerControl
Public Class DirectoryListbox

    ''' <summary>
    ''' Setting PathSeparator to the directory separator makes FullPath yield real paths, e.g. "C:"
    ''' then "Windows" gives "C:\Windows". Every path this control reads from a node depends on it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        tvwFolders.PathSeparator = Path.DirectorySeparatorChar

    End Sub

#Region "Constants"
    ''' <summary>
    ''' These values are the Win32_LogicalDisk DriveType codes that GetDriveIcon reads.
    ''' </summary>
    Private Enum DriveTypeEnum
        RemovableDisk = 2
        LocalDisk = 3
        NetworkDrive = 4
        CDROM = 5
        RAMDisk = 6
    End Enum

    ''' <summary>
    ''' These are image positions in the tree. Only nodes showing ClosedFolder are switched to
    ''' OpenFolder and back, so drive nodes always keep their drive image.
    ''' </summary>
    Private Enum ImageIndexEnum
        ClosedFolder = 1
        RemovableDisk = 2
        LocalDisk = 3
        NetworkDrive = 4
        CDROM = 5
        OpenFolder = 6
    End Enum
#End Region

#Region "Control Variables"
    ''' <summary>
    ''' Raised with the selected node's path, e.g. "C:\Windows" after "Windows" under "C:" is
    ''' selected.
    ''' </summary>
    Public Event FolderSelected(ByVal strFolder As String)

#End Region

#Region "Control Events & Methods"
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
    End Sub

#End Region

#Region "Treeview Methods"
    ''' <summary>
    ''' Children are reloaded on every expand, so the tree shows the folders on disk at that moment.
    ''' </summary>
    Private Sub tvwFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeExpand
        LoadSubfolders(e.Node)
    End Sub

    ''' <summary>
    ''' Open also sets SelectedNode to a "C" drive, so handlers can run while the tree is still
    ''' being filled.
    ''' </summary>
    Private Sub tvwFolders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFolders.AfterSelect
        Dim strPath As String

        strPath = tvwFolders.SelectedNode.FullPath.Replace("//", "/")
        RaiseEvent FolderSelected(strPath)
    End Sub

    ''' <summary>
    ''' Only the icon is reset; the loaded children stay until LoadSubfolders clears them on the
    ''' next expand.
    ''' </summary>
    Private Sub tvwFolders_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFolders.BeforeCollapse
        With e.Node
            If .ImageIndex = ImageIndexEnum.OpenFolder Then
                .ImageIndex = ImageIndexEnum.ClosedFolder
                .SelectedImageIndex = ImageIndexEnum.ClosedFolder
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the drive list inside BeginUpdate/EndUpdate. Each drive costs one WMI
    ''' query and one directory listing.
    ''' </summary>
    Public Sub Open()
        Dim objNode As TreeNode
        Dim objFolder As String
        Dim vntFolders() As String


        With tvwFolders
            .BeginUpdate()

            .Nodes.Clear()
        End With

        vntFolders = Directory.GetLogicalDrives()

        For Each objFolder In vntFolders
            ' Drive roots such as "C:\" are stored as "C:" so FullPath joins children with a
            ' single separator ("C:" + "\" + "Windows"). GetDriveIcon also needs this form for the
            ' WMI deviceid. The root "/" keeps its text, and the "//" that FullPath then gives its
            ' children is folded back to "/" wherever a path is taken from a node.
            If objFolder.EndsWith("\") Then objFolder = objFolder.TrimEnd(New Char() {"\"})

            objNode = New TreeNode(objFolder)

            With objNode
                .ImageIndex = GetDriveIcon(objFolder)
                .SelectedImageIndex = .ImageIndex
            End With


            tvwFolders.Nodes.Add(objNode)
            IdentifyParentFolders(objNode)
            ' Any drive letter starting with "C" is selected, which raises FolderSelected.
            If objFolder.StartsWith("C") Then tvwFolders.SelectedNode = objNode

            objNode = Nothing
        Next

        tvwFolders.EndUpdate()
    End Sub

    ''' <summary>
    ''' A missing path throws before the tree is touched, so the current tree is kept. Expand at the
    ''' end fires BeforeExpand, which loads the first level and switches the root to the open-folder
    ''' icon.
    ''' </summary>
    Public Sub Open(ByVal strPath As String)
        Dim objNode As TreeNode

        If Directory.Exists(strPath) = False Then
            Throw New DirectoryNotFoundException(strPath & " does not exist")
        End If

        With tvwFolders
            .BeginUpdate()
            .Nodes.Clear()
        End With

        ' TrimEnd removes every trailing backslash, so "D:\Data\" becomes "D:\Data". A bare "D:\"
        ' becomes "D:" and gets its "\" back before listing.
        If strPath.EndsWith("\") Then strPath = strPath.TrimEnd(New Char() {"\"})

        objNode = New TreeNode(strPath)
        With objNode
            .ImageIndex = ImageIndexEnum.ClosedFolder
            .SelectedImageIndex = .ImageIndex
        End With

        tvwFolders.Nodes.Add(objNode)
        IdentifyParentFolders(objNode)

        objNode.Expand()
        tvwFolders.EndUpdate()

        objNode = Nothing
    End Sub
    ''' <summary>
    ''' Listing failures from access denied or IO errors, such as a drive with no media, leave
    ''' strFolders as Nothing. The node then gets no placeholder and shows no expand glyph.
    ''' </summary>
    Private Sub IdentifyParentFolders(ByVal objNode As TreeNode)
        Dim strFolders() As String
        Dim strPath As String

        Try
            strPath = objNode.FullPath.Replace("//", "/")
            ' "C:" alone means the drive's current directory, so the root separator is added back
            ' before listing.
            If strPath.EndsWith(":") Then strPath &= "\"

            strFolders = Directory.GetDirectories(strPath)
        Catch objEx As System.UnauthorizedAccessException
        Catch objEx2 As IOException
        End Try

        If IsNothing(strFolders) = False AndAlso strFolders.Length > 0 Then objNode.Nodes.Add(New TreeNode("."))
    End Sub

    Private Function GetDriveIcon(ByVal strPath As String) As ImageIndexEnum
        ' The deviceid must be in "C:" form, without the backslash, which is why Open trims drive
        ' roots first.
        Dim objDrive As New ManagementObject("win32_logicaldisk.deviceid=""" & strPath & """")
        Dim intDriveType As DriveTypeEnum

        objDrive.Get()
        intDriveType = CInt(objDrive("drivetype"))
        objDrive.Dispose()

        ' RAM disks and any unlisted type share the LocalDisk image.
        Select Case intDriveType
            Case DriveTypeEnum.RemovableDisk
                Return ImageIndexEnum.RemovableDisk
            Case DriveTypeEnum.LocalDisk
                Return ImageIndexEnum.LocalDisk
            Case DriveTypeEnum.NetworkDrive
                Return ImageIndexEnum.NetworkDrive
            Case DriveTypeEnum.CDROM
                Return ImageIndexEnum.CDROM
            Case DriveTypeEnum.RAMDisk
                Return ImageIndexEnum.LocalDisk
            Case Else
                Return ImageIndexEnum.LocalDisk
        End Select

    End Function
    ''' <summary>
    ''' Unlike IdentifyParentFolders, this lets GetDirectories exceptions escape from the
    ''' BeforeExpand handler. A node with N subfolders costs N+1 listings, one for the node and one
    ''' placeholder probe per child.
    ''' </summary>
    Private Sub LoadSubfolders(ByVal objParentNode As TreeNode)
        Dim objNode As TreeNode
        Dim objFolder As String
        Dim vntFolders() As String
        Dim strPath As String
        Dim vntName() As String

        With objParentNode

            If .ImageIndex = ImageIndexEnum.ClosedFolder Then
                .ImageIndex = ImageIndexEnum.OpenFolder
                .SelectedImageIndex = .ImageIndex
            End If

            .Nodes.Clear()

            strPath = .FullPath.Replace("//", "/")

            If strPath.EndsWith(":") Then strPath &= "\"

            vntFolders = Directory.GetDirectories(strPath)

            For Each objFolder In vntFolders
                ' The last segment becomes the node text, e.g. "C:\Windows\System32" gives
                ' "System32", so FullPath can rebuild the full path.
                vntName = objFolder.Split(New Char() {Path.DirectorySeparatorChar})

                objNode = New TreeNode(vntName(vntName.Length - 1))
                With objNode
                    .ImageIndex = ImageIndexEnum.ClosedFolder
                    .SelectedImageIndex = .ImageIndex
                End With

                .Nodes.Add(objNode)
                IdentifyParentFolders(objNode)

                objNode = Nothing
            Next
        End With
    End Sub

    Private Sub tvwFolders_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwFolders.DragDrop
        Dim strPath As String
        Dim strFolder As String

        ' Only the first dropped path is moved, and it goes into the selected node rather than the
        ' node under the pointer. A move that fails (no folder selected, a file of that name already
        ' there, a dropped folder) is reported and leaves the file where it was.
        Try
            strPath = CType(e.Data.GetData(DataFormats.FileDrop, True), String())(0)
            strFolder = tvwFolders.SelectedNode.FullPath.Replace("//", "/")
            If strFolder.EndsWith(":") Then strFolder &= "\"

            ' For example, dropping "D:\a.txt" while "C:\Temp" is selected targets
            ' "C:\Temp\a.txt".
            File.Move(strPath, Path.Combine(strFolder, Path.GetFileName(strPath)))
        Catch objEx As Exception
            MsgBox(objEx.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Only file-drop data gets an effect; for anything else the effect is None and DragDrop is not
    ''' raised.
    ''' </summary>
    Private Sub tvwFolders_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwFolders.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region
End Class
End Namespace
