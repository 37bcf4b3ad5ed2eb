Option Strict On
Option Explicit On

Imports System.Security.Principal

''' <summary>
''' Who is logged on and whether that user is an administrator, for the bug report.
''' </summary>
Public Class AdminPrivileges

    Public Shared Function LogonUser() As String
        Return Environment.UserName
    End Function

    ''' <summary>
    ''' On Windows the user's token is asked for the Administrators role. Unix has no such role, so
    ''' there the administrator is root.
    ''' </summary>
    Public Shared Function AuthCheck() As Boolean
        If Environment.OSVersion.Platform = PlatformID.Unix OrElse Environment.OSVersion.Platform = PlatformID.MacOSX Then
            Return Environment.UserName = "root"
        End If
        Dim principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

End Class
