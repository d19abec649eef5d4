' Stand-in for WMI's System.Management, which Mono does not implement: only what
' DirectoryListbox.GetDriveIcon calls. Get reads the drive that the object path's deviceid names
' (win32_logicaldisk.deviceid="C:") through System.IO.DriveInfo, whose DriveType values are the
' codes that Win32_LogicalDisk reports.
Namespace Global.System.Management
    Public Class ManagementObject
        Inherits Global.System.ComponentModel.Component

        Private ReadOnly strPath As String
        Private ReadOnly objProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal path As String)
            strPath = path
        End Sub

        Public Sub [Get]()
            Dim strDeviceId As String = strPath.Substring(strPath.IndexOf("=") + 1).Trim(""""c)

            objProperties("drivetype") = CInt(New IO.DriveInfo(strDeviceId).DriveType)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return objProperties(propertyName)
            End Get
        End Property
    End Class
End Namespace
