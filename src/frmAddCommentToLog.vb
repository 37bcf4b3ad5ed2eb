' Lets the user type a comment and, if it passes the character checks, records it in the log with
' the prefix "Comment: ". Accept validates and logs, Cancel just closes, and Help opens this
' form's page in the help file.
Option Strict On
Option Explicit On

Public Class frmAddCommentToLog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, Globals.ApplicationFolder & Globals.HelpFileName, "mnuAddCommentToLog.htm")

    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        ' Trimmed first so a comment of only spaces counts as empty and the form closes without
        ' logging anything.
        txtComment.Text = txtComment.Text.Trim
        If txtComment.Text = "" Then
            Me.Close()
            Exit Sub
        End If

        ' The shared flag is cleared before the scan and read right after it; True ends the click
        ' with the form still open.
        Globals.InvalidCharacter = False
        TestInput.IterateTextBox(Me)

        If Globals.InvalidCharacter = True Then Exit Sub

        If Not TestInput.CheckValidCharactersInComment(txtComment.Text) Then
            MsgBox("Please remove the character ~ from the comment.", _
                       MsgBoxStyle.Information, Globals.Title)
            txtComment.Focus()
            Exit Sub
        End If


        MakeString.AddToLog("Comment: " & txtComment.Text, True)
        Me.Close()

    End Sub

    Private Sub frmAddCommentToLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnHelp.Enabled = Globals.HelpExists

        txtComment.Text = ""

    End Sub

End Class
