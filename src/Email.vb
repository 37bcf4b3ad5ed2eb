Option Strict On
Option Explicit On

''' <summary>
''' Starts a new message in the user's e-mail program through a mailto link.
''' </summary>
Public Class Email

    ''' <summary>
    ''' Subject and body are escaped, so spaces, line breaks, ampersands and question marks reach
    ''' the message as written.
    ''' </summary>
    Public Shared Sub Open(ByVal Address As String, ByVal Subject As String, ByVal Body As String)
        Dim link As String
        link = "mailto:" & Address & "?subject=" & Uri.EscapeDataString(Subject) & "&body=" & Uri.EscapeDataString(Body)
        Try
            Process.Start(link)
        Catch ex As Exception
            MsgBox("Unable to open the e-mail program.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Globals.Title)
        End Try
    End Sub

End Class
