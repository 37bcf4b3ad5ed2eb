Option Strict On
Option Explicit On

''' <summary>
''' Modeless notice shown while the board is built. It has no buttons; the form that shows it also
''' closes it.
''' </summary>
Public Class frmPleaseWait

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
