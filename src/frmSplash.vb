Option Strict On
Option Explicit On

''' <summary>
''' Start-up window with the program's title and version. Continue goes on to build the board;
''' Exit sets Globals.Success to Failure, which makes the caller end the program. The title-bar
''' close is taken away, so these two buttons are the only ways out.
''' </summary>
Public Class frmSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

        Globals.Success = MenuReturnValues.Success
        Me.Close()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Globals.Success = MenuReturnValues.Failure
        Me.Close()

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CloseButton.Disable(Me)
        lblTitle.Text = Globals.Title
        lblVersion.Text = "Version " & Globals.Version
        btnContinue.Focus()

    End Sub

End Class
