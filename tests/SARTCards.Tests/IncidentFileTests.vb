Imports System.IO

''' <summary>
''' The File menu's incident jobs: demo, resource import, clearing, status save and open, partial
''' status, save reminders, the log, the operational period and exit. File dialogs are answered by
''' typing the file name into the dialog and pressing its Open or Save button.
''' </summary>
Public Class IncidentFileTests
    Implements IDisposable

    ' A dot in the folder's name, as the incident files' own names have.
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "sartcards.incident-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' Each test gets its own folder, named with a new GUID, so no test can read files that another
    ''' test saved.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' The delete is recursive because the saves leave .sta, .stl, .sto and .log files in the
    ''' folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Queues an answer for the next operational-period dialog, which sets the spinner to the
    ''' period and accepts it; the main window's title then ends with "Operational Period" and that
    ''' number.
    ''' </summary>
    Private Sub ExpectPeriod(ByVal period As Integer)
        Ui.Expect(GetType(frmOperationalPeriod).Name, Sub(f)
                                                          CType(Ui.Field(f, "NumericUpDown1"), NumericUpDown).Value = period
                                                          Ui.Click(f, "Accept")
                                                      End Sub)
    End Sub

    Private Function InFolder(ByVal name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    ''' <summary>
    ''' A status record as Save Status writes it: 33 fields, each followed by the separator.
    ''' </summary>
    Private Shared Function StatusLine(ByVal name As String, ByVal id As Integer, ByVal row As Integer, ByVal column As Integer, ByVal crew As String, ByVal team As String) As String
        Const D As String = "01/01/0001 00:00"
        ' The final empty element makes Join end the record with a separator, so these 34 elements
        ' give 33 fields, each followed by "|"; the crew flag is the text of crew <> "", so a crew
        ' of "2," writes True and an empty crew writes False.
        Return String.Join("|", {name, "", "Hill SAR", CStr(id), "Ground Searcher", "", "Color [Chocolate]", CStr(row), CStr(column), "",
                                 "12/15/2026 08:30", D, D, D, "0", D, "", "", "", "", "", "", "", "", "",
                                 crew, CStr(crew <> ""), team, "", "", D, D, D, ""})
    End Function

    ''' <summary>
    ''' Writes a saved incident (a resource, a team of one in Assigned, a resource in Available) and
    ''' opens it with File > Open Status. Returns the status lines.
    ''' </summary>
    Private Function OpenIncident() As String()
        ' Row and column place each card: Hardy at row 0, column 0 (Resource), the team "Alpha
        ' (1)" at row 0, column 2 (Assigned), and Keaton at row 2, column 3 (Available); Laurel,
        ' ID 2, has column -1 and team Alpha, matching Alpha's crew "2,".
        Dim lines = {StatusLine("Hardy", 0, 0, 0, "", ""), StatusLine("Alpha (1)", 1, 0, 2, "2,", "Alpha"),
                     StatusLine("Laurel", 2, 1, -1, "", "Alpha"), StatusLine("Keaton", 3, 2, 3, "", "")}
        ' The records are joined with CRLF and end with one, so a status that Save Status writes
        ' back can be compared with this file text for text.
        File.WriteAllText(InFolder("incident.sta"), String.Join(vbCrLf, lines) & vbCrLf)
        ' The log and title files share the status file's base name; Open Status reads them too,
        ' which is where the title and first log entry checked after opening come from.
        File.WriteAllText(InFolder("incident.stl"), "12/15/2026 08:30 hrs   Operational Period 4.")
        File.WriteAllText(InFolder("incident.sto"), " SAR T-Cards: Operational Period 4")
        ' The file answer is queued before the menu click because the open dialog appears while
        ' the click runs.
        Ui.ExpectFile(InFolder("incident.sta"))
        Ui.Menu("mnuOpenStatus")
        Return lines
    End Function

    Private Function MenuEnabled(ByVal name As String) As Boolean
        Return CType(Ui.Field(Ui.Main, name), MenuItem).Enabled
    End Function

    <Fact>
    Public Sub ClearResourcesEmptiesTheDemoBoardAndTheLog()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' After the demo loads, Save Status and the log are offered and Open Demo no longer is;
        ' clearing must turn these back.
        Assert.True(MenuEnabled("mnuSaveStatus") AndAlso MenuEnabled("mnuLog") AndAlso Not MenuEnabled("mnuOpenDemo"))
        Assert.EndsWith("Copied 27 resources to T-Cards from Demo.", CStr(strLog(0)))
        ' The clear confirmation comes before the offer to save; answering No to the save means
        ' nothing is written before the board is emptied.
        Ui.Expect("Confirm, clear all resources and the log file?", "Yes")
        Ui.Expect("save the status before clearing", "No")
        Ui.Menu("mnuClearResources")
        Assert.Equal(0, NumberOfResources)
        Assert.Empty(strLog)
        Assert.Equal("", Globals.labels(0, Columns.Resource).Text)
        Assert.True(MenuEnabled("mnuOpenDemo") AndAlso Not MenuEnabled("mnuSaveStatus"))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ImportResourceFilePutsItsResourcesOnTheBoardAndRefusesAWrongFile()
        Ui.NewIncident()
        ' This line has three fields, where each line of the valid file below has fifteen.
        File.WriteAllText(InFolder("wrong.stc"), "Hardy|Ann|Hill SAR|" & vbCrLf)
        Ui.ExpectFile(InFolder("wrong.stc"))
        Ui.Expect("Not a valid file", "OK")
        Ui.Menu("mnuOpenResourceFile")
        Assert.Equal(0, NumberOfResources)

        ' A dot in the name before the extension does not make the file "not valid".
        File.WriteAllLines(InFolder("hill.people.stc"), {"Hardy|Ann|Hill SAR|Ground Searcher||||||||||True||", "Laurel|Stan|Hill SAR|K9||||||||||True||"})
        Ui.ExpectFile(InFolder("hill.people.stc"))
        Ui.Expect("2 resources imported.", "OK")
        ' Importing resources also asks for the operational period; the 5 given here is what the
        ' title checked below shows.
        ExpectPeriod(5)
        Ui.Menu("mnuOpenResourceFile")
        ' Board labels show the surname, a comma and the first name, in file order down the
        ' Resource column.
        Assert.Equal({"Hardy, Ann", "Laurel, Stan"}, {Globals.labels(0, Columns.Resource).Text, Globals.labels(1, Columns.Resource).Text})
        Assert.Equal(" SAR T-Cards: Operational Period 5", Ui.Main.Text)
        Assert.True(MenuEnabled("mnuSaveStatus"))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub SaveStatusWritesWhatOpenStatusReadsBack()
        Ui.NewIncident()
        OpenIncident()
        ' Laurel, with column -1, has no label of its own; only the three cards with a column of 0
        ' or more are checked here.
        Assert.Equal({"Hardy", "Alpha (1)", "Keaton"}, {Globals.labels(0, Columns.Resource).Text, Globals.labels(0, Columns.Assigned).Text, Globals.labels(2, Columns.Available).Text})
        Assert.Equal(" SAR T-Cards: Operational Period 4", Ui.Main.Text)
        Assert.Equal("12/15/2026 08:30 hrs   Operational Period 4.", CStr(strLog(0)))

        ' The name is given without an extension; Save Status adds .sta, .stl and .sto, which is
        ' why the files read back are again.sta, again.stl and again.sto.
        Ui.ExpectFile(InFolder("again"))
        Ui.Expect("again.sta saved", "OK")
        Ui.Menu("mnuSaveStatus")
        ' Saving straight after opening must give back the opened status file unchanged, so any
        ' field that Open Status drops or alters shows up here.
        Assert.Equal(File.ReadAllText(InFolder("incident.sta")), File.ReadAllText(InFolder("again.sta")))
        ' The saved log is compared with the text that MakeString builds from the log at this
        ' moment.
        Assert.Equal(MakeString.MakeLogString, File.ReadAllText(InFolder("again.stl")))
        Assert.Equal(" SAR T-Cards: Operational Period 4", File.ReadAllText(InFolder("again.sto")))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub SavePartialStatusWritesTheChosenColumnsWithTheTeamsCrew()
        Ui.NewIncident()
        Dim lines = OpenIncident()
        Ui.ExpectFile(InFolder("partial"))
        Ui.Expect("partial.sta saved", "OK")
        Ui.Expect(GetType(frmSavePatialStatus).Name, Sub(f)
                                                         ' Unchecking Available leaves out Keaton, the only
                                                         ' card in that column; the three records kept are
                                                         ' Hardy, the Alpha team and Laurel, its crew member,
                                                         ' whose column is -1.
                                                         CType(Ui.Field(f, "cboAvailable"), CheckBox).Checked = False
                                                         Ui.Click(f, "Accept")
                                                     End Sub)
        Ui.Menu("mnuSavePartialStatus")
        Assert.Equal(lines.Take(3), File.ReadAllLines(InFolder("partial.sta")))
        Assert.True(File.Exists(InFolder("partial.stl")))
        Assert.Equal(" SAR T-Cards: Operational Period 4", File.ReadAllText(InFolder("partial.sto")))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub RemindToSaveStatusComesAtTheChosenCountOnly()
        Ui.NewIncident()
        Ui.OpenDemo()
        Try
            ' The answers are queued in the order the prompts come: at the first reminder Yes
            ' saves to remind, and at the second No skips saving, so ten entries must bring
            ' exactly two reminders.
            Ui.Menu("mnuEvery5LogEntries")
            Ui.Expect("every 5 log entries", "Yes")
            Ui.ExpectFile(InFolder("remind"))
            Ui.Expect("remind.sta saved", "OK")
            Ui.Expect("every 5 log entries", "No")
            Ui.Run(Sub()
                       For i = 1 To 10
                           MakeString.AddToLog("Entry " & i, True)
                       Next
                   End Sub)
            Assert.True(File.Exists(InFolder("remind.sta")))
            ' With autosave turned off, twenty more entries must bring no reminder; any prompt
            ' would be left unanswered.
            Ui.Menu("mnuDoNotAutosave")
            Ui.Run(Sub()
                       For i = 1 To 20
                           MakeString.AddToLog("Entry " & i, True)
                       Next
                   End Sub)
            Assert.Empty(Ui.Unexpected)
        Finally
            ' The Finally puts this shared setting back to -1 even when an assertion fails, so
            ' other tests running in the same process are not affected.
            MaximumNumberOfOperations = -1
        End Try
    End Sub

    <Fact>
    Public Sub AddCommentToLogLogsItAndRefusesEmptyOrSeparatorText()
        Ui.NewIncident()
        Ui.OpenDemo()
        Dim count = strLog.Count
        Ui.Expect(GetType(frmAddCommentToLog).Name, Sub(f)
                                                        ' Text of spaces only is accepted by the dialog but
                                                        ' must leave the log's count unchanged.
                                                        CType(Ui.Field(f, "txtComment"), TextBox).Text = "   "
                                                        Ui.Click(f, "Accept")
                                                    End Sub)
        Ui.Menu("mnuAddCommentToLog")
        Assert.Equal(count, strLog.Count)

        Ui.Expect(GetType(frmAddCommentToLog).Name, Sub(f)
            ' The dialog stays open after a refused text, so one answer tries all three: "|" and
            ' "~" are each refused with their own message, and only the third text is logged.
            For Each comment In {"Team|2", "Team~2", "Team 2 left base"}
                CType(Ui.Field(f, "txtComment"), TextBox).Text = comment
                Ui.Click(f, "Accept")
            Next
        End Sub)
        Ui.Expect("Invalid character |", "OK")
        Ui.Expect("remove the character ~", "OK")
        Ui.Menu("mnuAddCommentToLog")
        Assert.Equal(count + 1, strLog.Count)
        ' The new entry is appended at index count, the old length, in the form "<time> hrs
        ' Comment: <text>.".
        Assert.EndsWith(" hrs   Comment: Team 2 left base.", CStr(strLog(count)))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ViewLogHighlightsFoundTextAndSavesTheLog()
        Ui.NewIncident()
        Ui.OpenDemo()
        Dim first = CStr(strLog(0))
        Dim red, cleared As Color
        Ui.Expect(GetType(frmLog).Name, Sub(f)
            Dim box = CType(Ui.Field(f, "rtxtLog"), RichTextBox)
            Ui.Expect(GetType(frmSearchLog).Name, Sub(s)
                ' The search is for the whole first log entry, so the highlight starts at the
                ' log's first character; Cancel then closes the search dialog so that the log
                ' form's answer can go on.
                CType(Ui.Field(s, "txtSearch"), TextBox).Text = first
                Ui.Click(s, "Accept")
                Ui.Click(s, "Cancel")
            End Sub)
            CType(Ui.Field(f, "mnuHighlightFind"), MenuItem).PerformClick()
            ' The color is read at the selection's first character, once after highlighting and
            ' once after clearing; both are kept in outer variables and checked only after the
            ' menu call returns.
            box.Select(0, 1)
            red = box.SelectionColor
            CType(Ui.Field(f, "mnuClearHighlight"), MenuItem).PerformClick()
            box.Select(0, 1)
            cleared = box.SelectionColor
            Ui.ExpectFile(InFolder("incident.log"))
            Ui.Expect("incident.log saved", "OK")
            CType(Ui.Field(f, "mnuSave"), MenuItem).PerformClick()
            f.Close()
        End Sub)
        Ui.Menu("mnuViewLog")
        Assert.Equal(Color.Red, red)
        Assert.NotEqual(Color.Red, cleared)
        Dim saved = File.ReadAllText(InFolder("incident.log"))
        Assert.StartsWith("Created by SAR T-Cards", saved)
        Assert.Contains(first, saved)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub OperationalPeriodSetsTheTitleAndLogsIt()
        Ui.NewIncident()
        Ui.OpenDemo(1)
        ExpectPeriod(2)
        Ui.Menu("mnuOperationalPeriod")
        Assert.Equal(" SAR T-Cards: Operational Period 2", Ui.Main.Text)
        Assert.EndsWith(" hrs   Operational Period 2.", CStr(strLog(strLog.Count - 1)))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ExitAsksAndOffersToSaveTheIncident()
        Ui.NewIncident()
        Ui.OpenDemo()
        Dim closing As Boolean
        ' The test's program must go on running: the close is seen, then cancelled.
        Dim keepOpen As FormClosingEventHandler = Sub(s, e)
                                                      ' Cancel is read before it is set, so closing is
                                                      ' True only when the program's own handling let the
                                                      ' close go ahead.
                                                      closing = Not e.Cancel
                                                      e.Cancel = True
                                                  End Sub
        ' The handler is added and removed through Ui.Run, and the removal sits in Finally, so a
        ' failed assertion cannot leave the main window unable to close.
        Ui.Run(Sub() AddHandler Ui.Main.FormClosing, keepOpen)
        Try
            Ui.Expect("Are you sure you want to exit?", "No")
            Ui.Menu("mnuExit")
            ' Answering No to the exit question must not start a close at all.
            Assert.False(closing)
            Ui.Expect("Are you sure you want to exit?", "Yes")
            Ui.Expect("Would you like to save its status?", "Yes")
            Ui.ExpectFile(InFolder("exit"))
            Ui.Expect("exit.sta saved", "OK")
            Ui.Menu("mnuExit")
            Assert.True(closing)
            Assert.True(File.Exists(InFolder("exit.sto")))
            Assert.Empty(Ui.Unexpected)
        Finally
            Ui.Run(Sub() RemoveHandler Ui.Main.FormClosing, keepOpen)
        End Try
    End Sub
End Class
