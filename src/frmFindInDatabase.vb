''' <summary>
''' Dialog that asks for a free-text search term and hands it back lowercased through StringToMatch.
''' The SearchBy constructor adds "Agency" (0) or "Name" (1) to the caption, and Load then appends
''' ResourceFileName after it. Accept trims the box, stays open on empty text or when the
''' InvalidCharacter flag comes back set, and otherwise stores the text and closes. Cancel closes
''' without touching StringToMatch, so a caller that reads "" can treat it as no search.
''' </summary>
Public Class frmFindInDatabase

    Private _StringToMatch As String = ""
    Private _SearchBy As Integer
    Dim WhereToSearch As String
    Dim AnySearch As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Any SearchBy other than 0 or 1 leaves the designer caption unchanged.
    ''' </summary>
    Public Sub New(ByVal SearchBy As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _SearchBy = SearchBy
        Select Case _SearchBy
            Case 0 'Agency
                Me.Text = Me.Text & "Agency"
                WhereToSearch = "Agency"
            Case 1 'Name
                Me.Text = Me.Text & "Name"
                WhereToSearch = "Name"
                AnySearch = False
        End Select
    End Sub

    ''' <summary>
    ''' Holds whatever the caller set, or "", until a successful Accept replaces it.
    ''' </summary>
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
        ' Writing the trimmed text back lets the check below and the stored value see the same
        ' text; a box of only spaces becomes empty and Accept does nothing.
        txtSearch.Text = txtSearch.Text.Trim
        If txtSearch.Text = "" Then
            Exit Sub
        End If
        ' The flag is cleared first so a result from an earlier check cannot block this one.
        InvalidCharacter = False
        TestInput.IterateTextBox(Me)                'Sets the InvalidCharacter variable
        If InvalidCharacter = True Then Exit Sub
        ' For example, " Fire Dept " is stored as "fire dept".
        Dim matchString As String = txtSearch.Text.ToLower
        _StringToMatch = matchString
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnuResourceFile.htm")
    End Sub
End Class
