' Stand-in for the COM interop Interop.Scripting.dll (the scripting runtime's FileSystemObject).
' Only what FreeDiskSpace calls is here, answered from System.IO.DriveInfo.
Namespace Global.Scripting
    Public Class FileSystemObject
        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(New System.IO.DriveInfo(DriveSpec))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly mDrive As System.IO.DriveInfo

        Friend Sub New(ByVal info As System.IO.DriveInfo)
            mDrive = info
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return mDrive.IsReady
            End Get
        End Property

        Public ReadOnly Property FreeSpace As Object
            Get
                Return mDrive.AvailableFreeSpace
            End Get
        End Property
    End Class
End Namespace
