Option Strict On
Option Explicit On 

Imports Scripting
Imports System.IO

Public Class FreeDiskSpace

    'This will return the total free space for the given drive. Use this for checking if there is enough space to send a file to CD
    Public Shared Function Drive(ByVal driveletter As String) As String

        Dim returnquantity As String
        Dim spaceavailable As String = ""
        Dim LogicalDrives() As String = System.IO.Directory.GetLogicalDrives


        Dim driveName As String
        For Each driveName In LogicalDrives
            ' GetLogicalDrives returns roots such as "C:\", so driveletter must be given in that
            ' form; case is ignored.
            If (driveName.ToLower = driveletter.ToLower) Then
                Dim fso As New FileSystemObject
                Dim d As Scripting.Drive = fso.GetDrive(driveName)
                If d.IsReady = True Then
                    spaceavailable = CStr(d.FreeSpace)
                    returnquantity = spaceavailable
                    Return returnquantity
                End If
            End If
        Next

        Throw New IOException("Drive not found or not ready: " & driveletter)

    End Function
 
End Class
