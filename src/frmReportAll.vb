' Builds a report list of the resources whose card numbers are passed to the second constructor
' and lets the user export it as CSV. Load turns each number into a row, reading myperson at that
' index: ID, name, agency and five status timestamps. It then autosizes the columns, sorts the
' rows and colours them with ColorItems. Clicking a column header re-sorts and recolours the rows.
' The save menu item writes a header line, then one quoted line per row in the current display
' order.
Option Strict On
Option Explicit On 

Imports System.ComponentModel

Partial Public Class frmReportAll

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    Public Sub New(ByVal ResurceNumbers As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _ResurceNumbers = ResurceNumbers

    End Sub

    ''' <summary>
    ''' Boxed Integer card numbers, each used directly as an index into myperson; Load reads it, so
    ''' the ArrayList constructor supplies the data.
    ''' </summary>
    Private _ResurceNumbers As ArrayList

    Private Sub frmSearchResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cnt As Integer
        Dim i, card As Integer
        Dim lvi As ListViewItem
        Dim s As String
        Dim SortColIndex As Integer = 0
        Dim ResourcesConsidered As Integer = 0
        Dim ResourcesFound As Integer = 0

        lvwResults.Clear()

        lvwResults.BeginUpdate()

        lvwResults.Columns.AddRange(New ColumnHeader() {ID, Name1, Agency, CheckIn, Assigned, Available, OOS, CheckOut})


        For i = 0 To _ResurceNumbers.Count - 1
            ' CType unboxes the element; an element that cannot convert to Integer throws here.
            card = CType(_ResurceNumbers(i), Integer)

            ResourcesFound += 1

            ' The item text is column 0 (ID). The SubItems added below must stay in header order,
            ' because the CSV builder reads SubItems(1) to SubItems(7) by position.
            lvi = lvwResults.Items.Add(myperson(card).ID.ToString)

            s = MakeName(card)
            lvi.SubItems.Add(s)
            lvi.SubItems.Add(myperson(card).Agency)

            ' NoDate marks an unset timestamp; such cells are left blank instead of showing the
            ' marker. The four blocks below follow the same rule.
            If myperson(card).DateCheckIn <> NoDate Then
                s = DateTimeToDateTimeString(myperson(card).DateCheckIn)
            Else
                s = ""
            End If
            lvi.SubItems.Add(s)

            If myperson(card).DateAssigned <> NoDate Then
                s = DateTimeToDateTimeString(myperson(card).DateAssigned)
            Else
                s = ""
            End If
            lvi.SubItems.Add(s)

            If myperson(card).DateAvailable <> NoDate Then
                s = DateTimeToDateTimeString(myperson(card).DateAvailable)
            Else
                s = ""
            End If
            lvi.SubItems.Add(s)

            If myperson(card).DateOutOfService <> NoDate Then
                s = DateTimeToDateTimeString(myperson(card).DateOutOfService)
            Else
                s = ""
            End If
            lvi.SubItems.Add(s)

            If myperson(card).DateCheckOut <> NoDate Then
                s = DateTimeToDateTimeString(myperson(card).DateCheckOut)
            Else
                s = ""
            End If
            lvi.SubItems.Add(s)

        Next i

        ' Starting at 1 leaves column 0 (ID) at its designer width.
        For cnt = 1 To lvwResults.Columns.Count - 1 '  Has to be within the BeginUpdate -- EndUpdate
            ' The autosize column header is -2 to support first time sorting.
            lvwResults.Columns(cnt).Width = -2
        Next cnt

        'Perform the initial sort.
        lvwResults.ListViewItemSorter = New ListViewComparer(SortColIndex + 1)

        ' Ending the update repaints once, after all rows, widths and the sorter are in place.
        lvwResults.EndUpdate()
        lvwResults.Update()

        ' Colouring runs after the sorter is set, so it works on the rows in their sorted order.
        Call ColorItems(lvwResults)

        ' Items(0) exists only when at least one row was added, so selection and focus are skipped
        ' for an empty list.
        If lvwResults.Items.Count > 0 Then
            lvwResults.Items(0).Selected = True
            lvwResults.Focus()
        End If


    End Sub

    Private Sub lvwResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwResults.ColumnClick

        'Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the
        ' ListView using the ListViewItemComparer object.
        lvwResults.ListViewItemSorter = New ListViewComparer(e.Column)
        ' Recolours after every re-sort, because the new sorter reorders the rows.
        Call ColorItems(lvwResults)


    End Sub

    Private Sub mnuSaveToCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveToCSVFile.Click
        PrintAllToCSVFile(lvwResults)
    End Sub

    ''' <summary>
    ''' Rows are written in the ListView's current order, so the file follows the last sort the user
    ''' chose. An empty list shows a message and opens no dialog.
    ''' </summary>
    Private Sub PrintAllToCSVFile(ByVal lvw As System.Windows.Forms.ListView)
        Dim FileObj As FileOpsReadWriteText
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim file As String
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        Dim sOut As String
        If lvw.Items.Count = 0 Then

            MsgBox("Nothing to save", MsgBoxStyle.Exclamation, Title)

        Else 'save it

            'Title
            sOut &= MakeResourceStringTitleForCSVFile(lvItem) & vbNewLine

            'Cycle through each Resources
            For Each lvItem In lvw.Items
                sOut &= MakeResourceStringForCSVFile(lvItem) & vbNewLine
            Next

            ' The free-space warning is shown before the save dialog opens.
            Call FreeSpaceWarning()

            ' The helper receives the extension, a file-type label and the dialog. TextSave holds
            ' the content, and FileSaveText returns True once the file is written.
            FileObj = New FileOpsReadWriteText("csv", "Text", dlg)

            FileObj.TextSave = sOut

            If FileObj.FileSaveText() Then
                file = FileObj.FileNameAndPath
                MsgBox(file & " created", MsgBoxStyle.Information, Title)
            Else
                MsgBox("Unable to save file" & file, MsgBoxStyle.Information, Title)
            End If


        End If

    End Sub


    ''' <summary>
    ''' Joins the seven column header texts with commas. ID is left out so the header lines up with
    ''' the row fields.
    ''' </summary>
    Private Function MakeResourceStringTitleForCSVFile(ByVal li As ListViewItem) As String
        'Name,Agency,CheckIn,Assigned,Available,OOS,CheckOut


        Dim sArray(6) As String

        Const sSep As String = ","

        sArray(0) = Name1.Text
        sArray(1) = Agency.Text
        sArray(2) = CheckIn.Text
        sArray(3) = Assigned.Text
        sArray(4) = Available.Text
        sArray(5) = OOS.Text
        sArray(6) = CheckOut.Text

        MakeResourceStringTitleForCSVFile = String.Join(sSep, sArray)

    End Function

    ''' <summary>
    ''' Wraps every field in quotes. Name and agency double any embedded quote, so Smith "Jr"
    ''' becomes "Smith ""Jr""". The date cells are quoted as they are, and SubItems(0), the ID, is
    ''' skipped.
    ''' </summary>
    Private Function MakeResourceStringForCSVFile(ByVal li As ListViewItem) As String
        'Name,Agency,CheckIn,Assigned,Available,OOS,CheckOut


        Dim sArray(6) As String

        Const sSep As String = ","

        sArray(0) = ControlChars.Quote & li.SubItems(1).Text.Replace("""", """""") & ControlChars.Quote
        sArray(1) = ControlChars.Quote & li.SubItems(2).Text.Replace("""", """""") & ControlChars.Quote
        sArray(2) = ControlChars.Quote & li.SubItems(3).Text & ControlChars.Quote
        sArray(3) = ControlChars.Quote & li.SubItems(4).Text & ControlChars.Quote
        sArray(4) = ControlChars.Quote & li.SubItems(5).Text & ControlChars.Quote
        sArray(5) = ControlChars.Quote & li.SubItems(6).Text & ControlChars.Quote
        sArray(6) = ControlChars.Quote & li.SubItems(7).Text & ControlChars.Quote
        MakeResourceStringForCSVFile = String.Join(sSep, sArray)

    End Function

End Class
