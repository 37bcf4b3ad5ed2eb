''' <summary>
''' Asks for the operational period number, shows it in the main T-card window's title and records
''' it in the log. Cancel closes without changing either one. Load puts focus on the spinner so a
''' typed number goes straight in.
''' </summary>
Public Class frmOperationalPeriod

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'launch help to the right page on the format (setup-form variables)
        ' Hidden form whose handle parents the help window.
        Globals.Form.CreateControl()
        System.Windows.Forms.Help.ShowHelp(Globals.Form, Globals.ApplicationFolder & Globals.HelpFileName, "OP.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim response As String
        response = NumericUpDown1.Text
        ' The spinner's text is used as shown, so a value of 3 gives the title " SAR T-Cards:
        ' Operational Period 3".
        Globals.frmSARTCards.Text = " SAR T-Cards: Operational Period " & response
        MakeString.AddToLog("Operational Period " & response, True)
        Me.Close()
    End Sub

    Private Sub frmOperationalPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericUpDown1.Focus()
    End Sub

End Class
