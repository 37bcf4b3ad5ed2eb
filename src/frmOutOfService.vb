''' <summary>
''' Lets the user choose why one resource is out of service. The caller sets ResourceNumber before
''' the form loads. Load uses it to title the form and to check the radio button for that person's
''' current reason code. Accept turns the checked button into a code, stores it in OOS and closes
''' with OK, so the caller reads OOS after the dialog returns.
''' </summary>
Public Class frmOutOfService

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'launch help to the right page on the format (setup-form variables)
        ' Hidden form whose handle parents the help window.
        Globals.Form.CreateControl()
        System.Windows.Forms.Help.ShowHelp(Globals.Form, Globals.ApplicationFolder & Globals.HelpFileName, "outofservice.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        ' Comparing with the constant is the same as testing Checked directly; the buttons are
        ' tried in order and the first checked one wins.
        Const cTrue As Boolean = True
        'if not valid no reason given set error message active
        If cTrue = rdoResting.Checked Then
            mOOS = 1
        Else
            If cTrue = rdoPersonal.Checked Then
                mOOS = 2
            Else
                If cTrue = rdoMechanical.Checked Then
                    mOOS = 3
                Else
                    If cTrue = rdoEnvironment.Checked Then
                        mOOS = 4
                    Else
                        ' -1 marks that no reason was chosen, yet the dialog still closes with OK.
                        mOOS = -1
                    End If
                End If
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, since Load indexes Globals.myperson with it.
    ''' </summary>
    Private mResourceNumber As Integer
    Public Property ResourceNumber() As Integer
        Get
            Return mResourceNumber
        End Get
        Set(ByVal Value As Integer)
            mResourceNumber = Value
        End Set
    End Property

    Private mOOS As Integer
    ''' <summary>
    ''' Codes are 1 resting, 2 personal, 3 mechanical, 4 environment, or -1 for none.
    ''' </summary>
    Public Property OOS() As Integer
        Get
            Return mOOS
        End Get
        Set(ByVal Value As Integer)
            mOOS = Value
        End Set
    End Property

    Private Sub frmOutOfService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Help stays disabled when the help file is missing.
        btnHelp.Enabled = Globals.HelpExists
        Me.Text = " " & MakeString.MakeName(Me.mResourceNumber) & " "
        ' A code of 0 or less, or above 4, checks no button and leaves the radio buttons as the
        ' designer set them.
        If Globals.myperson(mResourceNumber).OutOfService > 0 Then
            Select Case Globals.myperson(mResourceNumber).OutOfService
                Case 1
                    rdoResting.Checked = True
                    rdoPersonal.Checked = False
                    rdoMechanical.Checked = False
                    rdoEnvironment.Checked = False
                Case 2
                    rdoResting.Checked = False
                    rdoPersonal.Checked = True
                    rdoMechanical.Checked = False
                    rdoEnvironment.Checked = False
                Case 3
                    rdoResting.Checked = False
                    rdoPersonal.Checked = False
                    rdoMechanical.Checked = True
                    rdoEnvironment.Checked = False
                Case 4
                    rdoResting.Checked = False
                    rdoPersonal.Checked = False
                    rdoMechanical.Checked = False
                    rdoEnvironment.Checked = True
            End Select
        End If
    End Sub
End Class
