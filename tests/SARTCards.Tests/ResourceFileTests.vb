Imports System.IO

''' <summary>
''' The Resource File menu and the resource database view.
''' </summary>
Public Class ResourceFileTests
    Implements IDisposable

    ''' <summary>
    ''' A folder with a new GUID for each test instance keeps each test's .stc files apart.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "sartcards-rf-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Holds the exception of an answer that ran inside a dialog's message loop, where a throw
    ''' cannot reach the test; MenuOf rethrows it once the menu click returns.
    ''' </summary>
    Private Shared Failure As Exception

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Every test starts from a new incident, so the board and resource counts they check begin
        ' empty.
        Ui.NewIncident()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A resource-file line: name, first name, agency, kind, Rx, Tx, channel, tone, mobile, skills,
    ''' qualifications, comments, phone, active, ID.
    ''' </summary>
    Private Shared Function Line(ByVal name As String, Optional ByVal agency As String = "Tahoe", Optional ByVal kind As String = "K9", Optional ByVal rest As String = "|||||||||True|") As String
        ' Builds 15 fields, each followed by "|": Line("Baker") gives
        ' "Baker|Ann|Tahoe|K9||||||||||True||", where rest carries the fields from Rx to active,
        ' the empty ID, and the separator after the ID.
        Return name & "|Ann|" & agency & "|" & kind & "|" & rest & "|"
    End Function

    Private Function Stc(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file = Path.Combine(Folder, name & ".stc")
        ' Lines end with CRLF, so files read back with ReadAllLines compare line for line with the
        ' Line results.
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
        Return file
    End Function

    ''' <summary>
    ''' An answer that runs once the dialog's own message loop has started, so that the dialogs it
    ''' opens in turn are answered too. MenuOf throws what it failed with.
    ''' </summary>
    Private Shared Function Later(ByVal code As Action(Of Form)) As Action(Of Form)
        ' BeginInvoke delays the code until the dialog's message loop is running; on an exception
        ' the dialog is closed so that its ShowDialog returns and the test does not hang.
        Return Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              code(f)
                                                          Catch ex As Exception
                                                              Failure = ex
                                                              f.Close()
                                                          End Try
                                                      End Sub))
    End Function

    ''' <summary>
    ''' Clicks a menu item of the main window, as Ui.Menu does, and throws what a Later answer failed with.
    ''' </summary>
    Private Shared Sub MenuOf(ByVal name As String)
        ' Cleared first so that a failure left by an earlier test cannot be thrown here.
        Failure = Nothing
        Ui.Menu(name)
        ' The caught exception is kept as the inner exception, with its stack trace.
        If Failure IsNot Nothing Then Throw New Exception("The answer failed: " & Failure.Message, Failure)
    End Sub

    ''' <summary>
    ''' Answers the next database view: the code is run on it, then it is closed.
    ''' </summary>
    Private Shared Sub ExpectView(ByVal code As Action(Of frmDatabaseView))
        ' The view is closed only after the code has run, so the menu click that opened it returns
        ' and the values the code caught can be asserted.
        Ui.Expect(GetType(frmDatabaseView).Name, Later(Sub(f)
                                                           code(CType(f, frmDatabaseView))
                                                           f.Close()
                                                       End Sub))
    End Sub

    ''' <summary>
    ''' Resource File > Open Resource File on the file, with the view answered as ExpectView does.
    ''' </summary>
    Private Shared Sub OpenView(ByVal file As String, ByVal code As Action(Of frmDatabaseView))
        ' Both answers are queued before the click: first the file dialog, then the view that
        ' opening the file shows.
        Ui.ExpectFile(file)
        ExpectView(code)
        MenuOf("mnuViewResourceFile")
    End Sub

    Private Shared Function Rows(ByVal view As frmDatabaseView) As ListView
        Return CType(Ui.Field(view, "lvwDatabase"), ListView)
    End Function

    Private Shared Function Names(ByVal view As frmDatabaseView) As String()
        ' The second column of each row holds the resource's name; rows are read in the order the
        ' view shows them.
        Return Rows(view).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray
    End Function

    Private Shared Sub Pick(ByVal f As Form, ByVal menu As String)
        ' PerformClick runs the menu item's handler on the view just as a click would.
        CType(Ui.Field(f, menu), MenuItem).PerformClick()
    End Sub

    <Fact>
    Public Sub CreateResourceFileMakesAnEmptyFileAndShowsItsView()
        Dim file = Path.Combine(Folder, "new.stc")
        Dim count As Integer = -1
        Ui.ExpectFile(file)
        Ui.Expect("created", "OK")
        ' The count is taken inside the view, before it closes; a new file must give a view with
        ' no rows.
        ExpectView(Sub(v) count = Rows(v).Items.Count)
        MenuOf("mnuCreateResourceFile")
        Assert.Equal("", IO.File.ReadAllText(file))
        Assert.Equal(0, count)
        ' Creating the file also makes it the current resource file.
        Assert.Equal(file, ResourceFileName)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub OpenResourceFileShowsOneRowAResourceSortedByName()
        Dim file = Stc("open", Line("Zed"), Line("Baker"), Line("Moss"))
        Dim shown() As String = Nothing
        ' The file lists Zed, Baker and Moss, but the view shows them in name order.
        OpenView(file, Sub(v) shown = Names(v))
        Assert.Equal({"Baker", "Moss", "Zed"}, shown)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub AddNewResourceAppendsToTheFileAndAcceptAndReopenKeepsTheKind()
        Dim file = Stc("add", Line("Baker"))
        Dim shown() As String = Nothing
        Globals.cboListSelectedIndex = 0
        OpenView(file, Sub(v)
                           ' The first card is accepted with "Accept and Reopen", so a second card
                           ' opens, and the second queued answer fills it; both answers are queued
                           ' before Add New Resource is clicked.
                           For Each c In {"Moss|Helicopter|Accept and Reopen", "Ng|Dozer|Accept"}
                               Dim card = c.Split("|"c)
                               Ui.Expect(GetType(frmAddNewCard).Name, Later(Sub(f)
                                                                                 CType(Ui.Field(f, "txtName"), TextBox).Text = card(0)
                                                                                 CType(Ui.Field(f, "cboAgency"), ComboBox).Text = "Tahoe"
                                                                                 CType(Ui.Field(f, "cboList"), ComboBox).SelectedItem = card(1)
                                                                                 Ui.Click(f, card(2))
                                                                             End Sub))
                           Next
                           Ui.Click(v, "Add New Resource")
                           shown = Names(v)
                       End Sub)
        Dim text = IO.File.ReadAllText(file)
        ' Only the name is typed, so the first-name field of each appended line is empty.
        Assert.Contains("Moss||Tahoe|Helicopter|", text)
        Assert.Contains("Ng||Tahoe|Dozer|", text)
        Assert.Equal({"Baker", "Moss", "Ng"}, shown)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub EditAndDeleteRewriteTheFile()
        Dim file = Stc("edit", Line("Baker"), Line("Zed"))
        Dim count As Integer
        OpenView(file, Sub(v)
                           ' After sorting, row 0 is Baker; the double-click handler is called
                           ' directly to open its edit card.
                           Rows(v).Items(0).Selected = True
                           Ui.Expect(GetType(frmAddNewCard).Name, Later(Sub(f)
                                                                             CType(Ui.Field(f, "txtComments"), TextBox).Text = "Night"
                                                                             Ui.Click(f, "Accept")
                                                                         End Sub))
                           Ui.Call(v, "lvwResults_DoubleClick", v, EventArgs.Empty)
                           ' Row 1 is now Zed, the row that is deleted after its confirmation.
                           Rows(v).Items(1).Selected = True
                           Ui.Expect("Confirm delete", "Yes")
                           Ui.Click(v, "Delete Resource")
                           count = NumberOfDatabaseResources
                       End Sub)
        ' The comments are the twelfth field, so Baker's line gets "Night" after seven empty
        ' fields, and Zed's line is gone.
        Assert.Equal({Line("Baker", rest:="|||||||Night||True|")}, IO.File.ReadAllLines(file))
        Assert.Equal(1, count)
        ' The file as it was before the edit, and before the delete, is set aside in the trash.
        Dim trash = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash", "files")
        ' Two copies of the file are expected in the trash, one set aside by the edit and one by
        ' the delete.
        Dim aside = Directory.GetFiles(trash, Path.GetFileName(file) & ".*")
        Assert.Equal(2, aside.Length)
        ' The copies are removed so that the next run counts only its own.
        Array.ForEach(aside, AddressOf IO.File.Delete)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub EditAndDeleteAfterAFilterKeepTheRowsFilteredOut()
        ' Only Moss has agency Placer, so filtering by that agency leaves it alone in row 0.
        Dim file = Stc("filtered", Line("Baker"), Line("Moss", "Placer"), Line("Zed"))
        Dim edited As String() = Nothing
        OpenView(file, Sub(v)
                           ' Each pass filters again before acting, so row 0 is Moss for both the
                           ' edit and the delete.
                           For Each change In {"edit", "delete"}
                               Ui.Expect("frmFindInDatabase", Later(Sub(f)
                                                                       ' The agency filter's dialog is answered by picking
                                                                       ' from its first combo box.
                                                                       CType(Ui.Find(Of Control)(f, Function(c) TypeOf c Is ComboBox), ComboBox).SelectedItem = "Placer"
                                                                       Ui.Click(f, "Accept")
                                                                   End Sub))
                               Pick(v, "mnuFindInAgency")
                               Rows(v).Items(0).Selected = True
                               If change = "edit" Then
                                   Ui.Expect(GetType(frmAddNewCard).Name, Later(Sub(f)
                                                                                     CType(Ui.Field(f, "txtComments"), TextBox).Text = "Night"
                                                                                     Ui.Click(f, "Accept")
                                                                                 End Sub))
                                   Ui.Call(v, "lvwResults_DoubleClick", v, EventArgs.Empty)
                                   ' Read straight after the edit: Baker and Zed, hidden by the
                                   ' filter, must still be in the file, in their places.
                                   edited = IO.File.ReadAllLines(file)
                               Else
                                   Ui.Expect("Confirm delete", "Yes")
                                   Ui.Click(v, "Delete Resource")
                               End If
                           Next
                       End Sub)
        Assert.Equal({Line("Baker"), Line("Moss", "Placer", rest:="|||||||Night||True|"), Line("Zed")}, edited)
        ' Deleting with the filter on removes only Moss; the hidden rows stay in the file.
        Assert.Equal({Line("Baker"), Line("Zed")}, IO.File.ReadAllLines(file))
        Dim trash = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash", "files")
        Array.ForEach(Directory.GetFiles(trash, Path.GetFileName(file) & ".*"), AddressOf IO.File.Delete)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub FiltersKeepTheMatchingRowsAndShowAllBringsBackTheRest()
        ' Baker has skill Rope, qualification EMT and is active; Moss has agency Placer, kind
        ' Dozer, skill Saw, qualification Medic and is inactive; Zed has kind Helicopter, skills
        ' "Rope, Saw" and is active.
        Dim file = Stc("filter", Line("Baker", rest:="|||||Rope|EMT|||True|"), Line("Moss", "Placer", "Dozer", "|||||Saw|Medic|||False|"), Line("Zed", kind:="Helicopter", rest:="|||||Rope, Saw||||True|"))
        Dim found As New List(Of String)
        OpenView(file, Sub(v)
                           ' Each entry is a menu item and its query; an empty query means that
                           ' filter asks nothing.
                           For Each query In {"mnuFindInAnyField|placer", "mnuFindInName|zed", "mnuFindInAgency|Placer", "mnuFindInKindOfResource|Helicopter", "mnuFindInQualifications|EMT", "mnuFindInSkillsEquipment|Saw", "mnuFindActive|", "mnuFindInactive|"}
                               Dim asked = query.Split("|"c)
                               ' Show All first, so each filter starts from every row and filters
                               ' never stack.
                               Pick(v, "mnuShowAllResources")
                               If asked(1) <> "" Then Ui.Expect("frmFindInDatabase", Later(Sub(f)
                                                                                               ' The first text box or combo box in the find dialog
                                                                                               ' gets the query, as the item to pick or as typed
                                                                                               ' text.
                                                                                               Dim box = Ui.Find(Of Control)(f, Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox)
                                                                                               If TypeOf box Is ComboBox Then CType(box, ComboBox).SelectedItem = asked(1) Else box.Text = asked(1)
                                                                                               Ui.Click(f, "Accept")
                                                                                           End Sub))
                               Pick(v, asked(0))
                               found.Add(String.Join(",", Names(v)))
                           Next
                           Pick(v, "mnuShowAllResources")
                           found.Add(String.Join(",", Names(v)))
                       End Sub)
        ' "placer" matches Moss in any field although its case differs; "Saw" finds Moss and also
        ' Zed, whose skills text "Rope, Saw" holds it; active gives Baker and Zed, inactive gives
        ' Moss; the last Show All brings back all three.
        Assert.Equal({"Moss", "Zed", "Moss", "Zed", "Baker", "Moss,Zed", "Baker,Zed", "Moss", "Baker,Moss,Zed"}, found)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ExportCheckedToTCardsPutsTheCheckedOnTheBoardThenAsksTheOperationalPeriod()
        Dim file = Stc("cards", Line("Baker"), Line("Zed"))
        Dim checkedNone, checkedAll As Integer
        OpenView(file, Sub(v)
                           Pick(v, "mnuSelectCheckAll")
                           ' Picking Check Some right after Check All leaves no row checked, and a
                           ' second Check All checks both.
                           Pick(v, "mnuSelectCheckSome")
                           checkedNone = Rows(v).CheckedItems.Count
                           Pick(v, "mnuSelectCheckAll")
                           checkedAll = Rows(v).CheckedItems.Count
                           ' Unchecking row 1, which is Zed, leaves only Baker to export, hence
                           ' the "1 resources exported" message.
                           Rows(v).Items(1).Checked = False
                           Ui.Expect("1 resources exported", "OK")
                           Ui.Expect(GetType(frmOperationalPeriod).Name, "Accept")
                           Pick(v, "mnuExportCheckedToTCards")
                       End Sub)
        Assert.Equal({0, 2}, {checkedNone, checkedAll})
        ' Only the first NumberOfResources entries of myperson are on the board.
        Assert.Equal({"Baker"}, myperson.Take(NumberOfResources).Select(Function(p) p.Name).ToArray)
        Assert.Contains("Baker", Globals.labels(0, Columns.Resource).Text)
        ' Accepting the operational period after an export marks a search as in progress.
        Assert.True(SearchInProgress)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ExportAllToAResourceFileReadsBackTheSameAndToACsvFile()
        ' Every field is filled (Rx 1, Tx 2, channel Ch, tone T, mobile 555, skills Rope,
        ' qualifications EMT, comments Night, phone 444, active True, ID 7) so that a field lost
        ' or moved on export shows up.
        Dim person = Line("Baker", rest:="1|2|Ch|T|555|Rope|EMT|Night|444|True|7")
        Dim file = Stc("export", person)
        Dim saved = Path.Combine(Folder, "out.stc"), csv = Path.Combine(Folder, "out.csv")
        OpenView(file, Sub(v)
                           Ui.ExpectFile(saved)
                           Ui.Expect("created", "OK")
                           Pick(v, "mnuExportAllToFile")
                           Ui.ExpectFile(csv)
                           Ui.Expect("created", "OK")
                           Pick(v, "mnuExportToCSVFile")
                       End Sub)
        Assert.Equal({person}, IO.File.ReadAllLines(saved))
        ' Row 1 is the first row after the header: every field is quoted, in the resource file's
        ' field order, and the row ends with a comma.
        Assert.Equal("""Baker"",""Ann"",""Tahoe"",""K9"",""1"",""2"",""Ch"",""T"",""555"",""Rope"",""EMT"",""Night"",""444"",""True"",""7"",", IO.File.ReadAllLines(csv)(1))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ImportAddsTheNewResourcesOfAnotherFileThenSavesThem()
        Dim file = Stc("base", Line("Baker"))
        ' Baker is in both files, so only Moss is new, which gives the counts in the import
        ' message.
        Dim other = Stc("other", Line("Baker"), Line("Moss"))
        Dim saved = Path.Combine(Folder, "merged.stc")
        OpenView(file, Sub(v)
                           Ui.ExpectFile(other)
                           Ui.Expect("1 resources imported." & vbCrLf & "1 duplicates not imported.", "OK")
                           Ui.ExpectFile(saved)
                           Ui.Expect("created", "OK")
                           Pick(v, "mnuImport")
                       End Sub)
        ' The merged file is saved under a name asked for after the import, and it becomes the
        ' current resource file.
        Assert.Equal({Line("Baker"), Line("Moss")}, IO.File.ReadAllLines(saved))
        Assert.Equal(saved, ResourceFileName)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub PrintToTxtFileAndToCsvFileWriteTheList()
        ' The mobile field is the fifth field after the kind, so the phone number lands there and
        ' Night lands in comments.
        Dim file = Stc("print", Line("Baker", rest:="||||5551234567|||Night||True|"))
        Dim txt = Path.Combine(Folder, "list.txt"), csv = Path.Combine(Folder, "list.csv")
        OpenView(file, Sub(v)
                           Ui.ExpectFile(txt)
                           Ui.Expect("created", "OK")
                           Pick(v, "mnuPrintToFile")
                           Ui.ExpectFile(csv)
                           Ui.Expect("created", "OK")
                           Pick(v, "mnuToCSVFile")
                       End Sub)
        Dim text = IO.File.ReadAllText(txt)
        Assert.Contains("Resource Filename: " & file, text)
        ' The text list shows Active straight after Agency, unlike the file, where active comes
        ' near the end.
        Assert.Contains("Name: Baker" & vbCrLf & "First Name: Ann" & vbCrLf & "Agency: Tahoe" & vbCrLf & "Active: True", text)
        Assert.Contains("Mobile/Cell: 5551234567" & vbCrLf, text)
        ' This CSV puts Active fourth and Kind fifth, writes the mobile number grouped as "555 123
        ' 4567", and has no trailing comma, unlike the export CSV above.
        Assert.Equal({"Name,First Name,Agency,Active,Kind Of Resource,Skills/Equipment,Qualifications/Certification,Mobile/Cell,Landline,RF Receive,RF Transmit,RF Channel Name,Tone,Comments,ID",
                      """Baker"",""Ann"",""Tahoe"",""True"",""K9"","""","""",""555 123 4567"","""","""","""","""","""",""Night"","""""}, IO.File.ReadAllLines(csv))
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub PreviouslyUsedPickersFillTheNewCard()
        Dim file = Stc("pick", Line("Baker", rest:="1|2|Ch|T||Rope|EMT|||True|"))
        Dim filled() As String = Nothing
        ' The qualifications list asks for more qualifications while it loads: the answer to the
        ' list takes that question first, then ticks the list once it is shown.
        Dim tick As Action(Of Form) = Nothing
        ' If a qualifications question is open while the list loads, tick answers it first and
        ' runs itself again once the list is shown; otherwise it ticks Rope, EMT and Nurse
        ' wherever they appear and accepts.
        tick = Sub(u)
                   Dim more = Application.OpenForms.OfType(Of frmSelectQualifications).FirstOrDefault(Function(q) q.Visible)
                   If more IsNot Nothing Then
                       ' Shown fires only when the list is displayed, and BeginInvoke delays the
                       ' second run until the list's loop is turning.
                       AddHandler u.Shown, Sub() u.BeginInvoke(New MethodInvoker(Sub() tick(u)))
                       CType(Ui.Field(more, "cboMedics"), CheckBox).Checked = True
                       Ui.Click(more, "Accept")
                       Return
                   End If
                   For Each i As ListViewItem In CType(Ui.Field(u, "lvwAlreadyUsed"), ListView).Items
                       i.Checked = {"Rope", "EMT", "Nurse"}.Contains(i.Text)
                   Next
                   Ui.Click(u, "Accept")
               End Sub
        Dim channel = Later(Sub(r)
                                ' The first already-used radio entry fills the channel, receive,
                                ' transmit and tone boxes from the file's 1, 2, Ch and T.
                                CType(Ui.Field(r, "lvwAlreadyUsed"), ListView).Items(0).Selected = True
                                Ui.Click(r, "Accept")
                            End Sub)
        Dim card = Later(Sub(f)
                             Ui.Expect(GetType(frmUsedRF).Name, channel)
                             ' Two used-skills-and-qualifications answers are queued, one for the
                             ' skills picker and one for the qualifications picker.
                             Ui.Expect(GetType(frmUsedSkillsAndQuals).Name, Later(tick))
                             Ui.Expect(GetType(frmUsedSkillsAndQuals).Name, Later(tick))
                             ' This answer does nothing, so the question form stays open and
                             ' visible for tick to find and answer.
                             Ui.Expect(GetType(frmSelectQualifications).Name, Sub(q) Return)
                             For Each picker In {"btnRF", "btnSkills", "btnQualifications"}
                                 CType(Ui.Field(f, picker), Button).PerformClick()
                             Next
                             ' The six boxes are read after all three pickers have returned, in
                             ' the order of the expected result.
                             filled = {"txtChannelName", "txtRadioFrequencyReceive", "txtRadioFrequencyTransmit", "txtTone", "txtSkillsEquipment", "txtQualifications"}.Select(Function(n) CType(Ui.Field(f, n), Control).Text).ToArray
                             ' Cancel on a new card asks for confirmation; Yes closes it without
                             ' adding the resource.
                             Ui.Expect("Are you sure", "Yes")
                             Ui.Click(f, "Cancel")
                         End Sub)
        OpenView(file, Sub(v)
                           Ui.Expect(GetType(frmAddNewCard).Name, card)
                           Ui.Click(v, "Add New Resource")
                       End Sub)
        Assert.Equal({"Ch", "1", "2", "T", "Rope", "EMT, Nurse"}, filled)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ConvertTabDelimitedFileMakesAResourceFileAndLoadsItOnTheBoard()
        Dim txt = Path.Combine(Folder, "tab.txt"), saved = Path.Combine(Folder, "tab.stc")
        ' The data row has ten tabs after K9, so the nine fields from Rx to phone are empty, then
        ' active True and ID 7 follow.
        IO.File.WriteAllLines(txt, {String.Join(vbTab, ResourceTitles), "Baker" & vbTab & "Ann" & vbTab & "Tahoe" & vbTab & "K9" & New String(CChar(vbTab), 10) & "True" & vbTab & "7"})
        Ui.ExpectFile(txt)
        Ui.Expect("successfully converted", "OK")
        Ui.ExpectFile(saved)
        Ui.Expect("Do you want to import it", "Yes")
        Ui.Expect("1 resources imported", "OK")
        MenuOf("mnuConvertTabDelimitedFile")
        ' The converted line is the same record as Line("Baker") but with ID 7:
        ' "Baker|Ann|Tahoe|K9||||||||||True|7|".
        Assert.Equal({Line("Baker", rest:="|||||||||True|7")}, IO.File.ReadAllLines(saved))
        Assert.Equal({"Baker"}, myperson.Take(NumberOfResources).Select(Function(p) p.Name).ToArray)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ConvertTabDelimitedFileRefusesAWrongKindAMissingNameOrABadActive()
        Dim txt = Path.Combine(Folder, "bad.txt")
        For Each bad In {"Baker|Tahoe|Kite|True|Kind of Resource on line 2 is incorrect", "|Tahoe|K9|True|Name on line 2 is blank", "Baker|Tahoe|K9|Yes|Active on line 2 is incorrect"}
            Dim f = bad.Split("|"c)
            ' The row is name, an empty first name, agency and kind, then ten tabs, active and a
            ' trailing tab; the same file is overwritten on each pass.
            IO.File.WriteAllLines(txt, {String.Join(vbTab, ResourceTitles), f(0) & vbTab & vbTab & f(1) & vbTab & f(2) & New String(CChar(vbTab), 10) & f(3) & vbTab})
            Ui.ExpectFile(txt)
            ' Each bad value brings its own message about the first data row after the header,
            ' then the general message that the file cannot be converted.
            Ui.Expect(f(4), "OK")
            Ui.Expect("Unable to convert tab file " & txt, "OK")
            MenuOf("mnuConvertTabDelimitedFile")
        Next
        Assert.Empty(Ui.Unexpected)
    End Sub
End Class
