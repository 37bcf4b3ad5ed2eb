''' <summary>
''' Builds the text that the program shows, logs and saves from the shared resource array myperson,
''' and parses that text back in. Log entries pass through the AddToLog family into the shared
''' strLog list, and each addition calls Reminder, which counts entries and can offer to run
''' SaveStatus. Status files are written by MakeResourceString as one separator-terminated record
''' per resource. They are read back by SplitRecords, SplitRecord and StringToDateTime, so the field
''' order in the writer and the Select Case indices in the readers must stay in step. Database
''' records, the command and non-command label grids, tooltips, printouts and hours reports are all
''' built by the same string concatenation from myperson.
''' </summary>
Public Class MakeString
    ''' <summary>
    ''' Logs the standard creation entry built by the one-argument LogString. The argument's Integer
    ''' type is what selects this overload rather than the String one below.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal resourcenumber As Integer)
        strLog.Add(LogString(resourcenumber))
        Reminder()
    End Sub

    ''' <summary>
    ''' Stores str exactly as given, with no timestamp and no added period, then counts it toward
    ''' the save reminder.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal str As String)
        strLog.Add(str)
        Reminder()
    End Sub

    ''' <summary>
    ''' Adds a command-structure entry. The text is forced to end in a period and, when
    ''' AddDateAndTime is set, is prefixed with the current time and a fixed label. strin must be
    ''' non-empty, because the last-character check calls Substring(Length - 1).
    ''' </summary>
    Public Shared Sub AddCommandToLog(ByVal strin As String, ByVal AddDateAndTime As Boolean)
        Dim d As Date = Date.Now
        Dim strDate As String

        ' The empty Then branch leaves text that already ends in a period alone; any other text
        ' gets one appended, so 'Moved team' becomes 'Moved team.' while 'Done.' stays as it is.
        If strin.Substring(strin.Length - 1) = "." Then
        Else
            strin = strin & "."
        End If

        If AddDateAndTime Then
            ' strDate starts as Nothing, which VB concatenation treats as an empty string. The
            ' entry is therefore the formatted time, ' hrs', three spaces, the label, and then the
            ' text.
            strDate = strDate & d.ToString(DateTimeFormat) & " hrs" & "   Command T-Cards Structure: " & strin
        Else
            strDate = strDate & strin
        End If

        strLog.Add(strDate)
        ' Every logging path ends in Reminder, so each stored entry advances the save-reminder
        ' counter exactly once.
        Reminder()

    End Sub

    Public Shared Sub AddNonCommandToLog(ByVal strin As String, ByVal AddDateAndTime As Boolean)
        Dim d As Date = Date.Now
        Dim strDate As String

        ' Same rules as AddCommandToLog, with the assigned resources prefix.
        If strin.Substring(strin.Length - 1) = "." Then
        Else
            strin = strin & "."
        End If

        If AddDateAndTime Then
            ' This label is the only text that tells these entries apart from command-structure
            ' entries in the saved log.
            strDate = strDate & d.ToString(DateTimeFormat) & " hrs" & "   Assigned Resources T-Cards Structure: " & strin
        Else
            strDate = strDate & strin
        End If

        strLog.Add(strDate)
        Reminder()

    End Sub

    ''' <summary>
    ''' General-purpose timed entry. It follows the same period rule as the two structure-specific
    ''' versions but puts only three spaces between the time and the text. SaveStatus uses it with
    ''' True to record the path it saved.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal strin As String, ByVal AddDateAndTime As Boolean)
        Dim d As Date = Date.Now
        Dim strDate As String

        If strin.Substring(strin.Length - 1) = "." Then
        Else
            strin = strin & "."
        End If

        If AddDateAndTime Then
            strDate = strDate & d.ToString(DateTimeFormat) & " hrs" & "   " & strin
        Else
            strDate = strDate & strin
        End If

        strLog.Add(strDate)
        Reminder()

    End Sub

    ''' <summary>
    ''' Logs a column move. LogString reads the destination from the resource's current status, so
    ''' this must run after the resource's Column has been updated.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal resourcenumber As Integer, ByVal fromColumn As Integer)
        strLog.Add(LogString(resourcenumber, fromColumn))
        Reminder()
    End Sub

    ''' <summary>
    ''' Logs a change of resource kind. Call it after KindOfResource holds the new value, because
    ''' LogString prints OldKind followed by the current kind.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal resourcenumber As Integer, ByVal OldKind As String)
        strLog.Add(LogString(resourcenumber, OldKind))
        Reminder()
    End Sub
    ''' <summary>
    ''' Logs a move whose destination is named explicitly. AddTimeToTeamMembers relies on this for
    ''' crew members, whose own Column is -1 and so cannot give the destination.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal resourcenumber As Integer, ByVal fromColumn As Integer, ByVal toColumn As String)
        strLog.Add(LogString(resourcenumber, fromColumn, toColumn))
        Reminder()
    End Sub
    ''' <summary>
    ''' Logs a team-related event. LogString places message before fromTeam in the text, so callers
    ''' pass the connecting words in message.
    ''' </summary>
    Public Shared Sub AddToLog(ByVal resourcenumber As Integer, ByVal fromTeam As String, ByVal message As String)
        strLog.Add(LogString(resourcenumber, fromTeam, message))
        Reminder()
    End Sub

    ''' <summary>
    ''' Timed entry laid out as time, name, optional agency, kind, and a period. message and
    ''' fromTeam follow, run together and closed with a period and two spaces, and comments come
    ''' after that on the same line.
    ''' </summary>
    Public Shared Function LogString(ByVal resourcenumber As Integer, ByVal fromTeam As String, ByVal message As String) As String
        Dim strLogString As String
        Dim comma As String = ", "
        Dim period As String = "."
        Dim d As Date = Date.Now

        strLogString = strLogString & d.ToString(DateTimeFormat) & " hrs" & "   "
        ' Name part shared by the LogString overloads: 'First Last' when a first name exists,
        ' otherwise the surname alone. FirstName and Agency must not be Nothing, because their
        ' Length is read directly.
        If myperson(resourcenumber).FirstName.Length > 0 Then
            strLogString = strLogString & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            strLogString = strLogString & myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).Agency.Length > 0 Then
            strLogString = strLogString & comma & myperson(resourcenumber).Agency
        End If

        ' No space is inserted between the period and message, so message must supply its own
        ' leading space if one is wanted.
        strLogString = strLogString & comma & myperson(resourcenumber).KindOfResource & period & message & fromTeam & ".  "

        If myperson(resourcenumber).Comments <> "" Then
            ' Comment line breaks become CommentSeperator so the entry stays on one line.
            ' MakeLogString joins entries with CrLf, and a raw break would split this entry in the
            ' saved log.
            strLogString = strLogString & "Comments/Assignment: " & ReplaceCRLFWithTwiddle(myperson(resourcenumber).Comments) & period
        End If

        Return strLogString

    End Function

    ''' <summary>
    ''' Describes a move from column fromColumn to wherever the resource is now. Example: when
    ''' GetStatus returns 'Out Of Service' and the OutOfService code is 1, the text '(Resting.)  '
    ''' is added after the move text.
    ''' </summary>
    Public Shared Function LogString(ByVal resourcenumber As Integer, ByVal fromColumn As Integer) As String
        Dim strLogString As String
        Dim comma As String = ", "
        Dim period As String = "."
        Dim d As Date = Date.Now

        strLogString = strLogString & d.ToString(DateTimeFormat) & " hrs" & "   "
        If myperson(resourcenumber).FirstName.Length > 0 Then
            strLogString = strLogString & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            strLogString = strLogString & myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).Agency.Length > 0 Then
            strLogString = strLogString & comma & myperson(resourcenumber).Agency
        End If

        ' GetStatus returns the column name, or, for a crew member with Column -1, the team's
        ' column plus the team name. The 'to' part therefore reflects the resource's present
        ' place.
        strLogString = strLogString & comma & myperson(resourcenumber).KindOfResource & period & " Moved from " & ColumnNames(fromColumn) & " to " & GetStatus(resourcenumber) & ".  "

        ' The reason is appended only when the status text is exactly 'Out Of Service'. Crew
        ' members never match, because their status text carries the team name.
        If GetStatus(resourcenumber) = "Out Of Service" Then
            strLogString = strLogString & "(" & GetOOSStatus(resourcenumber) & ".)  "
        End If

        If myperson(resourcenumber).Comments <> "" Then
            strLogString = strLogString & "Comments: " & ReplaceCRLFWithTwiddle(myperson(resourcenumber).Comments) & period
        End If

        Return strLogString

    End Function

    ''' <summary>
    ''' Kind-change entry. The current kind appears twice: once in the identity part and again after
    ''' 'to'. Unlike the other log builders, it adds no comments.
    ''' </summary>
    Public Shared Function LogString(ByVal resourcenumber As Integer, ByVal OldKind As String) As String
        Dim strLogString As String
        Dim comma As String = ", "
        Dim period As String = "."
        Dim d As Date = Date.Now

        strLogString = strLogString & d.ToString(DateTimeFormat) & " hrs" & "   "
        If myperson(resourcenumber).FirstName.Length > 0 Then
            strLogString = strLogString & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            strLogString = strLogString & myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).Agency.Length > 0 Then
            strLogString = strLogString & comma & myperson(resourcenumber).Agency
        End If

        strLogString = strLogString & comma & myperson(resourcenumber).KindOfResource & period & " Changed from " & OldKind & " to " & myperson(resourcenumber).KindOfResource & ".  "

        Return strLogString

    End Function

    ''' <summary>
    ''' Creation entry: time, name, optional agency, then '. Created &lt;kind&gt; Team.', followed
    ''' by comments and location when present. Example: a surname only, no agency, kind K and no
    ''' comments gives '&lt;time&gt; hrs   Name. Created K Team.'.
    ''' </summary>
    Public Shared Function LogString(ByVal resourcenumber As Integer) As String

        Dim strLogString As String
        Dim comma As String = ", "
        Dim period As String = "."
        Dim d As Date = Date.Now

        strLogString = strLogString & d.ToString(DateTimeFormat) & " hrs" & "   "
        If myperson(resourcenumber).FirstName.Length > 0 Then
            strLogString = strLogString & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            strLogString = strLogString & myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).Agency.Length > 0 Then
            strLogString = strLogString & comma & myperson(resourcenumber).Agency
        End If

        strLogString = strLogString & period & " Created " & myperson(resourcenumber).KindOfResource & " Team."

        ' In VB, '<>' treats Nothing and an empty string alike, so an unset comment and a blank
        ' comment are both skipped.
        If myperson(resourcenumber).Comments <> vbNullString AndAlso myperson(resourcenumber).Comments <> "" Then
            strLogString = strLogString & " Comments/Assignment: " & ReplaceCRLFWithTwiddle(myperson(resourcenumber).Comments) & period
        End If

        ' Location is written as stored, without the line-break replacement applied to comments.
        If myperson(resourcenumber).Location <> vbNullString AndAlso myperson(resourcenumber).Location <> "" Then
            strLogString = strLogString & " Location: " & myperson(resourcenumber).Location & period
        End If

        Return strLogString

    End Function

    ''' <summary>
    ''' Returns only the comments-and-location tail used by the creation entry. Each part has a
    ''' leading space and a closing period, and the result is empty when both values are blank.
    ''' </summary>
    Public Shared Function CreateCommentLocationString(ByVal resourcenumber As Integer) As String
        Dim str As String = ""

        If myperson(resourcenumber).Comments <> vbNullString AndAlso myperson(resourcenumber).Comments <> "" Then
            str = str & " Comments/Assignment: " & ReplaceCRLFWithTwiddle(myperson(resourcenumber).Comments) & "."
        End If

        If myperson(resourcenumber).Location <> vbNullString AndAlso myperson(resourcenumber).Location <> "" Then
            str = str & " Location: " & myperson(resourcenumber).Location & "."
        End If

        Return str

    End Function

    ''' <summary>
    ''' Move entry with an explicit destination name, used for crew members, for whom GetStatus
    ''' would not give the new column. Comments are wrapped in parentheses here, unlike in the other
    ''' move overload.
    ''' </summary>
    Public Shared Function LogString(ByVal resourcenumber As Integer, ByVal fromColumn As Integer, ByVal toColumn As String) As String
        Dim strLogString As String
        Dim comma As String = ", "
        Dim period As String = "."
        Dim d As Date = Date.Now

        strLogString = strLogString & d.ToString(DateTimeFormat) & " hrs" & "   "
        If myperson(resourcenumber).FirstName.Length > 0 Then
            strLogString = strLogString & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            strLogString = strLogString & myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).Agency.Length > 0 Then
            strLogString = strLogString & comma & myperson(resourcenumber).Agency
        End If

        strLogString = strLogString & comma & myperson(resourcenumber).KindOfResource & period & " Moved from " & ColumnNames(fromColumn) & " to " & toColumn & ".  "

        ' The reason is added when the caller's toColumn text is exactly 'Out Of Service'.
        If toColumn = "Out Of Service" Then
            strLogString = strLogString & "(" & GetOOSStatus(resourcenumber) & ".)  "
        End If

        If myperson(resourcenumber).Comments <> "" Then
            strLogString = strLogString & "(Comments: " & ReplaceCRLFWithTwiddle(myperson(resourcenumber).Comments) & ")" & period
        End If

        Return strLogString

    End Function


    ''' <summary>
    ''' Joins all log entries with CrLf and no trailing break, so n entries produce n - 1 breaks.
    ''' With an empty log the result is Nothing, which VB string handling treats as empty.
    ''' </summary>
    Public Shared Function MakeLogString() As String
        Dim i As Integer
        Dim str As String

        For i = 0 To strLog.Count - 1
            str = str & CStr(strLog.Item(i))
            If i < strLog.Count - 1 Then
                str = str & vbCrLf
            End If
        Next

        Return str

    End Function

    ''' <summary>
    ''' Counts log entries and asks whether to save once the count reaches
    ''' MaximumNumberOfOperations. A maximum of -1 turns the reminder off entirely.
    ''' </summary>
    Public Shared Sub Reminder()
        If MaximumNumberOfOperations = -1 Then Exit Sub

        NumberOfOperations = NumberOfOperations + 1

        ' Only equality triggers the prompt. Example with a maximum of 10: the tenth entry
        ' prompts, and if the user accepts, the save's own log entry re-enters Reminder and raises
        ' the count to 11 without a second prompt. The count then drops to 0.
        If NumberOfOperations = MaximumNumberOfOperations Then
            Dim message As String
            Dim ans As MsgBoxResult

            message = "You asked to be reminded to save the status of this incident every " & _
                            CStr(MaximumNumberOfOperations) & " log entries." & vbCrLf & vbCrLf

            message = message & "Would you like to save the status now?"

            ans = MsgBox(message, MsgBoxStyle.YesNo, Title)

            If ans = MsgBoxResult.Yes Then
                SaveStatus()
            End If

            ' The reset happens whether the answer was Yes or No, so declining postpones the next
            ' prompt by a full cycle.
            NumberOfOperations = 0

        End If

    End Sub

    ''' <summary>
    ''' Saves three files that share the base name chosen in a save dialog: the resource records,
    ''' the log, and the main form's Text. Order matters: the save is logged before MakeLogString
    ''' runs, so the log file contains its own save entry.
    ''' </summary>
    Public Shared Sub SaveStatus()
        Dim filep As FileOpsReadWriteText
        Dim filepath As String
        Dim sendFile As New SaveFileDialog
        Dim str As String

        ' Runs before anything is built or written, so any free-space warning comes before the
        ' dialog.
        FileOperations.FreeSpaceWarning()
        str = MakeResourceString()
        filep = New FileOpsReadWriteText(StatusFileExtension, "Text", sendFile)
        filep.TextSave = str

        ' When FileSaveText reports False, nothing has been written and no log entry is added.
        If filep.FileSaveText() Then
            filepath = filep.FileNameAndPath
            AddToLog("Saved status " & filepath, True)
            MsgBox(filepath & " saved", MsgBoxStyle.Information, Title)
        Else
            MsgBox("Unable to save status", MsgBoxStyle.Information, Title)
            ' Exits before the companion paths are derived, since filepath is unset when the
            ' status save failed.
            Exit Sub
        End If

        str = MakeLogString()
        ' The log path keeps the base name and swaps the status extension for the log extension.
        filepath = RemoveExtension(filepath, StatusFileExtension) & "." & LogStatusFileExtension
        If WriteFile(filepath, str) Then
        Else
            MsgBox("Unable to save " & filepath, MsgBoxStyle.Information, Title)
        End If

        ' The third path is derived from the log path just built, which is why RemoveExtension is
        ' given the log extension here. Failures on these two files are reported, but the status
        ' file already written is left as it is.
        filepath = RemoveExtension(filepath, LogStatusFileExtension) & "." & OPFileExtension
        If WriteFile(filepath, Globals.frmSARTCards.Text) Then
        Else
            MsgBox("Unable to save " & filepath, MsgBoxStyle.Information, Title)
        End If

    End Sub

    ''' <summary>
    ''' Same three-file sequence as SaveStatus, except that the record text comes from
    ''' MakeResourceStringForPartialStatus. Only resources in the selected columns, plus their
    ''' crews, are written.
    ''' </summary>
    Public Shared Sub SavePartialStatus()
        Dim filep As FileOpsReadWriteText
        Dim filepath As String
        Dim sendFile As New SaveFileDialog
        Dim str As String

        FileOperations.FreeSpaceWarning()
        str = MakeResourceStringForPartialStatus()
        filep = New FileOpsReadWriteText(StatusFileExtension, "Text", sendFile)
        filep.TextSave = str

        If filep.FileSaveText() Then
            filepath = filep.FileNameAndPath
            AddToLog("Saved partial status " & filepath, True)
            MsgBox(filepath & " saved", MsgBoxStyle.Information, Title)
        Else
            MsgBox("Unable to save partial status", MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        str = MakeLogString()
        filepath = RemoveExtension(filepath, StatusFileExtension) & "." & LogStatusFileExtension
        If WriteFile(filepath, str) Then
        Else
            MsgBox("Unable to save " & filepath, MsgBoxStyle.Information, Title)
        End If

        filepath = RemoveExtension(filepath, LogStatusFileExtension) & "." & OPFileExtension
        If WriteFile(filepath, Globals.frmSARTCards.Text) Then
        Else
            MsgBox("Unable to save " & filepath, MsgBoxStyle.Information, Title)
        End If

    End Sub

    ''' <summary>
    ''' Dialog-free variant. filename is a base path without an extension, and str is the record
    ''' text. It returns False at the first failed write, leaving any earlier files on disk, and
    ''' adds no log entry.
    ''' </summary>
    Public Shared Function SavePartialStatus(ByVal filename As String, ByVal str As String) As Boolean

        filename = filename & "." & StatusFileExtension
        If WriteFile(filename, str) Then
        Else
            Return False
        End If

        ' str is reused for the log text once the records have been written.
        str = MakeLogString()
        filename = RemoveExtension(filename, StatusFileExtension) & "." & LogStatusFileExtension
        If WriteFile(filename, str) Then
        Else
            Return False
        End If

        filename = RemoveExtension(filename, LogStatusFileExtension) & "." & OPFileExtension
        If WriteFile(filename, Globals.frmSARTCards.Text) Then
        Else
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Multi-line tooltip with the same layout as ForTooltip, but with no range check and no
    ''' comments. Each time section appears only when its date differs from NoDate, showing the
    ''' stamp and the elapsed time from GetTimeDifference.
    ''' </summary>
    Public Shared Function ForICSTooltip(ByVal resourcenumber As Integer) As String
        Dim crlf As String = vbCrLf
        Dim str As String

        If myperson(resourcenumber).FirstName.Length > 0 Then
            str = str & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name & crlf
        Else
            str = str & myperson(resourcenumber).Name & crlf
        End If

        If myperson(resourcenumber).IDResource <> "" Then
            str = str & "ID: " & myperson(resourcenumber).IDResource & crlf
        End If

        If myperson(resourcenumber).Agency <> "" Then
            str = str & "Agency: " & myperson(resourcenumber).Agency & crlf
        End If

        str = str & "Resource: " & myperson(resourcenumber).KindOfResource & crlf

        If myperson(resourcenumber).SkillsEquipment <> "" Then
            str = str & "Skill/Equipment: " & myperson(resourcenumber).SkillsEquipment & crlf
        End If

        If myperson(resourcenumber).Qualifications <> "" Then
            str = str & "Qualifications: " & myperson(resourcenumber).Qualifications & crlf
        End If

        ' The radio line depends on the receive frequency alone. Once receive is set, the transmit
        ' frequency and channel are printed even when they are empty.
        If myperson(resourcenumber).RadioFrequencyReceive <> "" Then
            str = str & "Radio frequency: "
            str = str & "Receive " & myperson(resourcenumber).RadioFrequencyReceive & ", Transmit: " & myperson(resourcenumber).RadioFrequencyTransmit & " " & myperson(resourcenumber).ChannelName & crlf
        End If

        If myperson(resourcenumber).Location <> "" Then
            str = str & "Location: " & myperson(resourcenumber).Location & crlf
        End If

        ' A blank line comes before each time section, so the sections read as separate blocks.
        If myperson(resourcenumber).DateCheckIn <> NoDate Then
            str = str & crlf & "Time Check In: " & myperson(resourcenumber).DateCheckIn.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check In: " & GetTimeDifference(myperson(resourcenumber).DateCheckIn) & crlf
        End If

        If myperson(resourcenumber).DateAssigned <> NoDate Then
            str = str & crlf & "Time Assigned: " & myperson(resourcenumber).DateAssigned.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Assigned: " & GetTimeDifference(myperson(resourcenumber).DateAssigned) & crlf
        End If

        If myperson(resourcenumber).DateAvailable <> NoDate Then
            str = str & crlf & "Time Available: " & myperson(resourcenumber).DateAvailable.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Available: " & GetTimeDifference(myperson(resourcenumber).DateAvailable) & crlf
        End If

        If myperson(resourcenumber).DateOutOfService <> NoDate Then
            str = str & crlf & "Time Out Of Service: " & myperson(resourcenumber).DateOutOfService.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Out Of Service: " & GetTimeDifference(myperson(resourcenumber).DateOutOfService) & crlf
            str = str & "Out Of Service Reason: " & GetOOSStatus(resourcenumber) & crlf
        End If

        If myperson(resourcenumber).DateCheckOut <> NoDate Then
            str = str & crlf & "Check Out Time: " & myperson(resourcenumber).DateCheckOut.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check Out: " & GetTimeDifference(myperson(resourcenumber).DateCheckOut) & crlf
        End If

        ForICSTooltip = str

    End Function

    ''' <summary>
    ''' Returns an empty string for any index outside 0 to NumberOfResources - 1, so callers may
    ''' pass the -1 that a failed lookup returns.
    ''' </summary>
    Public Shared Function ForTooltip(ByVal resourcenumber As Integer) As String
        Dim crlf As String = vbCrLf
        Dim str As String

        If resourcenumber < 0 Or resourcenumber >= NumberOfResources Then Return ""

        If myperson(resourcenumber).FirstName.Length > 0 Then
            str = str & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name & crlf
        Else
            str = str & myperson(resourcenumber).Name & crlf
        End If

        If myperson(resourcenumber).IDResource <> "" Then
            str = str & "ID: " & myperson(resourcenumber).IDResource & crlf
        End If

        If myperson(resourcenumber).Agency <> "" Then
            str = str & "Agency: " & myperson(resourcenumber).Agency & crlf
        End If

        str = str & "Resource: " & myperson(resourcenumber).KindOfResource & crlf

        If myperson(resourcenumber).SkillsEquipment <> "" Then
            str = str & "Skill/Equipment: " & myperson(resourcenumber).SkillsEquipment & crlf
        End If

        If myperson(resourcenumber).Qualifications <> "" Then
            str = str & "Qualifications: " & myperson(resourcenumber).Qualifications & crlf
        End If

        If myperson(resourcenumber).RadioFrequencyReceive <> "" Then
            str = str & "Radio frequency: "
            str = str & "Receive " & myperson(resourcenumber).RadioFrequencyReceive & ", Transmit: " & myperson(resourcenumber).RadioFrequencyTransmit & " " & myperson(resourcenumber).ChannelName & crlf
        End If

        If myperson(resourcenumber).Location <> "" Then
            str = str & "Location: " & myperson(resourcenumber).Location & crlf
        End If

        ' Comments are shown as stored, with any line breaks kept.
        If myperson(resourcenumber).Comments <> "" Then
            str = str & "Comments: " & myperson(resourcenumber).Comments & crlf
        End If

        If myperson(resourcenumber).DateCheckIn <> NoDate Then
            str = str & crlf & "Time Check In: " & myperson(resourcenumber).DateCheckIn.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check In: " & GetTimeDifference(myperson(resourcenumber).DateCheckIn) & crlf
        End If

        If myperson(resourcenumber).DateAssigned <> NoDate Then
            str = str & crlf & "Time Assigned: " & myperson(resourcenumber).DateAssigned.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Assigned: " & GetTimeDifference(myperson(resourcenumber).DateAssigned) & crlf
        End If

        If myperson(resourcenumber).DateAvailable <> NoDate Then
            str = str & crlf & "Time Available: " & myperson(resourcenumber).DateAvailable.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Available: " & GetTimeDifference(myperson(resourcenumber).DateAvailable) & crlf
        End If

        If myperson(resourcenumber).DateOutOfService <> NoDate Then
            str = str & crlf & "Time Out Of Service: " & myperson(resourcenumber).DateOutOfService.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Out Of Service: " & GetTimeDifference(myperson(resourcenumber).DateOutOfService) & crlf
            str = str & "Out Of Service Reason: " & GetOOSStatus(resourcenumber) & crlf
        End If

        If myperson(resourcenumber).DateCheckOut <> NoDate Then
            str = str & crlf & "Check Out Time: " & myperson(resourcenumber).DateCheckOut.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check Out: " & GetTimeDifference(myperson(resourcenumber).DateCheckOut) & crlf
        End If

        ForTooltip = str

    End Function

    ''' <summary>
    ''' Maps the resource's OutOfService code to its reason: 1 Resting, 2 Personal, 3
    ''' Mechanical/Injury, 4 Environment/Weather. Any other value, including 0, gives an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetOOSStatus(ByVal resourcenumber As Integer) As String

        Select Case myperson(resourcenumber).OutOfService
            Case 1
                Return "Resting"
            Case 2
                Return "Personal"
            Case 3
                Return "Mechanical/Injury"
            Case 4
                Return "Environment/Weather"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Same code-to-text table as GetOOSStatus, taking the code directly. Both tables must stay in
    ''' step with GetIntegerFromOOSStatus.
    ''' </summary>
    Public Shared Function GetOOSStatusFromInteger(ByVal int As Integer) As String

        Select Case int
            Case 1
                Return "Resting"
            Case 2
                Return "Personal"
            Case 3
                Return "Mechanical/Injury"
            Case 4
                Return "Environment/Weather"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetOOSStatusFromInteger. The match is exact and case-sensitive, and unknown or
    ''' blank text returns -1 rather than 0.
    ''' </summary>
    Public Shared Function GetIntegerFromOOSStatus(ByVal str As String) As Integer

        Select Case str
            Case "Resting"
                Return 1

            Case "Personal"
                Return 2

            Case "Mechanical/Injury"
                Return 3

            Case "Environment/Weather"
                Return 4

            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' One-line member summary 'First Last, Agency, Kind', built in the function's return variable,
    ''' which starts as Nothing. Agency is always included, so an empty agency leaves two commas
    ''' separated only by a space.
    ''' </summary>
    Public Shared Function ForTeamMemberTooltip(ByVal resourcenumber As Integer) As String

        If myperson(resourcenumber).FirstName.Length > 0 Then
            ForTeamMemberTooltip = ForTeamMemberTooltip & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name
        Else
            ForTeamMemberTooltip = ForTeamMemberTooltip & myperson(resourcenumber).Name
        End If

        ForTeamMemberTooltip = ForTeamMemberTooltip & ", " & myperson(resourcenumber).Agency
        ForTeamMemberTooltip = ForTeamMemberTooltip & ", " & myperson(resourcenumber).KindOfResource

    End Function

    ''' <summary>
    ''' Summary in which each line break is followed by two spaces of indent: the name, the agency,
    ''' 'kind: skills', the qualifications, and finally the GetStatus text with no trailing break.
    ''' </summary>
    Public Shared Function FullDetails(ByVal resourcenumber As Integer) As String
        Dim str As String
        Dim crlf As String = vbNewLine & "  "
        Dim colon As String = ": "

        If myperson(resourcenumber).FirstName.Length > 0 Then
            str = myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name & crlf
        Else
            str = myperson(resourcenumber).Name & crlf
        End If

        str = str & myperson(resourcenumber).Agency & crlf
        str = str & myperson(resourcenumber).KindOfResource & colon
        str = str & myperson(resourcenumber).SkillsEquipment & crlf
        str = str & myperson(resourcenumber).Qualifications & crlf

        str = str & GetStatus(resourcenumber)

        Return str

    End Function

    ''' <summary>
    ''' Surname-first form, 'Name, FirstName', unlike the log and tooltip text, which put the first
    ''' name first.
    ''' </summary>
    Public Shared Function MakeName(ByVal resourcenumber As Integer) As String
        If myperson(resourcenumber).FirstName.Length > 0 Then
            Return (myperson(resourcenumber).Name & ", " & myperson(resourcenumber).FirstName)
        Else
            Return myperson(resourcenumber).Name
        End If
    End Function

    ''' <summary>
    ''' Adds ' (ID x)' after the surname-first name when IDResource is set. IDResource is tested for
    ''' Nothing before its Length is read, whereas FirstName must be non-null.
    ''' </summary>
    Public Shared Function MakeNameAndID(ByVal resourcenumber As Integer) As String
        Dim str As String

        If myperson(resourcenumber).FirstName.Length > 0 Then
            str = myperson(resourcenumber).Name & ", " & myperson(resourcenumber).FirstName
        Else
            str = myperson(resourcenumber).Name
        End If

        If myperson(resourcenumber).IDResource IsNot Nothing AndAlso myperson(resourcenumber).IDResource.Length > 0 Then
            str = str & " (ID " & myperson(resourcenumber).IDResource & ")"
        End If

        Return str

    End Function

    ''' <summary>
    ''' Column -1 marks a resource attached to a team, whose status is the team's column name plus
    ''' the team name, for example "&lt;column&gt; with team 'Alpha'". Any other resource gets its
    ''' own column name.
    ''' </summary>
    Public Shared Function GetStatus(ByVal resourcenumber As Integer) As String
        Dim str As String

        If myperson(resourcenumber).Column = -1 Then
            str = GetTeamName(resourcenumber)
            str = str & " with team '" & myperson(resourcenumber).TeamName & "'"
        Else
            str = ColumnNames(myperson(resourcenumber).Column)
        End If

        Return str

    End Function

    ''' <summary>
    ''' Both dates are formatted whether or not they have been set.
    ''' </summary>
    Public Shared Function GetETA(ByVal resourcenumber As Integer) As String

        Dim str As String

        str = "Left: " & myperson(resourcenumber).DateLeftHome.ToString(DateTimeFormat) & ". ETA: " & myperson(resourcenumber).DateETA.ToString(DateTimeFormat)

        Return str

    End Function

    ''' <summary>
    ''' Linear search of the whole myperson array for the element whose ID equals lbltag, returning
    ''' its index or -1. Crew lists store these IDs, so this is how they are turned back into array
    ''' indices.
    ''' </summary>
    Public Shared Function GetResourceNumber(ByVal lbltag As Integer) As Integer
        Dim i As Integer

        For i = 0 To myperson.Length - 1
            If lbltag = myperson(i).ID Then
                Return i
            End If
        Next i

        Return -1

    End Function

    ''' <summary>
    ''' Returns the position in mArrayofIDs whose ID resolves to resourcenumber, or -1. Each step
    ''' calls GetResourceNumber, so the cost grows with the product of the two lengths.
    ''' </summary>
    Public Shared Function GetIDNumber(ByVal mArrayofIDs As ArrayList, ByVal resourcenumber As Integer) As Integer
        Dim j As Integer
        For j = 0 To mArrayofIDs.Count - 1
            If resourcenumber = GetResourceNumber(CInt(mArrayofIDs(j))) Then
                Return j
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Whole status file: one MakeResourceString record per resource, each followed by CrLf,
    ''' including the last. The final CrLf leaves an empty last piece, which SplitRecord skips on
    ''' reload.
    ''' </summary>
    Public Shared Function MakeResourceString() As String
        Dim i As Integer
        Dim str As String

        For i = 0 To NumberOfResources - 1
            str = str & MakeResourceString(i) & vbCrLf
        Next

        Return str
    End Function
    ''' <summary>
    ''' Writes only the resources whose column bit, masked by AllBits, equals one of the Bits
    ''' entries, and follows each such resource with its crew members' records. Example: Column 3
    ''' gives 2^3 = 8, so the record is written when AllBits And 8 equals an entry of Bits.
    ''' </summary>
    Public Shared Function MakeResourceStringForPartialStatus() As String
        Dim i As Integer
        Dim j As Integer
        Dim str As String = ""
        Dim k As Integer
        Dim resourcek As Integer

        For i = 0 To NumberOfResources - 1
            For j = 0 To Bits.Length - 1
                If (AllBits And CInt(2 ^ myperson(i).Column)) = Bits(j) Then
                    str = str & MakeResourceString(i) & vbCrLf
                    ' Crew IDs are resolved to indices so that the members' records follow their
                    ' team's record directly.
                    If myperson(i).CrewMembers.Count > 0 Then
                        For k = 0 To myperson(i).CrewMembers.Count - 1
                            resourcek = MakeString.GetResourceNumber(CInt(myperson(i).CrewMembers.Item(k)))
                            str = str & MakeResourceString(resourcek) & vbCrLf
                        Next k

                    End If

                    ' Leaves the Bits loop once the resource has been written, so no resource is
                    ' written twice even when several Bits entries match.
                    GoTo Found

                End If
            Next
Found:
        Next
        Return str
    End Function
    ''' <summary>
    ''' Splits file text into lines held in an ArrayList. Empty pieces are kept, and SplitRecord
    ''' skips them.
    ''' </summary>
    Public Shared Function SplitRecords(ByVal str As String) As ArrayList

        Dim records() As String = Nothing
        Dim listrecords As New ArrayList
        Dim i As Integer

        'Seperate str into its records
        records = str.Split(Microsoft.VisualBasic.ControlChars.CrLf)
        For i = 0 To records.Length - 1
            listrecords.Add(records(i))
        Next

        Return listrecords

    End Function
    ''' <summary>
    ''' Parses one status record and creates the resource through LoadResources. It returns False,
    ''' after showing the piece count and the raw line, only when the field count is wrong. A piece
    ''' with no separator at all, such as an empty line, returns True and loads nothing.
    ''' </summary>
    Public Shared Function SplitRecord(ByVal str As String) As Boolean
        Dim fields() As String = Nothing
        Dim name As String
        Dim firstname As String
        Dim agency As String
        Dim resourceID As Integer
        Dim kindofresource As String
        Dim IdentificationResource As String
        Dim resourceColor As Color
        Dim row As Integer
        Dim column As Integer
        Dim numberofpersonnel As String
        Dim DateCheckIn, DateAssigned, DateAvailable, DateOutOfService, DateCheckOut, dateLeftHome, DateReturnedHome, DateETA As Date
        Dim outofservice As Integer
        Dim leadersname As String
        Dim location As String
        Dim RadioFrequencyReceive As String
        Dim RadioFrequencyTransmit As String
        Dim ChannelName As String
        Dim Tone As String
        Dim MobilePhoneNumber As String
        Dim skillsequipment As String
        Dim qualifications As String
        Dim crewmembers As New ArrayList
        Dim isteam As Boolean
        Dim teamname As String
        Dim comments As String
        Dim phonenumber As String
        Dim j As Integer

        'Split into each record into its fields
        fields = str.Split(FileSeperator)
        ' MakeResourceString ends every field, including the last, with FileSeperator, so its 33
        ' fields split into 34 pieces. The -1 here and the loop bound below both discard that
        ' empty trailing piece.
        If fields.Length - 1 <> NumberOfFields Then
            If (fields.Length <> 1) Then
                MsgBox(CStr(fields.Length) & vbCrLf & str)
                MsgBox("Not a valid file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Title)
                Return False
            Else
                Return True
            End If
        End If

        ' Field positions must match the write order in MakeResourceString exactly. Adding a field
        ' means changing both methods and NumberOfFields.
        For j = 0 To (fields.Length - 1) - 1

            If fields(j) Is Nothing Then
                fields(j) = ""
            End If

            Select Case j
                Case 0 'Name
                    name = fields(j)

                Case 1 'First name
                    firstname = fields(j)

                Case 2 'Agency
                    agency = fields(j)

                Case 3 'resourceID  
                    ' CInt throws on non-numeric text, so a corrupt numeric field ends the load
                    ' with an exception instead of the 'Not a valid file' message.
                    resourceID = CInt(fields(j))

                Case 4 'Kind_of_resource()
                    kindofresource = fields(j)

                Case 5 'Resource identification
                    IdentificationResource = fields(j)

                Case 6 'Color
                    ' MakeResourceString writes Color.ToString(), which has the form 'Color
                    ' [Name]'. RemoveColor prepares that text for Color.FromName.
                    resourceColor = Color.FromName(RemoveColor(fields(j)))

                Case 7 'row
                    row = CInt(fields(j))

                Case 8 'column
                    column = CInt(fields(j))

                Case 9 'Number_of_Personnel
                    numberofpersonnel = fields(j)

                Case 10 'Date Check-in
                    ' Every date field goes through StringToDateTime, which parses the
                    ' DateTimeFormat text written at save time.
                    DateCheckIn = StringToDateTime(fields(j))

                Case 11 'Date Available
                    DateAvailable = StringToDateTime(fields(j))

                Case 12 'Date Assigned
                    DateAssigned = StringToDateTime(fields(j))

                Case 13 'Date Out Of Service
                    DateOutOfService = StringToDateTime(fields(j))

                Case 14 'Out of Service
                    outofservice = CInt(fields(j))

                Case 15 'Check Out 
                    DateCheckOut = StringToDateTime(fields(j))

                Case 16 'Team Leader
                    leadersname = fields(j)

                Case 17 'Location
                    location = fields(j)

                Case 18 'Receiver Frequency
                    RadioFrequencyReceive = fields(j)

                Case 19 'Transmitter Frequency
                    RadioFrequencyTransmit = fields(j)

                Case 20 'Radio Channel Name
                    ChannelName = fields(j)

                Case 21 'Radio Tone
                    Tone = fields(j)

                Case 22 'Mobile Phone Number
                    MobilePhoneNumber = fields(j)

                Case 23 'Skills/Equipment
                    skillsequipment = fields(j)

                Case 24 'Qualifications
                    qualifications = fields(j)

                Case 25 'crew members
                    ' Crew IDs come back as strings from the text joined with
                    ' CrewMembersSeperator.
                    crewmembers = StringToCrewMembers(fields(j))

                Case 26 'is team
                    ' Parsed case-insensitively. Any text other than true or false shows a message
                    ' and loads as False.
                    isteam = ConvertStringToBoolean(fields(j))

                Case 27 'Team Name
                    teamname = fields(j)

                Case 28 'comments
                    comments = fields(j)

                Case 29 'Phone Number
                    phonenumber = fields(j)

                Case 30 'DateLeftHome
                    dateLeftHome = StringToDateTime(fields(j))

                Case 31 'DateReturnedHome
                    DateReturnedHome = StringToDateTime(fields(j))

                Case 32 'DETA
                    DateETA = StringToDateTime(fields(j))

            End Select

        Next j

        ' All values are passed in a single call after the loop. A short record cannot get here,
        ' because the count check has already rejected it.
        LoadResources(name, firstname, agency, resourceID, kindofresource, IdentificationResource, resourceColor, row, column, numberofpersonnel, DateCheckIn, DateAvailable, DateAssigned, DateOutOfService, outofservice, DateCheckOut, leadersname, location, RadioFrequencyReceive, RadioFrequencyTransmit, ChannelName, Tone, MobilePhoneNumber, skillsequipment, qualifications, crewmembers, isteam, teamname, comments, phonenumber, dateLeftHome, DateReturnedHome, DateETA)

        Return True

    End Function
    ''' <summary>
    ''' Parses one 15-field database record and adds it as a new operating resource unless
    ''' CheckForDulpicateResourcesInOperation finds a match. Duplicates and skipped records still
    ''' return True, so the load continues.
    ''' </summary>
    Public Shared Function SplitRecordFromDatabase(ByVal str As String) As Boolean

        Dim fields() As String = Nothing
        Dim name As String
        Dim firstname As String
        Dim agency As String
        Dim kindofresource As String
        Dim radiofrequencyreceive As String
        Dim radiofrequencytransmit As String
        Dim channelname As String
        Dim tone As String
        Dim mobilephonenumber As String
        Dim skillsEquipment As String
        Dim qualifications As String
        Dim comments As String
        Dim phonenumber As String
        Dim active As Boolean
        Dim id As String
        Dim j As Integer
        Dim flag As Boolean

        'Split into each record into its fields
        fields = str.Split(FileSeperator)
        ' Database records also end with a trailing separator, so 15 fields give 16 pieces. That
        ' is why the count minus one is compared with NumberOfDatabaseFields.
        If fields.Length - 1 <> NumberOfDatabaseFields Then
            If (fields.Length <> 1) Then
                MsgBox("Not a valid file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Title)
                Return False
            Else
                Return True
            End If
        End If

        For j = 0 To (fields.Length - 1) - 1

            If fields(j) Is Nothing Then
                fields(j) = ""
            End If

            Select Case j
                Case 0 'name
                    name = fields(j)

                Case 1 'firstname
                    firstname = fields(j)

                Case 2 'agency
                    agency = fields(j)

                Case 3 'kindofresource
                    kindofresource = fields(j)

                Case 4
                    radiofrequencyreceive = fields(j)

                Case 5
                    radiofrequencytransmit = fields(j)

                Case 6
                    channelname = fields(j)

                Case 7
                    tone = fields(j)

                Case 8
                    mobilephonenumber = fields(j)

                Case 9
                    skillsEquipment = fields(j)

                Case 10
                    qualifications = fields(j)

                Case 11
                    comments = fields(j)

                Case 12 'Phone Number
                    phonenumber = fields(j)

                Case 13 'Active
                    active = ConvertStringToBoolean(fields(j))

                Case 14 'resouceid
                    id = fields(j)

            End Select

        Next j

        ' A match is judged on name, first name, agency and kind. A duplicate raises both
        ' duplicate counters and is not added.
        If CheckForDulpicateResourcesInOperation(name, firstname, agency, kindofresource) Then
            NumberDuplicatesIntoTCards = NumberDuplicatesIntoTCards + 1
            NumberDuplicatesIntoDatabase = NumberDuplicatesIntoDatabase + 1
        Else
            ' When OutOfRoom is set, the record is dropped without being counted anywhere.
            If OutOfRoom = False Then
                NumberImportedIntoDatabase = NumberImportedIntoDatabase + 1
                NumberExportedIntoTCards = NumberExportedIntoTCards + 1
                flag = Resource.MakeNewPerson(name, firstname, agency, kindofresource, radiofrequencyreceive, radiofrequencytransmit, channelname, tone, mobilephonenumber, skillsEquipment, qualifications, comments, phonenumber, active, id, False)

                If flag Then
                    ' After a successful add, the new resource sits at the last index,
                    ' NumberOfResources - 1. It is shown on the display before the menu is
                    ' rebuilt.
                    frmSARTCards.AppendToDisplay(NumberOfResources - 1)
                    SearchInProgress = True
                    frmSARTCards.InitializeMenu()
                End If

            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Serializes one resource as 33 fields, each followed by FileSeperator, in exactly the order
    ''' SplitRecord reads them. No field may contain FileSeperator or a line break, because
    ''' reloading splits on both. Numbers and Booleans pass through VB string conversion, and dates
    ''' through DateTimeFormat.
    ''' </summary>
    Public Shared Function MakeResourceString(ByVal resourcenumber As Integer) As String
        Dim str As String

        str = str & myperson(resourcenumber).Name & FileSeperator
        str = str & myperson(resourcenumber).FirstName & FileSeperator
        str = str & myperson(resourcenumber).Agency & FileSeperator
        ' Crew lists hold this ID, not the IDResource text written two fields later.
        str = str & myperson(resourcenumber).ID & FileSeperator
        str = str & myperson(resourcenumber).KindOfResource & FileSeperator
        str = str & myperson(resourcenumber).IDResource & FileSeperator

        ' SplitRecord passes this Color.ToString() text through RemoveColor on reload.
        str = str & myperson(resourcenumber).Color.ToString() & FileSeperator
        str = str & myperson(resourcenumber).Row & FileSeperator
        str = str & myperson(resourcenumber).Column & FileSeperator
        str = str & myperson(resourcenumber).NumberOfPersonnel & FileSeperator
        str = str & myperson(resourcenumber).DateCheckIn.ToString(DateTimeFormat) & FileSeperator
        str = str & myperson(resourcenumber).DateAvailable.ToString(DateTimeFormat) & FileSeperator
        str = str & myperson(resourcenumber).DateAssigned.ToString(DateTimeFormat) & FileSeperator
        str = str & myperson(resourcenumber).DateOutOfService.ToString(DateTimeFormat) & FileSeperator
        str = str & myperson(resourcenumber).OutOfService & FileSeperator
        str = str & myperson(resourcenumber).DateCheckOut.ToString(DateTimeFormat) & FileSeperator
        str = str & myperson(resourcenumber).LeadersName & FileSeperator
        str = str & myperson(resourcenumber).Location & FileSeperator        'Location
        str = str & myperson(resourcenumber).RadioFrequencyReceive & FileSeperator        'Receiver Radio Frequency
        str = str & myperson(resourcenumber).RadioFrequencyTransmit & FileSeperator        'Transmitter Frequency
        str = str & myperson(resourcenumber).ChannelName & FileSeperator        'Radio Channel Name
        str = str & myperson(resourcenumber).Tone & FileSeperator        'Radio Tone
        str = str & myperson(resourcenumber).MobilePhoneNumber & FileSeperator        'Mobile Phone Number
        str = str & myperson(resourcenumber).SkillsEquipment & FileSeperator        'Skills
        str = str & myperson(resourcenumber).Qualifications & FileSeperator        'Qualifications
        ' Crew IDs are joined into one field with their own separator, so they nest inside the
        ' record.
        str = str & CrewMembersToString(myperson(resourcenumber).CrewMembers) & FileSeperator
        str = str & myperson(resourcenumber).IsTeam & FileSeperator
        str = str & myperson(resourcenumber).TeamName & FileSeperator
        str = str & myperson(resourcenumber).Comments & FileSeperator
        str = str & myperson(resourcenumber).PhoneNumber & FileSeperator
        str = str & myperson(resourcenumber).DateLeftHome.ToString(DateTimeFormat) & FileSeperator        'Date left base
        str = str & myperson(resourcenumber).DateReturnedHome.ToString(DateTimeFormat) & FileSeperator      'Date returned to base
        str = str & myperson(resourcenumber).DateETA.ToString(DateTimeFormat) & FileSeperator        'ETA

        Return str

    End Function

    ''' <summary>
    ''' Parses text laid out as month/day/year hour:minute by splitting on '/', ':' and space, so
    ''' DateTimeFormat must produce that field order for saved dates to reload. Seconds are not
    ''' read.
    ''' </summary>
    Public Shared Function StringToDateTime(ByVal strDateTime As String) As DateTime
        Dim m As Integer            'month
        Dim d As Integer            'day
        Dim y As Integer            'year
        Dim h As Integer            'hour
        Dim mi As Integer           'min
        Dim indate As DateTime
        Dim fields() As String = Nothing
        Dim seperator(2) As Char

        ' The sentinel text for the earliest date is not parsed. It returns Nothing, which for a
        ' DateTime is its default value, DateTime.MinValue.
        If strDateTime = "01/01/0001 00:00" Then
            Return Nothing
        End If

        seperator(0) = "/"c
        seperator(1) = ":"c
        seperator(2) = " "c

        fields = strDateTime.Split(seperator)

        ' Parts beyond index 4 are ignored. Fewer than five parts, or a non-numeric part, raises
        ' an exception.
        m = CInt(fields(0).Trim)
        d = CInt(fields(1).Trim)
        y = CInt(fields(2).Trim)
        h = CInt(fields(3).Trim)
        mi = CInt(fields(4).Trim)

        indate = New DateTime(y, m, d, h, mi, 0)

        Return indate

    End Function

    Public Shared Function DateTimeToDateString(ByVal dt As DateTime) As String

        Return dt.ToString(Globals.DateFormat)

    End Function

    Public Shared Function DateTimeToTimeString(ByVal dt As DateTime) As String

        Return dt.ToString(TimeFormat)

    End Function

    Public Shared Function DateTimeToDateTimeString(ByVal dt As DateTime) As String

        Return dt.ToString(DateTimeFormat)

    End Function

    ''' <summary>
    ''' Case-insensitive match on 'true' or 'false'. Any other text shows a message, and because
    ''' that branch returns nothing, the result is Boolean's default, False.
    ''' </summary>
    Public Shared Function ConvertStringToBoolean(ByVal strBoolean As String) As Boolean

        Select Case strBoolean.ToLower()
            Case "True".ToLower
                Return True
            Case "False".ToLower
                Return False
            Case Else
                MsgBox("The 'Active' field must be either TRUE or FALSE")
        End Select

    End Function

    ''' <summary>
    ''' Loads a whole status file. It returns False for an empty list, or at the first record
    ''' SplitRecord rejects, by which point the earlier records have already gone to LoadResources.
    ''' Only when every record loads are resources with a non-negative row and column copied onto
    ''' labels.
    ''' </summary>
    Public Shared Function ExtractResourcesFromStatusLoad(ByVal records As ArrayList) As Boolean
        Dim flag As Boolean = True
        Dim i As Integer

        If records.Count = 0 Then
            MsgBox("File is empty", MsgBoxStyle.Information, Title)
            Return False
        End If

        For i = 0 To records.Count - 1
            ' flag is always True when this test runs, because a False result returns at once.
            If flag Then
                flag = SplitRecord(records.Item(i))
                If Not flag Then
                    Return False
                End If
            End If
        Next

        If flag Then
            For i = 0 To NumberOfResources - 1
                ' Crew members, whose Column is -1, are not placed on labels themselves.
                If myperson(i).Row >= 0 AndAlso myperson(i).Column >= 0 Then
                    CopyPersonToLabel(i, myperson(i).Row, myperson(i).Column)
                End If
            Next
        End If

        Return flag

    End Function

    Public Shared Function GetColorFromName(ByVal str As String) As System.Drawing.Color

        Return System.Drawing.Color.FromName(str)

    End Function

    ''' <summary>
    ''' Header line with the program title, the version and today's date in DateFormat, followed by
    ''' a blank line.
    ''' </summary>
    Public Shared Function AddTitle() As String

        Return "Created by " & Title & ", Version " & Globals.Version & " on " & Now.ToString(Globals.DateFormat) & vbCrLf & vbCrLf

    End Function


    ''' <summary>
    ''' ArrayList form: rejects an empty list, then feeds each record to SplitRecordFromDatabase and
    ''' stops at the first invalid one.
    ''' </summary>
    Public Shared Function ExtractResourcesFromResourceLoad(ByVal records As ArrayList) As Boolean
        Dim flag As Boolean = True
        Dim i As Integer

        If records.Count = 0 Then
            MsgBox("File is empty", MsgBoxStyle.Information, Title)
            Return False
        End If

        For i = 0 To records.Count - 1
            If flag Then
                flag = SplitRecordFromDatabase(records.Item(i))
                If Not flag Then
                    Return False
                End If
            End If
        Next

        Return flag

    End Function

    ''' <summary>
    ''' The array form starts at index 1, so element 0 is never parsed. Unlike the ArrayList form,
    ''' an empty or single-element array simply returns True.
    ''' </summary>
    Public Shared Function ExtractResourcesFromResourceLoad(ByVal records() As String) As Boolean
        Dim flag As Boolean = True
        Dim i As Integer

        For i = 1 To records.Length - 1
            If flag Then
                flag = SplitRecordFromDatabase(records(i))
                If Not flag Then
                    Return False
                End If
            End If
        Next

        Return flag

    End Function

    ''' <summary>
    ''' Loads records into the database store. An empty list opens the database view dialog, unless
    ''' one is already open, and returns False. Importing is passed through so that
    ''' SplitDataBaseRecord knows whether to screen duplicates.
    ''' </summary>
    Public Shared Function ExtractResourcesFromDatabaseLoad(ByVal records As ArrayList, ByVal Importing As Boolean) As Boolean
        Dim flag As Boolean = True
        Dim i As Integer

        If records.Count = 0 Then
            If Not DatabaseViewFormOpen Then
                Dim frm As New frmDatabaseView()
                frm.ShowDialog()
            End If
            Return False
        End If

        For i = 0 To records.Count - 1
            If flag Then
                flag = SplitDataBaseRecord(records.Item(i), Importing)
                If Not flag Then
                    Return False
                End If
            End If
        Next

        Return flag

    End Function

    ''' <summary>
    ''' Returns False when any record matches Name, FirstName and Agency (after a message), or when
    ''' the list is empty (after showing the database view). True therefore means that no record
    ''' matched.
    ''' </summary>
    Public Shared Function CheckAddedNameExistsInExistingResourceFile(ByVal records As ArrayList, ByVal Name As String, ByVal FirstName As String, ByVal Agency As String) As Boolean
        Dim flag As Boolean = True
        Dim i As Integer

        If records.Count = 0 Then
            Dim frm As New frmDatabaseView()
            frm.ShowDialog()
            Return False
        End If

        For i = 0 To records.Count - 1
            If flag Then
                flag = SplitDataBaseRecordForDuplicateName(records.Item(i), Name, FirstName, Agency)
                If Not flag Then
                    Return False
                End If
            End If
        Next

        Return flag

    End Function

    ''' <summary>
    ''' Reads only the first three fields of a database record and compares them with the given
    ''' names through IsDuplicateResource. False means a duplicate or a malformed record; a piece
    ''' with no separator returns True.
    ''' </summary>
    Public Shared Function SplitDataBaseRecordForDuplicateName(ByVal str As String, ByVal mName As String, ByVal mFirstName As String, ByVal mAgency As String) As Boolean
        Dim fields() As String = Nothing
        Dim name As String
        Dim firstname As String
        Dim agency As String
        Dim j As Integer

        'Split into each record into its fields
        fields = str.Split(FileSeperator)
        If fields.Length - 1 <> NumberOfDatabaseFields Then
            If (fields.Length <> 1) Then
                MsgBox("Not a valid file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Title)
                Return False
            Else
                Return True
            End If
        End If

        For j = 0 To (fields.Length - 1) - 1

            If fields(j) Is Nothing Then
                fields(j) = ""
            End If

            Select Case j
                Case 0 'name
                    name = fields(j)

                Case 1 'firstname
                    firstname = fields(j)

                Case 2 'agency
                    agency = fields(j)


            End Select

        Next j

        If IsDuplicateResource(name, firstname, agency, mName, mFirstName, mAgency) Then
            MsgBox("That resource already exists", MsgBoxStyle.Information, Title)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Integer overload: opens the database view when the count is zero and does nothing otherwise.
    ''' </summary>
    Public Shared Sub ExtractResourcesFromDatabaseLoad(ByVal records As Integer)

        If records = 0 Then
            Dim frm As New frmDatabaseView()
            frm.ShowDialog()
        End If

    End Sub


    ''' <summary>
    ''' Builds 'First Last of the Agency' for duplicate messages.
    ''' </summary>
    Public Shared Function DatabaseDuplicateString(ByVal Name1 As String, ByVal FirstName1 As String, ByVal Agency1 As String, ByVal KindOfresource1 As String) As String
        Dim str As String

        str = FirstName1 & " " & Name1 & " of the " & Agency1

        Return str

    End Function

    ''' <summary>
    ''' Serializes one database record from separate values: 15 fields, each followed by
    ''' FileSeperator, then CrLf, in the order SplitDataBaseRecord and SplitRecordFromDatabase read
    ''' them. Active is written as 'True' or 'False', which ConvertStringToBoolean accepts.
    ''' </summary>
    Public Shared Function MakeResourceStringForDataBase(ByVal Name As String, ByVal FirstName As String, ByVal Agency As String, ByVal KindOfResource As String, ByVal RadioFrequencyReceive As String, ByVal RadioFrequencyTransmit As String, ByVal ChannelName As String, ByVal Tone As String, ByVal MobilePhoneNumber As String, ByVal SkillsEquipment As String, ByVal Qualifications As String, ByVal Comments As String, ByVal PhoneNumber As String, ByVal Active As Boolean, ByVal ID As String) As String
        Dim str As String

        str = str & Name & FileSeperator
        str = str & FirstName & FileSeperator
        str = str & Agency & FileSeperator
        str = str & KindOfResource & FileSeperator
        str = str & RadioFrequencyReceive & FileSeperator
        str = str & RadioFrequencyTransmit & FileSeperator
        str = str & ChannelName & FileSeperator
        str = str & Tone & FileSeperator
        str = str & MobilePhoneNumber & FileSeperator
        str = str & SkillsEquipment & FileSeperator
        str = str & Qualifications & FileSeperator
        str = str & Comments & FileSeperator
        str = str & PhoneNumber & FileSeperator
        str = str & Active & FileSeperator
        str = str & ID & FileSeperator
        str = str & vbCrLf

        Return str

    End Function

    ''' <summary>
    ''' Same layout, built from mypersonDatabase(DatabaseNumber). The fifteenth field is IDResource,
    ''' which the readers take as the id.
    ''' </summary>
    Public Shared Function MakeResourceStringForDataBase(ByVal DatabaseNumber As Integer) As String
        Dim str As String

        str = str & mypersonDatabase(DatabaseNumber).Name & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).FirstName & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).Agency & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).KindOfResource & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).RadioFrequencyReceive & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).RadioFrequencyTransmit & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).ChannelName & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).Tone & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).MobilePhoneNumber & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).SkillsEquipment & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).Qualifications & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).Comments & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).PhoneNumber & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).Active & FileSeperator
        str = str & mypersonDatabase(DatabaseNumber).IDResource & FileSeperator
        str = str & vbCrLf

        Return str

    End Function

    ''' <summary>
    ''' Parses one database record into the database store. When Importing, a record that matches an
    ''' existing entry on name, first name, agency and kind is only counted, and a new one is added
    ''' while OutOfRoom is False.
    ''' </summary>
    Public Shared Function SplitDataBaseRecord(ByVal str As String, ByVal Importing As Boolean) As Boolean
        Dim fields() As String = Nothing
        Dim name As String
        Dim firstname As String
        Dim agency As String
        Dim kindofresource As String
        Dim radiofrequencyreceive As String
        Dim radiofrequencytransmit As String
        Dim channelname As String
        Dim tone As String
        Dim mobilephonenumber As String
        Dim skillsequipment As String
        Dim qualifications As String
        Dim comments As String
        Dim phonenumber As String
        Dim active As Boolean
        Dim id As String
        Dim j As Integer

        'Split into each record into its fields
        fields = str.Split(FileSeperator)
        If fields.Length - 1 <> NumberOfDatabaseFields Then
            If (fields.Length <> 1) Then
                MsgBox("Not a valid file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Title)
                Return False
            Else
                Return True
            End If
        End If

        For j = 0 To (fields.Length - 1) - 1

            If fields(j) Is Nothing Then
                fields(j) = ""
            End If

            Select Case j
                Case 0 'name
                    name = fields(j)

                Case 1 'firstname
                    firstname = fields(j)

                Case 2 'agency
                    agency = fields(j)

                Case 3 'kindofresource
                    kindofresource = fields(j)

                Case 4 ' radiofrequencyreceive
                    radiofrequencyreceive = fields(j)

                Case 5 ' radiofrequencytransmit
                    radiofrequencytransmit = fields(j)

                Case 6 ' channelname
                    channelname = fields(j)

                Case 7 ' tone
                    tone = fields(j)

                Case 8 ' mobilephonenumber
                    mobilephonenumber = fields(j)

                Case 9 ' skillsequipment
                    skillsequipment = fields(j)

                Case 10
                    qualifications = fields(j)

                Case 11
                    comments = fields(j)

                Case 12 'Phone Number
                    phonenumber = fields(j)

                Case 13 'Active
                    active = ConvertStringToBoolean(fields(j))

                Case 14 'resouceid
                    id = fields(j)

            End Select

        Next j

        If Importing Then
            If CheckForDulpicateResourcesInDatabase(name, firstname, agency, kindofresource) Then
                NumberDuplicatesIntoDatabase = NumberDuplicatesIntoDatabase + 1
            Else
                If OutOfRoom = False Then
                    NumberImportedIntoDatabase = NumberImportedIntoDatabase + 1
                    LoadDatabaseResources(name, firstname, agency, kindofresource, radiofrequencyreceive, radiofrequencytransmit, channelname, tone, mobilephonenumber, skillsequipment, qualifications, comments, phonenumber, active, id)
                End If
            End If

        Else
            ' Without Importing, every valid record is loaded, with no duplicate or OutOfRoom
            ' check.
            LoadDatabaseResources(name, firstname, agency, kindofresource, radiofrequencyreceive, radiofrequencytransmit, channelname, tone, mobilephonenumber, skillsequipment, qualifications, comments, phonenumber, active, id)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Stamps the current time into the date for the resource's own column, but only while that
    ''' date still equals NoDate, so repeat moves keep the first arrival time. Columns 1 to 5 map to
    ''' check-in, assigned, available, out of service and check-out; any other column, including -1,
    ''' changes nothing.
    ''' </summary>
    Public Shared Sub AddTime(ByVal resourcenumber As Integer)
        Dim d As Date
        Dim frmoos As frmOutOfService

        d = Date.Now

        Select Case myperson(resourcenumber).Column
            Case 1
                If myperson(resourcenumber).DateCheckIn = NoDate Then
                    myperson(resourcenumber).DateCheckIn = d
                End If

            Case 2
                If myperson(resourcenumber).DateAssigned = NoDate Then
                    myperson(resourcenumber).DateAssigned = d
                End If

            Case 3
                If myperson(resourcenumber).DateAvailable = NoDate Then
                    myperson(resourcenumber).DateAvailable = d
                End If

            Case 4
                If myperson(resourcenumber).DateOutOfService = NoDate Then
                    myperson(resourcenumber).DateOutOfService = d
                End If
                ' Out of service asks for a reason on every move, even when the date was already
                ' set. Cancelling the dialog keeps the previous OutOfService code.
                frmoos = New frmOutOfService
                frmoos.ResourceNumber = resourcenumber
                If frmoos.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myperson(resourcenumber).OutOfService = frmoos.OOS
                End If

            Case 5
                If myperson(resourcenumber).DateCheckOut = NoDate Then
                    myperson(resourcenumber).DateCheckOut = d
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Same stamping, but keyed on toColumn rather than the resource's Column. It serves crew
    ''' members, whose Column is -1 while they move with their team.
    ''' </summary>
    Public Shared Sub AddTime(ByVal resourcenumber As Integer, ByVal toColumn As Integer)
        Dim d As Date
        Dim frmoos As frmOutOfService

        d = Date.Now

        Select Case toColumn
            Case 1
                If myperson(resourcenumber).DateCheckIn = NoDate Then
                    myperson(resourcenumber).DateCheckIn = d
                End If

            Case 2
                If myperson(resourcenumber).DateAssigned = NoDate Then
                    myperson(resourcenumber).DateAssigned = d
                End If

            Case 3
                If myperson(resourcenumber).DateAvailable = NoDate Then
                    myperson(resourcenumber).DateAvailable = d
                End If

            Case 4
                If myperson(resourcenumber).DateOutOfService = NoDate Then
                    myperson(resourcenumber).DateOutOfService = d
                End If
                frmoos = New frmOutOfService
                frmoos.ResourceNumber = resourcenumber
                If frmoos.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myperson(resourcenumber).OutOfService = frmoos.OOS
                End If

            Case 5
                If myperson(resourcenumber).DateCheckOut = NoDate Then
                    myperson(resourcenumber).DateCheckOut = d
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Elapsed time from d until now as readable text. For example, 1 day, 2 hours and 5 minutes
    ''' ago gives '1 day, 2 hrs, 5 mins'. A future date gives an empty string, because every part is
    ''' negative.
    ''' </summary>
    Public Shared Function GetTimeDifference(ByVal d As Date) As String
        Dim timenow As Date = Date.Now
        Dim timespan As System.TimeSpan = timenow.Subtract(d)

        Return FormatTimeSpan(timespan, True)

    End Function

    ''' <summary>
    ''' Whole hours from din to dout, with 30 minutes or more rounding up. The hours report uses it.
    ''' </summary>
    Public Shared Function GetTimeDifference(ByVal din As Date, ByVal dout As Date) As Integer
        Dim timespan As System.TimeSpan = dout.Subtract(din)

        Return FormatTimeSpanToHours(timespan)

    End Function

    ''' <summary>
    ''' Builds a ', &lt;n&gt; unit' part for each of days, hours and minutes, using the singular
    ''' unit for 1 and skipping zero parts, then drops the leading ', '. With whole_seconds, seconds
    ''' matter only when nothing else was written; otherwise the remaining total seconds are
    ''' appended.
    ''' </summary>
    Public Shared Function FormatTimeSpan(ByVal time_span As System.TimeSpan, ByVal whole_seconds As Boolean) As String

        Dim result As String = ""

        If time_span.Days > 0 Then
            Dim units As String
            If time_span.Days > 1 Then
                units = " days"
            Else
                units = " day"
            End If
            result = result & ", " & time_span.Days.ToString & units
            ' Subtracting each part once it is printed does not change the Hours or Minutes
            ' properties, which never include whole days. It does matter for TotalSeconds in the
            ' branch that does not use whole seconds.
            time_span = time_span.Subtract(New TimeSpan(time_span.Days, 0, 0, 0))
        End If

        If time_span.Hours > 0 Then
            Dim units As String
            If time_span.Hours > 1 Then
                units = " hrs"
            Else
                units = " hr"
            End If
            result = result & ", " & time_span.Hours.ToString & units
            time_span = time_span.Subtract(New TimeSpan(0, time_span.Hours, 0, 0))
        End If

        If time_span.Minutes > 0 Then
            Dim units As String
            If time_span.Minutes > 1 Then
                units = " mins"
            Else
                units = " min"
            End If
            result = result & ", " & time_span.Minutes.ToString & units
            time_span = time_span.Subtract(New TimeSpan(0, 0, time_span.Minutes, 0))
        End If

        If whole_seconds Then
            ' A zero span, or one under a second, gives an empty string, because '< 1 min' needs
            ' at least one whole second.
            If time_span.Seconds > 0 And result.Length = 0 Then
                result = ", < 1 min"
            End If
        Else
            result = result & ", " & time_span.TotalSeconds.ToString & " secs"
        End If

        ' Every part starts with ', ', so removing two characters strips only the first separator.
        If result.Length > 0 Then result = result.Substring(2)

        Return result

    End Function

    ''' <summary>
    ''' Converts to whole hours: 1 day, 3 hours and 40 minutes gives 24 + 3 + 1 = 28. Only positive
    ''' components count, so a negative span, as when dout is earlier than din, gives 0.
    ''' </summary>
    Public Shared Function FormatTimeSpanToHours(ByVal time_span As System.TimeSpan) As Integer

        Dim Hours As Integer = 0

        If time_span.Days > 0 Then
            Hours = time_span.Days.ToString * 24
            time_span = time_span.Subtract(New TimeSpan(time_span.Days, 0, 0, 0))
        End If

        If time_span.Hours > 0 Then
            Hours = Hours + time_span.Hours.ToString
            time_span = time_span.Subtract(New TimeSpan(0, time_span.Hours, 0, 0))

        End If

        ' 30 minutes or more add one hour. Seconds are ignored.
        If time_span.Minutes > 29 Then
            Hours = Hours + 1
        End If

        Return Hours

    End Function
    Public Shared Sub UnderConstruction()
        MsgBox("Under Construction", MsgBoxStyle.Information, Title)
    End Sub

    ''' <summary>
    ''' Shows the given caption, after RemoveAmpersand, in quotes inside the message.
    ''' </summary>
    Public Shared Sub UnderConstruction(ByVal str As String)
        str = RemoveAmpersand(str)
        MsgBox("'" & str & "' Under Construction", MsgBoxStyle.Information, Title)
    End Sub

    ''' <summary>
    ''' For a team, returns its comments with separators turned back into line breaks, then a 'Team
    ''' Members:' list with one ForTeamMemberTooltip line per crew member. An out-of-range index, or
    ''' a resource with no crew, gives an empty string.
    ''' </summary>
    Public Shared Function MakeTeamMembersString(ByVal resourcenumber As Integer) As String
        Dim i As Integer
        Dim resourcei As Integer
        Dim str As String = ""
        Dim str2 As String = ""

        If (resourcenumber < 0 Or resourcenumber >= NumberOfResources) Then
            Return ""
        End If

        If myperson(resourcenumber).CrewMembers.Count > 0 Then

            ' Trim runs before the emptiness test, so a comment made only of spaces is left out.
            str2 = Trim(myperson(resourcenumber).Comments)
            If str2.Length > 0 Then
                str2 = ReplaceTwiddleWithCRLF(str2)
                str = str & vbCrLf & "Comments/Assignment: " & vbCrLf & str2 & vbCrLf
            End If

            str = str & vbCrLf & "Team Members:"
            For i = 0 To myperson(resourcenumber).CrewMembers.Count - 1
                resourcei = GetResourceNumber(CInt(myperson(resourcenumber).CrewMembers.Item(i)))
                str = str & vbCrLf & ForTeamMemberTooltip(resourcei)

            Next i
        End If

        Return str


    End Function

    ''' <summary>
    ''' Printable team block headed by the crew count in words, so three members give 'Three Team
    ''' Members:'. Each member's ForPrinter block follows, then a closing dashed line. Unlike
    ''' MakeTeamMembersString, it makes no range check.
    ''' </summary>
    Public Shared Function MakeTeamMembersStringForPrinting(ByVal resourcenumber As Integer) As String
        Dim i As Integer
        Dim resourcei As Integer
        Dim str As String = ""

        If myperson(resourcenumber).CrewMembers.Count > 0 Then

            str = str & StrConv(MakeString.GroupToWords(myperson(resourcenumber).CrewMembers.Count), VbStrConv.ProperCase) & " Team Members:" & vbCrLf

            For i = 0 To myperson(resourcenumber).CrewMembers.Count - 1
                resourcei = GetResourceNumber(CInt(myperson(resourcenumber).CrewMembers.Item(i)))
                str = str & vbCrLf & ForPrinter(resourcei)
            Next i

            str = str & AddDashedLIne()

        End If

        Return str


    End Function

    Public Shared Function AddDashedLIne() As String

        ' The dashed line is 65 hyphens, and AddDashedLIne adds CrLf after it.
        Dim str As String = New String("-"c, 65)

        Return str & vbCrLf

    End Function

    ''' <summary>
    ''' Moves every crew member along with its team. Each member's Column is set to -1, its date for
    ''' toColumn is stamped, and a move entry naming toColumnName is logged. When toColumn is 4, the
    ''' out-of-service reason dialog appears once for each member.
    ''' </summary>
    Public Shared Sub AddTimeToTeamMembers(ByVal resourcenumber As Integer, ByVal fromcolumn As Integer, ByVal toColumnName As String, ByVal toColumn As Integer)
        Dim i As Integer
        Dim resourcei As Integer

        If myperson(resourcenumber).CrewMembers.Count > 0 Then
            For i = 0 To myperson(resourcenumber).CrewMembers.Count - 1
                resourcei = GetResourceNumber(CInt(myperson(resourcenumber).CrewMembers.Item(i)))
                myperson(resourcei).Column = -1
                AddTime(resourcei, toColumn)
                AddToLog(resourcei, fromcolumn, toColumnName)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' One line per crew member: the surname-first name, a space, then the stored ID.
    ''' </summary>
    Public Shared Function GetCrewMembersNames(ByVal resourcenumber As Integer) As String
        Dim i As Integer
        Dim str As String
        For i = 0 To myperson(resourcenumber).CrewMembers.Count - 1
            str = str & MakeName(GetResourceNumber(CInt(myperson(resourcenumber).CrewMembers.Item(i))))
            str = str & " " & CStr(CInt(myperson(resourcenumber).CrewMembers.Item(i))) & vbCrLf
        Next i

        Return str

    End Function

    ''' <summary>
    ''' Every ID is followed by CrewMembersSeperator, including the last. IDs 12 and 15 therefore
    ''' become '12', separator, '15', separator.
    ''' </summary>
    Public Shared Function CrewMembersToString(ByVal CrewMembers As ArrayList) As String
        Dim i As Integer
        Dim str As String = ""

        For i = 0 To CrewMembers.Count - 1
            str = str & CrewMembers.Item(i) & CrewMembersSeperator
        Next
        Return str

    End Function
    ''' <summary>
    ''' Inverse of CrewMembersToString. The trailing separator leaves an empty last piece, so the
    ''' loop stops at Length - 2. An empty string splits into one piece and yields an empty list.
    ''' </summary>
    Public Shared Function StringToCrewMembers(ByVal strCrewMembers As String) As ArrayList

        Dim crewmember() As String = Nothing
        Dim al As New ArrayList
        Dim i As Integer

        crewmember = strCrewMembers.Split(CrewMembersSeperator)
        For i = 0 To crewmember.Length - 2
            crewmember(i) = RemoveComma(crewmember(i))
            al.Add(crewmember(i))
        Next

        Return al

    End Function
    ''' <summary>
    ''' Finds the team whose crew list holds this resource's ID, comparing IDs as strings, and
    ''' returns that team's column name. The first matching team wins, and 'Team Not Found' is
    ''' returned when no team holds the ID.
    ''' </summary>
    Public Shared Function GetTeamName(ByVal resourcenumber As Integer) As String
        Dim i As Integer
        Dim j As Integer

        For i = 0 To myperson.Length - 1
            If myperson(i).IsTeam Then
                For j = 0 To myperson(i).CrewMembers.Count - 1
                    If CStr(myperson(i).CrewMembers.Item(j)) = myperson(resourcenumber).ID.ToString() Then

                        Return ColumnNames(myperson(i).Column)
                    End If
                Next
            End If
        Next

        Return "Team Not Found"

    End Function

    ''' <summary>
    ''' In Visual Basic, "=" treats Nothing and "" as equal, so both give "". A text box under Mono
    ''' breaks lines with a bare line feed, so that is replaced too.
    ''' </summary>
    Public Shared Function ReplaceCRLFWithTwiddle(ByVal str As String) As String
        If str = Nothing Then Return ""

        If str.Length = 0 Then Return ""

        ' CrLf pairs are replaced before lone line feeds. In the other order, each CrLf would
        ' leave a stray carriage return in front of the separator.
        Return Replace(Replace(str, vbCrLf, CommentSeperator), vbLf, CommentSeperator)


    End Function

    ''' <summary>
    ''' Turns every CommentSeperator back into CrLf, including those that came from bare line feeds,
    ''' so a round trip leaves every break as CrLf.
    ''' </summary>
    Public Shared Function ReplaceTwiddleWithCRLF(ByVal str As String) As String
        If str = Nothing Then Return ""

        If str.Length = 0 Then Return ""

        Return Replace(str, CommentSeperator, vbCrLf)

    End Function

    ''' <summary>
    ''' Full printable block for one resource. Identity, radio and phone fields are printed even
    ''' when empty, and a team starts with a dashed line and adds its leader. Each dated section
    ''' appears only when its date differs from NoDate.
    ''' </summary>
    Public Shared Function ForPrinter(ByVal resourcenumber As Integer) As String

        Dim flag As Boolean = False
        Dim crlf As String = vbCrLf
        Dim str As String

        If myperson(resourcenumber).IsTeam Then
            str = str & AddDashedLIne()
            flag = True
        End If

        str = str & "Name: " & myperson(resourcenumber).Name & crlf
        str = str & "First Name: " & myperson(resourcenumber).FirstName & crlf

        str = str & "Agency: " & myperson(resourcenumber).Agency & crlf
        str = str & "Resource: " & myperson(resourcenumber).KindOfResource & crlf

        str = str & "Skill/Equipment: " & myperson(resourcenumber).SkillsEquipment & crlf
        str = str & "Qualifications: " & myperson(resourcenumber).Qualifications & crlf

        str = str & "Radio frequency " & crlf
        str = str & " Receive: " & myperson(resourcenumber).RadioFrequencyReceive & crlf
        str = str & " Transmit: " & myperson(resourcenumber).RadioFrequencyTransmit & crlf
        str = str & " Channel Name: " & myperson(resourcenumber).ChannelName & crlf
        str = str & " Tone: " & myperson(resourcenumber).Tone & crlf

        str = str & "Mobile Phone Number: " & myperson(resourcenumber).MobilePhoneNumber & crlf

        If flag Then
            str = str & "Team Leader: " & myperson(resourcenumber).LeadersName & crlf
        End If

        If myperson(resourcenumber).DateCheckIn <> NoDate Then
            str = str & crlf & "Time Check In: " & myperson(resourcenumber).DateCheckIn.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check In: " & GetTimeDifference(myperson(resourcenumber).DateCheckIn) & crlf
        End If

        If myperson(resourcenumber).DateAssigned <> NoDate Then
            str = str & crlf & "Time Assigned: " & myperson(resourcenumber).DateAssigned.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Assigned: " & GetTimeDifference(myperson(resourcenumber).DateAssigned) & crlf
        End If

        If myperson(resourcenumber).DateAvailable <> NoDate Then
            str = str & crlf & "Time Available: " & myperson(resourcenumber).DateAvailable.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Available: " & GetTimeDifference(myperson(resourcenumber).DateAvailable) & crlf
        End If

        If myperson(resourcenumber).DateOutOfService <> NoDate Then
            str = str & crlf & "Time Out Of Service: " & myperson(resourcenumber).DateOutOfService.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Out Of Service: " & GetTimeDifference(myperson(resourcenumber).DateOutOfService) & crlf
            str = str & "Out Of Service Reason: " & GetOOSStatus(resourcenumber) & crlf
        End If

        If myperson(resourcenumber).DateCheckOut <> NoDate Then
            str = str & crlf & "Check Out Time: " & myperson(resourcenumber).DateCheckOut.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Check Out: " & GetTimeDifference(myperson(resourcenumber).DateCheckOut) & crlf
        End If

        If myperson(resourcenumber).DateLeftHome <> NoDate Then
            str = str & crlf & "Time Left Home: " & myperson(resourcenumber).DateLeftHome.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Left Home: " & GetTimeDifference(myperson(resourcenumber).DateLeftHome) & crlf
        End If

        If myperson(resourcenumber).DateETA <> NoDate Then
            str = str & crlf & "ETA: " & myperson(resourcenumber).DateETA.ToString(DateTimeFormat) & crlf
            ' For an ETA still in the future, the elapsed text is empty, because GetTimeDifference
            ' drops negative parts.
            str = str & "Time Since ETA: " & GetTimeDifference(myperson(resourcenumber).DateETA) & crlf
        End If

        If myperson(resourcenumber).DateReturnedHome <> NoDate Then
            str = str & crlf & "Time Returned Home: " & myperson(resourcenumber).DateReturnedHome.ToString(DateTimeFormat) & crlf
            str = str & "Time Since Returned Home: " & GetTimeDifference(myperson(resourcenumber).DateReturnedHome) & crlf
        End If

        ForPrinter = str

    End Function

    ''' <summary>
    ''' Spells 1 to 1999 in words: 115 gives 'one hundred fifteen', 42 gives 'forty two', 300 gives
    ''' 'three hundred', and 0 gives an empty string. Larger or negative values index past the word
    ''' tables.
    ''' </summary>
    Public Shared Function GroupToWords(ByVal num As Integer) As String
        Dim temp As Integer
        Dim IntegerString As String

        Static ones() As String = {"zero", "one", "two", "three", "four", "five", "six", "seven", "eight", _
                                       "nine", "ten", "eleven", "twelve", "thirteen", "fourteen", _
                                       "fifteen", "sixteen", "seventeen", "eighteen", "nineteen"}
        Static tens() As String = {"twenty", "thirty", "forty", "fifty", "sixty", "seventy", _
                                       "eighty", "ninety"}


        If num = 0 Then Return ""

        IntegerString = ""
        If num > 99 Then
            temp = num \ 100
            num = num Mod 100
            IntegerString = ones(temp) & " hundred"
        End If

        If num = 0 Then Return IntegerString.Trim()

        If num < 20 Then
            IntegerString = IntegerString & " " & ones(num)

        Else
            temp = num \ 10
            num = num Mod 10
            ' tens starts at twenty, so index temp - 2 maps 2 to 'twenty' and 9 to 'ninety'.
            IntegerString = IntegerString & " " & tens(temp - 2)
            If num > 0 Then
                IntegerString = IntegerString & " " & ones(num)
            End If
        End If

        Return IntegerString.Trim()

    End Function

    ''' <summary>
    ''' Strips any run of trailing commas, so 'a,b,,' gives 'a,b'. Spaces are not removed, so 'a, '
    ''' is unchanged.
    ''' </summary>
    Public Shared Function RemoveFinalCommas(ByVal text As String) As String

        If text.Length = 0 Then Return text

        While (text.Length > 0 AndAlso text.Substring(text.Length - 1, 1) = ",")
            text = text.Substring(0, text.Length - 1)
        End While

        Return text

    End Function

    ''' <summary>
    ''' Removes leading commas by reversing the text, stripping trailing commas and reversing back,
    ''' so ',,a,' gives 'a'.
    ''' </summary>
    Public Shared Function RemoveInitialAndFinalCommas(ByVal text As String) As String

        text = RemoveFinalCommas(text)
        text = ReverseString(text)
        text = RemoveFinalCommas(text)
        text = ReverseString(text)

        Return text

    End Function

    ''' <summary>
    ''' Performs the same leading and trailing strip as RemoveInitialAndFinalCommas and leaves
    ''' commas inside the text as they are.
    ''' </summary>
    Public Shared Function RemoveAllRepeatedCommas(ByVal text As String) As String

        text = RemoveFinalCommas(text)
        text = ReverseString(text)
        text = RemoveFinalCommas(text)
        text = ReverseString(text)

        Return text

    End Function

    ''' <summary>
    ''' Appends strIn to a comma-separated list. For example, txt ',a,' and strIn ' b,' give 'a, b'.
    ''' When either side is empty, the other is returned alone. Only strIn is trimmed of spaces.
    ''' </summary>
    Public Shared Function AddToTextBox(ByVal txt As String, ByVal strIn As String) As String
        Dim strret As String
        Dim str1 As String

        strIn = RemoveInitialAndFinalCommas(strIn.Trim())
        str1 = RemoveInitialAndFinalCommas(txt)

        If str1.Length = 0 Then
            strret = strIn
        Else
            If strIn.Length = 0 Then
                strret = str1
            Else
                strret = str1 & ", " & strIn
            End If
        End If

        Return strret

    End Function

    ''' <summary>
    ''' Hours-report line: the name, the optional agency, and the rounded check-in-to-check-out
    ''' hours, plus leave-to-return-home hours when a return date exists. The check-in/out figure is
    ''' printed even when those dates are unset.
    ''' </summary>
    Public Shared Function ForHoursReport(ByVal resourcenumber As Integer) As String
        Dim comma As String = ", "
        Dim str As String

        If myperson(resourcenumber).FirstName.Length > 0 Then
            str = str & myperson(resourcenumber).FirstName & " " & myperson(resourcenumber).Name & comma
        Else
            str = str & myperson(resourcenumber).Name & comma
        End If

        If myperson(resourcenumber).Agency <> "" Then
            str = str & "Agency: " & myperson(resourcenumber).Agency & comma
        End If

        str = str & "Check In/Out: " & GetTimeDifference(myperson(resourcenumber).DateCheckIn, myperson(resourcenumber).DateCheckOut) & " hrs"

        If myperson(resourcenumber).DateReturnedHome <> NoDate Then
            str = str & comma & "Leave/Return Home: " & GetTimeDifference(myperson(resourcenumber).DateLeftHome, myperson(resourcenumber).DateReturnedHome) & " hrs"
        End If

        Return str

    End Function

    ''' <summary>
    ''' Rounded check-in-to-check-out hours as a number, for totals.
    ''' </summary>
    Public Shared Function CheckInOutForHoursReport(ByVal resourcenumber As Integer) As Integer

        Return GetTimeDifference(myperson(resourcenumber).DateCheckIn, myperson(resourcenumber).DateCheckOut)

    End Function

    Public Shared Function LeaveReturnHomeForHoursReport(ByVal resourcenumber As Integer) As Integer

        Return GetTimeDifference(myperson(resourcenumber).DateLeftHome, myperson(resourcenumber).DateReturnedHome)

    End Function

    ''' <summary>
    ''' Binary digits of n, most significant first, so 6 gives '110'. For 0 the loop never runs and
    ''' the result is Nothing.
    ''' </summary>
    Public Shared Function Dec2Bin(ByVal n As Integer) As String

        Dim str As String

        While n <> 0
            If (n Mod 2) = 1 Then
                str = "1" + str
            Else
                str = "0" + str
            End If
            n = n \ 2
        End While

        Return str

    End Function

    ''' <summary>
    ''' Prepares text for the body of a mail link. CrLf becomes the URL-encoded %0D%0A, ampersands
    ''' become spaces so they cannot end the parameter, and hyphens become underscores. The result
    ''' is cut to 400 characters, a cut that can fall inside an encoded break.
    ''' </summary>
    Public Shared Function MakeMailMesage(ByVal msg As String) As String
        Dim str As String

        str = msg.Replace(vbCrLf, "%0D%0A")
        str = str.Replace("&", " ")
        str = str.Replace("-", "_")
        str = Left(str, 400)

        Return str

    End Function

    Public Shared Function ReverseString(ByVal targetString As String) As String
        Dim temp As Char()
        Dim result As String
        temp = targetString.ToCharArray()
        Array.Reverse(temp)
        result = New String(temp)

        Return result

    End Function

    ''' <summary>
    ''' Serializes the command label grid row by row, six lines per cell: row, column, tag, text, ID
    ''' and a level. The level is the ICSTitlesLevel entry for the title that
    ''' RemoveFromParenthesesOn extracts, or -1 for an empty label. AddToICS reads it back as an
    ''' index into ICSColors.
    ''' </summary>
    Public Shared Function MakeICSString() As String
        Dim str As String
        Dim row As Integer
        Dim column As Integer
        Dim rowcommand As Integer
        Dim columncommand As Integer
        Dim i As Integer
        Dim text As String
        Dim labelTitle As String

        For rowcommand = 0 To NumberOfCommandLabels - 1
            For columncommand = 0 To NumberOfCommandColumns - 1
                str = str & CommandLabels(rowcommand, columncommand).row & vbCrLf
                str = str & CommandLabels(rowcommand, columncommand).column & vbCrLf
                str = str & CommandLabels(rowcommand, columncommand).ICSLabel.Tag & vbCrLf
                str = str & CommandLabels(rowcommand, columncommand).ICSLabel.Text & vbCrLf
                str = str & CommandLabels(rowcommand, columncommand).ID & vbCrLf
                If CommandLabels(rowcommand, columncommand).ICSLabel.Text.Length > 0 Then
                    labelTitle = RemoveFromParenthesesOn(CommandLabels(rowcommand, columncommand).ICSLabel.Text)
                    For i = 0 To ICSTitles.Length - 1
                        If ICSTitles(i) = labelTitle Then
                            str = str & ICSTitlesLevel(i) & vbCrLf
                        End If
                    Next i
                Else
                    str = str & "-1" & vbCrLf
                End If

            Next columncommand
        Next rowcommand

        Return str

    End Function

    ''' <summary>
    ''' Produces the same six-line cell records as MakeNonICSString. The flag only stops a -2 from
    ''' following a -3 in the same cell.
    ''' </summary>
    Public Shared Function MakeNonICSStringOld() As String
        Dim str As String
        Dim row As Integer
        Dim column As Integer
        Dim rownoncommand As Integer
        Dim columnnoncommand As Integer
        Dim text As String
        Dim number As Integer
        Dim labelTitle As String
        Dim ICSRESOURCE As Boolean = False

        For rownoncommand = 0 To NumberOfNonCommandLabels - 1
            For columnnoncommand = 0 To NumberOfNonCommandColumns - 1
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).row & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).column & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Tag & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).ID & vbCrLf
                If NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text.Length > 0 Then
                    labelTitle = RemoveFromParenthesesOn(NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text)
                    If CInt(NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Tag) < 0 Then
                        str = str & "-3" & vbCrLf
                        ICSRESOURCE = True


                    End If
                    If ICSRESOURCE = False Then
                        str = str & "-2" & vbCrLf
                    Else
                        ICSRESOURCE = False
                    End If


                Else
                    str = str & "-1" & vbCrLf
                End If

            Next columnnoncommand
        Next rownoncommand

        Return str

    End Function

    ''' <summary>
    ''' Serializes the non-command grid in the same six-line layout. The sixth line is -1 for an
    ''' empty label, -3 when the label's tag is negative, and -2 otherwise. AddToNonICS treats -2 as
    ''' a resource label whose tag is its myperson index.
    ''' </summary>
    Public Shared Function MakeNonICSString() As String
        Dim str As String
        Dim row As Integer
        Dim column As Integer
        Dim rownoncommand As Integer
        Dim columnnoncommand As Integer
        Dim text As String
        Dim number As Integer
        Dim labelTitle As String
        Dim ICSRESOURCE As Boolean = False

        For rownoncommand = 0 To NumberOfNonCommandLabels - 1
            For columnnoncommand = 0 To NumberOfNonCommandColumns - 1
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).row & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).column & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Tag & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text & vbCrLf
                str = str & NonCommandLabels(rownoncommand, columnnoncommand).ID & vbCrLf
                If NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text.Length > 0 Then
                    labelTitle = RemoveFromParenthesesOn(NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Text)
                    ' The tag is parsed with CInt, so every non-empty label must carry a numeric
                    ' tag.
                    If CInt(NonCommandLabels(rownoncommand, columnnoncommand).NonICSLabel.Tag) < 0 Then
                        str = str & "-3" & vbCrLf
                    Else
                        str = str & "-2" & vbCrLf
                    End If
                Else
                    str = str & "-1" & vbCrLf
                End If

            Next columnnoncommand
        Next rownoncommand

        Return str

    End Function

    ''' <summary>
    ''' Formats a color as 'R,G,B,' with a trailing comma, so pure red gives '255,0,0,'. Alpha is
    ''' dropped.
    ''' </summary>
    Public Shared Function ColorToString(ByVal InPutColor As System.Drawing.Color) As String


        Dim str As String
        Dim R As Byte
        Dim G As Byte
        Dim B As Byte

        With InPutColor
            R = .R
            G = .G
            B = .B
        End With

        str = ConvertBytesToString(R, G, B)

        Return str

    End Function

    Public Shared Function ConvertBytesToString(ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte) As String

        Dim str As String
        str = red & "," & green & "," & blue & ","
        Return str

    End Function

    Public Shared Sub ConverStringTotBytes(ByVal instr As String, ByRef red As Byte, ByRef green As Byte, ByRef blue As Byte)

    End Sub

    ''' <summary>
    ''' Reads MakeICSString text back into CommandLabels, six lines per cell in row-major order, and
    ''' sets each label's background once its sixth line has been read.
    ''' </summary>
    Public Shared Sub AddToICS(ByVal instring As String)
        Dim instrings() As String
        Dim i As Integer
        Dim commandrow As Integer
        Dim commandcolumn As Integer
        Dim commanditem As Integer

        instrings = Split(instring, vbCrLf)

        commanditem = 0
        commandrow = 0
        commandcolumn = 0

        ' The text ends with CrLf, so stopping at Length - 2 skips the empty final piece.
        For i = 0 To instrings.Length - 2
            ' Wraps to the next row before storing, once the column reaches
            ' NumberOfCommandColumns, which matches the writer's nested loops.
            If commandcolumn = NumberOfCommandColumns Then
                commandcolumn = 0
                commandrow = commandrow + 1
            End If
            Select Case commanditem
                Case 0
                    CommandLabels(commandrow, commandcolumn).row = CInt(instrings(i))

                Case 1
                    CommandLabels(commandrow, commandcolumn).column = CInt(instrings(i))


                Case 2
                    CommandLabels(commandrow, commandcolumn).ICSLabel.Tag = instrings(i)

                Case 3
                    CommandLabels(commandrow, commandcolumn).ICSLabel.Text = instrings(i)

                Case 4
                    CommandLabels(commandrow, commandcolumn).ID = instrings(i)

                Case 5
                    CommandLabels(commandrow, commandcolumn).color = CInt(instrings(i))

            End Select

            commanditem = commanditem + 1
            ' After the sixth item the color code is applied. -1 clears the background, and any
            ' other value indexes ICSColors, so codes must be valid indices.
            If commanditem = 6 Then
                If CommandLabels(commandrow, commandcolumn).color = -1 Then
                    CommandLabels(commandrow, commandcolumn).ICSLabel.BackColor = Empty
                Else
                    CommandLabels(commandrow, commandcolumn).ICSLabel.BackColor = ICSColors(CommandLabels(commandrow, commandcolumn).color)
                End If
                commanditem = 0
                commandcolumn = commandcolumn + 1
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Reads MakeNonICSString output back into NonCommandLabels with the same six-line, row-major
    ''' walk as AddToICS, then styles each label according to its code.
    ''' </summary>
    Public Shared Sub AddToNonICS(ByVal instring As String)
        Dim instrings() As String
        Dim i As Integer
        Dim rowresource As Integer
        Dim noncommandrow As Integer
        Dim noncommandcolumn As Integer
        Dim noncommanditem As Integer

        instrings = Split(instring, vbCrLf)

        noncommanditem = 0
        noncommandrow = 0
        noncommandcolumn = 0

        For i = 0 To instrings.Length - 2
            If noncommandcolumn = NumberOfNonCommandColumns Then
                noncommandcolumn = 0
                noncommandrow = noncommandrow + 1
            End If
            Select Case noncommanditem
                Case 0
                    NonCommandLabels(noncommandrow, noncommandcolumn).row = CInt(instrings(i))

                Case 1
                    NonCommandLabels(noncommandrow, noncommandcolumn).column = CInt(instrings(i))


                Case 2
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.Tag = instrings(i)

                Case 3
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.Text = instrings(i)

                Case 4
                    NonCommandLabels(noncommandrow, noncommandcolumn).ID = instrings(i)

                Case 5
                    NonCommandLabels(noncommandrow, noncommandcolumn).color = CInt(instrings(i))

            End Select

            noncommanditem = noncommanditem + 1
            If noncommanditem = 6 Then
                ' -3 gives the NonICSColors fill with a border and centred text, and -1 gives a
                ' blank, borderless, left-aligned label. Any other code, normally -2, treats the
                ' tag as a myperson index and takes that resource's color and images.
                If NonCommandLabels(noncommandrow, noncommandcolumn).color = -3 Then
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BackColor = NonICSColors
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.TextAlign = ContentAlignment.MiddleCenter
                ElseIf NonCommandLabels(noncommandrow, noncommandcolumn).color = -1 Then
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BackColor = Empty
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BorderStyle = Windows.Forms.BorderStyle.None
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.TextAlign = ContentAlignment.MiddleLeft
                Else
                    ' The tag must hold a valid resource index at this point, so resources must be
                    ' loaded before this runs.
                    rowresource = CInt(NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.Tag)
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BackColor = myperson(rowresource).Color
                    AddImages(rowresource, NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel)
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.BorderStyle = Windows.Forms.BorderStyle.None
                    NonCommandLabels(noncommandrow, noncommandcolumn).NonICSLabel.TextAlign = ContentAlignment.MiddleLeft
                End If
                noncommanditem = 0
                noncommandcolumn = noncommandcolumn + 1
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Warns that NumberResources would exceed MaxNumberTCards and asks for a restart with a larger
    ''' maximum.
    ''' </summary>
    Public Shared Sub MessageRestart(ByVal NumberResources As Integer, ByVal MaxNumberTCards As Integer)
        Dim str As String

        str = "The number of resources, " & NumberResources & ", will exceed the maximum number of T-Cards, " & MaxNumberTCards & "." & vbCrLf
        str = str & "Please restart the program and select a larger maximum number of T-Cards than " & MaxNumberTCards & "."

        MsgBox(str, MsgBoxStyle.Exclamation, Title)
    End Sub

End Class
