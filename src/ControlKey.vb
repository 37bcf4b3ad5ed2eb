Option Strict On
Option Explicit On

''' <summary>
''' Keyboard state that forms read unqualified.
''' </summary>
Public Module ControlKey

    ''' <summary>
    ''' True while a Ctrl key is held down at the time of the call.
    ''' </summary>
    Public Function ControlKeyWasPressed() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

End Module
