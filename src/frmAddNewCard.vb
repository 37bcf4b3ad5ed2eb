Public Class frmAddNewCard

    ''' <summary>
    ''' When True, a new record is never appended to the resource file here; it goes to the
    ''' create-or-append dialog instead.
    ''' </summary>
    Private mNoFile As Boolean = False
    ''' <summary>
    ''' -1 means a new record is being added; 0 or more is the index in mypersonDatabase of the
    ''' record being edited.
    ''' </summary>
    Private mDatabaseNumber As Integer = -1

    ''' <summary>
    ''' Set by the button handler just before Accept runs, and decides whether a successful
    ''' accept reports DialogReturn 0 or 1.
    ''' </summary>
    Private Reopen As Boolean = False
    Private NumberInList As Integer = 0
    Private UniqueMembers() As String
    Private blnAccept As Boolean = False

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' mNoFile is default False 
        DialogReturn = 2

        ' Accept and Reopen is offered only in plain add mode; the NoFile and edit
        ' constructors disable it.
        btnReopen.Enabled = True

    End Sub

    Sub New(ByVal NoFile As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mNoFile = NoFile
        DialogReturn = 2

        btnReopen.Enabled = False

    End Sub

    ''' <summary>
    ''' DatabaseNumber must be a valid index into mypersonDatabase, because the title is read
    ''' from it immediately.
    ''' </summary>
    Sub New(ByVal DatabaseNumber As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mDatabaseNumber = DatabaseNumber
        Me.Text = " Edit " & mypersonDatabase(mDatabaseNumber).FirstName & " " & mypersonDatabase(mDatabaseNumber).Name
        DialogReturn = 2

        btnReopen.Enabled = False

    End Sub

#Region " Event Handlers"

    ''' <summary>
    ''' Does not clear fields; in add mode the designer defaults are kept, including Active
    ''' checked.
    ''' </summary>
    Private Sub frmAddNewCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Help only enabled if it exists
        btnHelp.Enabled = HelpExists
        ' If there are no resources, disable the previously used buttons
        If NumberOfDatabaseResources = 0 And NumberOfResources = 0 Then
            ' With no records at all there is nothing previously used to pick from.
            btnSkills.Enabled = False
            btnRF.Enabled = False
        End If
        FillResourceComboBox()
        FillAgencyComboBox()

        ' If mDatabaseNumber = -1 (which is the default) we are adding a new member otherwise we are editing

        ' Here we are editing a resource
        ' The name of the resource becomes the Title of the dialogue box
        If mDatabaseNumber >= 0 Then

            txtName.Text = mypersonDatabase(mDatabaseNumber).Name
            txtFirstName.Text = mypersonDatabase(mDatabaseNumber).FirstName
            cboAgency.Text = mypersonDatabase(mDatabaseNumber).Agency
            txtSkillsEquipment.Text = mypersonDatabase(mDatabaseNumber).SkillsEquipment
            cboList.Text = mypersonDatabase(mDatabaseNumber).KindOfResource
            txtRadioFrequencyReceive.Text = mypersonDatabase(mDatabaseNumber).RadioFrequencyReceive
            txtRadioFrequencyTransmit.Text = mypersonDatabase(mDatabaseNumber).RadioFrequencyTransmit
            txtChannelName.Text = mypersonDatabase(mDatabaseNumber).ChannelName
            txtTone.Text = mypersonDatabase(mDatabaseNumber).Tone
            txtMobile.Text = mypersonDatabase(mDatabaseNumber).MobilePhoneNumber
            txtSkillsEquipment.Text = mypersonDatabase(mDatabaseNumber).SkillsEquipment
            txtQualifications.Text = mypersonDatabase(mDatabaseNumber).Qualifications
            ' Comments are stored with line breaks as ~, so they are turned back into line
            ' breaks for editing.
            txtComments.Text = MakeString.ReplaceTwiddleWithCRLF(mypersonDatabase(mDatabaseNumber).Comments)
            txtLandline.Text = mypersonDatabase(mDatabaseNumber).PhoneNumber
            cboActive.Checked = mypersonDatabase(mDatabaseNumber).Active
            txtID.Text = mypersonDatabase(mDatabaseNumber).IDResource

        End If

    End Sub

    Private Sub FillResourceComboBox()

        cboList.Items.Clear()
        ' Sized to the whole list, so every kind of resource shows without scrolling.
        cboList.MaxDropDownItems = ResourceName.Length
        For i As Integer = 0 To ResourceName.Length - 1
            cboList.Items.Add(ResourceName(i))
        Next i
        ' Restores the kind chosen on the last successful accept. cboList is sorted, so this
        ' index and the one saved on accept both refer to sorted positions.
        cboList.SelectedIndex = cboListSelectedIndex
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Keeps the close prompt active, so OnClosing asks before the dialog goes away.
        DialogReturn = 2
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click


        ' Create the form's control so that showhelp works.
        Globals.Form.CreateControl()

        ' Display the form's help file.
        ' this is called with the form as a first parameter:
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "addnewresource.htm")

    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Reopen = False
        Accept()
    End Sub

    Private Sub Accept()
        ' Within this form the flag is only ever cleared. If it is True at the end of Accept,
        ' code called during Accept set it, and the dialog stays open.
        NameToAddIsDuplicate = False
        ' Trimmed values are written back into the controls, so the checks, the duplicate test
        ' and the saved record all see the same text.
        txtName.Text = txtName.Text.Trim()
        txtFirstName.Text = txtFirstName.Text.Trim()
        cboAgency.Text = cboAgency.Text.Trim()
        ' Edge commas are stripped first, so the double-comma check below only objects to
        ' empty entries inside the list.
        txtSkillsEquipment.Text = MakeString.RemoveInitialAndFinalCommas(txtSkillsEquipment.Text.Trim())
        txtQualifications.Text = MakeString.RemoveInitialAndFinalCommas(txtQualifications.Text.Trim())
        txtComments.Text = txtComments.Text.Trim()
        txtID.Text = txtID.Text.Trim()

        ' Test Blank Identifier
        If TestInput.IsBlankTextBox(txtName, "Please enter a Name") Then
            Exit Sub
        End If
        If TestInput.IsBlankTextCBO(cboAgency, "Please enter an Agency name") Then
            Exit Sub
        End If

        ' Test text entered is valid
        InvalidCharacter = False
        ' Problems are reported through the InvalidCharacter flag rather than a return value,
        ' so the flag is cleared before each pass.
        TestInput.IterateTextBox(Me)
        If InvalidCharacter Then
            Exit Sub
        End If

        ' Test if a valid item selected from list of Agencies
        InvalidCharacter = False
        TestInput.IterateComboBox(Me)
        If InvalidCharacter Then
            Exit Sub
        End If

        ' check for double commas
        If TestInput.AnyDoubleCommasInString(txtQualifications.Text) Then
            MsgBox("Please remove the repeated commas in the list of Qualifications", MsgBoxStyle.Information, Title)
            txtQualifications.Focus()
            Exit Sub
        End If
        If TestInput.AnyDoubleCommasInString(txtSkillsEquipment.Text) Then
            MsgBox("Please remove the repeated commas in the list of Skills", MsgBoxStyle.Information, Title)
            txtSkillsEquipment.Focus()
            Exit Sub
        End If

        ' ~ stands for a line break in stored comments. A typed ~ would come back as a line
        ' break when the record is loaded.
        If Not TestInput.CheckValidCharactersInComment(txtComments.Text) Then
            MsgBox("Please remove the character ~ from the comment.", MsgBoxStyle.Information, Title)
            txtComments.Focus()
            Exit Sub
        End If

        Dim duplicatestring As String

        ' If mDatabaseNumber >= 0 we are editing an alredy existing resource
        ' If file is loaded and we are creating a new resource
        If mDatabaseNumber >= 0 Then
            ' Edit the resource
            If TestInput.CheckForDulpicateResourcesInDatabase(mDatabaseNumber, txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text) Then
                duplicatestring = MakeString.DatabaseDuplicateString(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text)
                MsgBox("The resource " & duplicatestring & " already exists. Please create a different resource.", MsgBoxStyle.Information, Title)
                Exit Sub
            Else
                ' An edit changes only the in-memory record; nothing is written to the
                ' resource file in this method.
                mypersonDatabase(mDatabaseNumber).Name = txtName.Text
                mypersonDatabase(mDatabaseNumber).FirstName = txtFirstName.Text
                mypersonDatabase(mDatabaseNumber).Agency = cboAgency.Text
                mypersonDatabase(mDatabaseNumber).SkillsEquipment = txtSkillsEquipment.Text
                mypersonDatabase(mDatabaseNumber).KindOfResource = cboList.Text
                mypersonDatabase(mDatabaseNumber).RadioFrequencyReceive = txtRadioFrequencyReceive.Text.Trim()
                mypersonDatabase(mDatabaseNumber).RadioFrequencyTransmit = txtRadioFrequencyTransmit.Text.Trim()
                mypersonDatabase(mDatabaseNumber).ChannelName = txtChannelName.Text.Trim()
                mypersonDatabase(mDatabaseNumber).Tone = txtTone.Text.Trim()
                mypersonDatabase(mDatabaseNumber).MobilePhoneNumber = txtMobile.Text.Trim()
                mypersonDatabase(mDatabaseNumber).SkillsEquipment = txtSkillsEquipment.Text.Trim()
                mypersonDatabase(mDatabaseNumber).Qualifications = txtQualifications.Text.Trim()
                mypersonDatabase(mDatabaseNumber).Comments = MakeString.ReplaceCRLFWithTwiddle(txtComments.Text)
                mypersonDatabase(mDatabaseNumber).PhoneNumber = txtLandline.Text.Trim()
                mypersonDatabase(mDatabaseNumber).Active = cboActive.Checked
                mypersonDatabase(mDatabaseNumber).IDResource = txtID.Text
            End If
        Else
            ' A new resource is being added check for a duplicate
            If TestInput.CheckForDulpicateResourcesInDatabase(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text) Then
                ' If resource is a duplicate format string 
                duplicatestring = MakeString.DatabaseDuplicateString(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text)
                MsgBox("The resource " & duplicatestring & " already exists. Please create a different resource.", MsgBoxStyle.Information, Title)
                Exit Sub
            Else
                ' If resource is not a duplicate format string
                ' Should we append to resource file (and thus to the database)?
                duplicatestring = MakeString.MakeResourceStringForDataBase(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text, txtRadioFrequencyReceive.Text, txtRadioFrequencyTransmit.Text, txtChannelName.Text, txtTone.Text, txtMobile.Text, txtSkillsEquipment.Text, txtQualifications.Text, MakeString.ReplaceCRLFWithTwiddle(txtComments.Text), txtLandline.Text, cboActive.Checked, txtID.Text)
                ' The file is appended to only when a resource file name is set and the form
                ' was not opened with NoFile = True.
                If (Not mNoFile) AndAlso ResourceFileName.Length > 0 Then
                    If Not FileOperations.FileExists(ResourceFileName) Then
                        MsgBox(ResourceFileName & " does not exist", MsgBoxStyle.Exclamation, Title)
                        ' Leaves the dialog open with nothing changed in memory.
                        Exit Sub
                    Else
                        ' The file is written first. Only when the append succeeds are the
                        ' in-memory database and the list view updated, so a failed write
                        ' leaves both as they were.
                        If FileOperations.AppendToFile(ResourceFileName, duplicatestring) Then
                            Database.LoadDatabaseResources(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text, txtRadioFrequencyReceive.Text, txtRadioFrequencyTransmit.Text, txtChannelName.Text, txtTone.Text, txtMobile.Text, txtSkillsEquipment.Text, txtQualifications.Text, MakeString.ReplaceCRLFWithTwiddle(txtComments.Text), txtLandline.Text, cboActive.Checked, txtID.Text)
                            frmDatabaseView.AddToDatbaseListView(NumberOfDatabaseResources - 1)
                            ListViews.ResizeColumns(lvwDatabase, 1)
                            ListViews.ColorItems(lvwDatabase)
                        Else
                            MsgBox("Unable to append to " & ResourceFileName, MsgBoxStyle.Exclamation, Title)
                            Exit Sub
                        End If
                    End If
                Else
                    ' no file loaded offer to create/append
                    duplicatestring = MakeString.MakeResourceStringForDataBase(txtName.Text, txtFirstName.Text, cboAgency.Text, cboList.Text, txtRadioFrequencyReceive.Text, txtRadioFrequencyTransmit.Text, txtChannelName.Text, txtTone.Text, txtMobile.Text, txtSkillsEquipment.Text, txtQualifications.Text, MakeString.ReplaceCRLFWithTwiddle(txtComments.Text), txtLandline.Text, cboActive.Checked, txtID.Text)
                    ' On this path the finished record string goes to the create-or-append
                    ' dialog, and this form does not add it to the in-memory database.
                    Dim FoCT As New frmCreateOrAppendCard(duplicatestring, txtName.Text, txtFirstName.Text, cboAgency.Text)
                    FoCT.Icon = Me.Icon
                    FoCT.ShowDialog()
                End If
            End If
        End If

        ' If the name is not a duplicate, finish and close
        If Not NameToAddIsDuplicate Then
            ' Save the listview entry if name not duplicated
            cboListSelectedIndex = cboList.SelectedIndex

            ' Update the DialogReturn according to whether we are reopening or not
            If Not Reopen Then
                ' A DialogReturn other than 2 lets OnClosing close without asking.
                DialogReturn = 0
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' Only DialogReturn tells the caller to reopen. DialogResult is left unset, so
                ' Close makes ShowDialog return Cancel.
                DialogReturn = 1
            End If
            Me.Close()
        Else
            txtName.Focus()
        End If

    End Sub
    ''' <summary>
    ''' cboAgency accepts typed text, so this list only offers existing agencies and a new
    ''' agency can still be entered.
    ''' </summary>
    Private Sub FillAgencyComboBox()

        ' If there are no resources, there are no agencies to list
        If NumberOfDatabaseResources = 0 And NumberOfResources = 0 Then
            Exit Sub
        End If

        ' Extract agencies from both database and resources
        Dim DummyList() As String
        ' Database records are preferred. The myperson list is used only when the database is
        ' empty.
        If NumberOfDatabaseResources > 0 Then
            ' If there are database resources, use them as the starting point
            ReDim DummyList(mypersonDatabase.Length - 1)
            For i As Integer = 0 To mypersonDatabase.Length - 1
                DummyList(i) = mypersonDatabase(i).Agency
            Next i
        Else
            ' If there are resources but no database resources
            ReDim DummyList(myperson.Length - 1)
            For i As Integer = 0 To myperson.Length - 1
                DummyList(i) = myperson(i).Agency
            Next i
        End If

        ' Remove agency repetitions 
        CreateList.RemoveUniqueAgencyDuplicates(DummyList)
        ' The results of this process
        NumberInList = CreateList.NumberInList
        ' Strings containing unique agencies
        ReDim UniqueMembers(0 To NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        ' Fill combo box with unique agencies
        For i As Integer = 0 To UniqueMembers.Length - 1
            cboAgency.Items.Add(UniqueMembers(i))
        Next i

    End Sub
    Private Sub btnQualifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQualifications.Click
        ' ShowSkills is False, hence Show Qualifications 
        Dim QCT As New frmUsedSkillsAndQuals(False)
        QCT.Icon = Me.Icon
        QCT.ShowDialog()

        Dim DummyStr As String = ""
        DummyStr = QCT.CommaSeparatedString

        ' An empty string means nothing was chosen, and the current qualifications are left
        ' untouched.
        If DummyStr.Length > 0 Then
            txtQualifications.Text = MakeString.AddToTextBox(txtQualifications.Text.Trim, DummyStr)
        End If
        QCT.Dispose()
    End Sub

    Private Sub btnSkills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkills.Click
        ' ShowSkills is True, hence Show Skills 
        Dim SCT As New frmUsedSkillsAndQuals(True)
        SCT.Icon = Me.Icon
        SCT.ShowDialog()

        Dim DummyStr As String = ""
        DummyStr = SCT.CommaSeparatedString

        If DummyStr.Length > 0 Then
            txtSkillsEquipment.Text = MakeString.AddToTextBox(txtSkillsEquipment.Text.Trim, DummyStr)
        End If
        SCT.Dispose()

    End Sub

    Private Sub btnRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRF.Click
        Dim SCT As New frmUsedRF()
        SCT.Icon = Me.Icon
        SCT.ShowDialog()

        Dim DummyStr As String = ""
        DummyStr = SCT.ReturnChannelName

        ' A non-empty channel name is the signal that a channel was chosen. Receive, transmit
        ' and tone are then overwritten together, even with empty values.
        If DummyStr.Length > 0 Then
            txtChannelName.Text = DummyStr
            txtRadioFrequencyReceive.Text = SCT.ReturnReceive
            txtRadioFrequencyTransmit.Text = SCT.ReturnTransmit
            txtTone.Text = SCT.ReturnTone
        End If
        SCT.Dispose()

    End Sub

    Private Sub btnReopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReopen.Click
        Reopen = True
        Accept()
    End Sub

    ''' <summary>
    ''' Runs for every close, including the title bar button and Escape, because btnCancel is
    ''' the CancelButton. The prompt appears only while DialogReturn is still 2.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If DialogReturn = 2 Then
            Select Case MsgBox("Are you sure you want to cancel?", MsgBoxStyle.YesNo, Title)
                Case MsgBoxResult.No
                    ' Keeps the dialog open with whatever was entered.
                    e.Cancel = True
                Case MsgBoxResult.Yes
            End Select
        End If
    End Sub

#End Region

End Class
