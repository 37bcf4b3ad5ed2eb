' Lets the user choose which resource status categories to include, as a bit mask. Accept rebuilds
' the shared AllBits from the six check boxes and sets Success to MenuReturnValues.Success. Cancel
' sets MenuReturnValues.Cancel and leaves AllBits as it was.
Option Strict On
Option Explicit On 

Public Class frmSavePatialStatus

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Success = MenuReturnValues.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Creating the main form's control first ensures it has a window handle to own the help
        ' window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "SavePartialStatus.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        ' Cleared first so that boxes unchecked since the last use drop out of the mask; for
        ' example, checking only the first and fourth boxes gives Bits(0) Or Bits(3).
        AllBits = 0

        If cboResource.Checked Then
            AllBits = AllBits Or Bits(0)
        End If

        If cboCheckedIn.Checked Then
            AllBits = AllBits Or Bits(1)
        End If

        If cboAssigned.Checked Then
            AllBits = AllBits Or Bits(2)
        End If

        If cboAvailable.Checked Then
            AllBits = AllBits Or Bits(3)
        End If

        If cboOutOfService.Checked Then
            AllBits = AllBits Or Bits(4)
        End If

        If cboCheckedOut.Checked Then
            AllBits = AllBits Or Bits(5)
        End If

        Success = MenuReturnValues.Success
        Me.Close()

    End Sub

End Class
