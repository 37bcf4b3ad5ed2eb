Imports System.IO

''' <summary>
''' Show, Find and Reports on the demo incident, with cards moved across the board as a user moves
''' them: the result lists and reports they open, their sorting, editing, colours and CSV files.
''' </summary>
Public Class ShowFindReportTests
    ''' <summary>
    ''' Each pass sets up its answer before the menu click that raises the window. The expected text
    ''' is the first column of every result row, joined with ";" in list order, so a team row such
    ''' as "Alpha (1)" keeps its count and only " (ID n)" is cut from names.
    ''' </summary>
    <Fact>
    Public Sub ShowListsTheCardsOfEachChoice()
        ' Board moves seven cards off the resource column and leaves Kerr en route, so each Show
        ' choice below has at least one match.
        Board()
        Dim cases = {{"mnuShowAllTeams", "Alpha (1)"}, {"mnuAllResourcesInTeams", "Oakey, Carrie"},
                     {"mnuAllResourcesInTeamsWithTeams", "Alpha (1);Oakey, Carrie"}, {"mnuShowAllResourcesEnRoute", "Kerr, Joe"},
                     {"mnuResourcesCheckedIn", "Alpha (1);Oakey, Carrie;Tater, Dick"}, {"mnuResourcesTeamsAssigned", "Callahan, Harry"},
                     {"mnuResourcesTeamsAvailable", "Sciuto, Abby"}, {"mnuResourcesTeamsOOS", "Ryan, Jack"},
                     {"mnuResourcesCheckedOut", "Balboa, Rocky;Brennan, Temperance"}}
        ' `cases` is a two-column array: the menu item name, then the expected rows.
        For i = 0 To cases.GetLength(0) - 1
            ' This copy is declared inside the loop, so each lambda gets its own value rather than
            ' sharing the loop counter.
            Dim expected = cases(i, 1)
            Open(cases(i, 0), "frmSearchResults", Sub(f) Assert.Equal(expected, String.Join(";", Rows(f))))
        Next
        ' With no filter the list holds all 27 demo cards.
        Open("mnuShowAllResources", "frmSearchResults", Sub(f) Assert.Equal(27, Rows(f).Length))
    End Sub

    <Fact>
    Public Sub ShowAndHoursSayWhenNothingFits()
        ' The demo is opened fresh without Board, so no card has left the resource column and each
        ' menu gets its empty message instead of a result window.
        Ui.NewIncident()
        Ui.OpenDemo()
        Dim cases = {{"mnuShowAllTeams", "No teams created"}, {"mnuAllResourcesInTeams", "No teams created"},
                     {"mnuShowAllResourcesEnRoute", "No resources En Route."}, {"mnuResourcesTeamsAssigned", "No resources/teams in Assigned column"},
                     {"mnuAll", "No resources have checked in."}, {"mnuAllCompleted", "No resources have checked out."}}
        ' Every pass sets up the "OK" answer before its menu click, so the message box is answered
        ' as soon as it shows.
        For i = 0 To cases.GetLength(0) - 1
            Ui.Expect(cases(i, 1), "OK")
            Ui.Menu(cases(i, 0))
        Next
    End Sub

    <Fact>
    Public Sub ResultsListSortsEditsColoursAndSaves()
        ' The asserts below run in order on one open window: first the sort, then the colours,
        ' then the edit and the CSV. A change to any step can shift what the later steps see.
        Board()
        Open("mnuShowAllResources", "frmSearchResults",
             Sub(f)
                 Dim list = CType(Ui.Field(f, "lvwResults"), ListView)
                 ' The expected list comes from the array read before the heading click. OrderBy
                 ' is deferred, but it runs over that finished array, so the sort cannot change
                 ' it.
                 Assert.Equal(Rows(f, 4).OrderBy(Function(k) k.ToLower), Sort(f, 4))
                 Ui.Call(f, "mnuColor_Click", Nothing, EventArgs.Empty)
                 ' After the sort on column 4 (Kind), the first row is an Aircraft card. The first
                 ' Color click paints it in the Aircraft colour, and the second click sets it back
                 ' to AliceBlue.
                 Assert.Equal(Globals.Aircraft, list.Items(0).BackColor)
                 Ui.Call(f, "mnuColor_Click", Nothing, EventArgs.Empty)
                 Assert.Equal(Color.AliceBlue, list.Items(0).BackColor)
                 ' Tater's row is found by its ID text, which comes from his index in myperson.
                 Dim tater = list.Items.Cast(Of ListViewItem).First(Function(r) r.Text = myperson(Number("Tater")).ID.ToString)
                 tater.Selected = True
                 ' The editor is answered before the double click that opens it. The new comment
                 ' must then show in subitem 8, which matches the eighth CSV field, Comments.
                 Ui.Expect("frmEditSearcher", Sub(d)
                                                  CType(Ui.Field(d, "txtComments"), TextBox).Text = "Radio 3"
                                                  Ui.Click(d, "Accept")
                                              End Sub)
                 Ui.Call(f, "lvwResults_DoubleClick", list, EventArgs.Empty)
                 Assert.Equal("Radio 3", tater.SubItems(8).Text)
                 Dim lines = Csv(f, "mnuSaveToCSVFile_Click")
                 Assert.Equal("Name,Team,Agency,Kind,Skills/Equipment,Qualifications,Column/Status,Comments", lines(0))
                 ' 28 lines: one header plus the 27 cards.
                 Assert.Equal(28, lines.Length)
                 ' The rows are still sorted by Kind, so the first data row is the Aircraft card,
                 ' and its Comments field is empty.
                 Assert.EndsWith(""",""Settler NP"",""Aircraft"",""FLIR, ARCHER"",""MLPI"",""Checked Out"",""""", lines(1))
                 Assert.Contains(lines, Function(l) l.EndsWith("""Personnel"",""CASIE Operator"",""EMT"",""Checked In"",""Radio 3"""))
             End Sub)
    End Sub

    <Fact>
    Public Sub FindInAnyFieldListsMatchesSaysNoneOrIsCancelled()
        Board()
        ' The search text is handed over before the menu opens the find dialog. The value is upper
        ' case while the matches come from other fields, which suggests the match ignores case.
        Pick("frmFindInTCards", "DIVER")
        Open("mnuFindInAnyField", "frmSearchResults", Sub(f) Assert.Equal("Brennan, Temperance;Bunker, Edith;Power, Will", String.Join(";", Rows(f))))
        Pick("frmFindInTCards", "zebra")
        Ui.Expect("zebra not found", "OK")
        Ui.Menu("mnuFindInAnyField")
        ' When Cancel is pressed, no result window or message may follow. The Unexpected check
        ' below confirms that.
        Ui.Expect("frmFindInTCards", "Cancel")
        Ui.Menu("mnuFindInAnyField")
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub FindInNameListsMatchesOrSaysNone()
        Board()
        Pick("frmSearch", "bunker")
        Open("mnuSearchByLastName", "frmSearchResults", Sub(f) Assert.Equal("Bunker, Archie;Bunker, Edith", String.Join(";", Rows(f))))
        Pick("frmSearch", "zebra")
        Ui.Expect("'zebra' not found", "OK")
        Ui.Menu("mnuSearchByLastName")
        ' An unbalanced "(" must get the invalid-search message, not the not-found message.
        Pick("frmSearch", "(")
        Ui.Expect("'(' is not a valid search", "OK")
        Ui.Menu("mnuSearchByLastName")
    End Sub

    <Fact>
    Public Sub FindInAListOfValuesListsTheCardsHoldingIt()
        Board()
        ' Columns: the menu item, the value picked, the expected rows, and the tail of the window
        ' title after "in ".
        Dim cases = {{"mnuSearchByAgency", "Settler University", "Ryan, Jack;Tater, Dick", "Agency"},
                     {"mnuSearchByKindOfResource", "Helicopter", "Sciuto, Abby", "Kind Of Resource"},
                     {"mnuSearchBySkillEquipment", "FLIR", "Balboa, Rocky;Sciuto, Abby", "Skills/Equipment"},
                     {"mnuFindInQualifications", "PSCSAR", "Norder, Laurie", "Qualifications"},
                     {"mnuBothQualificationsAndSkillEquipment", "EMT", "Tater, Dick", "Qualifications And Skills/Equipment"}}
        Dim lists As New List(Of List(Of String))
        For i = 0 To cases.GetLength(0) - 1
            Dim expected = cases(i, 2), title = "in " & cases(i, 3)
            ' Pick's list is filled only when the menu later opens the dialog. The lists are
            ' therefore checked after the loop, by index in `cases` order.
            lists.Add(Pick("frmSearchList", cases(i, 1)))
            Open(cases(i, 0), "frmSearchResults", Sub(f)
                                                      Assert.Equal(expected, String.Join(";", Rows(f)))
                                                      Assert.EndsWith(title, f.Text)
                                                  End Sub)
        Next
        ' Index 0 holds the agencies, 1 the kinds, 2 the skills, 3 the qualifications and 4 the
        ' combined list. The combined list must equal skills plus qualifications, sorted without
        ' regard to case.
        Assert.Equal(11, lists(0).Count)
        Assert.Equal(ResourceName.OrderBy(Function(k) k.ToLower), lists(1))
        Assert.Equal({"EMT", "Field Qualified", "MLPI", "Nurse Practitioner", "Pade Rescue Diver", "PSCSAR", "SARTECH I"}, lists(3))
        Assert.Equal(lists(2).Concat(lists(3)).OrderBy(Function(k) k.ToLower), lists(4))
    End Sub

    <Fact>
    Public Sub HoursOfAllResourcesListsEveryCardOffTheResourceColumn()
        Board()
        Open("mnuAll", "frmReportAll",
             Sub(f)
                 ' Only the seven cards moved off the resource column appear, in name order; Kerr,
                 ' who is en route, is not among them.
                 Assert.Equal("Balboa, Rocky;Brennan, Temperance;Callahan, Harry;Oakey, Carrie;Ryan, Jack;Sciuto, Abby;Tater, Dick", String.Join(";", Rows(f)))
                 Assert.Equal(Rows(f, 2).OrderBy(Function(k) k.ToLower), Sort(f, 2))
                 Dim lines = Csv(f, "mnuSaveToCSVFile_Click")
                 Assert.Equal("Name,Agency,Checked In,Assigned,Available,Out Of Service,Checked Out", lines(0))
                 ' 8 lines: one header plus seven rows.
                 Assert.Equal(8, lines.Length)
                 ' The check-in times come from the moves Board just made, so the Checked In field
                 ' starts with today's date in MM/dd/yyyy form. The row is found by name, not by
                 ' position.
                 Assert.StartsWith("""Balboa, Rocky"",""Settler NP"",""" & Date.Today.ToString("MM/dd/yyyy"), lines(Array.FindIndex(lines, Function(l) l.Contains("Balboa"))))
             End Sub)
    End Sub

    <Fact>
    Public Sub HoursOfAllCheckedOutAddsATotalsRow()
        Board()
        Open("mnuAllCompleted", "frmReportHours",
             Sub(f)
                 ' The leading space is part of the totals label, and the CSV line below shows it
                 ' too. In the expected order it comes before the two checked-out names.
                 Assert.Equal({" Totals", "Balboa, Rocky", "Brennan, Temperance"}, Rows(f))
                 ' The totals row takes part in the sort, and its "2 resources" text comes before
                 ' the agency names.
                 Assert.Equal({"2 resources", "Settler Divers", "Settler NP"}, Sort(f, 2))
                 Dim lines = Csv(f, "mnuSaveHoursToCSVFile_Click")
                 Assert.Equal("Name,Agency,Checked In,Checked Out,In/Out,Leave ""Home"",Return ""Home"",Leave/Return", lines(0))
                 ' The totals row is written first, with empty date fields.
                 Assert.Equal(""" Totals"",""2 resources"","""","""",""0 hours"","""","""",""0 hours""", lines(1))
                 Assert.StartsWith("""Brennan, Temperance"",""Settler Divers"",""", lines(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub HoursCheckedOutByAgencyReportsThatAgencyOrSaysNone()
        Board()
        ' Balboa's agency matches exactly one checked-out card. Settler CSD, used next, matches
        ' none.
        Pick("frmSelectByAgency", "Settler NP")
        Open("mnuByAgency", "frmReportHours", Sub(f) Assert.Equal({" Totals", "Balboa, Rocky"}, Rows(f)))
        Pick("frmSelectByAgency", "Settler CSD")
        Ui.Expect("No Settler CSD resources have checked out.", "OK")
        Ui.Menu("mnuByAgency")
    End Sub

    <Fact>
    Public Sub ResourcesReportCountsKindsInEachColumn()
        Board()
        Open("mnuResources", "frmReportResources",
             Sub(f)
                 Dim kinds = Rows(f)
                 ' The total in the label, 27, equals the card count.
                 Assert.Equal(" Totals (27)", kinds(0))
                 Dim list = CType(Ui.Field(f, "lvwResults"), ListView)
                 ' After the kind and one more leading subitem are skipped, six counts remain, in
                 ' header order. They sum 20+2+1+1+1+2 = 27. The two Checked In cards are Tater
                 ' and Oakey, and Kerr, who is en route, is still counted under Resource.
                 Assert.Equal("20 2 1 1 1 2", String.Join(" ", list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(2).Select(Function(s) s.Text)))
                 ' The one Helicopter card (Sciuto) was moved to Available, the fourth count, so
                 ' that count alone is 1.
                 Assert.Equal("0 0 0 1 0 0", String.Join(" ", list.Items(Array.IndexOf(kinds, "Helicopter")).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(2).Take(6).Select(Function(s) s.Text)))
                 ' The first click on the Resource count heading sorts the counts as numbers, in
                 ' descending order.
                 Assert.Equal(Rows(f, 2).OrderByDescending(Function(n) CInt(n)), Sort(f, 2))
                 Dim lines = Csv(f, "mnuSaveToCSVFile_Click")
                 Assert.Equal("Kind Of Resource,Resource,Checked In,Assigned,Available,Out Of Service,Checked Out", lines(0))
                 Assert.Equal(""" Totals (27)"",""20"",""2"",""1"",""1"",""1"",""2""", lines(1))
                 ' 16 lines: header, totals and 14 kind rows.
                 Assert.Equal(16, lines.Length)
             End Sub)
    End Sub

    ''' <summary>
    ''' The demo incident with Tater checked in, Callahan assigned, Sciuto available, Ryan out of
    ''' service, Balboa and Brennan checked out, Oakey in the Ground Searcher team "Alpha" and Kerr en route,
    ''' all by the board's own clicks and editors.
    ''' </summary>
    Private Shared Sub Board()
        ' Every card is moved to column 1 (Checked In) first, and Callahan, Sciuto and Ryan go on
        ' from there. Balboa and Brennan are handled by a separate loop.
        Ui.NewIncident()
        Ui.OpenDemo()
        For Each name In {"Tater", "Callahan", "Sciuto", "Ryan", "Oakey"}
            Move(name, 1)
        Next
        Move("Callahan", 2)
        Move("Sciuto", 3)
        ' Moving to column 4 opens the out-of-service form, so its answer is set up before the
        ' move.
        Ui.Expect("frmOutOfService", "Accept")
        Move("Ryan", 4)
        For Each name In {"Balboa", "Brennan"}
            Move(name, 1)
            ' Moving to column 5 asks for confirmation, and "Yes" is set up before each card's
            ' move.
            Ui.Expect("Checkout anyway", "Yes")
            Move(name, 5)
        Next
        ' The team name form is answered ahead of the two right clicks that raise it: first on
        ' Oakey's card, then on TableButton(6).
        Ui.Expect("frmCreateTeam", Sub(f)
                                       CType(Ui.Field(f, "txtTeamName"), TextBox).Text = "Alpha"
                                       Ui.Click(f, "Accept")
                                   End Sub)
        Ui.Run(Sub()
                   Ui.Call(Ui.Main, "lblLabelMouseDown", Card("Oakey"), RightClick)
                   Ui.Call(Ui.Main, "TableButton_MouseDown", TableButton(6), RightClick)
               End Sub)
        Ui.Expect("frmEditSearcher", "Accept")
        ' The editor is opened directly for Kerr, and the form is accepted unchanged.
        Ui.Run(Sub() frmSARTCards.EditResource(Number("Kerr")))
    End Sub

    Private Shared ReadOnly RightClick As New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)

    ''' <summary>
    ''' The match is on Name only. An unknown name returns -1, and indexing myperson with it throws.
    ''' </summary>
    Private Shared Function Number(ByVal name As String) As Integer
        Return Array.FindIndex(myperson, Function(p) p.Name = name)
    End Function

    Private Shared Function Card(ByVal name As String) As Label
        Dim p = myperson(Number(name))
        ' Globals.labels is indexed by the person's Row, then Column.
        Return Globals.labels(p.Row, p.Column)
    End Function

    ''' <summary>
    ''' Picks the card up and drops it on the column's first free slot, by right clicks.
    ''' </summary>
    Private Shared Sub Move(ByVal name As String, ByVal column As Integer)
        Ui.Run(Sub()
                   Ui.Call(Ui.Main, "lblLabelMouseDown", Card(name), RightClick)
                   ' The free row is read after the first click, so it reflects the board with the
                   ' card already picked up.
                   Ui.Call(Ui.Main, "lblLabelMouseDown", Globals.labels(Labels.GetFirstFreeRowInColumn(column), column), RightClick)
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the menu item and hands the list window it opens to look, then closes it. Look runs
    ''' outside the dialog answering, so the dialogs it opens in turn get answered too.
    ''' </summary>
    Private Shared Sub Open(ByVal menu As String, ByVal window As String, ByVal look As Action(Of Form))
        ' `failure` carries an assertion error out of the posted delegate, so it can be rethrown
        ' after the menu call returns.
        Dim failure As Exception = Nothing
        Ui.Expect(window, Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Try
                                                                         look(f)
                                                                     Catch ex As Exception
                                                                         failure = ex
                                                                     End Try
                                                                     ' The close runs even when `look` fails, so a failed
                                                                     ' assertion does not leave the window open.
                                                                     f.Close()
                                                                 End Sub)))
        Ui.Menu(menu)
        ' The menu name is added to the message, so a failing case inside a loop can be
        ' identified.
        If failure IsNot Nothing Then Throw New Exception(menu & ": " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Answers the next dialog of that kind: the value typed or chosen, then Accept; the dialog is
    ''' closed after. Returns the values its list offered.
    ''' </summary>
    Private Shared Function Pick(ByVal window As String, ByVal value As String) As List(Of String)
        Dim offered As New List(Of String)
        Ui.Expect(window, Sub(f)
                                ' The dialog has either a text box or a list box. `offered` is
                                ' filled only in the list-box case.
                                Dim box = Ui.Find(Of Control)(f, Function(c) c.Name = "txtSearch" OrElse c.Name = "cboList")
                                If TypeOf box Is ComboBox Then offered.AddRange(CType(box, ComboBox).Items.Cast(Of String))
                                box.Text = value
                                Ui.Click(f, "Accept")
                                ' The dialog is closed only if Accept left it visible.
                                If f.Visible Then f.Close()
                          End Sub)
        ' The list is empty when returned and is filled later, when the dialog actually opens.
        Return offered
    End Function

    ''' <summary>
    ''' The texts of one column of the window's list, a name without its " (ID n)".
    ''' </summary>
    Private Shared Function Rows(ByVal f As Form, Optional ByVal column As Integer = 1) As String()
        ' For example, "Tater, Dick (ID n)" becomes "Tater, Dick". Text without " (ID " is kept
        ' whole.
        Return CType(Ui.Field(f, "lvwResults"), ListView).Items.Cast(Of ListViewItem).Select(Function(r) Split(r.SubItems(column).Text, " (ID ")(0)).ToArray
    End Function

    ''' <summary>
    ''' A click on the column's heading; returns the column's texts after.
    ''' </summary>
    Private Shared Function Sort(ByVal f As Form, ByVal column As Integer) As String()
        ' The current texts are read only after the heading click, so callers read their expected
        ' order before calling this.
        Ui.Call(f, "lvwResults_ColumnClick", Ui.Field(f, "lvwResults"), New ColumnClickEventArgs(column))
        Return Rows(f, column)
    End Function

    ''' <summary>
    ''' Right click > Save To CSV File (the handler given), answering the save dialog with a temp
    ''' file; returns the file's lines.
    ''' </summary>
    Private Shared Function Csv(ByVal f As Form, ByVal handler As String) As String()
        ' The "N" format gives a GUID without hyphens, so each call writes its own file.
        Dim file = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".csv")
        Ui.ExpectFile(file)
        Ui.Expect(" created", "OK")
        Ui.Call(f, handler, Nothing, EventArgs.Empty)
        Try
            Return IO.File.ReadAllLines(file)
        Finally
            ' The file is deleted even when reading it fails.
            IO.File.Delete(file)
        End Try
    End Function
End Class
