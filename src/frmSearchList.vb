' Lets the user pick one value of a resource field and lists every resource whose field contains
' it. The constructor's mode chooses the field, the title suffix and the label passed on to the
' results. Load fills the combo box from the shared resource data, calling RemoveSkillDuplicates
' or RemoveUniqueAgencyDuplicates and reading their results back from CreateList. Accept scans the
' shared myperson array, collects the indices of matches and hands them to frmSearchResults, which
' is shown modally.
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections

Public Class frmSearchList

    ''' <summary>
    ''' Count and list of distinct values read back from CreateList after a duplicate-removal call;
    ''' UniqueMembers is what fills the combo box.
    ''' </summary>
    Private NumberInList As Integer = 0
    Private UniqueMembers() As String
    ''' <summary>
    ''' Label for the searched field, appended to the title and passed to frmSearchResults; it stays
    ''' Nothing with the parameterless constructor.
    ''' </summary>
    Private WhereToSearch As String
    ''' <summary>
    ''' Holds a Globals.SearchByEnum value as an Integer. The -1 left by the parameterless
    ''' constructor matches no Case, so Load fills nothing and Accept finds nothing.
    ''' </summary>
    Private _SearchBy As Integer = -1
    Private mBothQualificationsAndSkills As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal SearchBy As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        _SearchBy = SearchBy
        ' Each mode appends its label to the title set by InitializeComponent and keeps the same
        ' label in WhereToSearch.
        Select Case _SearchBy
            Case CInt(Globals.SearchByEnum.Agency)
                Me.Text = Me.Text + "Agency"
                WhereToSearch = "Agency"
            Case CInt(Globals.SearchByEnum.Name)
                Me.Text = Me.Text + "Name"
                WhereToSearch = "Name"
            Case CInt(Globals.SearchByEnum.KindOfResource)
                Me.Text = Me.Text + "Kind Of Resource"
                WhereToSearch = "Kind Of Resource"
            Case CInt(Globals.SearchByEnum.Qualifications)
                Me.Text = Me.Text + "Qualifications"
                WhereToSearch = "Qualifications"
            Case CInt(Globals.SearchByEnum.SkillsAndEquipment)
                Me.Text = Me.Text + "Skills/Equipment"
                WhereToSearch = "Skills/Equipment"
            Case CInt(Globals.SearchByEnum.SkillAndQualifications)
                mBothQualificationsAndSkills = True
                Me.Text = Me.Text + "Qualifications And Skills/Equipment"
                WhereToSearch = "Qualifications And Skills/Equipment"
        End Select
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        ' Name has no Case here, so in that mode the combo box starts empty and the user types the
        ' value.
        Select Case _SearchBy
            Case CInt(Globals.SearchByEnum.KindOfResource)
                FillResourceComboBox()
            Case CInt(Globals.SearchByEnum.SkillsAndEquipment)
                FillSkillsEquipmentComboBox()
            Case CInt(Globals.SearchByEnum.Qualifications)
                FillQualificationsComboBox()
            Case CInt(Globals.SearchByEnum.Agency)
                FillAgencyComboBox()
            Case CInt(Globals.SearchByEnum.SkillAndQualifications)
                FillSkillAndQualificationComboBox()
        End Select
    End Sub

    Private Sub FillResourceComboBox()
        ' Sizing the drop-down to the item count shows every resource kind without scrolling;
        ' SelectedIndex 0 needs at least one entry.
        cboList.MaxDropDownItems = ResourceName.Length
        For i As Integer = 0 To ResourceName.Length - 1
            cboList.Items.Add(ResourceName(i))
        Next
        cboList.SelectedIndex = 0
    End Sub
    Private Sub FillSkillsEquipmentComboBox()
        ' Stays True only while every SkillsEquipment value seen so far is empty; the first
        ' non-empty value clears it, and the test is skipped after that.
        Dim All_Match_On_First_Check As Boolean
        All_Match_On_First_Check = True
        Dim SearchString(myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            SearchString(i) = myperson(i).SkillsEquipment
            If All_Match_On_First_Check Then If myperson(i).SkillsEquipment.Length <> 0 Then All_Match_On_First_Check = False
        Next
        ' When every person's value is empty there is nothing to offer, so the form closes from
        ' inside Load.
        If All_Match_On_First_Check Then
            MsgBox("No skills/equipment found", MsgBoxStyle.Information, Title)
            Me.Close()
        Else
            ' RemoveSkillDuplicates reports through CreateList rather than a return value, so the
            ' reads of CreateList below must come after the call.
            RemoveSkillDuplicates(SearchString)
            NumberInList = CreateList.NumberInList
            ReDim UniqueMembers(NumberInList - 1)
            UniqueMembers = CreateList.UniqueMembers
            For i = 0 To UniqueMembers.Length - 1
                cboList.Items.Add(UniqueMembers(i))
            Next
            cboList.SelectedIndex = 0
        End If
    End Sub
    Private Sub FillQualificationsComboBox()
        Dim All_Match_On_First_Check As Boolean
        All_Match_On_First_Check = True
        Dim SearchString(myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            SearchString(i) = myperson(i).Qualifications
            ' Nothing is tested before Length, so a person with no qualifications counts as empty.
            If All_Match_On_First_Check AndAlso (Not myperson(i).Qualifications Is Nothing) Then If myperson(i).Qualifications.Length <> 0 Then All_Match_On_First_Check = False
        Next
        If All_Match_On_First_Check Then
            MsgBox("No qualifications/certification found", MsgBoxStyle.Information, Title)
            Me.Close()
        Else
            RemoveSkillDuplicates(SearchString)
            NumberInList = CreateList.NumberInList
            ReDim UniqueMembers(NumberInList - 1)
            UniqueMembers = CreateList.UniqueMembers
            For i = 0 To UniqueMembers.Length - 1
                cboList.Items.Add(UniqueMembers(i))
            Next
            cboList.SelectedIndex = 0
        End If
    End Sub

    Private Sub FillSkillAndQualificationComboBox()
        Dim All_Match_On_First_Check As Boolean
        All_Match_On_First_Check = True
        ' The array is twice the people count. Skills fill slots 0 to n-1 and qualifications fill
        ' n to 2n-1, so with 3 people the qualifications go to slots 3, 4 and 5. One shared flag
        ' means a single non-empty value in either half is enough to fill the list.
        Dim SearchString(2 * myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            SearchString(i) = myperson(i).SkillsEquipment
            If All_Match_On_First_Check Then If myperson(i).SkillsEquipment.Length <> 0 Then All_Match_On_First_Check = False
        Next
        For i = 0 To myperson.Length - 1
            SearchString(myperson.Length + i) = myperson(i).Qualifications
            If All_Match_On_First_Check AndAlso (Not myperson(i).Qualifications Is Nothing) Then If myperson(i).Qualifications.Length <> 0 Then All_Match_On_First_Check = False
        Next

        If All_Match_On_First_Check Then
            MsgBox("No qualifications/skills/equipment found", MsgBoxStyle.Information, Title)
            Me.Close()
        Else
            RemoveSkillDuplicates(SearchString)
            NumberInList = CreateList.NumberInList
            ReDim UniqueMembers(NumberInList - 1)
            UniqueMembers = CreateList.UniqueMembers
            For i = 0 To UniqueMembers.Length - 1
                cboList.Items.Add(UniqueMembers(i))
            Next
            cboList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Every Agency value goes to RemoveUniqueAgencyDuplicates without the emptiness test that the
    ''' other fill methods make.
    ''' </summary>
    Private Sub FillAgencyComboBox()
        Dim SearchString(myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            SearchString(i) = myperson(i).Agency
        Next
        RemoveUniqueAgencyDuplicates(SearchString)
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
        Dim cnt As Integer
        Dim Found As Match
        Dim myRegex As Regex

        Dim OutPutString As String
        Dim objArrayList As New ArrayList
        Dim blnfound As Boolean = False
        Dim CheckForString, CheckInString, strValue As String
        Dim Value As String
        ' An empty entry does nothing.
        If cboList.Text = "" Then Exit Sub
        ' Lower-casing both the entry and each field makes the match ignore case. Escaping makes
        ' characters such as '.' or '+' match literally. The result is a plain substring test, so
        ' 'fire' matches 'Wildfire'.
        CheckForString = Regex.Escape(cboList.Text.ToLower)
        myRegex = New Regex(CheckForString)
        ' Indices run to NumberOfResources - 1, so myperson must hold at least that many entries.
        ' Each match stores its index, and those indices are what frmSearchResults receives.
        For cnt = 0 To NumberOfResources - 1
            Select Case _SearchBy
                Case CInt(Globals.SearchByEnum.Name)
                    Value = myperson(cnt).Name
                Case CInt(Globals.SearchByEnum.Agency)
                    Value = myperson(cnt).Agency
                Case CInt(Globals.SearchByEnum.KindOfResource)
                    Value = myperson(cnt).KindOfResource
                Case CInt(Globals.SearchByEnum.SkillsAndEquipment)
                    Value = myperson(cnt).SkillsEquipment
                Case CInt(Globals.SearchByEnum.Qualifications)
                    Value = myperson(cnt).Qualifications
                Case CInt(Globals.SearchByEnum.SkillAndQualifications)
                    ' Qualifications and skills are joined with a comma and searched as one
                    ' string. VB string concatenation treats Nothing as empty, so in this mode
                    ' Value is never Nothing.
                    Value = myperson(cnt).Qualifications + "," + myperson(cnt).SkillsEquipment
            End Select
            ' Skips people whose chosen field is Nothing, so they never match.
            If Not Value Is Nothing Then
                CheckInString = Value.ToLower
                Found = Regex.Match(CheckInString, CheckForString)
                If Found.Success Then
                    OutPutString += MakeString.FullDetails(cnt) + vbCrLf
                    objArrayList.Add(cnt)
                    blnfound = True
                End If
            End If

        Next
        If Not blnfound Then
            MsgBox("'" + cboList.Text + "' not found")
        Else
            ' The results form gets the typed text, the field label and the matching indices; it
            ' is shown modally and disposed once it closes.
            Dim frmSearchResults As New frmSearchResults(cboList.Text, WhereToSearch, objArrayList)
            frmSearchResults.Icon = Me.Icon
            frmSearchResults.ShowDialog()
            frmSearchResults.Dispose()
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The shared "controlless" form provides a window handle for Help.ShowHelp.
        Globals.Form.CreateControl()
        ' Opens the mnuFind.htm topic of the help file under ApplicationFolder.
        Help.ShowHelp(Globals.Form, ApplicationFolder + HelpFileName, "mnuFind.htm")
    End Sub
End Class
