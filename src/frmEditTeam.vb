' Edits one team record in the shared myperson array, located by the index passed to the
' constructor. Load copies the record into the controls and snapshots the original name, location
' and comments. btnAccept_Click validates the input, writes the fields back, refreshes the team's
' grid label, and logs renames and location or comment changes. It also pushes the new team name,
' location and comments to each crew member. OnClosing asks for confirmation unless Accept has
' already saved, and the small picker dialogs only fill controls; nothing reaches the record until
' Accept.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

#End Region
Public Class frmEditTeam

    ''' <summary>
    ''' With this constructor mResourceNumber keeps its default of 0 and the caption is not set, so
    ''' Load would show and edit myperson(0).
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The stored Name carries a " (n)" crew-count suffix written by btnAccept_Click, and it is
    ''' passed through RemoveParentheses before it goes into the caption.
    ''' </summary>
    Public Sub New(ByVal resourcenumber As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Put resource number here
        mResourceNumber = resourcenumber
        Text = " Edit '" + RemoveParentheses(myperson(mResourceNumber).Name) + "' "

    End Sub

#Region "Member Variables"

    ''' <summary>
    ''' Index into myperson of the record being edited; only the constructor sets it, and every
    ''' handler reads and writes the record through it.
    ''' </summary>
    Dim mResourceNumber As Integer
    ''' <summary>
    ''' Kind of resource at load time; Accept recomputes the colour and redraws the grid label only
    ''' when the combo text differs from this value.
    ''' </summary>
    Dim InitialKindOfResource As String
    ''' <summary>
    ''' Set by Accept after the record is written, so the Me.Close that follows does not raise the
    ''' confirmation prompt in OnClosing.
    ''' </summary>
    Private AlredySaved As Boolean = False
    ''' <summary>
    ''' Full stored name, suffix included, so Accept can compare it with the rebuilt "name (count)"
    ''' string to detect a rename.
    ''' </summary>
    Private mOriginalTeamName As String
    Private mOriginalLocation As String
    ''' <summary>
    ''' Held in CRLF form so it can be compared with the trimmed text box contents in Accept.
    ''' </summary>
    Private mOriginalComments As String

#End Region

#Region " Event Procedures "

    Private Sub frmPersonnel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'do not load if no help text
        btnHelp.Enabled = HelpExists
        ' For example, stored "Alpha (3)" with three crew members and the name left as "Alpha" is
        ' rebuilt as "Alpha (3)" in Accept, so no rename is logged.
        mOriginalTeamName = myperson(mResourceNumber).Name
        mOriginalLocation = myperson(mResourceNumber).Location
        ' Comments are stored with ~ standing for line breaks and are converted for editing here;
        ' Accept converts back, which is why it rejects a typed ~.
        mOriginalComments = ReplaceTwiddleWithCRLF(myperson(mResourceNumber).Comments)
        txtTeamName.Text = RemoveParentheses(myperson(mResourceNumber).Name)
        FillAgencyComboBox()
        DateCheckIn.CustomFormat = Globals.DateFormat
        TimeCheckIn.CustomFormat = TimeFormat

        DateAssigned.CustomFormat = Globals.DateFormat
        TimeAssigned.CustomFormat = TimeFormat

        DateAvailable.CustomFormat = Globals.DateFormat
        TimeAvailable.CustomFormat = TimeFormat

        DateOOS.CustomFormat = Globals.DateFormat
        TimeOOS.CustomFormat = TimeFormat

        DateCheckOut.CustomFormat = Globals.DateFormat
        TimeCheckOut.CustomFormat = TimeFormat

        ' Each date/time pair is enabled only if the record already has that timestamp. Accept
        ' writes a pair back only when the stored value is not NoDate, so a disabled pair can
        ' never create a new date. The lblET* label shows GetTimeDifference for the stored time.
        If myperson(mResourceNumber).DateCheckIn = NoDate Then
            DateCheckIn.Enabled = False
            TimeCheckIn.Enabled = False
        Else
            DateCheckIn.Text = DateTimeToDateString(myperson(mResourceNumber).DateCheckIn)
            TimeCheckIn.Text = DateTimeToTimeString(myperson(mResourceNumber).DateCheckIn)
            lblETCI.Text = GetTimeDifference(myperson(mResourceNumber).DateCheckIn)
        End If

        If myperson(mResourceNumber).DateAssigned = NoDate Then
            DateAssigned.Enabled = False
            TimeAssigned.Enabled = False
        Else
            DateAssigned.Text = DateTimeToDateString(myperson(mResourceNumber).DateAssigned)
            TimeAssigned.Text = DateTimeToTimeString(myperson(mResourceNumber).DateAssigned)
            lblETAS.Text = GetTimeDifference(myperson(mResourceNumber).DateAssigned)
        End If

        If myperson(mResourceNumber).DateAvailable = NoDate Then
            DateAvailable.Enabled = False
            TimeAvailable.Enabled = False
        Else
            DateAvailable.Text = DateTimeToDateString(myperson(mResourceNumber).DateAvailable)
            TimeAvailable.Text = DateTimeToTimeString(myperson(mResourceNumber).DateAvailable)
            lblETAV.Text = GetTimeDifference(myperson(mResourceNumber).DateAvailable)
        End If

        If myperson(mResourceNumber).DateOutOfService = NoDate Then
            DateOOS.Enabled = False
            TimeOOS.Enabled = False
            ' The out-of-service text box opens frmOutOfService when clicked, so it is usable only
            ' when the record has an out-of-service date.
            txtOOS.Enabled = False
        Else
            DateOOS.Text = DateTimeToDateString(myperson(mResourceNumber).DateOutOfService)
            TimeOOS.Text = DateTimeToTimeString(myperson(mResourceNumber).DateOutOfService)
            lblETOOS.Text = GetTimeDifference(myperson(mResourceNumber).DateOutOfService)
            txtOOS.Enabled = True
            txtOOS.BackColor = Color.White
        End If

        If myperson(mResourceNumber).DateCheckOut = NoDate Then
            DateCheckOut.Enabled = False
            TimeCheckOut.Enabled = False
        Else
            DateCheckOut.Text = DateTimeToDateString(myperson(mResourceNumber).DateCheckOut)
            TimeCheckOut.Text = DateTimeToTimeString(myperson(mResourceNumber).DateCheckOut)
            lblETCO.Text = GetTimeDifference(myperson(mResourceNumber).DateCheckOut)
        End If

        ' Shown as text here; Accept turns it back into the stored integer with
        ' GetIntegerFromOOSStatus.
        txtOOS.Text = GetOOSStatus(mResourceNumber)
        txtRadioFrequencyReceive.Text = myperson(mResourceNumber).RadioFrequencyReceive
        txtRadioFrequencyTransmit.Text = myperson(mResourceNumber).RadioFrequencyTransmit
        txtTone.Text = myperson(mResourceNumber).Tone
        txtChannelName.Text = myperson(mResourceNumber).ChannelName
        txtLocation.Text = myperson(mResourceNumber).Location
        cboList.Text = myperson(mResourceNumber).Agency
        txtSkillsEquipment.Text = myperson(mResourceNumber).SkillsEquipment
        txtComments.Text = ReplaceTwiddleWithCRLF(myperson(mResourceNumber).Comments)

        FillResourceComboBox()
        ' Index 0 is selected first so the combo has a defined selection before its text is set to
        ' the stored kind.
        cboListResource.SelectedIndex = 0
        cboListResource.Text = myperson(mResourceNumber).KindOfResource
        InitialKindOfResource = myperson(mResourceNumber).KindOfResource

        FillTeamLeaderComboBox()
        FillTeamMembersList()
        ' An empty stored leader leaves the combo blank rather than selecting a member.
        If myperson(mResourceNumber).LeadersName.Length > 0 Then
            cboTeamLeader.Text = myperson(mResourceNumber).LeadersName
        End If
        ' Guarded because Items(0) would throw on an empty list view.
        If lvwTeamMembers.Items.Count > 0 Then
            lvwTeamMembers.Items(0).Selected = True
            ListViews.ResizeColumns(lvwTeamMembers, 0)
        End If
        ' The kind cannot be changed for a team, or for a record that already belongs to a team
        ' (non-empty TeamName).
        If myperson(mResourceNumber).IsTeam Or Not (myperson(mResourceNumber).TeamName.Length = 0) Then
            cboListResource.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the Agency of every record, the edited one included, into an array with one slot per
    ''' record. CreateList reduces it to NumberInList unique entries in UniqueMembers, which are
    ''' added to the combo in that order.
    ''' </summary>
    Private Sub FillAgencyComboBox()

        Dim nMembers As Integer
        Dim sMembers() As String
        Dim nMember As Integer
        Dim sList() As String
        Dim nPerson As Integer
        ReDim sList(myperson.Length - 1)
        For nPerson = 0 To myperson.Length - 1
            sList(nPerson) = myperson(nPerson).Agency
        Next
        CreateList.RemoveUniqueAgencyDuplicates(sList)
        'Return unique members of the sList array in the UniqueMembers array
        nMembers = CreateList.NumberInList
        ReDim sMembers(nMembers - 1)

        'sMembers contains the list of unique names
        sMembers = CreateList.UniqueMembers
        For nMember = 0 To sMembers.Length - 1
            cboList.Items.Add(sMembers(nMember))
        Next


    End Sub

    ''' <summary>
    ''' Each CrewMembers entry is converted to Integer and mapped through GetResourceNumber to a
    ''' myperson index. The same mapping is used by FillTeamLeaderComboBox, the rename loop in
    ''' Accept and AddLocationAndCommentToTeamMembers. With no members the list is disabled.
    ''' </summary>
    Private Sub FillTeamMembersList()
        If myperson(mResourceNumber).CrewMembers.Count > 0 Then
            Dim nIndex As Integer
            Dim nPerson As Integer
            For nIndex = 0 To myperson(mResourceNumber).CrewMembers.Count - 1
                nPerson = GetResourceNumber(CType(myperson(mResourceNumber).CrewMembers.Item(nIndex), Integer))
                lvwTeamMembers.Items.Add(MakeName(nPerson))
            Next nIndex
        Else
            lvwTeamMembers.Enabled = False
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs for Cancel, the window's close box and the Me.Close at the end of Accept. Answering No
    ''' sets e.Cancel, which keeps the form open with its edits.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        If Not AlredySaved Then
            If MsgBox("Are you sure you want to close?", _
                            MsgBoxStyle.YesNo, _
                            Title) = MsgBoxResult.No Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' CreateControl makes sure the main form has a handle before ShowHelp uses it as the parent
    ''' window for the editteam.htm topic.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        System.Windows.Forms.Help.ShowHelp(Globals.Form, ApplicationFolder + HelpFileName, "editteam.htm")

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: blank name, forbidden characters, duplicate name, doubled
    ''' commas and ~ in the comments. Each failure shows a message, focuses the field and exits
    ''' before anything is written, so the record changes only after every check passes.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        txtTeamName.Text = txtTeamName.Text.Trim()
        txtSkillsEquipment.Text = RemoveInitialAndFinalCommas(txtSkillsEquipment.Text.Trim())

        If IsBlankTextBox(txtTeamName, "Please enter a Team Name") Then
            Exit Sub
        End If

        Dim sTeamName As String
        sTeamName = txtTeamName.Text
        ' The stored Name already uses parentheses for the crew-count suffix, and FileSeperator is
        ' listed alongside them in the message.
        If AnyParenthesesInString(sTeamName) Then
            MsgBox("The team name '" + sTeamName + "' must not contain any of the three characters" + vbCrLf + _
                    "(  )  " + FileSeperator + vbCrLf + _
                    "Please correct this.", MsgBoxStyle.Information, Title)
            txtTeamName.Focus()
            Exit Sub
        End If
        'Test for unique name.
        If IsNotUniqueTeamName(sTeamName, mResourceNumber) Then
            MsgBox("The team name '" + sTeamName + "' is already in use.  " + _
                   "Please use a different one.", MsgBoxStyle.Information, Title)
            txtTeamName.Focus()
            Exit Sub
        End If

        '**********
        'Check for any duplicate commas in SkillsEquipment txtbox
        '**********

        txtSkillsEquipment.Text = RemoveInitialAndFinalCommas(txtSkillsEquipment.Text.Trim())
        If AnyDoubleCommasInString(txtSkillsEquipment.Text) Then
            MsgBox("Please remove the repeated commas in the list of Skills", MsgBoxStyle.Information, Title)
            txtSkillsEquipment.Focus()
            Exit Sub
        End If

        '**********
        'Check for invalid character ~ in the Comments textbox
        '**********
        If Not CheckValidCharactersInComment(txtComments.Text) Then
            MsgBox("Please remove the character ~ from the comment.", MsgBoxStyle.Information, Title)
            txtComments.Focus()
            Exit Sub
        End If

        Dim sDate As String

        ' Only a changed kind triggers the new colour and the copy to the label at the record's
        ' Row and Column.
        If cboListResource.Text <> InitialKindOfResource Then
            myperson(mResourceNumber).KindOfResource = cboListResource.Text
            myperson(mResourceNumber).Color = AddLabelColor(myperson(mResourceNumber))
            CopyPersonToLabel(mResourceNumber, myperson(mResourceNumber).Row, myperson(mResourceNumber).Column)
        End If
        '**********
        'Save the fixed information
        '**********

        txtComments.Text = txtComments.Text.Trim()
        'Can't add to log as may be retrieved from tape
        myperson(mResourceNumber).LeadersName = cboTeamLeader.Text
        myperson(mResourceNumber).RadioFrequencyReceive = txtRadioFrequencyReceive.Text.Trim()
        myperson(mResourceNumber).RadioFrequencyTransmit = txtRadioFrequencyTransmit.Text.Trim()
        myperson(mResourceNumber).ChannelName = txtChannelName.Text.Trim()
        myperson(mResourceNumber).Tone = txtTone.Text.Trim()
        myperson(mResourceNumber).Location = txtLocation.Text.Trim()
        ' For example, "Alpha" with three crew members is stored as "Alpha (3)", and with no
        ' members as "Alpha (0)".
        myperson(mResourceNumber).Name = txtTeamName.Text + " (" + CType(myperson(mResourceNumber).CrewMembers.Count, String) + ")"
        myperson(mResourceNumber).Agency = cboList.Text.Trim()
        myperson(mResourceNumber).SkillsEquipment = txtSkillsEquipment.Text
        ' Line breaks become ~ for storage, the reverse of the conversion in Load.
        myperson(mResourceNumber).Comments = ReplaceCRLFWithTwiddle(txtComments.Text.Trim())

        'Can't add to log as may be retrieved from tape

        '**********
        'Save the time information. It is in the persons structure in a 
        'DateTime structure
        '**********

        If myperson(mResourceNumber).DateCheckIn <> NoDate Then
            sDate = DateCheckIn.Text + " " + TimeCheckIn.Text
            myperson(mResourceNumber).DateCheckIn = StringToDateTime(sDate)
            'ETCI is computed when the report is computed.
        End If

        If myperson(mResourceNumber).DateAssigned <> NoDate Then
            sDate = DateAssigned.Text + " " + TimeAssigned.Text
            myperson(mResourceNumber).DateAssigned = StringToDateTime(sDate)
            'ETAS is computed when the report is computed, but the date comes from the list.
        End If

        If myperson(mResourceNumber).DateAvailable <> NoDate Then

            sDate = DateAvailable.Text + " " + TimeAvailable.Text
            myperson(mResourceNumber).DateAvailable = StringToDateTime(sDate)
            'ETAV is computed when the report is computed.
        End If

        If myperson(mResourceNumber).DateOutOfService <> NoDate Then

            sDate = DateOOS.Text + " " + TimeOOS.Text
            myperson(mResourceNumber).DateOutOfService = StringToDateTime(sDate)
            'ETOOS is computed when the report is computed. The date comes from the list.
        End If

        If myperson(mResourceNumber).DateCheckOut <> NoDate Then
            sDate = DateCheckOut.Text + " " + TimeCheckOut.Text
            myperson(mResourceNumber).DateCheckOut = StringToDateTime(sDate)
            'ETCO is computed when the report is computed.
        End If

        myperson(mResourceNumber).OutOfService = GetIntegerFromOOSStatus(txtOOS.Text)
        ' Set before the label update and logging, so the closing at the end of this method is not
        ' interrupted.
        AlredySaved = True

        'Update labels
        Globals.labels(myperson(mResourceNumber).Row, myperson(mResourceNumber).Column).Text = myperson(mResourceNumber).Name

        ' On a rename the team and each crew member get the bare typed name as TeamName, without
        ' the suffix. The log entry uses the old and new full names.
        If mOriginalTeamName <> myperson(mResourceNumber).Name Then
            myperson(mResourceNumber).TeamName = txtTeamName.Text
            AddToLog(myperson(mResourceNumber).KindOfResource + " team " + mOriginalTeamName + _
                                " renamed " + myperson(mResourceNumber).Name, True)
            If myperson(mResourceNumber).CrewMembers.Count > 0 Then
                Dim nIndex As Integer
                Dim nPerson As Integer
                For nIndex = 0 To myperson(mResourceNumber).CrewMembers.Count - 1
                    nPerson = GetResourceNumber(CType(myperson(mResourceNumber).CrewMembers.Item(nIndex), Integer))
                    myperson(nPerson).TeamName = txtTeamName.Text
                Next nIndex
            End If
        End If
        'If changed location or comments add to log.
        If mOriginalLocation <> myperson(mResourceNumber).Location Or _
           mOriginalComments <> txtComments.Text.Trim() Then
            ' sDate is reused here to hold the location/comment description for the log.
            sDate = CreateCommentLocationString(mResourceNumber)
            If sDate.Length > 0 Then
                AddToLog(myperson(mResourceNumber).KindOfResource + " team " + myperson(mResourceNumber).Name + sDate, True)
            End If
            AddLocationAndCommentToTeamMembers()
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Every crew member gets the team's location. A member with no comments receives the team's
    ''' full comments. A member with existing comments has appended the team comments passed through
    ''' RemoveString, with the original team comments in stored ~ form as the pattern.
    ''' </summary>
    Private Sub AddLocationAndCommentToTeamMembers()
        Dim nIndex As Integer
        Dim nPerson As Integer
        Dim sAddedComments As String = ""
        If myperson(mResourceNumber).CrewMembers.Count > 0 Then
            For nIndex = 0 To myperson(mResourceNumber).CrewMembers.Count - 1
                nPerson = GetResourceNumber(CType(myperson(mResourceNumber).CrewMembers.Item(nIndex), Integer))
                myperson(nPerson).Location = myperson(mResourceNumber).Location
                If Not myperson(nPerson).Comments Is Nothing AndAlso myperson(nPerson).Comments.Length > 0 Then
                    ' Regex.Escape makes the original comment match literally; for example "a.b"
                    ' becomes "a\.b", so the dot matches only a dot.
                    sAddedComments = RemoveString(myperson(mResourceNumber).Comments, System.Text.RegularExpressions.Regex.Escape(ReplaceCRLFWithTwiddle(mOriginalComments)))
                    myperson(nPerson).Comments &= sAddedComments
                Else
                    myperson(nPerson).Comments = myperson(mResourceNumber).Comments
                End If
            Next nIndex
        End If
    End Sub

    ''' <summary>
    ''' Lists each member's Name from myperson, using the same index mapping as FillTeamMembersList;
    ''' with no members the leader combo is disabled.
    ''' </summary>
    Private Sub FillTeamLeaderComboBox()
        If myperson(mResourceNumber).CrewMembers.Count > 0 Then
            Dim nIndex As Integer
            Dim nPerson As Integer
            For nIndex = 0 To myperson(mResourceNumber).CrewMembers.Count - 1
                nPerson = GetResourceNumber(CType(myperson(mResourceNumber).CrewMembers.Item(nIndex), Integer))
                cboTeamLeader.Items.Add(myperson(nPerson).Name)
            Next nIndex
        Else
            cboTeamLeader.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Copies the global ResourceName list in order. Load then sets SelectedIndex to 0, which
    ''' throws ArgumentOutOfRangeException if the list is empty.
    ''' </summary>
    Private Sub FillResourceComboBox()
        Dim nIndex As Integer
        For nIndex = 0 To ResourceName.Length - 1
            cboListResource.Items.Add(ResourceName(nIndex))
        Next
    End Sub

    ''' <summary>
    ''' Either picker of the pair recomputes the elapsed label from the joined date and time text.
    ''' The four handlers below follow the same pattern for their own pairs.
    ''' </summary>
    Private Sub DateCheckIn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateCheckIn.ValueChanged, TimeCheckIn.ValueChanged
        Dim DateTrain As String
        DateTrain = DateCheckIn.Text + " " + TimeCheckIn.Text
        lblETCI.Text = GetTimeDifference(StringToDateTime(DateTrain))
    End Sub

    Private Sub DateAssigned_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateAssigned.ValueChanged, TimeAssigned.ValueChanged
        Dim DateTrain As String
        DateTrain = DateAssigned.Text + " " + TimeAssigned.Text
        lblETAS.Text = GetTimeDifference(StringToDateTime(DateTrain))
    End Sub

    Private Sub DateAvailable_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateAvailable.ValueChanged, TimeAvailable.ValueChanged
        Dim DateTrain As String
        DateTrain = DateAvailable.Text + " " + TimeAvailable.Text
        lblETAV.Text = GetTimeDifference(StringToDateTime(DateTrain))
    End Sub

    Private Sub Dateoos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateOOS.ValueChanged, TimeOOS.ValueChanged
        Dim DateTrain As String
        DateTrain = DateOOS.Text + " " + TimeOOS.Text
        lblETOOS.Text = GetTimeDifference(StringToDateTime(DateTrain))
    End Sub

    Private Sub DateCheckout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateCheckOut.ValueChanged, TimeCheckOut.ValueChanged
        Dim DateTrain As String
        DateTrain = DateCheckOut.Text + " " + TimeCheckOut.Text
        lblETCO.Text = GetTimeDifference(StringToDateTime(DateTrain))

    End Sub

    ''' <summary>
    ''' Only an OK result changes the text box; the record's OutOfService value is updated later,
    ''' from this text, in Accept.
    ''' </summary>
    Private Sub txtOOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOOS.Click
        Dim frmOOS As New frmOutOfService
        frmOOS.ResourceNumber = mResourceNumber
        If frmOOS.ShowDialog() = DialogResult.OK Then
            txtOOS.Text = GetOOSStatusFromInteger(frmOOS.OOS)
        End If
        'a dialog is shown
        'if OK, OOS equals the selected value
    End Sub

    ''' <summary>
    ''' An empty ReturnChannelName leaves all four radio fields untouched. Otherwise channel,
    ''' receive, transmit and tone are replaced together. The dialog is disposed explicitly because
    ''' a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub btnRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRF.Click
        Dim frmrf As New frmUsedRF
        frmrf.Icon = Icon
        frmrf.ShowDialog()
        Dim sChannelName As String
        sChannelName = frmrf.ReturnChannelName
        If sChannelName.Length > 0 Then
            txtChannelName.Text = sChannelName
            txtRadioFrequencyReceive.Text = frmrf.ReturnReceive
            txtRadioFrequencyTransmit.Text = frmrf.ReturnTransmit
            txtTone.Text = frmrf.ReturnTone
        End If
        frmrf.Dispose()
    End Sub

    ''' <summary>
    ''' A non-empty comma-separated selection is merged into the trimmed existing text by
    ''' AddToTextBox. Accept later strips commas at the ends and rejects doubled commas.
    ''' </summary>
    Private Sub btnSkills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkills.Click
        Dim frmusedsandq As New frmUsedSkillsAndQuals(True)
        frmusedsandq.Icon = Icon
        frmusedsandq.ShowDialog()
        Dim sSandQ As String
        sSandQ = frmusedsandq.CommaSeparatedString
        If sSandQ.Length > 0 Then
            txtSkillsEquipment.Text = AddToTextBox(txtSkillsEquipment.Text.Trim(), sSandQ)
        End If
        frmusedsandq.Dispose()

    End Sub

#End Region

End Class
