' Menu handlers for the main T-Card form that search, list, sort and tidy the resources held in
' the shared Myperson array and the label grid Globals.labels. Search and listing handlers scan
' Myperson by index and collect matching indexes into an ArrayList. They pass that list to a
' results dialog, or show a message and stop when nothing matches. Sorting handlers reorder
' Myperson in place with one of the three IComparer classes at the end, then call CloseUpSorted
' for each column; CloseUp instead packs one column's labels upward, treating a Tag of "-1" as an
' empty label. Other handlers launch external programs or documents whose presence the CheckFor
' routines detect, and convert a tab-delimited text file into a resource file that can then be
' imported.
Option Explicit On


Imports System.Drawing
Imports System.Drawing.Drawing2D ' For Magnification
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.Interopservices ' For function for converting tabs to commas
Imports Simplicit.Net.Lzo
Imports ICSharpCode.SharpZipLib ' zipping
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Tar
Imports System.Text.RegularExpressions ' For Regex.Split

Partial Public Class frmSARTCards
    Inherits System.Windows.Forms.Form

#Region " Minor methods and functions "

    Public Enum captureArea
        Form
        Screen
    End Enum

    ''' <summary>
    ''' Shows the find dialog modally, then searches only if the dialog left a non-empty
    ''' StringToMatch, so cancelling or entering nothing ends here.
    ''' </summary>
    Private Sub mnuFindInAnyField_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFindInAnyField.Click
        Dim frmFindInTcards As New frmFindInTCards

        frmFindInTcards.Icon = Me.Icon
        frmFindInTcards.ShowDialog()
        If frmFindInTcards.StringToMatch = "" Then Exit Sub
        ShowAnyMatches(frmFindInTcards.StringToMatch)

    End Sub
    ''' <summary>
    ''' The search text is treated as a regular expression, not a literal, and is matched against
    ''' one lowercased string per resource built by MakeResourceStringFromTCard. Example: "sm.th"
    ''' finds a card whose Name is "Smith" or "Smyth", because both pattern and record are
    ''' lowercased before matching.
    ''' </summary>
    Private Sub ShowAnyMatches(ByVal str As String)
        ' Gathers data and displays it into a listbox.

        Dim match As System.Text.RegularExpressions.Match
        Dim person As System.Text.RegularExpressions.Regex   ' A regex object
        Dim s As String              ' String to hold elements of myperson containing res
        Dim resnum As Integer
        Dim p As String
        Dim foundoneyet As Boolean = False
        Dim found As New ArrayList
        Dim pattern_string As String

        pattern_string = str
        p = pattern_string.ToLower  ' sets it lowercase

        ' Building the Regex here surfaces an invalid pattern, such as a lone "(", as an
        ' ArgumentException before any record is scanned, so the user gets one message instead of
        ' a failure inside the loop.
        Try
            person = New System.Text.RegularExpressions.Regex(p)
        Catch ex As ArgumentException
            MsgBox(str & " is not a valid search pattern", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End Try
        ' Every index from 0 to Myperson.Length - 1 is tested, and each matching index is added
        ' once, in array order.
        For resnum = 0 To Myperson.Length - 1 ' look at every person and see if there's a match.
            s = MakeResourceStringFromtcard(resnum).tolower
            match = System.Text.RegularExpressions.Regex.Match(s, p)
            If match.Success Then
                foundoneyet = True
                found.Add(resnum)
            End If
        Next

        ' An empty result never opens the results dialog; only the "not found" message is shown.
        If foundoneyet = False Then  ' no matches found
            MsgBox(str & " not found", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        Dim frmFound As New frmSearchResults(" Find '" & str & "' In Any Field ", found)
        frmFound.Icon = Me.Icon
        frmFound.ShowDialog()

    End Sub

    ''' <summary>
    ''' Joins eight text fields of one resource, each followed by FileSeperator, so a single regex
    ''' can match any field. A pattern can also match across the end of one field and the start of
    ''' the next, because the fields sit side by side in one string.
    ''' </summary>
    Private Function MakeResourceStringFromTCard(ByVal resourcenumber As Integer) As String
        Dim s As String
        s = ""
        s = s & Myperson(resourcenumber).Name & FileSeperator
        s = s & Myperson(resourcenumber).FirstName & FileSeperator
        s = s & Myperson(resourcenumber).Agency & FileSeperator
        s = s & Myperson(resourcenumber).KindOfResource & FileSeperator
        s = s & Myperson(resourcenumber).SkillsEquipment & FileSeperator
        s = s & Myperson(resourcenumber).Qualifications & FileSeperator
        s = s & Myperson(resourcenumber).Comments & FileSeperator
        s = s & Myperson(resourcenumber).IDResource & FileSeperator

        Return s

    End Function

    ''' <summary>
    ''' Asks for confirmation before starting the external program whose path CheckForWC3 stored; a
    ''' No answer does nothing.
    ''' </summary>
    Private Sub mnuRunWC3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRunWC3.Click
        '" Open CAP SAR Mission Management Application " '
        Dim message As String
        message = "You are about to open Win C.A.S.I.E. III, which is not part of SAR T-Cards." _
        & " Continue?" & vbCr & vbCr

        If MsgBox(message, MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
            Dim path As String
            Dim path_current As String
            path = WC3EXEFilePath
            path_current = System.IO.Directory.GetCurrentDirectory()
            Try
                ' The working directory is switched to the tool's folder so the tool starts there.
                ' It is then put back so this program's relative paths still resolve. Any failure
                ' is reported in a message.
                System.IO.Directory.SetCurrentDirectory(WC3EXEFolder)
                System.Diagnostics.Process.Start(path)
            Catch exception As Exception
                MsgBox("Unable to open Win C.A.S.I.E. III", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Finally
                System.IO.Directory.SetCurrentDirectory(path_current)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Looks for the executable first under Program Files, then under Program Files (x86), and
    ''' stores the first path that exists along with its folder. When neither exists the path is set
    ''' to "", which hides the menu item; the folder field is left unchanged in that case.
    ''' </summary>
    Private Sub CheckForWC3()
        Dim path As String
        path = "C:\Program Files\WCASIE3\WCASIE3.exe"
        If FileExists(path) Then
            WC3EXEFilePath = path
            WC3EXEFolder = "C:\Program Files\WCASIE3\"
        Else
            path = "C:\Program Files (x86)\WCASIE3\WCASIE3.exe"
            If FileExists(path) Then
                WC3EXEFilePath = path
                WC3EXEFolder = "C:\Program Files (x86)\WCASIE3\"
            Else
                WC3EXEFilePath = ""
            End If
        End If

        If WC3EXEFilePath.Length = 0 Then
            mnuRunWC3.Visible = False
        Else
            mnuRunWC3.Visible = True
            mnuRunWC3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-location search as CheckForWC3, applied to the second external program and its menu
    ''' item.
    ''' </summary>
    Private Sub CheckForClueManager()
        Dim path As String
        path = "C:\Program Files\ClueManager\ClueManager.exe"
        If FileExists(path) Then
            ClueManagerEXEFilePath = path
            ClueManagerEXEFolder = "C:\Program Files\ClueManager\"
        Else
            path = "C:\Program Files (x86)\ClueManager\ClueManager.exe"
            If FileExists(path) Then
                ClueManagerEXEFilePath = path
                ClueManagerEXEFolder = "C:\Program Files (x86)\ClueManager\"
            Else
                ClueManagerEXEFilePath = ""
            End If
        End If

        If ClueManagerEXEFilePath.Length = 0 Then
            mnuRunClueManager.Visible = False
        Else
            mnuRunClueManager.Visible = True
            mnuRunClueManager.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A resource counts as en route when it sits in no column (Column = 0) yet has a DateLeftHome
    ''' other than NoDate; cards in column 0 that never left home are skipped.
    ''' </summary>
    Private Sub mnuShowAllResourcesEnRoute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowAllResourcesEnRoute.Click
        ' opens a new form that lists all resources en route.
        Dim resnum As Integer
        Dim found As New ArrayList
        Dim NotFound As Boolean = True

        NotFound = True

        For resnum = 0 To Myperson.Length - 1
            If Myperson(resnum).Column = 0 Then
                ' Team is en route if it has no column, but has left home.
                If Myperson(resnum).DateLeftHome <> NoDate Then
                    found.Add(resnum)
                    NotFound = False
                End If
            End If
        Next
        If NotFound Then
            MsgBox("No resources En Route.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        Dim frmFound As New frmSearchResults(found)
        frmFound.Icon = Me.Icon
        frmFound.ShowDialog()
    End Sub

    Private Sub mnuSendEmailToSARTCardsAuthor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSendEmailToSARTCardsAuthor.Click
        Email.Open("author@mail.example", "SAR T-Cards - Version " & Globals.Version, "")
    End Sub

#End Region

#Region " Show Resources in Any Column"

    Private Sub mnuResourcesCheckedIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourcesCheckedIn.Click
        ShowAll(1)
    End Sub
    ''' <summary>
    ''' Lists the cards in one board column, 1 to 5, for which the date that belongs to that column
    ''' is set. Example: ShowAll(2) keeps a card in column 2 only if its DateAssigned is not NoDate.
    ''' A team's index is followed at once by the indexes of its crew members, so a team of three
    ''' adds four entries.
    ''' </summary>
    Private Sub ShowAll(ByVal column As Integer)
        '*****
        ' Gathers data and displays it into a listbox.
        '*****

        Dim resnum As Integer
        Dim found As New ArrayList
        Dim NotFound As Boolean
        Dim mydatetime As DateTime
        Dim n As Integer, m As Integer

        NotFound = True
        ' The column's heading text is read here only so the empty-result message can name the
        ' column.
        Dim name As String = CType(ColumnTitle(column), Control).Text

        NotFound = True
        For resnum = 0 To myperson.Length - 1
            If myperson(resnum).Column = column Then
                Select Case column
                    Case 1 : mydatetime = myperson(resnum).DateCheckIn
                    Case 2 : mydatetime = myperson(resnum).DateAssigned
                    Case 3 : mydatetime = myperson(resnum).DateAvailable
                    Case 4 : mydatetime = myperson(resnum).DateOutOfService
                    Case 5 : mydatetime = myperson(resnum).DateCheckOut
                    ' Column numbers outside 1 to 5 stop the whole listing at the first card found
                    ' in that column, without showing results.
                    Case Else
                        MsgBox("Problem in ShowAll")
                        Exit Sub
                End Select
                If mydatetime <> NoDate Then
                    found.Add(resnum)
                    ' If it's a team, put all of the crewmembers in the found arraylist
                    If myperson(resnum).IsTeam Then
                        For n = 0 To myperson(resnum).CrewMembers.Count - 1
                            ' Each stored crew entry is mapped through GetResourceNumber to a
                            ' position in Myperson before it is added.
                            m = GetResourceNumber(CType(myperson(resnum).CrewMembers(n), Integer))

                            found.Add(m)

                        Next n
                    End If

                    NotFound = False
                End If
            End If
        Next
        If NotFound Then
            MsgBox("No resources/teams in " & name & " column", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        ' This overload also receives the column number, unlike the title-based overloads used by
        ' the other listings.
        Dim frmFound As New frmSearchResults(found, column)
        frmFound.Icon = Me.Icon
        frmFound.ShowDialog()

    End Sub
    Private Sub mnuResourcesTeamsAssigned_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourcesTeamsAssigned.Click
        ShowAll(2)
    End Sub

    Private Sub mnuResourcesTeamsAvailable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourcesTeamsAvailable.Click
        ShowAll(3)
    End Sub

    Private Sub mnuResourcesTeamsOOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourcesTeamsOOS.Click
        ShowAll(4)
    End Sub

    Private Sub mnuResourcesCheckedOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResourcesCheckedOut.Click
        ShowAll(5)
    End Sub

    ''' <summary>
    ''' Lists every individual resource placed in any column; teams are left out. Here NotFound is
    ''' True once something has been found, so the message appears only when no non-team resource
    ''' has a column.
    ''' </summary>
    Private Sub mnuAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAll.Click
        ' opens a new form that lists all resources that have checked in

        Dim resnum As Integer
        Dim found As New ArrayList
        Dim NotFound As Boolean = False

        For resnum = 0 To Myperson.Length - 1
            If Myperson(resnum).Column <> 0 AndAlso Myperson(resnum).IsTeam = False Then
                NotFound = True
                found.Add(resnum)
            End If
        Next

        If NotFound = False Then
            MsgBox("No resources have checked in.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        Dim frmAll As New frmReportAll(found)
        frmAll.Icon = Me.Icon
        frmAll.ShowDialog()

    End Sub

#End Region

#Region " Resources by qualifications and skills"

    ''' <summary>
    ''' Opens the search list dialog with -1 as its argument.
    ''' </summary>
    Private Sub mnuBothQualificationsAndSkillEquipment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBothQualificationsAndSkillEquipment.Click
        Dim frmSearchList As New frmSearchList(-1)
        frmSearchList.Icon = Me.Icon
        frmSearchList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Calls ChangeLabelImages when the item is currently checked and HideLabelImages when it is
    ''' not, then flips the check mark, so the check state always reflects the call made last.
    ''' </summary>
    Private Sub mnuHideIcons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHideIcons.Click
        If mnuHideIcons.Checked Then
            ChangeLabelImages()
        Else
            HideLabelImages()
        End If
        mnuHideIcons.Checked = Not (mnuHideIcons.Checked)
    End Sub

#End Region

#Region " Sort those in Reconaissance by Agency, ResourceType, Name"

    ' This uses the IComparer and Icomparable interface to sort the array myperson(0 to pn-1)
    ' which holds all of the data in the tcards. 
    ' We use another CloseUp function (CloseUpSorted) so we can call this close up function

    Private Sub mnuRAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRAgency.Click

        ' Array.Sort reorders Myperson in place, so afterwards each index refers to a different
        ' person. CloseUpSorted then runs once for each column index from 0 to ColumnNames.Length
        ' - 1 on the reordered array. The sort is repeated on every pass with the same comparer,
        ' so every pass sees the same order.
        Dim column As Integer
        ' Sort the cards by agency
        ' First we need to obtain a sorted version of myperson.
        For column = 0 To ColumnNames.Length - 1
            ' Sort the array of persons, using the routine from class myPerson
            Array.Sort(myperson, New AgencyComparer)
            ' Now close up the results
            CloseUpSorted(column)
        Next

    End Sub

    ''' <summary>
    ''' Sorts by kind of resource, with surname and first name breaking ties, then calls
    ''' CloseUpSorted for each column in turn.
    ''' </summary>
    Private Sub mnuRKindOfResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRKindOfResource.Click

        Dim column As Integer
        ' First we need to obtain a sorted version of myperson.
        For column = 0 To ColumnNames.Length - 1

            Array.Sort(Myperson, New ResourceComparer)
            CloseUpSorted(column)
        Next

    End Sub

    ''' <summary>
    ''' Sorts by surname followed by first name, then calls CloseUpSorted for each column.
    ''' </summary>
    Private Sub mnuRName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRName.Click
        ' Closes up columns so that there are no spaces.
        ' First we need to obtain a sorted version of myperson.
        Dim column As Integer
        For column = 0 To ColumnNames.Length - 1
            ' Sort the array of persons, using the routine from class myPerson
            Array.Sort(myperson, New NameComparer)
            ' Now close up the results
            CloseUpSorted(column)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Only crew members are added, never the team itself, so a team with no crew members
    ''' contributes nothing. If every team is empty the "No teams created" message appears even
    ''' though teams exist.
    ''' </summary>
    Private Sub mnuAllResourcesInTeams_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAllResourcesInTeams.Click
        '******************
        'We want to add to the found values those members that are part of teams.
        'We do a double for loop, first for teams and the second for the members of 
        'each team.
        '******************
        Dim resnum As Integer
        Dim i As Integer
        Dim resnumofcrewmember As Integer

        Dim Found As New ArrayList

        For resnum = 0 To myperson.Length - 1
            If myperson(resnum).isTeam Then
                For i = 0 To Myperson(resnum).CrewMembers.Count - 1
                    ' Get team member number
                    resnumofcrewmember = GetResourceNumber(CType(myperson(resnum).CrewMembers(i), Integer))
                    found.Add(resnumofcrewmember)
                Next i
            End If
        Next resnum

        If Found.Count = 0 Then
            MsgBox("No teams created", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        Dim frmFound As New frmSearchResults(" Show All Resources in Teams", Found)
        frmFound.Icon = Me.Icon
        frmFound.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each team's own index is added before its crew, so the list reads team, members, next team,
    ''' members. Any team, even an empty one, makes the list non-empty.
    ''' </summary>
    Private Sub mnuAllResourcesInTeamsWithTeams_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAllResourcesInTeamsWithTeams.Click
        ' same as all resources in teams, but adds the name of the team first.
        Dim resnum As Integer
        Dim i As Integer
        Dim resnumofcrewmember As Integer

        Dim Found As New ArrayList

        For resnum = 0 To myperson.Length - 1
            If myperson(resnum).isTeam Then
                Found.Add(resnum)
                For i = 0 To Myperson(resnum).CrewMembers.Count - 1
                    ' Get team member number
                    resnumofcrewmember = GetResourceNumber(CType(myperson(resnum).CrewMembers(i), Integer))
                    Found.Add(resnumofcrewmember)
                Next i
            End If
        Next resnum


        If Found.Count = 0 Then
            MsgBox("No teams created", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        Dim frmFound As New frmSearchResults(" Show All Resources in Teams With Teams", Found)
        frmFound.Icon = Me.Icon
        frmFound.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts the magnifier program from ApplicationFolder; a failure to start it, such as a
    ''' missing file, produces a message instead of an exception.
    ''' </summary>
    Private Sub mnuMagnifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMagnifier.Click
        Dim path As String
        path = CombinePathAndBaseFileName(ApplicationFolder, "MagnifierXP.exe")
        Try
            Process.Start(path)
        Catch exception As Exception
            MsgBox("Unable to open Magnifier", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
        End Try
    End Sub

    ''' <summary>
    ''' Disables the magnifier menu item whenever the executable is absent from ApplicationFolder,
    ''' so the click handler is reached normally only when the file existed at check time.
    ''' </summary>
    Private Sub CheckForMagnifier()
        Dim path As String
        path = CombinePathAndBaseFileName(ApplicationFolder, "MagnifierXP.exe")
        If Not FileExists(path) Then
            mnuMagnifier.Enabled = False
        Else
            mnuMagnifier.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Uses the same switch-and-restore of the working directory as mnuRunWC3_Click; the Finally
    ''' puts the previous directory back whether or not the start succeeded.
    ''' </summary>
    Private Sub mnuRunClueManager_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRunClueManager.Click
        Dim message As String
        message = "You are about to open Clue Manager, which is not part of SAR T-Cards." _
        & " Continue?" & vbCr & vbCr

        If MsgBox(message, MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
            Dim path As String
            Dim path_current As String
            path = ClueManagerEXEFilePath
            path_current = System.IO.Directory.GetCurrentDirectory()
            Try
                System.IO.Directory.SetCurrentDirectory(ClueManagerEXEFolder)
                System.Diagnostics.Process.Start(path)
            Catch exception As Exception
                MsgBox("Unable to open Clue Manager", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Finally
                System.IO.Directory.SetCurrentDirectory(path_current)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Converts a tab-delimited text file into resource-file text, saves it, and can import it. The
    ''' steps must run in order: read the lines, check the field count, size ExportArray to one slot
    ''' per line, replace tabs, validate, then join the ExportArray entries into one string for
    ''' saving.
    ''' </summary>
    Private Sub mnuConvertTabDelimitedFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConvertTabDelimitedFile.Click
        Dim rfile As New ArrayList
        Dim ResourceString As String
        Dim Path As String
        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim FileOps As New FileOpsReadWriteText("txt", "Text", OpenFileDialog1)
        Dim i As Integer

        ' When the file cannot be opened or read, the message is shown before Path has been
        ' assigned.
        If Not FileOps.FileOpenAndReadTextArray Then
            MsgBox("Unable to convert tab file " & Path, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        Path = FileOps.FileNameAndPath
        rfile = FileOps.TextLoadArray
        If rfile.Count = 0 Then
            MsgBox(Path & " is empty", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If

        ' CorrectNumberOfFields handles its own user message; this handler just stops when it
        ' returns False.
        If Not CorrectNumberOfFields(rfile) Then Exit Sub

        ' ExportArray must be sized before ReplaceTabs and InputOK run, because its entries are
        ' read back after validation and joined into ResourceString.
        ReDim ExportArray(0 To rfile.Count - 1)
        rfile = ReplaceTabs(rfile)

        If Not InputOK(rfile) Then
            MsgBox("Unable to convert tab file " & Path, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        MsgBox(Path & " successfully converted. Now you need to save it.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)

        For i = 0 To rfile.Count - 1
            ResourceString = ResourceString & ExportArray(i)
        Next i
        FreeSpaceWarning()

        Dim fileOpsSaveOptions As New FileOpsReadWriteText(ResourceFileExtension, "Text", SaveFileDialog1)
        fileOpsSaveOptions.TextSave = ResourceString

        If fileOpsSaveOptions.FileSaveText Then
            Path = fileOpsSaveOptions.FileNameAndPath
            ' Import is offered only when the new lines plus the resources already loaded still
            ' fit the label grid. Example: with 200 labels, 150 resources and 60 lines, 210 >=
            ' 200, so only the "created" message is shown.
            If rfile.Count + NumberOfResources >= NumberOfLabels Then
                MsgBox(Path & " created", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Else
                If MsgBox(Path & " created. Do you want to import it?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
                    ' The two counters are reset so that the log entry and the message report only
                    ' this import.
                    NumberImportedIntoDatabase = 0
                    NumberDuplicatesIntoDatabase = 0
                    ResourceFileName = Path
                    ExtractResourcesFromResourceLoad(ExportArray)
                    AddToLog("Imported " & CStr(NumberImportedIntoDatabase) & " resources to T-Cards from " & ResourceFileName, True)
                    ResourceString = CStr(NumberImportedIntoDatabase) & " resources imported." & vbCrLf & CStr(NumberDuplicatesIntoDatabase) & " duplicates not imported."
                    MsgBox(ResourceString, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
                End If
            End If
        Else
            MsgBox("Unable to convert tab file " & Path, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            ResourceFileName = ""
        End If
    End Sub

    ''' <summary>
    ''' Packs whichever column ColumnSelected reports.
    ''' </summary>
    Private Sub mnuCloseUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCloseUp.Click
        Dim col As Integer
        col = ColumnSelected()
        CloseUp(col)
    End Sub

    ''' <summary>
    ''' Moves the cards in one column upward so that no empty label sits above a filled one, keeping
    ''' their relative order. Only rows up to the highest row held by a resource in that column are
    ''' scanned. Example: with rows 0 and 2 empty and rows 1 and 3 filled, the card from row 1 moves
    ''' to row 0 and the card from row 3 moves to row 1.
    ''' </summary>
    Private Sub CloseUp(ByVal whichcolumn As Integer)

        Dim count As Integer
        Dim currentresource As Integer
        Dim limit As Integer
        Dim r As Integer, rowi As Integer

        count = 0
        limit = -1
        For r = 0 To myperson.Length - 1
            If Myperson(r).column = whichcolumn Then
                count += 1
                If Myperson(r).row > limit Then limit = Myperson(r).row
            End If
        Next r
        ' An empty column is reported and left untouched.
        If count = 0 Then
            MsgBox("That column is empty.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        For r = 0 To limit
            If CStr(Globals.labels(r, whichcolumn).Tag) = "-1" Then ' then Label(r) is empty
                ' We will be moving Label(r) up if it is still empty after we take 
                ' care of the next top person w/o a card
                For rowi = r + 1 To limit
                    If CStr(Globals.labels(rowi, whichcolumn).Tag) <> "-1" Then ' Label(rowi) is full
                        ' The person's stored row and column are updated to match the new label,
                        ' and the old label is emptied; both steps keep Myperson and the grid
                        ' describing the same layout.
                        currentresource = GetResourceNumberFromRow(rowi, whichcolumn)
                        CopyPersonToLabel(currentresource, r, whichcolumn)
                        Myperson(CurrentResource).row = r
                        Myperson(CurrentResource).column = whichcolumn
                        EmptyLabel(rowi, whichcolumn)
                        Exit For ' we moved an up a card so we move on to the next r
                    End If
                Next rowi
            End If
        Next r
    End Sub

    ''' <summary>
    ''' Hands the selected column to MoveDown.
    ''' </summary>
    Private Sub mnuOpenTopCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenTopCard.Click
        Dim whichcolumn As Integer
        ' Ensure the column is full.
        whichcolumn = ColumnSelected()
        MoveDown(whichcolumn)
    End Sub

#Region " Help menus and More Options Menus "

    ''' <summary>
    ''' Looks for history.pdf in ApplicationFolder and opens it through OpenPDFDocument; a missing
    ''' file or any exception gives the same message.
    ''' </summary>
    Private Sub mnuHistoryOfChanges_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHistoryOfChanges.Click
        Try
            Dim path As String
            path = CombinePathAndBaseFileName(ApplicationFolder, "history.pdf")
            If FileExists(path) Then
                OpenPDFDocument(path)
            Else
                MsgBox("Unable to locate history.pdf", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            End If
        Catch e1 As Exception
            MsgBox("Unable to locate history.pdf", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
        End Try
    End Sub

    ''' <summary>
    ''' Process.Start with a file path lets the shell open the file with whatever program is
    ''' registered for its extension. The registry check runs first, so a missing .pdf association
    ''' gives a message instead of a start failure.
    ''' </summary>
    Private Sub OpenPDFDocument(ByVal FullPathAndFilename As String)

        Dim T As Process = New Process()
        If Not AdobeInstalled() Then
            MsgBox("Adobe Acrobat Reader is not installed.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

        Try
            '---Start a new process using the FileName value...(.pdf,.txt,.doc)
            T = Process.Start(FullPathAndFilename)
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Title)
        End Try

    End Sub

    ' Checks registry to ensure that Adobe Reader is installed. 
    Private Function AdobeInstalled() As Boolean
        ' PDF files are opened with adobe acrobat
        Dim searchFilePath As String

        searchFilePath = ".pdf"
        ' Only the presence of the .pdf key under HKEY_CLASSES_ROOT is tested, so any program
        ' registered for PDF files makes this return True. The key is closed once it is known to
        ' exist.
        Dim RegistryKey1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(searchFilePath)
        If RegistryKey1 Is Nothing Then
            Return False
        End If
        RegistryKey1.Close()
        Return True
    End Function

    ''' <summary>
    ''' Starting a web address lets the shell open it in the default browser; any failure shows a
    ''' generic message.
    ''' </summary>
    Private Sub mnuSARAZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNORVAREX.Click
        Try
            System.Diagnostics.Process.Start("http://saraz.org/")

        Catch
            MessageBox.Show("Unable to connect to the web.")
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the handler above, for a second web page.
    ''' </summary>
    Private Sub mnuOtherSARSoftwareOnTheWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOtherSARSoftwareOnTheWeb.Click
        Try
            System.Diagnostics.Process.Start("http://wcasie.com/sarsoftware.aspx")

        Catch
            MessageBox.Show("Unable to connect to the web.")
        End Try

    End Sub

#End Region

    Private Sub mnuEditICSTitles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditICSTitles.Click
        Dim frmEditICS As New frmEditICS
        frmEditICS.Icon = Me.Icon
        frmEditICS.ShowDialog()
    End Sub

#Region " Field Resources "

    ''' <summary>
    ''' Collects the resource indexes stored in the Tags of column 2's labels, in row order; a Tag
    ''' above -1 marks a filled label. Here found stays True only while no filled label has been
    ''' seen, so True means nothing is assigned.
    ''' </summary>
    Private Sub FieldResources()

        Dim row As Integer
        Dim found As Boolean = True

        Dim indexes As New ArrayList
        For row = 0 To NumberOfLabels - 1
            ' The Tag is converted to Integer, so every label in column 2 must carry a numeric Tag
            ' for this loop to run.
            If CType(Globals.labels(row, 2).Tag, Integer) > -1 Then
                indexes.Add(CType(Globals.labels(row, 2).Tag, Integer))
                found = False
            End If
        Next
        If found Then
            MsgBox("No Resource T-Cards are Assigned", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If

        Dim FrmNonCommandStructure As New frmNonCommandStructure(indexes)
        FrmNonCommandStructure.Icon = Me.Icon
        FrmNonCommandStructure.ShowDialog()

    End Sub
    Private Sub mnuEditFieldResourceTitles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditFieldResourceTitles.Click
        Dim frmEditNonICS As New frmEditNonICS
        frmEditNonICS.Icon = Me.Icon
        frmEditNonICS.ShowDialog()
    End Sub

    ''' <summary>
    ''' UseCardsOnlyOnce is set before FieldResources runs, so it is already in place when the
    ''' field-resource dialog opens.
    ''' </summary>
    Private Sub mnuUsingEachCardOnce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUsingEachCardOnce.Click
        UseCardsOnlyOnce = True
        FieldResources()
    End Sub

    Private Sub mnuUsingCardsMultipleTimes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUsingCardsMultipleTimes.Click
        UseCardsOnlyOnce = False
        FieldResources()
    End Sub

#End Region

End Class

#Region " IComparer Class"

''' <summary>
''' Orders Person objects by surname then first name, both lowercased and joined with no separator.
''' Joining can make different people compare equal: "Ab"+"c" and "A"+"bc" both give "abc" and
''' return 0. Array.Sort does not keep the original order of equal items.
''' </summary>
Friend Class NameComparer
    Implements System.Collections.IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim s1 As String
        Dim s2 As String
        s1 = CType(x, Person).Name.ToLower & CType(x, Person).FirstName.ToLower
        s2 = CType(y, Person).Name.ToLower & CType(y, Person).FirstName.ToLower
        If s1 > s2 Then
            Return 1
        ElseIf s1 < s2 Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class
''' <summary>
''' Orders by lowercased KindOfResource. Only when those are equal does it fall back to surname plus
''' first name, as NameComparer does, so resources of the same kind are listed alphabetically by
''' person.
''' </summary>
Friend Class ResourceComparer
    Implements System.Collections.IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim s1 As String
        Dim s2 As String

        s1 = CType(x, Person).KindOfResource.ToLower
        s2 = CType(y, Person).KindOfResource.ToLower
        If s1 = s2 Then
            s1 = CType(x, Person).Name.ToLower & CType(x, Person).FirstName.ToLower
            s2 = CType(y, Person).Name.ToLower & CType(y, Person).FirstName.ToLower
        End If
        If s1 > s2 Then
            Return 1
        ElseIf s1 < s2 Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class
''' <summary>
''' Orders by lowercased Agency, breaking ties with surname plus first name. Example: two people
''' from the same agency, "doe"+"jane" and "doe"+"john", compare as "doejane" &lt; "doejohn", so
''' Jane sorts first.
''' </summary>
Friend Class AgencyComparer
    Implements System.Collections.IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim s1 As String
        Dim s2 As String

        s1 = CType(x, Person).Agency.ToLower
        s2 = CType(y, Person).Agency.ToLower
        If s1 = s2 Then
            s1 = CType(x, Person).Name.ToLower & CType(x, Person).FirstName.ToLower
            s2 = CType(y, Person).Name.ToLower & CType(y, Person).FirstName.ToLower
        End If
        If s1 > s2 Then
            Return 1
        ElseIf s1 < s2 Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class


#End Region
