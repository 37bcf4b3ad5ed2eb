Imports System.IO

''' <summary>
''' The board: moving cards, teams, adding and editing cards, hovering, the column menu, sorting all
''' columns and the icon choices, each through the main window's own handlers.
''' </summary>
Public Class BoardTests
    ''' <summary>
    ''' A plain right mouse-down with one click at point (0,0) and no wheel movement. Every
    ''' simulated right click in the class passes this one event, because the board picks a card up
    ''' with a right click on it and drops it with a right click on the target slot.
    ''' </summary>
    Private Shared ReadOnly RightButton As New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)

    <Fact>
    Public Sub MovingACardStampsItsTimeAndLogsIt()
        ' Each test begins from a new incident with the demo resources loaded. Every name looked
        ' up below, such as Balboa or Sciuto, comes from that demo set.
        Ui.NewIncident()
        Ui.OpenDemo()
        ' The label is taken before the move because CardOf follows the person's current Row and
        ' Column. Keeping the old label lets the test check that the slot Balboa left is now
        ' empty.
        Dim from As Label = CardOf("Balboa")
        Ui.Run(Sub() Move("Balboa", Columns.CheckedIn))
        Dim p = myperson(Index("Balboa"))
        Assert.Equal(Columns.CheckedIn, CType(p.Column, Columns))
        Assert.Equal("Balboa, Rocky", Globals.labels(p.Row, p.Column).Text)
        Assert.Equal("", from.Text)
        ' NoDate marks a time never stamped, so a different value shows that the drop into Checked
        ' In recorded the check-in time.
        Assert.NotEqual(NoDate, p.DateCheckIn)
        Assert.Contains("Rocky Balboa, Settler NP, Aircraft. Moved from Resource to Checked In.", LastLog)
        ' A default cursor after the drop shows that holding the card ended with it.
        Assert.Same(Cursors.Default, Ui.Main.Cursor)
        ' Each test ends on an empty Ui.Unexpected, checking that nothing turned up beyond the
        ' prompts it queued with Expect.
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub MovesKeepTheBoardsRules()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Expect is queued before the Run because the prompt opens inside it; the text is matched
        ' by part and answered OK. The refused drop leaves Balboa in column 0, the Resource column
        ' named in the first test's log.
        Ui.Expect("is not checked in", "OK")
        Ui.Run(Sub() Move("Balboa", Columns.Assigned))
        Assert.Equal(0, myperson(Index("Balboa")).Column)

        ' Choosing Mechanical on the Out Of Service form is what yields the code 3 and the
        ' "(Mechanical/Injury.)" note checked below.
        Ui.Expect(GetType(frmOutOfService).Name, Sub(f)
                                                     Ui.Field(f, "rdoMechanical").Checked = True
                                                     Ui.Click(f, "Accept")
                                                 End Sub)
        ' Balboa is checked in first so the log can read "from Checked In to Out Of Service".
        Ui.Run(Sub()
                   Move("Balboa", Columns.CheckedIn)
                   Move("Balboa", Columns.OOS)
               End Sub)
        Assert.Equal(3, myperson(Index("Balboa")).OutOfService)
        Assert.Contains("Moved from Checked In to Out Of Service.  (Mechanical/Injury.)", LastLog)

        ' Sciuto was never put Out Of Service, so checkout asks first; answering No leaves the
        ' card in Checked In.
        Ui.Expect("Sciuto, Abby is not Out Of Service.  Checkout anyway?", "No")
        Ui.Run(Sub()
                   Move("Sciuto", Columns.CheckedIn)
                   Move("Sciuto", Columns.CheckedOut)
               End Sub)
        Assert.Equal(Columns.CheckedIn, CType(myperson(Index("Sciuto")).Column, Columns))

        ' A right click on a heading or on the board's background lets go of a held card.
        For Each letGo As Action In {Sub() RightClick(ColumnTitle(2)), Sub() Ui.Call(Ui.Field(Ui.Main, "Panel1"), "OnMouseDown", RightButton)}
            ' Sciuto is picked up afresh on each pass, so both ways of letting go start from the
            ' same held state.
            Ui.Run(Sub()
                       RightClick(CardOf("Sciuto"))
                       letGo()
                   End Sub)
            ' An empty mFromLabelText means no card is held any more.
            Assert.Equal("", Ui.Field(Ui.Main, "mFromLabelText"))
            Assert.Same(Cursors.Default, Ui.Main.Cursor)
        Next
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub TeamsAreMadeOnAKindAndJoinedOnATeamCard()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' The team card's text carries its member count in parentheses, and Index finds the team
        ' by that full name, such as "Alpha (1)".
        MakeTeam("Wiser", "Alpha")
        Dim team = myperson(Index("Alpha (1)"))
        Assert.True(team.IsTeam)
        Assert.Equal("Aircraft", team.KindOfResource)
        ' CrewMembers holds each member's ID as a string, boxed, hence CObj around the expected
        ' value.
        Assert.Equal({CObj(myperson(Index("Wiser")).ID.ToString)}, team.CrewMembers.ToArray)
        Assert.Equal("Alpha (1)", CardOf("Alpha (1)").Text)
        ' A member's Column of -1 shows that its own card has left the board while it belongs to a
        ' team.
        Assert.Equal(-1, myperson(Index("Wiser")).Column)

        ' Holding the checked-in Steel and right-clicking the team card adds Steel to it. The
        ' count goes from 1 to 2, and Steel's TeamName is the bare "Alpha" without the count.
        Ui.Run(Sub()
                   Move("Steel", Columns.CheckedIn)
                   RightClick(CardOf("Steel"))
                   RightClick(CardOf("Alpha (1)"))
               End Sub)
        Assert.Equal("Alpha (2)", CardOf("Alpha (2)").Text)
        Assert.Equal("Alpha", myperson(Index("Steel")).TeamName)

        ' A team made from the toolbar's Crew button instead of the kinds table takes the kind
        ' Crew.
        ExpectTeamName("Bravo")
        Ui.Run(Sub()
                   Move("Norder", Columns.CheckedIn)
                   RightClick(CardOf("Norder"))
                   Ui.Call(Ui.Main, "ToolBar1_Click", Ui.Field(Ui.Main, "ToolBar1"), New ToolBarButtonClickEventArgs(Ui.Field(Ui.Main, "Crew")))
               End Sub)
        Assert.Equal("Crew", myperson(Index("Bravo (1)")).KindOfResource)

        ' Moving a team moves its members with it.
        Ui.Run(Sub() Move("Alpha (2)", Columns.Assigned))
        ' Only the team card was moved, yet Steel's assigned time is stamped and the log line
        ' names Steel, not the team.
        Assert.NotEqual(NoDate, myperson(Index("Steel")).DateAssigned)
        Assert.Contains("Remington Steel, Settler NP, Command. Moved from Checked In to Assigned.", LastLog)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub DoubleClickOnAnEmptySlotAddsACardToANewOrAnExistingResourceFile()
        Ui.NewIncident()
        ' A GUID in "N" format, with no hyphens, gives each run its own temporary file name.
        Dim file As String = Path.Combine(Path.GetTempPath, "board" & Guid.NewGuid.ToString("N") & ".stc")
        Try
            ' The first card creates the file and the second appends to it. The first carries a
            ' two-line comment; the second carries none.
            AddCard("Smith", "one" & Environment.NewLine & "two", "rdoAdd", file, "created")
            AddCard("Jones", "", "rdoAppend", file, "appended")
            ' The double-click was on a slot of the Available column, yet both new cards appear at
            ' the top of column 0, in the order they were added.
            Assert.Equal({"Smith", "Jones"}, {Globals.labels(0, 0).Text, Globals.labels(1, 0).Text})
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Equal(2, lines.Length)
            ' Fields are separated by "|": name, an empty field, agency, then kind. The comment's
            ' line break is stored as "~", so "one", newline, "two" is written as "one~two".
            Assert.StartsWith("Smith||County|Aircraft||||||||one~two|", lines(0))
            Assert.StartsWith("Jones||County|", lines(1))
            Assert.True(SearchInProgress)
            Assert.Empty(Ui.Unexpected)
        Finally
            ' Finally removes the temporary file even when an assertion fails.
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickOnAPersonEditsItAndItsCommentKeepsItsLinesThroughAStatusSave()
        Ui.NewIncident()
        Ui.OpenDemo()
        Ui.Expect(GetType(frmEditSearcher).Name, Sub(f)
                                                     Ui.Field(f, "cboList").Text = "Helicopter"
                                                     Ui.Field(f, "txtComments").Text = "one" & Environment.NewLine & "two"
                                                     Ui.Click(f, "Accept")
                                                 End Sub)
        Ui.Run(Sub() DoubleClick(CardOf("Balboa")))
        ' The card's colour follows its kind, so the edit to Helicopter changes its BackColor to
        ' Globals.Helicopter.
        Assert.Equal(Globals.Helicopter, CardOf("Balboa").BackColor)
        Assert.Contains("Changed from Aircraft to Helicopter", LastLog)

        Dim file As String = Path.Combine(Path.GetTempPath, "board" & Guid.NewGuid.ToString("N"))
        Try
            Ui.Run(Sub()
                       ' This is a full round trip in one Run. The resource string is written to a
                       ' file and read back as status text. The board is then cleared and rebuilt
                       ' from the loaded lines, so the Comments checked below can only come from
                       ' the reloaded text.
                       IO.File.WriteAllText(file, MakeString.MakeResourceString())
                       Dim status As New FileOpsReadWriteText(StatusFileExtension, "Text")
                       status.LoadFunctionArray(file)
                       Ui.Call(Ui.Main, "ClearResources")
                       MakeString.ExtractResourcesFromStatusLoad(status.TextLoadArray)
                   End Sub)
        Finally
            IO.File.Delete(file)
        End Try
        Assert.Equal("one~two", myperson(Index("Balboa")).Comments)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub DoubleClickOnATeamEditsItRemovesAMemberOrDisbandsIt()
        Ui.NewIncident()
        Ui.OpenDemo()
        MakeTeam("Wiser", "Alpha")
        Ui.Run(Sub()
                   Move("Steel", Columns.CheckedIn)
                   RightClick(CardOf("Steel"))
                   RightClick(CardOf("Alpha (1)"))
               End Sub)
        ' Answers for the Edit Or Remove prompt are queued first. entry picks the item of its
        ' list, and choice picks the radio button.
        EditOrRemove("Alpha (2)", "rdoEdit", 2)
        ' The three dialogs are answered in the order they open. Edit Team opens first, and
        ' Previously Used opens the skills list before Accept is clicked. The checked "K9
        ' Trailing" is added to the typed text, giving "GPS, Hoist, K9 Trailing".
        Ui.Expect(GetType(frmEditTeam).Name, Sub(f)
                                                 Ui.Field(f, "txtTeamName").Text = "Charlie"
                                                 Ui.Field(f, "txtSkillsEquipment").Text = "GPS, Hoist"
                                                 Ui.Click(f, "Previously Used")
                                                 Ui.Click(f, "Accept")
                                             End Sub)
        Ui.Expect(GetType(frmUsedSkillsAndQuals).Name, Sub(u)
                                                           CType(Ui.Field(u, "lvwAlreadyUsed"), ListView).FindItemWithText("K9 Trailing").Checked = True
                                                           Ui.Click(u, "Accept")
                                                       End Sub)
        Ui.Run(Sub() DoubleClick(CardOf("Alpha (2)")))
        ' Renaming keeps the member count, so Alpha (2) becomes Charlie (2).
        Assert.Equal("Charlie (2)", CardOf("Charlie (2)").Text)
        Assert.Equal("GPS, Hoist, K9 Trailing", myperson(Index("Charlie (2)")).SkillsEquipment)
        Assert.Contains("Aircraft team Alpha (2) renamed Charlie (2)", LastLog)
        ' A later edit gives the members only the text added to the team's comments.
        For Each comments In {"Ridge (north)" & vbCrLf & "Camp 2", "Ridge (north)" & vbCrLf & "Camp 2" & vbCrLf & "Camp 3"}
            ' Steel's Comments are checked against the full string, so only the new "Camp 3" line
            ' is added on the second pass. The first pass gives "Ridge (north)~Camp 2", and the
            ' second adds just "~Camp 3" without repeating the first two lines.
            EditOrRemove("Charlie (2)", "rdoEdit", 2)
            Ui.Expect(GetType(frmEditTeam).Name, Sub(f)
                                                     Ui.Field(f, "txtComments").Text = comments
                                                     Ui.Click(f, "Accept")
                                                 End Sub)
            Ui.Run(Sub() DoubleClick(CardOf("Charlie (2)")))
        Next
        Assert.Equal("Ridge (north)~Camp 2~Camp 3", myperson(Index("Steel")).Comments)

        ' The confirmation names Wiser, so entry 0 of the list is Wiser. After removal the count
        ' drops to 1, and Wiser's card returns to Checked In showing the full name.
        EditOrRemove("Charlie (2)", "rdoRemove", 0)
        Ui.Expect("Confirm remove Wiser, Bud from the team 'Charlie'?", "Yes")
        Ui.Run(Sub() DoubleClick(CardOf("Charlie (2)")))
        Assert.Equal("Charlie (1)", CardOf("Charlie (1)").Text)
        Assert.Equal("Wiser, Bud", CardOf("Wiser").Text)
        Assert.Equal(Columns.CheckedIn, CType(myperson(Index("Wiser")).Column, Columns))

        ' Disbanding empties the team but leaves its card on the board as "Charlie (0)", while
        ' Steel's own card reappears.
        EditOrRemove("Charlie (1)", "rdoRemoveAllFromTeam", 0)
        Ui.Expect("Confirm disband the team 'Charlie'?", "Yes")
        Ui.Run(Sub() DoubleClick(CardOf("Charlie (1)")))
        Assert.Equal("Charlie (0)", CardOf("Charlie (0)").Text)
        Assert.Equal("Steel, Remington", CardOf("Steel").Text)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub HoverShowsACardsDetailsAndMembersOrAnEmptySlotsColumn()
        Ui.NewIncident()
        Ui.OpenDemo()
        MakeTeam("Wiser", "Alpha")
        ' The label is taken while Sciuto still occupies it. Once the card moves away, hovering
        ' the empty slot shows only its column's name, "Resource".
        Dim slot As Label = CardOf("Sciuto")
        ' A team's tooltip opens with its name, agency and kind, and ends with one line per member
        ' written as first name, last name, agency, kind.
        Assert.StartsWith("Alpha (1)" & vbCrLf & "Agency: SAR" & vbCrLf & "Resource: Aircraft", Hover(CardOf("Alpha (1)")))
        Assert.EndsWith("Team Members:" & vbCrLf & "Bud Wiser, Settler Forest Service, ATV/Snowmobile", Hover(CardOf("Alpha (1)")))
        ' A person's tooltip puts the first name first, "Abby Sciuto", unlike the card text
        ' "Sciuto, Abby".
        Assert.StartsWith("Abby Sciuto" & vbCrLf & "ID: ", Hover(slot))
        Ui.Run(Sub() Move("Sciuto", Columns.CheckedIn))
        Assert.Equal("Resource", Hover(slot))
    End Sub

    <Fact>
    Public Sub SortingAColumnCanBeUndone()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Right-clicking column 0's heading sets the column the following sort items act on. Each
        ' sort then asks whether to undo, and No keeps it.
        Ui.Run(Sub() RightClick(ColumnTitle(0)))
        Ui.Expect("Sorted.  Undo sort?", "No")
        Ui.Menu("mnuSortByName")
        Dim byName = Column(0)
        ' Names sort as text, so digits come before letters, and "4332" precedes "732" because "4"
        ' precedes "7".
        Assert.Equal({"4332", "732", "Balboa, Rocky"}, byName.Take(3))
        ' The last demo card sits at row NumberOfResources - 1, so the sorted column has no gaps.
        Assert.Equal("Wiser, Bud", byName(NumberOfResources - 1))

        Ui.Expect("Sorted.  Undo sort?", "No")
        Ui.Menu("mnuSortByResource")
        Assert.Equal({"Balboa, Rocky", "Wiser, Bud", "Norder, Laurie"}, Column(0).Take(3))

        ' Answering Yes undoes the agency sort, leaving the order the resource sort gave. The loop
        ' then checks that each label's Tag still holds the ID of the person the row map gives for
        ' that row.
        Ui.Expect("Sorted.  Undo sort?", "Yes")
        Ui.Menu("mnuSortByAgency")
        Assert.Equal({"Balboa, Rocky", "Wiser, Bud", "Norder, Laurie"}, Column(0).Take(3))
        For row = 0 To NumberOfResources - 1
            Assert.Equal(CInt(Globals.labels(row, 0).Tag), myperson(Labels.GetResourceNumberFromRow(row, 0)).ID)
        Next
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub MoveDownOneSlotAndCloseUp()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Balboa is dropped into the last slot of Checked In before that column's menu opens.
        Ui.Run(Sub()
                   RightClick(CardOf("Balboa"))
                   RightClick(Globals.labels(NumberOfLabels - 1, Columns.CheckedIn))
                   RightClick(ColumnTitle(Columns.CheckedIn))
               End Sub)
        ' Open Top Card refuses while the last slot is filled. Close Up then moves Balboa to row
        ' 0, and a second Open Top Card shifts it to row 1, leaving row 0 empty.
        Ui.Expect("The last slot is not empty.", "OK")
        Ui.Menu("mnuOpenTopCard")
        Ui.Menu("mnuCloseUp")
        Assert.Equal(0, myperson(Index("Balboa")).Row)
        Ui.Menu("mnuOpenTopCard")
        Assert.Equal(1, myperson(Index("Balboa")).Row)
        Assert.Equal({"", "Balboa, Rocky"}, Column(Columns.CheckedIn).Take(2))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub PrintAColumnToAFileOrToThePrinter()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Balboa is moved in so the printed column holds a card. Only that column is written,
        ' which is why Sciuto's card elsewhere is absent.
        Ui.Run(Sub()
                   Move("Balboa", Columns.CheckedIn)
                   RightClick(ColumnTitle(Columns.CheckedIn))
               End Sub)
        Dim file As String = Path.Combine(Path.GetTempPath, "board" & Guid.NewGuid.ToString("N") & ".txt")
        Try
            ' ExpectFile answers the save dialog with this path, and the " created" notice is
            ' answered OK.
            Ui.ExpectFile(file)
            Ui.Expect(" created", "OK")
            Ui.Menu("mnuPrintTCardToFile")
            Dim text = IO.File.ReadAllText(file)
            Assert.Contains("T-Cards in the Checked In column at ", text)
            Assert.Contains("Name: Balboa" & vbCrLf & "First Name: Rocky", text)
            Assert.DoesNotContain("Sciuto", text)
        Finally
            IO.File.Delete(file)
        End Try
        ' Cancelling printer selection must end the print without any other prompt.
        Ui.Expect(GetType(frmSelectPrinter).Name, "Cancel")
        Ui.Menu("mnuPrintTCardToPrinter")
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub SortAllColumns()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Wiser and Balboa take the first free rows of Checked In, and Tater is dropped at row 40,
        ' leaving a gap. Sorting by name packs the column into rows 0 to 2 and leaves row 40
        ' empty.
        Ui.Run(Sub()
                   Move("Wiser", Columns.CheckedIn)
                   Move("Balboa", Columns.CheckedIn)
                   RightClick(CardOf("Tater"))
                   RightClick(Globals.labels(40, Columns.CheckedIn))
               End Sub)
        Ui.Menu("mnuRName")
        Assert.Equal({"Balboa, Rocky", "Tater, Dick", "Wiser, Bud", ""}, Column(Columns.CheckedIn).Take(4))
        Assert.Equal("", Column(Columns.CheckedIn)(40))
        ' The sort items used here reorder every column, so column 0's first row changes too:
        ' "4332" by name, "Boyle, Lance" by agency.
        Assert.Equal("4332", Column(0)(0))
        Ui.Menu("mnuRKindOfResource")
        Assert.Equal({"Balboa, Rocky", "Wiser, Bud", "Tater, Dick"}, Column(Columns.CheckedIn).Take(3))
        Ui.Menu("mnuRAgency")
        Assert.Equal({"Wiser, Bud", "Balboa, Rocky", "Tater, Dick"}, Column(Columns.CheckedIn).Take(3))
        Assert.Equal("Boyle, Lance", Column(0)(0))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub IconsCanBeWhiteOrHiddenAndTheKindsWindowFollows()
        Ui.NewIncident()
        Ui.OpenDemo()
        Ui.Menu("mnuDisplayKindsOfResources")
        ' F2 is the kinds window the menu item opened, and the image of its first button is kept
        ' for comparison.
        Dim kinds As Form = Ui.Field(Ui.Main, "F2")
        Dim before = frmKindOfResource.Table(0).Image
        Try
            Assert.True(kinds.Visible)
            ' White icons switch the shared image list, and the kinds window's buttons pick up the
            ' new images.
            Ui.Menu("mnuTransparentIcons")
            Assert.Same(Ui.Field(Ui.Main, "ImageListWhite"), Globals.myImageList)
            Assert.NotSame(before, frmKindOfResource.Table(0).Image)
            ' Hide Icons toggles, so the first press clears the card's image and the second
            ' restores it.
            Ui.Menu("mnuHideIcons")
            Assert.Null(CardOf("Balboa").Image)
            Ui.Menu("mnuHideIcons")
            Assert.NotNull(CardOf("Balboa").Image)
        Finally
            ' Finally closes the kinds window and switches back to transparent icons, so later
            ' tests start with ImageListTrans.
            Ui.Run(Sub() kinds.Close())
            Ui.Menu("mnuTransparentIcons")
        End Try
        Assert.Same(Ui.Field(Ui.Main, "ImageListTrans"), Globals.myImageList)
    End Sub

    ''' <summary>
    ''' The index in myperson of the card of that name.
    ''' </summary>
    Private Shared Function Index(ByVal name As String) As Integer
        ' Returns the first match, or -1 when no card has that name; CardOf then indexes myperson
        ' with -1 and throws.
        Return Array.FindIndex(myperson, Function(p) p.Name = name)
    End Function

    ''' <summary>
    ''' The board's label that shows the card of that name.
    ''' </summary>
    Private Shared Function CardOf(ByVal name As String) As Label
        Dim p = myperson(Index(name))
        Return Globals.labels(p.Row, p.Column)
    End Function

    Private Shared Function Column(ByVal which As Integer) As String()
        ' Gives one text per row, NumberOfLabels long, with "" for empty slots; the tests compare
        ' slices of it.
        Return Enumerable.Range(0, NumberOfLabels).Select(Function(r) Globals.labels(r, which).Text).ToArray
    End Function

    Private Shared Function LastLog() As String
        ' The newest entry is last in strLog.
        Return CStr(strLog(strLog.Count - 1))
    End Function

    ''' <summary>
    ''' The tooltip the card or slot shows once the mouse rests on it.
    ''' </summary>
    Private Shared Function Hover(ByVal target As Label) As String
        ' The hover handler and the tooltip read run in one Run, so the text is read after the
        ' handler has set it.
        Return Ui.Run(Function()
                          Ui.Call(Ui.Main, "Label_MouseHover", target, EventArgs.Empty)
                          Return CStr(Ui.Field(Ui.Main, "ToolTip1").GetToolTip(target))
                      End Function)
    End Function

    Private Shared Sub RightClick(ByVal target As Label)
        ' The board's mouse-down handler is called directly. Whether this click picks a card up or
        ' drops one depends on whether a card is already held.
        Ui.Call(Ui.Main, "lblLabelMouseDown", target, RightButton)
    End Sub

    Private Shared Sub DoubleClick(ByVal target As Label)
        Ui.Call(Ui.Main, "lblLabelDoubleClick", target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Picks the card up and drops it on the first empty slot of the column (on the UI thread).
    ''' </summary>
    Private Shared Sub Move(ByVal name As String, ByVal toColumn As Integer)
        RightClick(CardOf(name))
        ' The free row is looked up after the pick-up, so it reflects the board with the card
        ' already held.
        RightClick(Globals.labels(Labels.GetFirstFreeRowInColumn(toColumn), toColumn))
    End Sub

    Private Shared Sub ExpectTeamName(ByVal team As String)
        Ui.Expect(GetType(frmCreateTeam).Name, Sub(f)
                                                   Ui.Field(f, "txtTeamName").Text = team
                                                   ' The agency chosen here is the "Agency: SAR" the
                                                   ' team's tooltip shows.
                                                   Ui.Field(f, "cboList").Text = "SAR"
                                                   Ui.Click(f, "Accept")
                                               End Sub)
    End Sub

    ''' <summary>
    ''' Checks the member in, then drops it on the Aircraft button of the kinds table.
    ''' </summary>
    Private Shared Sub MakeTeam(ByVal member As String, ByVal team As String)
        ExpectTeamName(team)
        Ui.Run(Sub()
                   Move(member, Columns.CheckedIn)
                   RightClick(CardOf(member))
                   ' The team's kind comes from the button dropped on, which is why the team reads
                   ' "Aircraft".
                   Ui.Call(Ui.Main, "TableButton_MouseDown", TableButton(0), RightButton)
               End Sub)
    End Sub

    Private Shared Sub EditOrRemove(ByVal team As String, ByVal choice As String, ByVal entry As Integer)
        Ui.Expect(GetType(frmEditOrRemove).Name, Sub(f)
                                                     Ui.Field(f, "cboList").SelectedIndex = entry
                                                     Ui.Field(f, choice).Checked = True
                                                     Ui.Click(f, "Accept")
                                                 End Sub)
    End Sub

    ''' <summary>
    ''' Double-clicks an empty slot and fills Add New Card, then Create Or Append and its file.
    ''' </summary>
    Private Shared Sub AddCard(ByVal name As String, ByVal comments As String, ByVal choice As String, ByVal file As String, ByVal message As String)
        Ui.Expect(GetType(frmAddNewCard).Name, Sub(f)
                                                   Ui.Field(f, "txtName").Text = name
                                                   Ui.Field(f, "cboAgency").Text = "County"
                                                   Ui.Field(f, "cboList").SelectedItem = "Aircraft"
                                                   Ui.Field(f, "txtComments").Text = comments
                                                   Ui.Click(f, "Accept")
                                                   If f.Visible Then f.Close() ' the card was refused
                                               End Sub)
        Ui.Expect(GetType(frmCreateOrAppendCard).Name, Sub(f)
                                                           Ui.Field(f, choice).Checked = True
                                                           Ui.Click(f, "Accept")
                                                       End Sub)
        Ui.ExpectFile(file)
        Ui.Expect(message, "OK")
        ' The four answers are queued in the order their dialogs open. Slot 5 of Available is
        ' empty after a new incident, so the double-click opens Add New Card there.
        Ui.Run(Sub() DoubleClick(Globals.labels(5, Columns.Available)))
    End Sub
End Class
