' Stand-in for the Windows Script Host's COM class Scripting.FileSystemObject, which there is no
' COM to make here: CreateObject("Scripting.FileSystemObject") makes this class by its ProgId.
' Only the members the program calls: GetDriveName, GetDrive, and the drive's IsReady and
' SerialNumber. On Linux a drive is the file system a path lies on, and its serial number is that
' file system's device number (major:minor in /proc/self/mountinfo).
Imports System.Runtime.InteropServices

Namespace Global.Scripting
    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ' The drive part of a path: "C:" on Windows, the mount point the path lies on here.
        Public Function GetDriveName(ByVal path As String) As String
            Dim strfull As String = IO.Path.GetFullPath(path)
            Dim strbest As String = IO.Path.GetPathRoot(strfull)
            For Each drv As IO.DriveInfo In IO.DriveInfo.GetDrives()
                Dim strroot As String = drv.Name.TrimEnd("/"c) & "/"
                If (strfull & "/").StartsWith(strroot) AndAlso strroot.Length > strbest.Length Then strbest = drv.Name
            Next
            Return strbest
        End Function

        Public Function GetDrive(ByVal drivespec As String) As Drive
            Return New Drive(drivespec)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly strroot As String

        Friend Sub New(ByVal root As String)
            strroot = root
        End Sub

        Public ReadOnly Property IsReady() As Boolean
            Get
                Return New IO.DriveInfo(strroot).IsReady
            End Get
        End Property

        ' The device number of the file system mounted at this drive's root, or 0 when it isn't listed.
        Public ReadOnly Property SerialNumber() As Integer
            Get
                For Each strline As String In IO.File.ReadAllLines("/proc/self/mountinfo")
                    Dim fields() As String = strline.Split(" "c)
                    If fields(4) = strroot Then
                        Dim dev() As String = fields(2).Split(":"c)
                        Return CInt(dev(0)) * 256 + CInt(dev(1))
                    End If
                Next
                Return 0
            End Get
        End Property
    End Class
End Namespace
