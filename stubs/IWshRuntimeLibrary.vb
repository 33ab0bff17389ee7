' Stand-in for the Windows Script Host object model (COM IWshRuntimeLibrary), which is not on this
' machine: the folder facts the program reads, taken from System.IO.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Enum DriveTypeConst
        UnknownType = 0
        CDRom = 4
    End Enum

    Public Class FileSystemObjectClass
        Public Function GetFolder(ByVal path As String) As Folder
            Return New Folder(New DirectoryInfo(path))
        End Function
    End Class

    Public Class FileSystemObject
        Inherits FileSystemObjectClass
    End Class

    Public Class Folder
        Private ReadOnly _dir As DirectoryInfo

        Public Sub New(ByVal dir As DirectoryInfo)
            If Not dir.Exists Then Throw New DirectoryNotFoundException(dir.FullName)
            _dir = dir
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _dir.Name
            End Get
        End Property

        ''' <summary>The size in bytes of every file under the folder.</summary>
        Public ReadOnly Property Size As Object
            Get
                Dim total As Long = 0
                For Each f As FileInfo In _dir.GetFiles("*", SearchOption.AllDirectories)
                    total += f.Length
                Next
                Return total
            End Get
        End Property

        Public ReadOnly Property Drive As Drive
            Get
                Return New Drive(New DriveInfo(_dir.Root.FullName))
            End Get
        End Property
    End Class

    Public Class Drive
        Private ReadOnly _info As DriveInfo

        Public Sub New(ByVal info As DriveInfo)
            _info = info
        End Sub

        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                ' In this stub every drive that is not a CD-ROM gives UnknownType, while the
                ' Windows Script Host reports removable, fixed, network and RAM disks as types of
                ' their own.
                Return If(_info.DriveType = IO.DriveType.CDRom, DriveTypeConst.CDRom, DriveTypeConst.UnknownType)
            End Get
        End Property
    End Class

End Namespace
