''' <summary>
''' Shows previously used skills or qualifications as checkable list items and, on Accept, builds a
''' comma-separated string from the checked ones. The constructor flag picks the mode and the title.
''' The Load handler fills the list. In qualifications mode it first shows a selection dialog, and
''' the string chosen there joins the pool. Both fill routines gather raw strings from the database
''' arrays or the local person arrays, pass them through CreateList.RemoveSkillDuplicates, and add
''' the non-blank unique entries. Callers read CommaSeparatedString after the dialog closes.
''' </summary>
Public Class frmUsedSkillsAndQuals
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New(ByVal Skills As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        blnSkills = Skills
        If blnSkills Then
            Me.Text = "Previously Used Skills"
        Else
            Me.Text = "Previously Used Qualifications"
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Stays empty if the form is closed with Cancel. Only Accept appends to it.
    ''' </summary>
    Private ReturnString As String = ""
    Private blnSkills As Boolean
    Private NumberInList As Integer = 0
    Private UniqueMembers() As String

    Private Sub FrmUsedSkillsAndQuals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnSkills Then
            FillSkillsListView()
        Else
            ' The selection dialog is modal, so its StringToAdd is read only after the user
            ' finishes and before it is disposed.
            Dim frmSelectQuals As New frmSelectQualifications
            Dim QualsToAdd As String = ""
            frmSelectQuals.Icon = Me.Icon
            frmSelectQuals.ShowDialog()
            QualsToAdd = frmSelectQuals.StringToAdd
            frmSelectQuals.Dispose()
            FillQualListView(QualsToAdd)
        End If
    End Sub

    ''' <summary>
    ''' Each checked item is followed by ", ". For example, checking "Welding" then "Rigging" gives
    ''' "Welding, Rigging, ".
    ''' </summary>
    Public ReadOnly Property CommaSeparatedString() As String
        Get
            Return ReturnString
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The shared form with a created handle serves as the parent for the help window.
        Globals.Form.CreateControl()
        ' Opens the "used.htm" topic of the help file in the application folder.
        System.Windows.Forms.Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "used.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim Counter As Integer
        ' Items are appended in list order, not in the order they were checked.
        For Counter = 0 To lvwAlreadyUsed.Items.Count - 1
            If lvwAlreadyUsed.Items.Item(Counter).Checked Then
                ReturnString = ReturnString & lvwAlreadyUsed.Items(Counter).Text & ", "
            End If
        Next
        Me.Close()
    End Sub

#Region " Functions "

    Private Sub FillSkillsListView()
        Dim RawList() As String
        Dim ListEmpty As Boolean = True
        ' With no resources in either source, the method returns without adding items or closing
        ' the form, so the dialog shows an empty list.
        If NumberOfDatabaseResources = 0 And NumberOfResources = 0 Then Exit Sub
        ' LowerBound is the count of ExtensiveSkills entries placed after the per-person entries.
        ' For example, 3 persons and 2 extensive skills fill indexes 0–2 with person skills and
        ' 3–4 with extensive skills.
        Dim LowerBound As Integer = ExtensiveSkills.Length
        Dim Counter As Integer
        ' Database resources take priority. The local myperson array is used only when there are
        ' none.
        If NumberOfDatabaseResources > 0 Then

            ReDim RawList(0 To mypersonDatabase.Length - 1 + LowerBound)
            For Counter = 0 To mypersonDatabase.Length - 1
                RawList(Counter) = mypersonDatabase(Counter).SkillsEquipment
            Next
            Dim Extensive As Integer = 0
            For Counter = mypersonDatabase.Length To mypersonDatabase.Length - 1 + LowerBound
                RawList(Counter) = ExtensiveSkills(Extensive)
                Extensive += 1
            Next
        Else
            ReDim RawList(0 To myperson.Length - 1 + LowerBound)
            For Counter = 0 To myperson.Length - 1
                RawList(Counter) = myperson(Counter).SkillsEquipment
            Next
            Dim Extensive As Integer = 0
            For Counter = myperson.Length To myperson.Length - 1 + LowerBound
                RawList(Counter) = ExtensiveSkills(Extensive)
                Extensive += 1
            Next
        End If
        If RawList.Length = 0 Then
            MsgBox("No previous skills", MsgBoxStyle.Information, Title)
            ' Zero opacity keeps the form from flashing on screen while it closes during Load.
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If

        CreateList.RemoveSkillDuplicates(RawList)
        NumberInList = CreateList.NumberInList
        ' A count of -1 from CreateList means there are no unique entries to show.
        If NumberInList = -1 Then
            MsgBox("No previous skills", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If
        ReDim UniqueMembers(0 To NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        ' Entries that are empty or only whitespace are skipped. A pool made up only of blanks
        ' therefore ends in the empty-list message.
        For Counter = 0 To UniqueMembers.Length - 1
            If UniqueMembers(Counter).Trim.Length > 0 Then
                lvwAlreadyUsed.Items.Add(UniqueMembers(Counter))
                ListEmpty = False
            End If
        Next
        If ListEmpty Then
            MsgBox("No previous skills", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If

    End Sub
    Private Sub FillQualListView(ByVal QualsToAdd As String)
        Dim RawList() As String
        Dim ListEmpty As Boolean = True
        ' Slot 0 holds the string from the selection dialog, so per-person qualifications are
        ' shifted up by one. For example, 4 persons fill indexes 1–4, giving 5 entries in all.
        ReDim RawList(0)
        RawList(0) = QualsToAdd
        Dim Counter As Integer
        If NumberOfDatabaseResources > 0 Then
            ReDim Preserve RawList(0 To mypersonDatabase.Length)
            For Counter = 0 To mypersonDatabase.Length - 1
                RawList(Counter + 1) = mypersonDatabase(Counter).Qualifications
            Next
        Else
            ' When neither source has resources, RawList holds only the selected string.
            If NumberOfResources > 0 Then
                ReDim Preserve RawList(0 To myperson.Length)
                For Counter = 0 To myperson.Length - 1
                    RawList(Counter + 1) = myperson(Counter).Qualifications
                Next
            End If
        End If
        If RawList.Length = 0 Then
            MsgBox("No qualifications", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If

        CreateList.RemoveSkillDuplicates(RawList)
        NumberInList = CreateList.NumberInList
        If NumberInList = -1 Then
            MsgBox("No qualifications", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If
        ' As in the skills routine, the unique entries come from CreateList after duplicate
        ' removal.
        ReDim UniqueMembers(0 To NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        For Counter = 0 To UniqueMembers.Length - 1
            If UniqueMembers(Counter).Trim.Length > 0 Then
                Me.lvwAlreadyUsed.Items.Add(UniqueMembers(Counter))
                ListEmpty = False
            End If
        Next
        If ListEmpty Then
            MsgBox("No qualifications", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If

    End Sub
#End Region

End Class
