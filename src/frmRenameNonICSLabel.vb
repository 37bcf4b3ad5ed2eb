Option Strict On
Option Explicit On

''' <summary>
''' The same dialog as frmRenameICSLabel, for the headers of the assigned-resources board; only the
''' window title differs.
''' </summary>
Public Class frmRenameNonICSLabel
    Inherits frmRenameICSLabel

    Public Sub New(ByVal OldName As String)
        MyBase.New(OldName)
        Me.Text = " Rename Assigned Resource Header "
    End Sub

End Class
