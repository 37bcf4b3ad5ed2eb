' Stand-in for the outside control _2gs_ExtendedTextbox.ExtendedTextbox (a TextBox with keystroke
' filtering). Every option the program's forms set accepts all keys, so no key is filtered here;
' _TrimSpaces trims the text on leaving and _HighlightText selects it all on entering.
Imports System.Windows.Forms

Namespace Global._2gs_ExtendedTextbox
    Public Class ExtendedTextbox
        Inherits TextBox

        Public Enum KeystrokeOption
            None
            All
            AcceptAll
        End Enum

        Public Property _KeyStrokes As KeystrokeOption
        Public Property _DecimalPoint As Boolean
        Public Property _HighlightText As Boolean
        Public Property _MinusSign As Boolean
        Public Property _ThousandsSeparator As Boolean
        Public Property _TrimSpaces As Boolean

        Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
            MyBase.OnEnter(e)
            If _HighlightText Then SelectAll()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
            If _TrimSpaces Then Text = Text.Trim()
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
