Public Class frmNumberOfTCards

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Application.Exit() 'end program (7/8/01)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'launch help to the right page on the format (setup-form variables)
        ' Hidden form whose handle parents the help window.
        Globals.Form.CreateControl()
        System.Windows.Forms.Help.ShowHelp(Globals.Form, Globals.ApplicationFolder & Globals.HelpFileName, "maximumnumberofTCards.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' The designer limits the spinner to 100–500 in steps of 100.
        Globals.NumberOfLabels = CInt(Me.NumericUpDown1.Text)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Overrides the designer's starting value of 100 with 200.
    ''' </summary>
    Private Sub frmNumberOfTCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set max value for choice
        Me.NumericUpDown1.Text = "200"
    End Sub
End Class
