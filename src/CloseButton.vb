Option Strict On
Option Explicit On

''' <summary>
''' Takes the close box away from a form's title bar, so that the form's own buttons are the only
''' way out of it.
''' </summary>
Public Class CloseButton

    ''' <summary>
    ''' Without the control box the title bar has no close, minimize or maximize button and no
    ''' window menu.
    ''' </summary>
    Public Shared Sub Disable(ByVal frm As System.Windows.Forms.Form)
        frm.ControlBox = False
    End Sub

End Class
