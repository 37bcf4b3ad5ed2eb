Imports System.IO

''' <summary>
''' The Resource File menu and the resource database view.
''' </summary>
Public Class ResourceFileTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "sartcards-rf-" & Guid.NewGuid.ToString("N"))
    Private Shared Failure As Exception

    Public Sub New()
        Directory.CreateDirectory(Folder)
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
        Return name & "|Ann|" & agency & "|" & kind & "|" & rest & "|"
    End Function

    Private Function Stc(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file = Path.Combine(Folder, name & ".stc")
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
        Return file
    End Function

    ''' <summary>
    ''' An answer that runs once the dialog's own message loop has started, so that the dialogs it
    ''' opens in turn are answered too. MenuOf throws what it failed with.
    ''' </summary>
    Private Shared Function Later(ByVal code As Action(Of Form)) As Action(Of Form)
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
        Failure = Nothing
        Ui.Menu(name)
        If Failure IsNot Nothing Then Throw New Exception("The answer failed: " & Failure.Message, Failure)
    End Sub

    ''' <summary>
    ''' Answers the next Open or Save dialog with the file given.
    ''' </summary>
    Private Shared Sub ExpectFile(ByVal file As String)
        Ui.Expect("DialogForm", Sub(f)
                                    Dim dialog = Ui.Field(f, "owner")
                                    CType(Ui.Field(dialog, "fileNameComboBox"), ComboBox).Text = file
                                    CType(Ui.Field(dialog, "openSaveButton"), Button).PerformClick()
                                End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next database view: the code is run on it, then it is closed.
    ''' </summary>
    Private Shared Sub ExpectView(ByVal code As Action(Of frmDatabaseView))
        Ui.Expect(GetType(frmDatabaseView).Name, Later(Sub(f)
                                                           code(CType(f, frmDatabaseView))
                                                           f.Close()
                                                       End Sub))
    End Sub

    ''' <summary>
    ''' Resource File > Open Resource File on the file, with the view answered as ExpectView does.
    ''' </summary>
    Private Shared Sub OpenView(ByVal file As String, ByVal code As Action(Of frmDatabaseView))
        ExpectFile(file)
        ExpectView(code)
        MenuOf("mnuViewResourceFile")
    End Sub

    Private Shared Function Rows(ByVal view As frmDatabaseView) As ListView
        Return CType(Ui.Field(view, "lvwDatabase"), ListView)
    End Function

    Private Shared Function Names(ByVal view As frmDatabaseView) As String()
        Return Rows(view).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray
    End Function

    Private Shared Sub Pick(ByVal f As Form, ByVal menu As String)
        CType(Ui.Field(f, menu), MenuItem).PerformClick()
    End Sub

    <Fact>
    Public Sub CreateResourceFileMakesAnEmptyFileAndShowsItsView()
        Dim file = Path.Combine(Folder, "new.stc")
        Dim count As Integer = -1
        ExpectFile(file)
        Ui.Expect("created", "OK")
        ExpectView(Sub(v) count = Rows(v).Items.Count)
        MenuOf("mnuCreateResourceFile")
        Assert.Equal("", IO.File.ReadAllText(file))
        Assert.Equal(0, count)
        Assert.Equal(file, ResourceFileName)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub OpenResourceFileShowsOneRowAResourceSortedByName()
        Dim file = Stc("open", Line("Zed"), Line("Baker"), Line("Moss"))
        Dim shown() As String = Nothing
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
                           Rows(v).Items(0).Selected = True
                           Ui.Expect(GetType(frmAddNewCard).Name, Later(Sub(f)
                                                                             CType(Ui.Field(f, "txtComments"), TextBox).Text = "Night"
                                                                             Ui.Click(f, "Accept")
                                                                         End Sub))
                           Ui.Call(v, "lvwResults_DoubleClick", v, EventArgs.Empty)
                           Rows(v).Items(1).Selected = True
                           Ui.Expect("Confirm delete", "Yes")
                           Ui.Click(v, "Delete Resource")
                           count = NumberOfDatabaseResources
                       End Sub)
        Assert.Equal({Line("Baker", rest:="|||||||Night||True|")}, IO.File.ReadAllLines(file))
        Assert.Equal(1, count)
        Assert.Empty(Ui.Unexpected)
    End Sub
End Class
