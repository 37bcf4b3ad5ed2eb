' Provides a dialog that either creates a new team resource with its first member or edits an
' existing team's name, radio frequencies, skills and comments, all held in the shared myperson
' array. The caller sets Create, TeamResourceNumber and MemberResourceNumber before showing the
' form. Load reads these values to clear or fill the boxes, and Accept checks every field before
' writing anything back. In create mode Accept builds the team, logs it, adds the member through
' the shared AddPersonToTeam and places the team's label. In edit mode it renames the team and
' every crew member's team name, then refreshes the team's label. Team names carry a crew count in
' parentheses, which is stripped for display and rebuilt on save.
Option Strict On
Option Explicit On 

Public Class frmCreateTeam

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Keeps the kind of resource for MakeNewTeam and shows it in the title, so a kind of "Engine"
    ''' gives the caption "Create Engine Team".
    ''' </summary>
    Public Sub New(ByVal KindOfResource As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mKindOfResource = KindOfResource
        Text = "Create " & KindOfResource & " Team"
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private mCreate As Boolean
    ''' <summary>
    ''' The value -1 means no resource has been given yet.
    ''' </summary>
    Private mTeamResourceNumber As Integer = -1
    Private mMemberResourceNumber As Integer = -1
    Private mKindOfResource As String
    Private mFromLabel As New System.Windows.Forms.Label

    Private Sub frmCreateTeam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnHelp.Enabled = HelpExists
        FillAgencyComboBox()
        ' Create mode starts from blank boxes. Edit mode copies the team's stored values and turns
        ' the ~ markers in its comments back into line breaks.
        If mCreate Then
            txtTeamName.Text = ""
            txtRadioFrequencyReceive.Text = ""
            txtSkillsEquipment.Text = ""
            txtComments.Text = ""
            txtRadioFrequencyTransmit.Text = ""
            txtChannelName.Text = ""
            txtTone.Text = ""
        Else
            ' In edit mode both indexes must be set before the form is shown; otherwise the
            ' message appears and every box stays empty.
            If mTeamResourceNumber = -1 Then
                MsgBox("No team resource")
                Return
            End If
            If mMemberResourceNumber = -1 Then
                MsgBox("No member resource")
                Return
            End If
            ' The name is shown without its " (n)" crew count, which Accept adds back.
            txtTeamName.Text = RemoveParentheses(myperson(mTeamResourceNumber).Name)
            txtRadioFrequencyReceive.Text = myperson(mTeamResourceNumber).RadioFrequencyReceive
            txtRadioFrequencyTransmit.Text = myperson(mTeamResourceNumber).RadioFrequencyTransmit
            txtSkillsEquipment.Text = myperson(mTeamResourceNumber).SkillsEquipment
            txtComments.Text = ReplaceTwiddleWithCRLF(myperson(mTeamResourceNumber).Comments)
        End If
        txtTeamName.Focus()

    End Sub

    Private Sub FillAgencyComboBox()

        ' The agency of every resource is gathered, passed to RemoveUniqueAgencyDuplicates, and
        ' the combo box is then filled from CreateList.UniqueMembers.
        Dim StrMember(myperson.Length - 1) As String
        Dim i As Integer
        For i = 0 To myperson.Length - 1
            StrMember(i) = myperson(i).Agency
        Next
        RemoveUniqueAgencyDuplicates(StrMember)
        Dim NumberOfMembers As Integer = NumberInList
        Dim UniqueMembers(NumberOfMembers - 1) As String
        UniqueMembers = CreateList.UniqueMembers
        For i = 0 To UniqueMembers.Length - 1
            cboList.Items.Add(UniqueMembers(i))
        Next i

    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Trimming first means the blank check, the character checks and the saved name all see
        ' the same text.
        txtTeamName.Text = txtTeamName.Text.Trim
        txtSkillsEquipment.Text = RemoveInitialAndFinalCommas(txtSkillsEquipment.Text.Trim)

        If IsBlankTextBox(txtTeamName, "Please enter a Team Name") Then Return
        Dim TeamName As String = txtTeamName.Text
        If AnyParenthesesInString(TeamName) Then
            MsgBox("The team name '" & TeamName & "' must not contain any of the three characters" _
            & vbCrLf & "(  )  " & Globals.FileSeperator & vbCrLf & "Please correct this.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information _
            Or MsgBoxStyle.ApplicationModal, Globals.Title)
            txtTeamName.Focus()
            Return
        End If
        ' The team being edited does not clash with its own name; in create mode the index is -1.
        If IsNotUniqueTeamName(TeamName, mTeamResourceNumber) Then
            MsgBox("The team name '" & TeamName & "' is already in use.  Please use a different one.", MsgBoxStyle.OKOnly _
                   Or MsgBoxStyle.Information _
                    Or MsgBoxStyle.ApplicationModal, Globals.Title)
            txtTeamName.Focus()
            Return
        End If

        ' IterateTextBox and IterateComboBox report a bad character by setting the shared
        ' InvalidCharacter flag, so the flag is cleared before each pass and tested right after
        ' it.
        InvalidCharacter = False
        IterateTextBox(Me)
        If InvalidCharacter Then Return
        InvalidCharacter = False
        IterateComboBox(Me)
        If InvalidCharacter Then Return
        txtSkillsEquipment.Text = RemoveInitialAndFinalCommas(txtSkillsEquipment.Text.Trim)
        If AnyDoubleCommasInString(txtSkillsEquipment.Text) Then
            MsgBox("Please remove the repeated commas in the list of Skills", MsgBoxStyle.OKOnly _
                   Or MsgBoxStyle.Information _
                    Or MsgBoxStyle.ApplicationModal, Globals.Title)
            txtSkillsEquipment.Focus()
            Return
        End If
        ' The ~ character is refused because comments are stored with line breaks turned into ~,
        ' so a typed one would come back as a line break.
        If Not CheckValidCharactersInComment(txtComments.Text) Then
            MsgBox("Please remove the character ~ from the comment.", MsgBoxStyle.OKOnly _
                           Or MsgBoxStyle.Information _
                            Or MsgBoxStyle.ApplicationModal, Globals.Title)
            txtComments.Focus()
            Return
        End If
        ' In edit mode the team takes the edited fields in place, and its members its new name.
        If Not mCreate Then
            ' A team named Alpha with 3 crew members is saved as "Alpha (3)"; the count comes from
            ' CrewMembers, which edit mode does not change.
            myperson(mTeamResourceNumber).Name = TeamName & " (" & myperson(mTeamResourceNumber).CrewMembers.Count & ")"
            myperson(mTeamResourceNumber).RadioFrequencyReceive = txtRadioFrequencyReceive.Text.Trim
            myperson(mTeamResourceNumber).RadioFrequencyTransmit = txtRadioFrequencyTransmit.Text.Trim
            myperson(mTeamResourceNumber).SkillsEquipment = txtSkillsEquipment.Text
            myperson(mTeamResourceNumber).Comments = ReplaceCRLFWithTwiddle(txtComments.Text.Trim)
            ' CrewMembers holds member IDs as strings, so each one is turned back into an array
            ' index through GetResourceNumber.
            For Each Member As String In myperson(mTeamResourceNumber).CrewMembers
                myperson(GetResourceNumber(CInt(Member))).TeamName = TeamName
            Next
            ' The team's label at its grid position shows the new name at once.
            Globals.labels(myperson(mTeamResourceNumber).Row, myperson(mTeamResourceNumber).Column).Text = myperson(mTeamResourceNumber).Name
            Me.Close()
            Return
        End If
        MakeNewTeam(TeamName, cboList.Text, _
        mKindOfResource, txtSkillsEquipment.Text.Trim, txtRadioFrequencyReceive.Text.Trim, txtRadioFrequencyTransmit.Text.Trim, txtChannelName.Text.Trim _
        , txtTone.Text.Trim _
        , ReplaceCRLFWithTwiddle(txtComments.Text.Trim))

        ' The new team is taken to sit at index NumberOfResources, which is read before
        ' BumpNumberOfResources advances the count. The time entry, the log, the first member and
        ' the label all use that index.
        Dim ResourceNumber As Integer = NumberOfResources
        AddTime(ResourceNumber)
        AddToLog(ResourceNumber)
        AddPersonToTeam(MemberResourceNumber, ResourceNumber)
        BumpNumberOfResources()
        InsertLabel(ResourceNumber, 1)
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Globals.Form has its handle created before it serves as the parent of the help window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "createteam.htm")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Moves a resource into a team. The member takes the team's location if the team has one, and
    ''' gets the team's comments added after its own with commentseperator between them. The team's
    ''' crew count is then rebuilt from the new crew size, so "Alpha (2)" becomes "Alpha (3)".
    ''' </summary>
    Public Shared Sub AddPersonToTeam(ByVal resourcenumber As Integer, ByVal teamnumber As Integer)
        Dim Location As String
        Dim Comments As String
        Location = myperson(teamnumber).Location
        Comments = myperson(teamnumber).Comments
        myperson(teamnumber).CrewMembers.Add(myperson(resourcenumber).ID.ToString)
        Dim TeamName As String = RemoveParentheses(myperson(teamnumber).Name)
        ' The member's label is emptied while Row and Column still hold its old place; Column is
        ' set to -1 only afterwards.
        EmptyLabel(myperson(resourcenumber).Row, myperson(resourcenumber).Column)
        myperson(resourcenumber).TeamName = TeamName
        If Location IsNot Nothing AndAlso Location.Length > 0 Then
            myperson(resourcenumber).Location = Location
        End If
        If Comments IsNot Nothing AndAlso Comments.Length > 0 Then
            If myperson(resourcenumber).Comments IsNot Nothing AndAlso myperson(resourcenumber).Comments.Length > 0 Then
                myperson(resourcenumber).Comments &= commentseperator & Comments
            Else
                myperson(resourcenumber).Comments = Comments
            End If
        End If
        myperson(teamnumber).Name = TeamName & " (" & myperson(teamnumber).CrewMembers.Count & ")"
        myperson(resourcenumber).Column = -1
        ' The log entry uses the team name that already includes the updated crew count.
        AddToLog(resourcenumber, myperson(teamnumber).Name, " Added to " & myperson(teamnumber).KindOfResource & " team ")
    End Sub

    ''' <summary>
    ''' Set before showing the form. True selects create mode; otherwise Load and Accept work on
    ''' TeamResourceNumber.
    ''' </summary>
    Public WriteOnly Property Create() As Boolean
        Set(ByVal Value As Boolean)
            mCreate = Value
        End Set
    End Property

    Public WriteOnly Property TeamResourceNumber() As Integer
        Set(ByVal Value As Integer)
            mTeamResourceNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' In create mode this resource becomes the team's first member when Accept runs.
    ''' </summary>
    Public Property MemberResourceNumber() As Integer
        Get
            Return mMemberResourceNumber
        End Get
        Set(ByVal Value As Integer)
            mMemberResourceNumber = Value
        End Set
    End Property

    Public Property FromLabel() As System.Windows.Forms.Label
        Get
            Return mFromLabel
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)
            mFromLabel = Value
        End Set

    End Property

    Private Sub btnRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRF.Click
        Dim Dialog As New frmUsedRF
        Dialog.Icon = Me.Icon
        Dialog.ShowDialog()
        Dim ChannelName As String = Dialog.ReturnChannelName
        ' An empty channel name means no channel was picked, so the radio fields keep their
        ' values. The dialog is disposed only after its return values are read.
        If ChannelName.Length > 0 Then
            txtChannelName.Text = ChannelName
            txtRadioFrequencyReceive.Text = Dialog.ReturnReceive
            txtRadioFrequencyTransmit.Text = Dialog.ReturnTransmit
            txtTone.Text = Dialog.ReturnTone
        End If
        Dialog.Dispose()
    End Sub

    Private Sub btnSkills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkills.Click
        Dim ReturnString As String
        Dim Dialog As New frmUsedSkillsAndQuals(True)
        Dialog.Icon = Me.Icon
        Dialog.ShowDialog()
        ReturnString = Dialog.CommaSeparatedString
        ' Picked skills are merged into the existing list by MakeString.AddToTextBox rather than
        ' replacing it.
        If ReturnString.Length > 0 Then txtSkillsEquipment.Text _
        = MakeString.AddToTextBox(txtSkillsEquipment.Text.Trim, ReturnString)
        Dialog.Dispose()
    End Sub

End Class
