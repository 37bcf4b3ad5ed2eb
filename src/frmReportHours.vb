Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmReportHours
    Inherits System.Windows.Forms.Form


#Region " Private Data "
    Private _ResurceNumbers As ArrayList
#End Region

#Region " Constructors "
    Public Sub New()
        InitializeComponent()
    End Sub


    Public Sub New(ByVal ResurceNumbers As ArrayList)
        InitializeComponent()
        _ResurceNumbers = ResurceNumbers
    End Sub
#End Region

    Private Sub frmSearchResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lvi As ListViewItem
        Dim Name As String
        Dim n As Integer
        Dim s As String
        Dim sHours As String = " hours"
        Dim sResources As String = " resources"
        Dim HoursByThisPerson As Integer
        Dim SumCheckInOutHours As Integer = 0
        Dim SumLeaveReturnHomeHours As Integer = 0
        Dim NumberOfResources As Integer = 0
        Dim j As Integer

        ' ListView.Clear removes the columns as well as the items, so the columns must be added
        ' back here before any rows.
        lvwResults.Clear()
        lvwResults.BeginUpdate()                 'don't update the list view until all items have been added
        ' This order fixes the subitem indexes; the CSV export reads index 1 (Name) through index
        ' 8 (Leave/Return).
        lvwResults.Columns.AddRange(New ColumnHeader() {ID, Name1, Agency, CheckIn, CheckOut, CheckInOut, LeaveHome, ReturnHome, Home})

        ' Each entry is an index into Globals.myperson; only the constructor that takes the list
        ' sets it, so the form must be built with that one.
        For j = 0 To _ResurceNumbers.Count - 1
            n = CInt(_ResurceNumbers(j))
            If Globals.myperson(n).DateCheckOut <> Globals.NoDate Then
                ''skip person if no DateCheckOut
                ''skip person if it is a team
                If Not (Globals.myperson(n).IsTeam) Then
                    NumberOfResources = NumberOfResources + 1
                    lvi = lvwResults.Items.Add(Globals.myperson(n).ID.ToString)
                    Name = MakeString.MakeName(n)
                    lvi.SubItems.Add(Name)
                    lvi.SubItems.Add(Globals.myperson(n).Agency)

                    'The hours Resource in person file is the hour difference between checkin and checkout times
                    'For this report, the hours are calculated between the time that someone picked up a resource
                    'and the time that the same resource went available or EOB
                    '
                    'Same for "Home" check in and out except this is time that the person left deployment site to go home
                    'or back home.

                    'DateCheckIn and DateCheckOut
                    s = MakeString.DateTimeToDateTimeString(Globals.myperson(n).DateCheckIn)
                    lvi.SubItems.Add(s)
                    s = MakeString.DateTimeToDateTimeString(Globals.myperson(n).DateCheckOut)
                    lvi.SubItems.Add(s)

                    'Check in/Out
                    HoursByThisPerson = MakeString.CheckInOutForHoursReport(n)
                    ' Hours are whole numbers; for two people with 12 and 30 hours, the totals row
                    ' shows "42 hours".
                    SumCheckInOutHours = SumCheckInOutHours + HoursByThisPerson
                    s = HoursByThisPerson.ToString & sHours
                    lvi.SubItems.Add(s)

                    'Home
                    If Globals.myperson(n).DateReturnedHome <> Globals.NoDate Then
                        ' Leave and return times and home hours are filled only when a return-home
                        ' date exists; otherwise three blank cells keep the row at nine cells.
                        s = MakeString.DateTimeToDateTimeString(Globals.myperson(n).DateLeftHome)
                        lvi.SubItems.Add(s)
                        s = MakeString.DateTimeToDateTimeString(Globals.myperson(n).DateReturnedHome)
                        lvi.SubItems.Add(s)
                        'Leave/Return Home
                        HoursByThisPerson = MakeString.LeaveReturnHomeForHoursReport(n)
                        SumLeaveReturnHomeHours = SumLeaveReturnHomeHours + HoursByThisPerson
                        s = HoursByThisPerson.ToString & sHours
                        lvi.SubItems.Add(s)
                    Else
                        lvi.SubItems.Add("")
                        lvi.SubItems.Add("")
                        lvi.SubItems.Add("")
                    End If
                End If
            End If
        Next j

        'Totals at bottom of results list view
        lvi = lvwResults.Items.Add("Totals")
        ' The totals row is an ordinary item, so it is sorted with the others and written to the
        ' CSV like any other row.
        lvi.SubItems.Add(" Totals")

        ' Zero and any count above one both read "resources".
        If NumberOfResources = 1 Then
            sResources = " resource"
        End If
        lvi.SubItems.Add(NumberOfResources.ToString & sResources)
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")
        lvi.SubItems.Add(SumCheckInOutHours.ToString & sHours)
        lvi.SubItems.Add("")
        lvi.SubItems.Add("")
        lvi.SubItems.Add(SumLeaveReturnHomeHours.ToString & sHours)

        ' Starting at 1 leaves the ID column at its designer width of 0, keeping it hidden; a
        ' width of -2 sizes each other column to fit its header and contents.
        For n = 1 To lvwResults.Columns.Count - 1
            lvwResults.Columns(n).Width = -2
        Next n

        'Sort by Name in results
        lvwResults.ListViewItemSorter = New ListViewComparer(1)

        lvwResults.EndUpdate()
        lvwResults.Update()

        ListViews.ColorItems(lvwResults)                'color background of each item so it goes with starus

        'After update, select the first item in the list 
        If lvwResults.Items.Count > 0 Then
            lvwResults.Items(0).Selected = True
            lvwResults.Focus() 'focus on listview
        End If
    End Sub

    Private Sub lvwResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwResults.ColumnClick
        ' Sort by the clicked column.
        lvwResults.ListViewItemSorter = New ListViewComparer(e.Column)
        ' Colours are applied again after every re-sort.
        ListViews.ColorItems(lvwResults)                'color background of each item so it goes with starus
    End Sub

    Private Sub mnuSaveHoursToCSVFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveHoursToCSVFile.Click
        PrintHoursToCSVFile(lvwResults)
    End Sub


    Private Sub PrintHoursToCSVFile(ByVal lvw As System.Windows.Forms.ListView)
        Dim sdSave As New SaveFileDialog()      'variable for  SaveFileDialog in System.Windows.Forms
        Dim fso As FileOpsReadWriteText
        Dim strFileNameAndPath As String
        Dim ListItem As ListViewItem
        Dim strCSVFile As String
        If lvw.Items.Count = 0 Then
            MsgBox("Nothing to save", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Globals.Title)
            Exit Sub
        End If
        'Title
        strCSVFile = strCSVFile & MakeResourceStringTitleForCSVFile(ListItem) & vbCrLf
        'Items
        For Each ListItem In lvw.Items
            strCSVFile = strCSVFile & MakeResourceStringForCSVFile(ListItem) & vbCrLf
        Next
        FileOperations.FreeSpaceWarning()
        fso = New FileOpsReadWriteText("csv", "Text", sdSave)
        fso.TextSave = strCSVFile
        If fso.FileSaveText() Then
            'file saved
            strFileNameAndPath = fso.FileNameAndPath
            MsgBox(strFileNameAndPath & " created", MsgBoxStyle.Information, Globals.Title)
        Else
            'File not saved
            MsgBox("Unable to save file" & strFileNameAndPath, MsgBoxStyle.Information, Globals.Title)
        End If
    End Sub

    ''' <summary>
    ''' The argument is not read; the header comes from the column header texts and, like the rows,
    ''' leaves out the ID column.
    ''' </summary>
    Private Function MakeResourceStringTitleForCSVFile(ByVal li As ListViewItem) As String
        Dim strSeparator As String
        Dim myArray(7) As String
        strSeparator = ","
        myArray(0) = Me.Name1.Text
        myArray(1) = Me.Agency.Text
        myArray(2) = Me.CheckIn.Text
        myArray(3) = Me.CheckOut.Text
        myArray(4) = Me.CheckInOut.Text
        myArray(5) = Me.LeaveHome.Text
        myArray(6) = Me.ReturnHome.Text
        myArray(7) = Me.Home.Text
        MakeResourceStringTitleForCSVFile = String.Join(strSeparator, myArray)
    End Function

    ''' <summary>
    ''' Field i takes SubItems(i + 1) to skip the hidden ID column, so every row needs nine cells;
    ''' the form load gives each row, including the totals, exactly nine.
    ''' </summary>
    Private Function MakeResourceStringForCSVFile(ByVal li As ListViewItem) As String
        Dim strSeparator As String
        Dim myArray(7) As String
        strSeparator = ","
        myArray(0) = ControlChars.Quote + li.SubItems(1).Text.Replace("""", """""") + ControlChars.Quote
        myArray(1) = ControlChars.Quote + li.SubItems(2).Text.Replace("""", """""") + ControlChars.Quote
        myArray(2) = ControlChars.Quote + li.SubItems(3).Text + ControlChars.Quote
        myArray(3) = ControlChars.Quote + li.SubItems(4).Text + ControlChars.Quote
        myArray(4) = ControlChars.Quote + li.SubItems(5).Text + ControlChars.Quote
        myArray(5) = ControlChars.Quote + li.SubItems(6).Text + ControlChars.Quote
        myArray(6) = ControlChars.Quote + li.SubItems(7).Text + ControlChars.Quote
        myArray(7) = ControlChars.Quote + li.SubItems(8).Text + ControlChars.Quote
        MakeResourceStringForCSVFile = String.Join(strSeparator, myArray)
    End Function

 End Class
