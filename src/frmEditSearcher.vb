''' <summary>
''' Edits one entry of the shared myperson array, chosen by index, and writes the changes back to
''' that record. Load copies the record's timestamps, radio settings, location and comments into
''' controls, and disables each date/time picker pair whose stored value equals NoDate. Each pair's
''' ValueChanged handler refreshes an elapsed-time label. Accept validates the text, writes the
''' fields back and sets AlredySaved, so OnClosing skips its confirmation prompt. txtOOS and btnRF
''' open modal dialogs that only fill controls; nothing reaches the record until Accept runs.
''' </summary>
Public Class frmEditSearcher

    ''' <summary>
    ''' Leaves mResourceNumber at 0, so Load and Accept would work on myperson(0).
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' resourcenumber is an index into myperson, and the window title is built from that same
    ''' entry.
    ''' </summary>
    Public Sub New(ByVal resourcenumber As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Load, Accept and txtOOS_Click all read this field, so it must be set here before the
        ' form is shown.
        mResourceNumber = resourcenumber
        Me.Text = " " + MakeString.MakeNameAndID(mResourceNumber) + " "
    End Sub

    ''' <summary>
    ''' Index of the record being edited, shared by every handler in the form.
    ''' </summary>
    Dim mResourceNumber As Integer

    ''' <summary>
    ''' The kind of resource as loaded, kept so Accept can tell whether the combo box changed and
    ''' can pass the old value to AddToLog.
    ''' </summary>
    Private InitialKindOfResource As String

    Private Sub frmPersonnel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Read once so every "now" default below uses the same instant.
        Dim mydatetime As DateTime = System.DateTime.Now
        btnHelp.Enabled = HelpExists
        ' The custom formats are applied first, before any picker Text is filled below.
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
        DateLeftHome.CustomFormat = Globals.DateFormat
        TimeLeftHome.CustomFormat = TimeFormat
        DateReturnedHome.CustomFormat = Globals.DateFormat
        TimeReturnedHome.CustomFormat = TimeFormat
        DateETA.CustomFormat = Globals.DateFormat
        TimeETA.CustomFormat = TimeFormat
        ' Left home and ETA are never disabled. An unset value is shown as now, and Accept always
        ' writes both back, so saving without edits stores that "now" time.
        If myperson(mResourceNumber).DateLeftHome = NoDate Then
            DateLeftHome.Text = MakeString.DateTimeToDateString(mydatetime)
            TimeLeftHome.Text = MakeString.DateTimeToTimeString(mydatetime)
        Else
            DateLeftHome.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateLeftHome)
            TimeLeftHome.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateLeftHome)
            lblLH.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateLeftHome)
        End If
        ' Returned home depends on check out. It is disabled until the person is checked out. If
        ' they are checked out but never returned, it is prefilled with the check-out time.
        If myperson(mResourceNumber).DateCheckOut = NoDate Then
            DateReturnedHome.Enabled = False
            TimeReturnedHome.Enabled = False
        Else
            If myperson(mResourceNumber).DateReturnedHome = NoDate Then
                DateReturnedHome.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateCheckOut)
                TimeReturnedHome.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateCheckOut)
            Else
                DateReturnedHome.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateReturnedHome)
                TimeReturnedHome.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateReturnedHome)
                lblRH.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateReturnedHome)
            End If
        End If
        ' Same rule as left home: if no ETA is stored, the current time is offered.
        If myperson(mResourceNumber).DateETA = NoDate Then
            DateETA.Text = MakeString.DateTimeToDateString(mydatetime)
            TimeETA.Text = MakeString.DateTimeToTimeString(mydatetime)
        Else
            DateETA.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateETA)
            TimeETA.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateETA)
            lblETA.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateETA)
        End If

        ' From here on, NoDate means the event has not happened yet. Its picker stays disabled,
        ' and Accept skips any field still at NoDate, so those two checks must stay in step.
        If myperson(mResourceNumber).DateCheckIn = NoDate Then
            DateCheckIn.Enabled = False
            TimeCheckIn.Enabled = False
        Else
            DateCheckIn.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateCheckIn)
            TimeCheckIn.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateCheckIn)
            lblETCI.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateCheckIn)
        End If

        If myperson(mResourceNumber).DateAssigned = NoDate Then
            DateAssigned.Enabled = False
            TimeAssigned.Enabled = False
        Else
            DateAssigned.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateAssigned)
            TimeAssigned.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateAssigned)
            lblETAS.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateAssigned)
        End If

        If myperson(mResourceNumber).DateAvailable = NoDate Then
            DateAvailable.Enabled = False
            TimeAvailable.Enabled = False
        Else
            DateAvailable.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateAvailable)
            TimeAvailable.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateAvailable)
            lblETAV.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateAvailable)
        End If

        ' The out-of-service text box can only be clicked, and turns white, when an out-of-service
        ' date exists.
        If myperson(mResourceNumber).DateOutOfService = NoDate Then
            DateOOS.Enabled = False
            TimeOOS.Enabled = False
            txtOOS.Enabled = False
        Else
            DateOOS.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateOutOfService)
            TimeOOS.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateOutOfService)
            lblETOOS.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateOutOfService)
            txtOOS.Enabled = True
            txtOOS.BackColor = System.Drawing.Color.White
        End If
        If myperson(mResourceNumber).DateCheckOut = NoDate Then
            DateCheckOut.Enabled = False
            TimeCheckOut.Enabled = False
        Else
            DateCheckOut.Text = MakeString.DateTimeToDateString(myperson(mResourceNumber).DateCheckOut)
            TimeCheckOut.Text = MakeString.DateTimeToTimeString(myperson(mResourceNumber).DateCheckOut)
            lblETCO.Text = MakeString.GetTimeDifference(myperson(mResourceNumber).DateCheckOut)
        End If
        ' The status text is filled even when the box is disabled, so the current state is always
        ' visible.
        txtOOS.Text = MakeString.GetOOSStatus(mResourceNumber)

        txtRadioFrequencyReceive.Text = myperson(mResourceNumber).RadioFrequencyReceive
        txtRadioFrequencyTransmit.Text = myperson(mResourceNumber).RadioFrequencyTransmit
        txtTone.Text = myperson(mResourceNumber).Tone
        txtChannelName.Text = myperson(mResourceNumber).ChannelName
        txtLocation.Text = myperson(mResourceNumber).Location
        txtAgency.Text = myperson(mResourceNumber).Agency
        txtQualifications.Text = myperson(mResourceNumber).Qualifications
        txtSkillsEquipment.Text = myperson(mResourceNumber).SkillsEquipment
        txtMobile.Text = myperson(mResourceNumber).MobilePhoneNumber
        ' Comments are stored with ~ in place of line breaks. They are expanded here, and Accept
        ' converts them back after rejecting any ~ the user typed.
        txtComments.Text = MakeString.ReplaceTwiddleWithCRLF(myperson(mResourceNumber).Comments)
        ' The list must be filled before SelectedIndex is set to 0, which would throw on an empty
        ' list. Setting Text afterwards then shows the stored kind.
        FillResourceComboBox()
        cboList.SelectedIndex = 0
        cboList.Text = myperson(mResourceNumber).KindOfResource
        InitialKindOfResource = myperson(mResourceNumber).KindOfResource
        ' The kind cannot be changed for a team or for a record that carries a team name.
        If myperson(mResourceNumber).IsTeam Or myperson(mResourceNumber).TeamName.Length <> 0 Then cboList.Enabled = False
    End Sub

    ''' <summary>
    ''' Close goes through OnClosing, so Cancel still asks for confirmation.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
    ' catch the event when a user tried to close the form.
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' AlredySaved is true only after Accept has written the record, so only unsaved closes
        ' (Cancel or the window's close box) prompt. Answering No cancels the close.
        If AlredySaved = False Then
            If MsgBox("Are you sure you want to close?", MsgBoxStyle.YesNo, Globals.Title) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Set only by btnAccept_Click, just before it closes the form.
    ''' </summary>
    Dim AlredySaved As Boolean = False

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The shared form serves as the help owner; CreateControl gives it a window handle.
        Globals.Form.CreateControl()
        ' Opens the editsearcher.htm topic of the help file in the application folder.
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "editsearcher.htm")
    End Sub

    ''' <summary>
    ''' All validation comes before any write, so an early Exit Sub leaves the record exactly as it
    ''' was.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' The flag is reset here and read right after IterateTextBox(Me), so this check relies on
        ' that call setting it.
        InvalidCharacter = False
        IterateTextBox(Me)
        If InvalidCharacter Then Exit Sub
        ' ~ is rejected because it is the stored line-break marker, and keeping it would turn into
        ' a line break on the next load.
        If CheckValidCharactersInComment(txtComments.Text) = False Then
            MsgBox("Please remove the character ~ from the comment.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Globals.Title)
            txtComments.Focus()
            Exit Sub
        End If

        ' A changed kind updates the record first, so AddLabelColor and CopyPersonToLabel see the
        ' new kind. The label is redrawn at the record's Row/Column, and the old kind goes to the
        ' log.
        If cboList.Text <> InitialKindOfResource Then
            myperson(mResourceNumber).KindOfResource = cboList.Text
            myperson(mResourceNumber).Color = AddLabelColor(myperson(mResourceNumber))
            CopyPersonToLabel(mResourceNumber, myperson(mResourceNumber).Row, myperson(mResourceNumber).Column)
            AddToLog(mResourceNumber, InitialKindOfResource)
        End If
        ' Text fields are trimmed before they are stored.
        myperson(mResourceNumber).RadioFrequencyReceive = txtRadioFrequencyReceive.Text.Trim
        myperson(mResourceNumber).RadioFrequencyTransmit = txtRadioFrequencyTransmit.Text.Trim
        myperson(mResourceNumber).ChannelName = txtChannelName.Text.Trim
        myperson(mResourceNumber).Tone = txtTone.Text.Trim
        myperson(mResourceNumber).Location = txtLocation.Text.Trim
        myperson(mResourceNumber).Comments = ReplaceCRLFWithTwiddle(txtComments.Text.Trim)
        myperson(mResourceNumber).Location = txtLocation.Text.Trim
        ' Each timestamp is rebuilt from the date picker text, a space and the time picker text,
        ' then parsed by StringToDateTime.
        Dim mydatetime As String
        ' The same NoDate guard as Load, so pickers that were disabled never overwrite the unset
        ' value.
        If myperson(mResourceNumber).DateCheckIn <> NoDate Then
            mydatetime = DateCheckIn.Text + " " + TimeCheckIn.Text
            myperson(mResourceNumber).DateCheckIn = MakeString.StringToDateTime(mydatetime)
        End If
        If myperson(mResourceNumber).DateAssigned <> NoDate Then
            mydatetime = DateAssigned.Text + " " + TimeAssigned.Text
            myperson(mResourceNumber).DateAssigned = MakeString.StringToDateTime(mydatetime)
        End If
        If myperson(mResourceNumber).DateAvailable <> NoDate Then
            mydatetime = DateAvailable.Text + " " + TimeAvailable.Text
            myperson(mResourceNumber).DateAvailable = MakeString.StringToDateTime(mydatetime)
        End If
        If myperson(mResourceNumber).DateOutOfService <> NoDate Then
            mydatetime = DateOOS.Text + " " + TimeOOS.Text
            myperson(mResourceNumber).DateOutOfService = MakeString.StringToDateTime(mydatetime)
        End If
        If myperson(mResourceNumber).DateCheckOut <> NoDate Then
            mydatetime = DateCheckOut.Text + " " + TimeCheckOut.Text
            myperson(mResourceNumber).DateCheckOut = MakeString.StringToDateTime(mydatetime)
        End If
        ' Always written, so a record that had NoDate gets the "now" value that Load prefilled.
        mydatetime = DateLeftHome.Text + " " + TimeLeftHome.Text
        myperson(mResourceNumber).DateLeftHome = MakeString.StringToDateTime(mydatetime)
        ' This is guarded by the check-out date, not the returned-home date. For example, a record
        ' checked out at 14:00 but never returned is saved with 14:00 as its returned-home time,
        ' as prefilled by Load.
        If myperson(mResourceNumber).DateCheckOut <> NoDate Then
            mydatetime = DateReturnedHome.Text + " " + TimeReturnedHome.Text
            myperson(mResourceNumber).DateReturnedHome = MakeString.StringToDateTime(mydatetime)
        End If

        mydatetime = DateETA.Text + " " + TimeETA.Text
        myperson(mResourceNumber).DateETA = MakeString.StringToDateTime(mydatetime)

        ' The status text is turned back into its integer code. txtOOS_Click produces that text
        ' with GetOOSStatusFromInteger, so the two conversions must match.
        myperson(mResourceNumber).OutOfService = MakeString.GetIntegerFromOOSStatus(txtOOS.Text)
        AlredySaved = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called once from Load, and appends every ResourceName entry in array order.
    ''' </summary>
    Private Sub FillResourceComboBox()
        Dim i As Integer
        ' Lets the whole list show without scrolling.
        cboList.MaxDropDownItems = ResourceName.Length
        For i = 0 To ResourceName.Length - 1
            cboList.Items.Add(ResourceName(i))
        Next
    End Sub

    ''' <summary>
    ''' A change to either the date or the time picker recomputes the elapsed-time label from their
    ''' combined text. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub DateCheckIn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateCheckIn.ValueChanged, TimeCheckIn.ValueChanged
        Dim mydatetime As String
        mydatetime = DateCheckIn.Text + " " + TimeCheckIn.Text
        lblETCI.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    Private Sub DateAssigned_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateAssigned.ValueChanged, TimeAssigned.ValueChanged
        Dim mydatetime As String
        mydatetime = DateAssigned.Text + " " + TimeAssigned.Text
        lblETAS.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    Private Sub DateAvailable_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateAvailable.ValueChanged, TimeAvailable.ValueChanged
        Dim mydatetime As String
        mydatetime = DateAvailable.Text + " " + TimeAvailable.Text
        lblETAV.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    Private Sub Dateoos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateOOS.ValueChanged, TimeOOS.ValueChanged
        Dim mydatetime As String
        mydatetime = DateOOS.Text + " " + TimeOOS.Text
        lblETOOS.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    Private Sub DateCheckout_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateCheckOut.ValueChanged, TimeCheckOut.ValueChanged
        Dim mydatetime As String
        mydatetime = DateCheckOut.Text + " " + TimeCheckOut.Text
        lblETCO.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    ''' <summary>
    ''' Fires only when the pickers change, so a returned-home value prefilled from the check-out
    ''' time shows no label until it is edited.
    ''' </summary>
    Private Sub DateReturnedHome_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateReturnedHome.ValueChanged, TimeReturnedHome.ValueChanged
        Dim mydatetime As String
        mydatetime = DateReturnedHome.Text + " " + TimeReturnedHome.Text
        lblRH.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    ''' <summary>
    ''' Left-home pickers are always enabled, so this label can update for any record.
    ''' </summary>
    Private Sub DateLeftHome_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateLeftHome.ValueChanged, TimeLeftHome.ValueChanged
        Dim mydatetime As String
        mydatetime = DateLeftHome.Text + " " + TimeLeftHome.Text
        lblLH.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    ''' <summary>
    ''' ETA uses the same combination of date and time text.
    ''' </summary>
    Private Sub DateETA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateETA.ValueChanged, TimeETA.ValueChanged
        Dim mydatetime As String
        mydatetime = DateETA.Text + " " + TimeETA.Text
        lblETA.Text = MakeString.GetTimeDifference(MakeString.StringToDateTime(mydatetime))
    End Sub
    ''' <summary>
    ''' Only an OK result changes the box. The record itself changes only when Accept parses this
    ''' text with GetIntegerFromOOSStatus.
    ''' </summary>
    Private Sub txtOOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOOS.Click
        Dim oosform As New frmOutOfService
        Dim result As DialogResult
        ' The dialog is given the same record index so it can work with the same person.
        oosform.ResourceNumber() = mResourceNumber
        result = oosform.ShowDialog()
        If result = DialogResult.OK Then
            txtOOS.Text = GetOOSStatusFromInteger(oosform.OOS)
        End If
    End Sub
    ''' <summary>
    ''' An empty channel name from the chooser means nothing was picked, and all four radio fields
    ''' are then left unchanged.
    ''' </summary>
    Private Sub btnRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRF.Click
        Dim frmUsedRFGet As New frmUsedRF
        Dim myName As String
        frmUsedRFGet.Icon = Me.Icon
        frmUsedRFGet.ShowDialog()
        myName = frmUsedRFGet.ReturnChannelName()
        If myName.Length > 0 Then
            txtChannelName.Text = myName
            txtRadioFrequencyReceive.Text = frmUsedRFGet.ReturnReceive()
            txtRadioFrequencyTransmit.Text = frmUsedRFGet.ReturnTransmit()
            txtTone.Text = frmUsedRFGet.ReturnTone()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its values have been read.
        frmUsedRFGet.Dispose()
    End Sub
End Class
