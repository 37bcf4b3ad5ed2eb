Imports System.IO
Imports System.Threading.Tasks

''' <summary>
''' The command (ICS) board, the assigned-resources board, Remove Entries In Resource Column and the
''' title editors, opened as a user does: by a right click on a column heading or the File menu.
''' </summary>
Public Class StructureBoardTests
    ''' <summary>
    ''' Holds the pool task whose click opened the modal board. The task ends only when that window
    ''' closes, so Shut waits on it. Being shared, it allows one open board at a time.
    ''' </summary>
    Private Shared mOpening As Task

    ''' <summary>
    ''' Raises OnMouseDown through reflection, with the right button unless told otherwise, so the
    ''' board's own mouse handlers run as they would for a single real click.
    ''' </summary>
    Private Shared Sub Press(ByVal lbl As Label, Optional ByVal button As MouseButtons = MouseButtons.Right)
        Ui.Call(lbl, "OnMouseDown", New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Ui.Field looks up a field or property ignoring case and walking base types, so menu names
    ''' match however the form declares them. The cast fails if the member is not a MenuItem.
    ''' </summary>
    Private Shared Function Item(ByVal f As Object, ByVal name As String) As MenuItem
        Return CType(Ui.Field(f, name), MenuItem)
    End Function

    ''' <summary>
    ''' Moves demo cards to Checked In, then to Assigned, with right clicks on the board.
    ''' </summary>
    Private Shared Sub Assign(ByVal ParamArray names() As String)
        ' Everything runs in one Ui.Run, on the UI thread. Each card takes two moves: first to
        ' Checked In, then to Assigned. Each move is a right click on the card to pick it up, then
        ' a right click on an empty label of the target column.
        Ui.Run(Sub()
                   For Each n In names
                       For Each col In {Columns.CheckedIn, Columns.Assigned}
                           ' The card is looked up again on each pass, so the second pick-up
                           ' starts from where the first move left it. Single fails on a name
                           ' given as "Name, FirstName" that matches no card or two cards.
                           Dim p = myperson.Take(NumberOfResources).Single(Function(x) x.Name & ", " & x.FirstName = n)
                           Press(Globals.labels(p.Row, p.Column))
                           ' A label with empty text counts as a free slot. First throws if none
                           ' of the NumberOfLabels rows of that column is free.
                           Press(Enumerable.Range(0, NumberOfLabels).Select(Function(r) Globals.labels(r, col)).First(Function(l) l.Text = ""))
                       Next
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' Right click on a column heading: the item of the context menu as it pops up there.
    ''' </summary>
    Private Shared Function Heading(ByVal column As Columns, ByVal name As String) As MenuItem
        ' The heading is right-clicked first so the popup knows which column was clicked. OnPopup
        ' is then called by hand, since no real menu appears, letting the main form set each
        ' item's Visible for that column.
        Press(ColumnTitle(column))
        Ui.Call(Ui.Field(Ui.Main, "ContextMenu1"), "OnPopup", EventArgs.Empty)
        Return Item(Ui.Main, name)
    End Function

    ''' <summary>
    ''' Opens a modal window by a click and leaves it open: later Ui.Run calls act in it, and the
    ''' harness answers the dialogs it opens. Shut closes it.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal click As Func(Of MenuItem)) As T
        ' Completed by the harness's answer to the first dialog whose type name holds T's name, so
        ' the test gets the very form instance that was shown.
        Dim shown As New TaskCompletionSource(Of Form)
        Ui.Expect(GetType(T).Name, Sub(f) shown.SetResult(f))
        ' The click runs on a pool thread because Ui.Run blocks until its code returns, and a
        ' modal window's ShowDialog does not return until it closes. The test thread goes on as
        ' soon as the window is shown.
        mOpening = Task.Run(Sub() Ui.Run(Sub() click().PerformClick()))
        Assert.True(shown.Task.Wait(30000), "not opened")
        Return CType(shown.Task.Result, T)
    End Function

    ''' <summary>
    ''' Closing on the UI thread ends the modal loop. Waiting on the task started in Open then lets
    ''' any failure or unused answer from that Run surface here, wrapped by Task.Wait.
    ''' </summary>
    Private Shared Sub Shut(ByVal close As Action)
        Ui.Run(close)
        mOpening.Wait()
    End Sub

    ''' <summary>
    ''' Save To JPG File through the board's own menu: the saved picture shows the board's cards.
    ''' </summary>
    Private Shared Sub SaveJpg(ByVal f As Form, ByVal card As Label)
        ' A fresh name in the temporary folder keeps runs apart; the Finally deletes the picture
        ' even when an assertion fails.
        Dim file = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".jpg")
        Ui.ExpectFile(file)
        Ui.Run(Sub() Item(f, "mnuSaveToJPGFile").PerformClick())
        Try
            Using bmp As New Bitmap(file)
                Dim near = 0
                ' Samples every second pixel in both directions, about a quarter of them. A pixel
                ' counts when its summed RGB distance from the card's colour is under 30. For
                ' example, (250,160,10) against (255,165,0) gives 5+5+10=20 and counts. So more
                ' than 400 hits means roughly 1600 pixels of that colour.
                For x = 0 To bmp.Width - 1 Step 2
                    For y = 0 To bmp.Height - 1 Step 2
                        Dim c = bmp.GetPixel(x, y)
                        If Math.Abs(CInt(c.R) - card.BackColor.R) + Math.Abs(CInt(c.G) - card.BackColor.G) + Math.Abs(CInt(c.B) - card.BackColor.B) < 30 Then near += 1
                    Next
                Next
                Assert.Equal(f.Size, bmp.Size)
                Assert.True(near > 400, "pixels of the card's colour: " & near)
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' Print through the board's own menu reaches the print document with the board's picture; the
    ''' printing itself is cancelled as it begins.
    ''' </summary>
    Private Shared Sub Print(ByVal f As Form)
        ' The BeginPrint handler cancels the job, so nothing reaches a printer, while begun proves
        ' the menu got that far.
        Dim begun = False
        AddHandler CType(Ui.Field(f, "pd"), Printing.PrintDocument).BeginPrint, Sub(s, e)
                                                                                   begun = True
                                                                                   e.Cancel = True
                                                                               End Sub
        ' Reset so that the size check proves this print stored a new picture rather than one left
        ' from an earlier test.
        PrintForm.formImage = Nothing
        Ui.Run(Sub() Item(f, "mnuPrint").PerformClick())
        Assert.True(begun)
        Assert.Equal(f.Size, PrintForm.formImage.Size)
    End Sub

    ''' <summary>
    ''' Runs the code with the program's title files copied to a temporary folder that stands for
    ''' the program's folder.
    ''' </summary>
    Private Shared Sub WithTitleFiles(ByVal code As Action(Of String))
        ' The four title files are copied so that saving writes its .bak and new files in the
        ' temporary folder, not the build folder. The Finally restores the real folder before
        ' NewIncident, so later tests read the program's own titles again.
        Dim home = ApplicationFolder
        Dim dir = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        Directory.CreateDirectory(dir)
        For Each name In {"ICS.crs", "ICS.org", "Headers.crs", "Headers.org"}
            File.Copy(Path.Combine(home, name), Path.Combine(dir, name))
        Next
        Try
            ApplicationFolder = dir
            code(dir)
        Finally
            ApplicationFolder = home
            Directory.Delete(dir, True)
            Ui.NewIncident()
        End Try
    End Sub

    <Fact>
    Public Sub CommandBoardAssignsMovesRenamesAndLogs()
        Ui.NewIncident()
        Ui.OpenDemo()
        ' Both cards must be in Assigned before the command board opens; its list of resources is
        ' checked below only for Norder.
        Assign("Norder, Laurie", "Steel, Remington")
        Dim f = Open(Of frmCommandStructure)(Function() Heading(Columns.Assigned, "mnuIsolateCommand"))
        Dim ic = CommandLabels(0, 1).ICSLabel
        Dim moved = CommandLabels(1, 1).ICSLabel
        ' Queued before the double click: the list window opened by double-clicking the top
        ' position gets Norder selected and its list double-clicked, which puts her in that
        ' position.
        Ui.Expect(GetType(frmCommandList).Name, Sub(l)
                                                     Dim lvw = CType(Ui.Field(l, "lvwCPOD"), ListView)
                                                     lvw.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "Norder, Laurie").Selected = True
                                                     Ui.Call(lvw, "OnDoubleClick", EventArgs.Empty)
                                                 End Sub)
        Ui.Run(Sub() Ui.Call(ic, "OnDoubleClick", EventArgs.Empty))
        Assert.Equal("Incident Commander (Norder, Laurie)", ic.Text)
        ' Resting the mouse on an assigned position shows its resource.
        Ui.Run(Sub() Ui.Call(ic, "OnMouseHover", EventArgs.Empty))
        Assert.StartsWith("Laurie Norder" & vbCrLf & "ID: ", frmCommandStructure.tt.GetToolTip(ic))
        ' Left click on the top position, left click on the label below it, then a right click
        ' there. This leaves the top empty, and the rename below shows that the position with its
        ' resource now sits in moved.
        Ui.Run(Sub()
                   Press(ic, MouseButtons.Left)
                   Press(moved, MouseButtons.Left)
                   Press(moved)
               End Sub)
        Assert.Equal("", ic.Text)
        Ui.Expect(GetType(frmRenameICSLabel).Name, Sub(r)
                                                        Ui.Find(Of TextBox)(r, Function(t) True).Text = "Incident Boss"
                                                        Ui.Click(r, "Accept")
                                                    End Sub)
        ' Rename Position acts on the label right-clicked last, which is moved.
        Ui.Run(Sub() Item(f, "mnuRenamePosition").PerformClick())
        Assert.Equal("Incident Boss (Norder, Laurie)", moved.Text)
        ' Each close writes one "Leaving." line, so the two closes in this test give the count of
        ' 2 checked at the end.
        Shut(AddressOf f.Close)
        ' Opened again: the card right-clicked last time keeps its place in the grid and moves.
        f = Open(Of frmCommandStructure)(Function() Heading(Columns.Assigned, "mnuIsolateCommand"))
        Assert.Equal("1 1", moved.Name)
        Ui.Run(Sub()
                   Press(moved)
                   ' Move To Top Of Column acts on the label just right-clicked, which brings the
                   ' renamed position back to the top label ic.
                   Item(f, "mnuMoveToTopOfColumn").PerformClick()
               End Sub)
        Assert.Equal("Incident Boss (Norder, Laurie)", ic.Text)
        Shut(AddressOf f.Close)
        Assert.Empty(Ui.Unexpected)
        Assert.Contains(strLog.Cast(Of String), Function(s) s.EndsWith("Command T-Cards Structure: Norder, Laurie assignment: Incident Commander."))
        Assert.Equal(2, strLog.Cast(Of String).Count(Function(s) s.EndsWith("Command T-Cards Structure: Leaving.")))
    End Sub

    <Fact>
    Public Sub CommandBoardSavesJpgAndPrints()
        Ui.NewIncident()
        Ui.OpenDemo()
        Assign("Norder, Laurie")
        Dim f = Open(Of frmCommandStructure)(Function() Heading(Columns.Assigned, "mnuIsolateCommand"))
        SaveJpg(f, CommandLabels(0, 1).ICSLabel)
        Print(f)
        Shut(AddressOf f.Close)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub FieldBoardInsertsMovesRemovesRenamesAndLogs()
        Ui.NewIncident()
        Ui.OpenDemo()
        Assign("Bunker, Edith", "Ester, Polly", "Balboa, Rocky")
        Dim f = Open(Of frmNonCommandStructure)(Function() Heading(Columns.Assigned, "mnuUsingEachCardOnce"))
        Dim slot = Function(r As Integer, c As Integer) NonCommandLabels(r, c).NonICSLabel
        ' Every row but Balboa is checked, so double-clicking the first slot of column 1 fills it
        ' and the slot below with the two checked resources, in list order.
        Ui.Expect(GetType(frmNonCommandList).Name, Sub(l)
                                                        For Each i As ListViewItem In CType(Ui.Field(l, "lvwCPOD"), ListView).Items
                                                            i.Checked = i.SubItems(1).Text <> "Balboa, Rocky"
                                                        Next
                                                        Ui.Click(l, "Accept")
                                                    End Sub)
        Ui.Run(Sub() Ui.Call(slot(0, 1), "OnDoubleClick", EventArgs.Empty))
        Assert.Equal({"Bunker, Edith", "Ester, Polly"}, {slot(0, 1).Text, slot(1, 1).Text})
        ' The right click on (0,3) and MenuItem29 put Balboa there. The middle-button presses then
        ' move Bunker from (0,1) to (0,5), leaving (0,1) empty.
        Ui.Run(Sub()
                   Press(slot(0, 3))
                   Item(f, "MenuItem29").PerformClick()
                   Press(slot(0, 1), MouseButtons.Middle)
                   Press(slot(0, 5), MouseButtons.Middle)
               End Sub)
        Assert.Equal({"Balboa, Rocky", "", "Bunker, Edith"}, {slot(0, 3).Text, slot(0, 1).Text, slot(0, 5).Text})
        Ui.Run(Sub()
                   ' Remove Card empties the slot right-clicked before it. The following right
                   ' click on (0,0) picks the heading label that Rename Position then acts on.
                   Press(slot(0, 5))
                   Item(f, "mnuRemoveCard").PerformClick()
                   Press(slot(0, 0))
               End Sub)
        Assert.Equal("", slot(0, 5).Text)
        Assert.Equal(1, frmNonCommandStructure.mArrayOfIds.Count)
        Ui.Expect(GetType(frmRenameNonICSLabel).Name, Sub(r)
                                                           Ui.Find(Of TextBox)(r, Function(t) True).Text = "Sector A"
                                                           Ui.Click(r, "Accept")
                                                       End Sub)
        Ui.Run(Sub() Item(f, "mnuRenamePosition").PerformClick())
        Assert.Equal("Sector A", slot(0, 0).Text)
        ' The renamed heading's own colour is what SaveJpg looks for in the picture.
        SaveJpg(f, slot(0, 0))
        Print(f)
        Shut(AddressOf f.Close)
        Assert.Empty(Ui.Unexpected)
        Assert.Contains(strLog.Cast(Of String), Function(s) s.EndsWith("Assigned Resources T-Cards Structure: Entering."))
        Assert.Contains(strLog.Cast(Of String), Function(s) s.EndsWith("Assigned Resources T-Cards Structure: Leaving."))
    End Sub

    <Fact>
    Public Sub RemoveEntriesInResourceColumnKeepsTheOtherColumns()
        Ui.NewIncident()
        ' Each Heading call re-pops the menu for its own column, so Visible shows what that column
        ' offers.
        Ui.Run(Sub() Assert.False(Heading(Columns.Resource, "mnuRemoveEntriesInResourceColumn").Visible))
        Ui.OpenDemo()
        Assign("Norder, Laurie")
        Ui.Run(Sub()
                   Assert.True(Heading(Columns.Assigned, "mnuIsolateCommand").Visible)
                   Assert.False(Heading(Columns.Resource, "mnuIsolateCommand").Visible)
               End Sub)
        ' The removal asks for confirmation; answered Yes so the removal goes ahead.
        Ui.Expect("Confirm remove all entries", "Yes")
        Ui.Run(Sub() Heading(Columns.Resource, "mnuRemoveEntriesInResourceColumn").PerformClick())
        ' Single fails if any card other than the assigned one survived the removal in the
        ' Resource column.
        Assert.Equal("Norder", myperson.Take(NumberOfResources).Single.Name)
        Assert.Equal(Columns.Assigned, CType(myperson.Take(NumberOfResources).Single.Column, Columns))
        Assert.Equal("", Globals.labels(0, Columns.Resource).Text)
        Assert.Contains("Operational Period 1", Ui.Main.Text)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub EditIcsTitlesSavesLoadsDefaultsAndCancels()
        Ui.NewIncident()
        WithTitleFiles(Sub(dir)
                           Dim f = Open(Of frmEditICS)(Function() Item(Ui.Main, "mnuEditICSTitles"))
                           Ui.Run(Sub()
                                      ' Index 1 holds Incident Commander, as the Load Default
                                      ' check further down confirms.
                                      CType(Ui.Field(f, "lboICS"), ListBox).SelectedIndex = 1
                                      CType(Ui.Field(f, "txtEdit"), TextBox).Text = "Incident Boss"
                                      Ui.Click(f, "Accept Edit")
                                  End Sub)
                           ' Saving shows a message containing "successfully created", answered
                           ' OK, and closes the editor, so the save goes through Shut.
                           Ui.Expect("successfully created", "OK")
                           Shut(Sub() Ui.Click(f, "Save"))
                           Assert.Equal("Incident Boss", CommandLabels(0, 1).ICSLabel.Text)
                           Assert.True(File.Exists(Path.Combine(dir, "ICS.bak")))
                           ' The saved ICS.crs does not hold "Incident" as plain text, even though
                           ' the saved title contains that word.
                           Assert.DoesNotContain("Incident", File.ReadAllText(Path.Combine(dir, "ICS.crs")))
                           ' Read again as at the program's start.
                           Ui.NewIncident()
                           ' Entry 48 is untouched, showing that the save kept the titles that
                           ' were not edited.
                           Assert.Equal({"Incident Boss", "Blank Admin3"}, {ICSTitles(1), ICSTitles(48)})
                           f = Open(Of frmEditICS)(Function() Item(Ui.Main, "mnuEditICSTitles"))
                           ' Load Default asks before replacing the list; after Yes only the
                           ' window's list changes, and nothing is saved yet.
                           Ui.Expect("default list", "Yes")
                           Ui.Run(Sub() Ui.Click(f, "Load Default"))
                           Assert.Equal("Incident Commander", CType(Ui.Field(f, "lboICS"), ListBox).Items(1))
                           ' Cancel asks whether to discard; after Yes nothing is written, so the
                           ' next read still gives the saved title.
                           Ui.Expect("discard", "Yes")
                           Shut(Sub() Ui.Click(f, "Cancel"))
                           Ui.NewIncident()
                           Assert.Equal("Incident Boss", ICSTitles(1))
                       End Sub)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub EditAssignedResourceHeadersSavesTitleAndColour()
        Ui.NewIncident()
        WithTitleFiles(Sub(dir)
                           Dim f = Open(Of frmEditNonICS)(Function() Item(Ui.Main, "mnuEditFieldResourceTitles"))
                           Ui.Run(Sub()
                                      CType(Ui.Field(f, "lboNonICS"), ListBox).SelectedIndex = 0
                                      CType(Ui.Field(f, "txtEdit"), TextBox).Text = "Sector A"
                                      Ui.Click(f, "Accept Edit")
                                      ' The colour list's index is taken as a KnownColor value
                                      ' less 28, so this picks Orange.
                                      CType(Ui.Field(f, "ListBox2"), ListBox).SelectedIndex = KnownColor.Orange - 28
                                      Ui.Click(f, "Accept Color")
                                  End Sub)
                           Ui.Expect("successfully created", "OK")
                           Shut(Sub() Ui.Click(f, "Save"))
                           Assert.Equal("Sector A", NonCommandLabels(0, 0).NonICSLabel.Text)
                           Assert.Equal(Color.Orange, NonCommandLabels(0, 0).NonICSLabel.BackColor)
                           Assert.True(File.Exists(Path.Combine(dir, "Headers.bak")))
                           ' Read again as at the program's start.
                           Ui.NewIncident()
                           ' Entry 19 is untouched, showing that the save kept the other headers.
                           Assert.Equal({"Sector A", "Title 6"}, {NonICSTitles(0), NonICSTitles(19)})
                           ' The chosen colour is kept as its KnownColor value, and the read at
                           ' start restores it.
                           Assert.Equal(KnownColor.Orange, CType(NonICSColorsKnownColor, KnownColor))
                       End Sub)
        Assert.Empty(Ui.Unexpected)
    End Sub
End Class
