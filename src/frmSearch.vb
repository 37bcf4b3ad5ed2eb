' Searches the shared resource list by agency or by name, treating the typed text as a
' case-insensitive regular expression. Accept trims and lowercases the text and checks that it
' compiles. It then collects the indexes of matching entries among the first NumberOfResources
' items of myperson and shows them in frmSearchResults as a modal dialog.
Option Strict On
Option Explicit On 

Imports System.Text.RegularExpressions

Public Class frmSearch

    Private _SearchBy As Integer
    Private WhereToSearch As String

    ''' <summary>
    ''' Leaves _SearchBy at 0, so Accept matches against Agency, but the caption and WhereToSearch
    ''' stay unset.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' SearchBy 0 searches Agency and 1 searches Name; the mode word is appended to the designer
    ''' caption and passed on to the results form.
    ''' </summary>
    Public Sub New(ByVal SearchBy As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _SearchBy = SearchBy

        Select Case _SearchBy
            Case 0
                Me.Text = Me.Text + "Agency"
                WhereToSearch = "Agency"
            Case 1
                Me.Text = Me.Text + "Name"
                WhereToSearch = "Name"
        End Select

    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        txtSearch.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        Dim i As Integer
        Dim Found As Boolean
        Dim CleanUpAndListIt As String
        Dim SearchPoint As Regex
        Dim ResultsOfSearch As Match
        Dim SearchResults As New ArrayList

        ' The trimmed text is written back so the messages and the results form show it without
        ' surrounding spaces; blank input does nothing.
        txtSearch.Text = txtSearch.Text.Trim()
        If txtSearch.Text = "" Then
            Exit Sub
        End If
        Found = False
        CleanUpAndListIt = txtSearch.Text.ToLower

        ' The text is a regular expression, so "." or "*" act as pattern syntax, and an invalid
        ' one such as "(" is reported.
        Try
            SearchPoint = New Regex(CleanUpAndListIt)
        Catch ex As ArgumentException
            MsgBox("'" + txtSearch.Text & "' is not a valid search")
            Exit Sub
        End Try

        Dim OurName As String = Nothing, FormatedName As String
        For i = 0 To NumberOfResources - 1
            Select Case _SearchBy
                Case 1
                    OurName = myperson(i).Name
                Case 0
                    OurName = myperson(i).Agency
            End Select

            ' Lowercasing both the pattern and each value makes the match ignore case; for
            ' example, "smi" finds "Smith".
            FormatedName = OurName.ToLower

            ' The pattern is not anchored, so a match anywhere in the value counts, and each
            ' entry's index is added at most once.
            ResultsOfSearch = Regex.Match(FormatedName, CleanUpAndListIt)
            If ResultsOfSearch.Success Then
                SearchResults.Add(i)
                Found = True
            End If

        Next

        If Not Found Then
            MsgBox("'" + txtSearch.Text & "' not found")
            Exit Sub
        End If

        ' Receives the text as typed, the mode word and the matching indexes in list order.
        Dim testform As New frmSearchResults(txtSearch.Text, WhereToSearch, SearchResults)

        testform.Icon = Me.Icon
        testform.ShowDialog()
        ' Disposed here because a form closed after ShowDialog is hidden rather than disposed.
        testform.Dispose()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnuFind.htm")
    End Sub

End Class
