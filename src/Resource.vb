''' <summary>
''' Keeps the program's resources in the shared array myperson, whose first NumberOfResources slots
''' are in use, and adds, loads and clears them. Each adding path first returns if OutOfRoom is set.
''' It then grows the array with ReDim Preserve so that index NumberOfResources exists, and fills
''' that slot from a builder (NewTeam, NewDemoPerson, NewPerson) or from LoadResource. The builders
''' reset the target slot through InitializeResource and take the new ID from the current count, so
''' they must run after the array has grown and before the count advances. The person and load paths
''' finish with BumpNumberOfResources, which raises OutOfRoom once the count reaches NumberOfLabels;
''' while that flag is set, every adder here returns early.
''' </summary>
Public Class Resource

    ''' <summary>
    ''' Resets each slot from 0 to NumberOfResources - 1 with InitializeResource and then sets the
    ''' count to zero. The array keeps its length here; the next add calls ReDim Preserve
    ''' myperson(0), which cuts it back to one element.
    ''' </summary>
    Public Shared Sub DeleteResources()
        Dim i As Integer

        'remove the labels from the array of labels
        For i = 0 To NumberOfResources - 1
            InitializeResource(i, False)
        Next

        ' Zeroing the count has to come after the loop, because the loop bound reads
        ' NumberOfResources and clearing it first would reset no slots.
        NumberOfResources = 0

    End Sub

    ''' <summary>
    ''' Writes fixed reset values into every field of myperson(i): empty strings, NoDate for dates,
    ''' -2 for ID, Row and Column, -1 for OutOfService and Nothing for CrewMembers. i must be a
    ''' valid index of myperson; the builders pass NumberOfResources, which is only in range after
    ''' their callers have run ReDim Preserve.
    ''' </summary>
    Public Shared Sub InitializeResource(ByVal i As Integer, ByVal Initialize As Boolean)

        myperson(i).Name = "" 'name
        myperson(i).FirstName = "" 'first name
        myperson(i).Agency = "" 'agency
        myperson(i).ID = -2 'ID
        myperson(i).KindOfResource = "" 'type
        myperson(i).IDResource = "" 'ID found in operation
        myperson(i).Color = Empty
        myperson(i).Row = -2
        myperson(i).Column = -2
        myperson(i).NumberOfPersonnel = ""
        myperson(i).DateCheckIn = NoDate
        myperson(i).DateAvailable = NoDate
        myperson(i).DateAssigned = NoDate
        myperson(i).DateOutOfService = NoDate
        myperson(i).OutOfService = -1
        myperson(i).DateCheckOut = NoDate
        myperson(i).LeadersName = ""
        myperson(i).Location = ""
        myperson(i).RadioFrequencyReceive = ""
        myperson(i).RadioFrequencyTransmit = ""
        myperson(i).ChannelName = ""
        myperson(i).Tone = ""
        myperson(i).MobilePhoneNumber = ""
        myperson(i).SkillsEquipment = ""
        myperson(i).Qualifications = ""
        myperson(i).CrewMembers = Nothing
        myperson(i).IsTeam = False 'team
        myperson(i).TeamName = "" 'team name
        myperson(i).Comments = "" 'comments
        myperson(i).PhoneNumber = "" 'phone number
        myperson(i).DateLeftHome = NoDate
        myperson(i).DateReturnedHome = NoDate
        myperson(i).DateETA = NoDate
        If Initialize Then Exit Sub
        myperson(i).CrewMembers = Nothing


    End Sub

    ''' <summary>
    ''' Builds and returns a team card without storing it; the caller places it at index
    ''' NumberOfResources. FirstName, NumberOfPersonnel, LeadersName, IDResource and Comments are
    ''' set to empty strings, the radio fields come from the arguments, and the team's last name
    ''' doubles as TeamName.
    ''' </summary>
    Public Shared Function NewTeam(ByVal new_lastname As String, ByVal new_agency As String, _
                              ByVal new_KindOfResource As String, ByVal new_SpecialSkillsEquipment As String, _
                               ByVal RX As String, ByVal TX As String, ByVal ChannelName As String, ByVal Tone As String) As Person

        Dim newTeamCard As Person
        newTeamCard = New Person()

        ' Resets the slot the caller has just made at index NumberOfResources; the caller then
        ' overwrites that slot with the returned card, so this must not run before the array has
        ' grown.
        InitializeResource(NumberOfResources, True) 'initialize resource fields

        newTeamCard.Name = new_lastname
        newTeamCard.FirstName = ""
        newTeamCard.Agency = new_agency
        ' ID equals the current count, which is also the index the card is stored at: with 4
        ' resources in use, the new card goes to myperson(4) with ID 4.
        newTeamCard.ID = NumberOfResources
        newTeamCard.KindOfResource = new_KindOfResource
        ' Teams start in column 1, while NewDemoPerson and NewPerson put single people in column
        ' 0.
        newTeamCard.Column = 1
        newTeamCard.NumberOfPersonnel = ""
        newTeamCard.SkillsEquipment = new_SpecialSkillsEquipment
        newTeamCard.IsTeam = True
        newTeamCard.TeamName = new_lastname
        ' AddLabelColor is called after Name, Agency, KindOfResource and IsTeam are filled, so it
        ' receives the card with those values already set.
        newTeamCard.Color = AddLabelColor(newTeamCard)
        newTeamCard.CrewMembers = New ArrayList()
        newTeamCard.LeadersName = ""
        newTeamCard.RadioFrequencyReceive = RX
        newTeamCard.RadioFrequencyTransmit = TX
        newTeamCard.ChannelName = ChannelName
        newTeamCard.Tone = Tone
        newTeamCard.IDResource = ""
        newTeamCard.Comments = ""

        Return newTeamCard

    End Function

    ''' <summary>
    ''' Appends a team card at index NumberOfResources; nothing happens when OutOfRoom is set.
    ''' </summary>
    Public Shared Sub MakeNewTeam(ByVal new_lastname As String, ByVal new_agency As String, _
                           ByVal new_KindOfResource As String, ByVal new_SpecialSkillsEquipment As String, _
                           ByVal RX As String, ByVal TX As String, ByVal ChannelName As String, ByVal Tone As String, ByVal Comments As String)

        If OutOfRoom Then Exit Sub

        ' ReDim Preserve with upper bound NumberOfResources keeps the existing elements and gives
        ' the array NumberOfResources + 1 slots, so the last one is the free slot: with 4 in use,
        ' indices 0 to 4 exist afterwards.
        ReDim Preserve myperson(NumberOfResources)
        myperson(NumberOfResources) = NewTeam(new_lastname, new_agency, new_KindOfResource, new_SpecialSkillsEquipment, RX, TX, ChannelName, Tone)
        ' Comments is set after the card is stored because NewTeam takes no comments argument and
        ' leaves it empty.
        myperson(NumberOfResources).Comments = Comments

    End Sub

    ''' <summary>
    ''' Builds a sample person for demonstration data; the ID resource, mobile number and receive
    ''' frequency come from GenerateID, GeneratePhoneNumber and GenerateRX rather than from
    ''' arguments.
    ''' </summary>
    Public Shared Function NewDemoPerson(ByVal new_lastname As String, ByVal new_firstname As String, _
                                          ByVal new_agency As String, ByVal new_KindOfResource As String, _
                                          ByVal new_numberpersonnel As String, ByVal new_SpecialSkillsEquipment As String, _
                                          ByVal new_qualifications As String, ByVal new_ID As String) As Person
        Dim demoPerson As Person
        demoPerson = New Person()

        InitializeResource(NumberOfResources, True) 'initialize resource fields

        demoPerson.Name = new_lastname
        demoPerson.FirstName = new_firstname
        demoPerson.Agency = new_agency
        demoPerson.ID = NumberOfResources
        demoPerson.KindOfResource = new_KindOfResource
        demoPerson.Column = 0
        demoPerson.NumberOfPersonnel = new_numberpersonnel
        demoPerson.SkillsEquipment = new_SpecialSkillsEquipment
        demoPerson.Qualifications = new_qualifications
        demoPerson.IsTeam = False
        demoPerson.TeamName = ""
        demoPerson.Color = AddLabelColor(demoPerson)
        demoPerson.CrewMembers = New ArrayList()
        demoPerson.IDResource = GenerateID()
        demoPerson.MobilePhoneNumber = GeneratePhoneNumber()
        demoPerson.RadioFrequencyReceive = GenerateRX()
        ' Transmit is copied from receive, so both frequencies of a demo person are equal.
        demoPerson.RadioFrequencyTransmit = demoPerson.RadioFrequencyReceive

        Return demoPerson

    End Function

    ''' <summary>
    ''' Appends one demo person unless the store is full or the same person is already present; for
    ''' a duplicate a message names it and nothing is added.
    ''' </summary>
    Public Shared Sub MakeNewDemoPerson(ByVal new_lastname As String, ByVal new_firstname As String, _
                                      ByVal new_agency As String, ByVal new_KindOfResource As String, _
                                      ByVal new_numberpersonnel As String, ByVal new_SpecialSkillsEquipment As String, _
                                      ByVal new_qualifications As String)

        Dim DuplicateString As String

        If OutOfRoom Then Exit Sub 'if the label file is full then leave

        'duplicates members are not allowed in the demo in general.
        If CheckForDulpicateResourcesInOperation(new_lastname, new_firstname, new_agency, new_KindOfResource) Then
            DuplicateString = DatabaseDuplicateString(new_lastname, new_firstname, new_agency, new_KindOfResource)
            MsgBox("The resource " & DuplicateString & " is already imported.", MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        ReDim Preserve myperson(NumberOfResources)
        myperson(NumberOfResources) = NewDemoPerson(new_lastname, new_firstname, new_agency, new_KindOfResource, new_numberpersonnel, new_SpecialSkillsEquipment, new_qualifications, "")

        ' The count advances only after the slot is filled, so the ID taken from NumberOfResources
        ' inside NewDemoPerson matches the stored index.
        BumpNumberOfResources()

    End Sub

    ''' <summary>
    ''' Returns True only when a new person was appended. Both the full-store case and the duplicate
    ''' case return False; ShowString picks whether a duplicate is reported by a message box or only
    ''' counted.
    ''' </summary>
    Public Shared Function MakeNewPerson(ByVal Name As String, ByVal FirstName As String, _
                                          ByVal Agency As String, ByVal KindOfResource As String, _
                                          ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, _
                                          ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, _
                                          ByVal SkillsEquipment As String, ByVal Qualifications As String, _
                                          ByVal Comments As String, ByVal PhoneNumber As String, _
                                          ByVal Active As Boolean, ByVal ID As String, ByVal ShowString As Boolean) As Boolean

        'Return true if new person was written.
        If OutOfRoom Then Return False

        If CheckForDulpicateResourcesInOperation(Name, FirstName, Agency, KindOfResource) Then
            If ShowString Then
                Dim DuplicateString As String = DatabaseDuplicateString(Name, FirstName, Agency, KindOfResource)
                MsgBox("The resource " & DuplicateString & " is already imported.", MsgBoxStyle.Information, Title)
            Else
                ' With ShowString off, duplicates are tallied in NumberDuplicatesIntoTCards
                ' instead of interrupting with a message each time.
                NumberDuplicatesIntoTCards += 1
            End If
            Return False
        Else
            ReDim Preserve myperson(NumberOfResources)
            myperson(NumberOfResources) = NewPerson(Name, FirstName, Agency, KindOfResource, RadioFrequencyReceive, RadioFrequencyTransmit, _
                           ChannelName, Tone, MobilePhoneNumber, SkillsEquipment, Qualifications, _
                           Comments, PhoneNumber, Active, ID)
            BumpNumberOfResources()
            ' Successful adds are tallied in NumberExportedIntoTCards, alongside the duplicate
            ' tally.
            NumberExportedIntoTCards += 1
            Return True
        End If

    End Function

    ''' <summary>
    ''' Parses one separator-delimited line and appends the person. Its fields are, in order: last
    ''' name, first name, agency, kind, receive and transmit frequency, channel name, tone, mobile
    ''' number, skills, qualifications, comments, phone, active flag and ID resource. Returns False
    ''' on a malformed line, a full store or a duplicate. Returns True when the person is added or
    ''' when the line holds no separator.
    ''' </summary>
    Public Shared Function MakeNewPersonFromInputString(ByVal strInput As String) As Boolean

        Dim strlastname As String
        Dim strfirstname As String
        Dim stragency As String
        Dim strkind As String
        Dim strRadioFrequencyReceive As String
        Dim strRadioFrequencyTransmit As String
        Dim strChannelName As String
        Dim strTone As String
        Dim strMobilePhoneNumber As String
        Dim strskills As String
        Dim strqualifications As String
        Dim strcomments As String
        Dim strphone As String
        Dim straddtoexport As String
        Dim stractive As Boolean
        Dim DatabaseRecord() As String = Nothing

        ' CChar keeps only the first character of FileSeperator as the split character.
        DatabaseRecord = strInput.Split(CChar(FileSeperator))

        'include the last results of the split, which is blank.
        If DatabaseRecord.Length - 1 <> NumberOfDatabaseFields Then
            ' A single part means no separator was found, as in a blank line; it is passed over
            ' without a message and reported as True, though nothing is added.
            If DatabaseRecord.Length <> 1 Then
                MsgBox("Not a valid input string", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
                Return False
            Else
                Return True
            End If
        End If

        ' The upper bound Length - 2 leaves out the trailing empty element.
        For j As Integer = 0 To DatabaseRecord.Length - 1 - 1 'the last result of the string is blank

            If DatabaseRecord(j) Is Nothing Then DatabaseRecord(j) = ""

            Select Case j

                Case 0 'last name
                    strlastname = DatabaseRecord(j)
                Case 1 'first name
                    strfirstname = DatabaseRecord(j)
                Case 2 'agency
                    stragency = DatabaseRecord(j)
                Case 3 'kind
                    strkind = DatabaseRecord(j)
                Case 4 'RadioFrequencyReceive
                    strRadioFrequencyReceive = DatabaseRecord(j)
                Case 5 'RadioFrequencyTransmit
                    strRadioFrequencyTransmit = DatabaseRecord(j)
                Case 6 'ChannelName
                    strChannelName = DatabaseRecord(j)
                Case 7 'Tone
                    strTone = DatabaseRecord(j)
                Case 8 'MobilePhoneNumber
                    strMobilePhoneNumber = DatabaseRecord(j)
                Case 9  'skills and equipment
                    strskills = DatabaseRecord(j)
                Case 10 'qualifications
                    strqualifications = DatabaseRecord(j)
                Case 11 'comments
                    strcomments = DatabaseRecord(j)
                Case 12 'phone
                    strphone = DatabaseRecord(j)
                Case 13 'active/inactive
                    ' The active text becomes a Boolean through ConvertStringToBoolean before it
                    ' reaches NewPerson.
                    stractive = ConvertStringToBoolean(DatabaseRecord(j))
                Case 14 'add to export resources
                    ' This last field is handed to NewPerson as its ID argument, so it ends up in
                    ' IDResource.
                    straddtoexport = DatabaseRecord(j)
            End Select

        Next

        ' The full-store check comes after parsing, so a malformed line is still reported even
        ' when no room is left.
        If OutOfRoom Then Return False

        If CheckForDulpicateResourcesInOperation(strlastname, strfirstname, stragency, strkind) Then
            Dim DuplicateString As String = DatabaseDuplicateString(strlastname, strfirstname, stragency, strkind)
            MsgBox("The resource " & DuplicateString & " is already imported.", MsgBoxStyle.Information, Title)
            Return False
        End If

        ReDim Preserve myperson(NumberOfResources)
        myperson(NumberOfResources) = NewPerson(strlastname, strfirstname, stragency, strkind, strRadioFrequencyReceive, strRadioFrequencyTransmit, strChannelName, strTone, strMobilePhoneNumber, strskills, strqualifications, strcomments, strphone, stractive, straddtoexport)
        BumpNumberOfResources()
        Return True

    End Function

    ''' <summary>
    ''' Builds a person card from the given fields without storing it. Column starts at 0, IsTeam is
    ''' False, and NumberOfPersonnel and TeamName are empty. The ID argument is stored as
    ''' IDResource, while the numeric ID comes from the current count.
    ''' </summary>
    Public Shared Function NewPerson(ByVal Name As String, ByVal FirstName As String, _
                                     ByVal Agency As String, ByVal KindOfResource As String, _
                                     ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, _
                                     ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, _
                                     ByVal SkillsEquipment As String, ByVal Qualifications As String, _
                                     ByVal Comments As String, ByVal PhoneNumber As String, _
                                     ByVal Active As Boolean, ByVal ID As String) As Person
        Dim resultPerson As Person
        resultPerson = New Person()

        ' As in NewTeam, this resets myperson(NumberOfResources), so the array must already have
        ' grown to include that index.
        InitializeResource(NumberOfResources, True) 'initialize resource fields

        resultPerson.Name = Name
        resultPerson.FirstName = FirstName
        resultPerson.Agency = Agency
        resultPerson.KindOfResource = KindOfResource
        resultPerson.RadioFrequencyReceive = RadioFrequencyReceive
        resultPerson.RadioFrequencyTransmit = RadioFrequencyTransmit
        resultPerson.ChannelName = ChannelName
        resultPerson.Tone = Tone
        resultPerson.MobilePhoneNumber = MobilePhoneNumber
        resultPerson.SkillsEquipment = SkillsEquipment
        resultPerson.Qualifications = Qualifications
        resultPerson.Comments = Comments
        resultPerson.PhoneNumber = PhoneNumber

        resultPerson.Column = 0
        resultPerson.NumberOfPersonnel = ""
        resultPerson.ID = NumberOfResources
        resultPerson.IsTeam = False
        resultPerson.TeamName = ""
        resultPerson.Color = AddLabelColor(resultPerson)
        resultPerson.CrewMembers = New ArrayList()
        resultPerson.IDResource = ID

        Return resultPerson

    End Function

    ''' <summary>
    ''' Advances the resource count after a slot has been filled and raises OutOfRoom when the count
    ''' reaches NumberOfLabels.
    ''' </summary>
    Public Shared Sub BumpNumberOfResources()

        NumberOfResources += 1

        ' The test uses >=, so with NumberOfLabels of 3 the third add brings the count to 3, shows
        ' the message and sets OutOfRoom; every adding method here then returns early while the
        ' flag stays set.
        If NumberOfResources >= NumberOfLabels Then
            MsgBox("Maximum number of T-Cards reached", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Title)
            OutOfRoom = True
            ' InitializeMenu is called only after OutOfRoom has been set, so it sees the flag
            ' already raised.
            frmSARTCards.InitializeMenu()
        End If
    End Sub

    ''' <summary>
    ''' Appends one resource with every field supplied by the caller, including dates, position and
    ''' crew, and advances the count; nothing happens when OutOfRoom is set.
    ''' </summary>
    Public Shared Sub LoadResources(ByVal Name As String, ByVal FirstName As String, _
                                    ByVal Agency As String, ByVal ID As Integer, _
                                    ByVal KindOfResource As String, ByVal TypeOfResource As String, _
                                    ByVal Color As System.Drawing.Color, ByVal Row As Integer, _
                                    ByVal Column As Integer, ByVal NumberOfPersonnel As String, _
                                    ByVal DateCheckIn As Date, ByVal DateAvailable As Date, _
                                    ByVal DateAssigned As Date, ByVal DateOutOfService As Date, _
                                    ByVal OutOfService As Integer, ByVal DateCheckOut As Date, _
                                    ByVal LeadersName As String, ByVal Location As String, _
                                    ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, _
                                    ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, _
                                    ByVal SkillsEquipment As String, _
                                    ByVal Qualifications As String, ByVal CrewMembers As ArrayList, ByVal IsTeam As Boolean, _
                                    ByVal TeamName As String, ByVal Comments As String, _
                                    ByVal PhoneNumber As String, ByVal DateLeftHome As Date, ByVal DateReturnedHome As Date, _
                                    ByVal DateETA As Date)

        If OutOfRoom Then Exit Sub

        ReDim Preserve myperson(NumberOfResources)
        ' TypeOfResource is passed in the IDResource position of LoadResource, so it is stored as
        ' IDResource.
        LoadResource(NumberOfResources, Name, FirstName, Agency, ID, KindOfResource, TypeOfResource, Color, Row, Column, NumberOfPersonnel, DateCheckIn, DateAvailable, DateAssigned, DateOutOfService, OutOfService, DateCheckOut, LeadersName, Location, RadioFrequencyReceive, RadioFrequencyTransmit, ChannelName, Tone, MobilePhoneNumber, SkillsEquipment, Qualifications, CrewMembers, IsTeam, TeamName, Comments, PhoneNumber, DateLeftHome, DateReturnedHome, DateETA)
        BumpNumberOfResources()

    End Sub


    ''' <summary>
    ''' Overwrites every field of the element already at myperson(i) with the given values; unlike
    ''' the builders, the ID is taken as given rather than from the count.
    ''' </summary>
    Public Shared Sub LoadResource(ByVal i As Integer, ByVal Name As String, ByVal FirstName As String, _
                                    ByVal Agency As String, ByVal ID As Integer, _
                                    ByVal KindOfResource As String, ByVal IDResource As String, _
                                    ByVal Color As System.Drawing.Color, ByVal Row As Integer, _
                                    ByVal Column As Integer, ByVal NumberOfPersonnel As String, _
                                    ByVal DateCheckIn As Date, ByVal DateAvailable As Date, _
                                    ByVal DateAssigned As Date, ByVal DateOutOfService As Date, _
                                    ByVal OutOfService As Integer, ByVal DateCheckOut As Date, _
                                    ByVal LeadersName As String, ByVal Location As String, _
                                    ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, _
                                    ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, _
                                    ByVal SkillsEquipment As String, _
                                    ByVal Qualifications As String, ByVal CrewMembers As ArrayList, ByVal IsTeam As Boolean, _
                                    ByVal TeamName As String, ByVal Comments As String, _
                                    ByVal PhoneNumber As String, ByVal DateLeftHome As Date, ByVal DateReturnedHome As Date, _
                                    ByVal DateETA As Date)

        myperson(i).Name = Name
        myperson(i).FirstName = FirstName
        myperson(i).Agency = Agency
        myperson(i).ID = ID
        myperson(i).KindOfResource = KindOfResource
        myperson(i).IDResource = IDResource
        myperson(i).Color = Color
        myperson(i).Row = Row
        myperson(i).Column = Column
        myperson(i).NumberOfPersonnel = NumberOfPersonnel
        myperson(i).DateCheckIn = DateCheckIn
        myperson(i).DateAvailable = DateAvailable
        myperson(i).DateAssigned = DateAssigned
        myperson(i).DateOutOfService = DateOutOfService
        myperson(i).OutOfService = OutOfService
        myperson(i).DateCheckOut = DateCheckOut
        myperson(i).LeadersName = LeadersName
        myperson(i).Location = Location
        myperson(i).RadioFrequencyReceive = RadioFrequencyReceive
        myperson(i).RadioFrequencyTransmit = RadioFrequencyTransmit
        myperson(i).ChannelName = ChannelName
        myperson(i).Tone = Tone
        myperson(i).MobilePhoneNumber = MobilePhoneNumber
        myperson(i).SkillsEquipment = SkillsEquipment
        myperson(i).Qualifications = Qualifications
        myperson(i).CrewMembers = New ArrayList
        ' The caller's ArrayList is stored by reference, so later changes through the caller's
        ' variable or through the card's CrewMembers affect the same list.
        myperson(i).CrewMembers = CrewMembers
        myperson(i).IsTeam = IsTeam
        myperson(i).TeamName = TeamName
        myperson(i).Comments = Comments
        myperson(i).PhoneNumber = PhoneNumber
        myperson(i).DateLeftHome = DateLeftHome
        myperson(i).DateReturnedHome = DateReturnedHome
        myperson(i).DateETA = DateETA

    End Sub

End Class
