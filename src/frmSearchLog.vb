' Finds every occurrence of a typed text in the log RichTextBox handed to the constructor and
' marks each one bold red, ignoring case. The highlighting lives only in that box. The
' clear-highlight menu rebuilds the box's text from Globals.strLog, one entry per line, which
' drops all formatting.
Imports Microsoft.VisualBasic

Imports System
Public Class frmSearchLog

    Private rtxtLog As System.Windows.Forms.RichTextBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Keeps the caller's box itself, so the highlighting shows in the caller's log view; the
    ''' parameterless constructor leaves it Nothing.
    ''' </summary>
    Public Sub New(ByVal rtb As RichTextBox)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        rtxtLog = rtb
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        txtSearch.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim Line As Integer
        Dim blnfound As Boolean = False
        Dim Start, Finish As Integer
        Dim Fnt As Font
        If txtSearch.Text = "" Then Exit Sub
        ' Start is the end bound for each Find. Finish is the start of the last case-insensitive
        ' match, or -1 when there is none; in that case the loop never runs and the not-found
        ' message shows.
        Start = rtxtLog.TextLength
        Finish = rtxtLog.Text.ToLower.LastIndexOf(txtSearch.Text.ToLower)
        Line = 0
        Do While Line <= Finish
            ' The match Find returns is selected, so the font and colour below apply to it. Without
            ' MatchCase the search ignores case, as the index lookups do.
            rtxtLog.Select(rtxtLog.Find(txtSearch.Text, Line, Start, RichTextBoxFinds.None), txtSearch.Text.Length)
            Fnt = New Font(rtxtLog.Font, FontStyle.Bold)
            rtxtLog.SelectionFont = Fnt
            rtxtLog.SelectionColor = Color.Red
            ' Advances to one past the start of the match just marked, so the next Find looks
            ' beyond it. With the text 'ab ab' and the search 'ab', Finish is 3 and Line goes 0,
            ' 1, then 4, so the loop stops after two matches.
            Line = rtxtLog.Text.ToLower.IndexOf(txtSearch.Text.ToLower, Line) + 1
            blnfound = True
        Loop
        ' Moves the caret back to the top of the log.
        rtxtLog.SelectionStart = 0
        If Not blnfound Then
            MsgBox("'" + txtSearch.Text + "' not found", MsgBoxStyle.Information, Global.SARTCards.Globals.Title)
        End If
    End Sub

    Private Sub mnuClearHighlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearHighlight.Click
        ' Reloading the text from the log entries removes all bold and red formatting.
        rtxtLog.Text = ""
        For x As Integer = 0 To Global.SARTCards.Globals.strLog.Count - 1
            rtxtLog.Text += CStr(Global.SARTCards.Globals.strLog(x)) + vbCrLf
        Next
    End Sub
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder + HelpFileName, "log.htm")
    End Sub

End Class
