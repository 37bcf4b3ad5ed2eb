''' <summary>
''' Dialog that asks for a search term. Load appends ResourceFileName to the caption and clears the
''' box. Accept trims the text, stays open if the box is empty or the InvalidCharacter flag comes
''' back set, and otherwise stores the text lowercased in StringToMatch and closes. Cancel closes
''' with StringToMatch unchanged, and Help opens the "mnufind.htm" topic.
''' </summary>
Public Class frmFindInTCards

    Private _StringToMatch As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Property StringToMatch() As String
        Get
            Return _StringToMatch
        End Get
        Set(ByVal Value As String)
            _StringToMatch = Value
        End Set
    End Property

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & ResourceFileName    'Module variable
        Me.btnHelp.Enabled = HelpExists         'Module variable
        txtSearch.Text = ""
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Trimmed text is written back, so a box holding only spaces counts as empty.
        txtSearch.Text = txtSearch.Text.Trim
        If txtSearch.Text = "" Then
            Exit Sub
        End If
        ' Cleared before the check so a stale value cannot block a valid term.
        InvalidCharacter = False
        TestInput.IterateTextBox(Me)                'Sets the InvalidCharacter variable
        If InvalidCharacter = True Then Exit Sub
        Dim matchString As String = txtSearch.Text.ToLower
        _StringToMatch = matchString
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' CreateControl makes sure Globals.Form has its handle before it is used as the parent of
        ' the help window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnufind.htm")
    End Sub
End Class
