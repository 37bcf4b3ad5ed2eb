' Lets the user pick one agency from a list built from every resource's Agency value, then reports
' on the resources in that agency. Load collects the agency strings, hands them to CreateList and
' fills the combo from its NumberInList and UniqueMembers results. Accept compares each resource's
' agency with the choice, ignoring case, and collects the matching indices. It passes that list to
' frmReportHours only when at least one matched non-team resource has a checkout date other than
' NoDate.
Imports System.Text.RegularExpressions

Public Class frmSelectByAgency

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim NumberInList As Integer = 0
    ''' <summary>
    ''' Taken from CreateList during load; its length drives the loop that fills the combo.
    ''' </summary>
    Dim UniqueMembers() As String
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists

        FillAgencyComboBox()
    End Sub

    Private Sub FillAgencyComboBox()
        Dim Members(myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            Members(i) = myperson(i).Agency
        Next i

        ' CreateList works on this array and exposes its result through NumberInList and
        ' UniqueMembers, so those two reads must come after this call.
        CreateList.RemoveUniqueAgencyDuplicates(Members)
        NumberInList = CreateList.NumberInList
        ReDim UniqueMembers(NumberInList - 1)

        UniqueMembers = CreateList.UniqueMembers

        For i = 0 To UniqueMembers.Length - 1
            cboList.Items.Add(UniqueMembers(i))
        Next
        cboList.SelectedIndex = 0

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim i, m As Integer
        Dim name, newname, lowername, AllDetails As String
        Dim MatchFound As Boolean
        Dim Match As System.Text.RegularExpressions.Match
        Dim NewRegExp As System.Text.RegularExpressions.Regex
        Dim MyValuesForward As New ArrayList

        MatchFound = False
        If cboList.Text = "" Then
            Exit Sub
        End If

        ' Escaped and lower-cased, so the selection matches literally and ignoring case; the match
        ' is anchored, so picking "fire" does not pick "fire dept".
        newname = "^" & Regex.Escape(cboList.Text.ToLower) & "$"
        NewRegExp = New Regex(newname)

        For i = 0 To NumberOfResources - 1
            name = myperson(i).Agency
            lowername = name.ToLower
            ' Example: choosing "Police" gives the pattern "^police$", which matches an agency
            ' stored as "POLICE".
            Match = Regex.Match(lowername, newname)
            If Match.Success Then
                AllDetails = AllDetails & MakeString.FullDetails(i) & Chr(13) & Chr(10)

                ' Stores indices into myperson, not names. frmReportHours receives every match,
                ' teams included; the check below only decides whether to open it.
                MyValuesForward.Add(i)
                MatchFound = True
            End If
        Next

        ' When nothing matched, the form stays open so another agency can be chosen; otherwise it
        ' closes after the message or the report.
        If Not MatchFound Then
            MsgBox("'" & cboList.Text & "' not found")
        Else
            MatchFound = False
            For m = 0 To MyValuesForward.Count - 1
                i = CInt(MyValuesForward.Item(m))
                If myperson(i).DateCheckOut <> NoDate AndAlso Not myperson(i).IsTeam Then
                    MatchFound = True
                    Exit For
                End If
            Next m
            If Not MatchFound Then
                MsgBox("No " & cboList.Text & " resources have checked out.", 64, Title)
            Else
                Dim frmrep As New frmReportHours(MyValuesForward)
                frmrep.Icon = Me.Icon
                frmrep.ShowDialog()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnuSelectByAgency.htm")
    End Sub
End Class
