''' <summary>
''' Counts resources by kind and by column from the shared myperson array and shows the result in
''' lvwResults as one row per kind plus a totals row. The load handler fills a kind-by-column grid,
''' copies it into the list view, adds column totals, sorts the rows and colors them. Clicking a
''' column header re-sorts and recolors the list, because the colors must be applied again after
''' every sort. The save menu turns the current rows into CSV text (a caption line, then one quoted
''' line per item) and writes it through FileOpsReadWriteText.
''' </summary>
Public Class frmReportResources

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This holds the last index of ResourceName, not a count, and every loop uses it as an
    ''' inclusive upper bound. It is set when the form is constructed, so ResourceName must already
    ''' be filled by then. Kinds past index 13 match no Case below and stay at zero.
    ''' </summary>
    Dim NumberOfKinds As Integer = ResourceName.Length - 1

    Private Sub frmSearchResults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, c, row As Integer
        ' A new Integer array starts at zero, so the column sums below can accumulate directly.
        Dim GrandTotals(Globals.NumberOfColumns - 1) As Integer
        Dim lvw As ListViewItem
        Dim p, n As Integer
        Dim Re As String
        Dim SearchArray(NumberOfKinds, Globals.NumberOfColumns - 1) As Integer
        Dim lv As ListView
        Dim GrandTotal As Integer

        Me.Cursor = Cursors.WaitCursor
        For row = 0 To NumberOfKinds
            For c = 0 To Globals.NumberOfColumns - 1
                SearchArray(row, c) = 0
            Next
        Next
        For i = 0 To myperson.Length - 1
            ' Entries with a negative Column are left out of the report. Any other Column value is
            ' used directly as the second index of SearchArray.
            If myperson(i).Column >= 0 Then
                ' A single resource that is not a team adds exactly one to its own kind's row.
                If Not myperson(i).IsTeam Then
                    ' Select Case compares the kind as a string and takes the first match, so if
                    ' ResourceName held a duplicate name, only the lower index would be counted.
                    Select Case myperson(i).KindOfResource
                        Case ResourceName(0) : SearchArray(0, myperson(i).Column) += 1
                        Case ResourceName(1) : SearchArray(1, myperson(i).Column) += 1
                        Case ResourceName(2) : SearchArray(2, myperson(i).Column) += 1
                        Case ResourceName(3) : SearchArray(3, myperson(i).Column) += 1
                        Case ResourceName(4) : SearchArray(4, myperson(i).Column) += 1
                        Case ResourceName(5) : SearchArray(5, myperson(i).Column) += 1
                        Case ResourceName(6) : SearchArray(6, myperson(i).Column) += 1
                        Case ResourceName(7) : SearchArray(7, myperson(i).Column) += 1
                        Case ResourceName(8) : SearchArray(8, myperson(i).Column) += 1
                        Case ResourceName(9) : SearchArray(9, myperson(i).Column) += 1
                        Case ResourceName(10) : SearchArray(10, myperson(i).Column) += 1
                        Case ResourceName(11) : SearchArray(11, myperson(i).Column) += 1
                        Case ResourceName(12) : SearchArray(12, myperson(i).Column) += 1
                        Case ResourceName(13) : SearchArray(13, myperson(i).Column) += 1
                    End Select
                Else
                    ' A team of any kind other than ResourceName(11) adds its whole crew count to
                    ' the team's own kind. Its members' individual kinds are ignored.
                    If Not myperson(i).KindOfResource = ResourceName(11) Then
                        Select Case myperson(i).KindOfResource
                            Case ResourceName(0) : SearchArray(0, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(1) : SearchArray(1, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(2) : SearchArray(2, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(3) : SearchArray(3, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(4) : SearchArray(4, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(5) : SearchArray(5, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(6) : SearchArray(6, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(7) : SearchArray(7, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(8) : SearchArray(8, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(9) : SearchArray(9, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(10) : SearchArray(10, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(11) : SearchArray(11, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(12) : SearchArray(12, myperson(i).Column) += myperson(i).CrewMembers.Count
                            Case ResourceName(13) : SearchArray(13, myperson(i).Column) += myperson(i).CrewMembers.Count
                        End Select
                    Else
                        ' A team of kind ResourceName(11) is broken down instead. Each crew member
                        ' is counted under the member's own kind, but in the team's column. For
                        ' example, a team in column 2 whose three members are two of kind
                        ' ResourceName(0) and one of kind ResourceName(4) adds 2 to SearchArray(0,
                        ' 2) and 1 to SearchArray(4, 2).
                        If myperson(i).CrewMembers.Count > 0 Then

                            For p = 0 To myperson(i).CrewMembers.Count - 1
                                ' The index returned here is used to read the member's kind from
                                ' myperson, so it must be a valid position in that array.
                                n = GetResourceNumber(CInt(myperson(i).CrewMembers(p)))
                                Re = myperson(n).KindOfResource
                                Select Case Re
                                    Case ResourceName(0) : SearchArray(0, myperson(i).Column) += 1
                                    Case ResourceName(1) : SearchArray(1, myperson(i).Column) += 1
                                    Case ResourceName(2) : SearchArray(2, myperson(i).Column) += 1
                                    Case ResourceName(3) : SearchArray(3, myperson(i).Column) += 1
                                    Case ResourceName(4) : SearchArray(4, myperson(i).Column) += 1
                                    Case ResourceName(5) : SearchArray(5, myperson(i).Column) += 1
                                    Case ResourceName(6) : SearchArray(6, myperson(i).Column) += 1
                                    Case ResourceName(7) : SearchArray(7, myperson(i).Column) += 1
                                    Case ResourceName(8) : SearchArray(8, myperson(i).Column) += 1
                                    Case ResourceName(9) : SearchArray(9, myperson(i).Column) += 1
                                    Case ResourceName(10) : SearchArray(10, myperson(i).Column) += 1
                                    Case ResourceName(11) : SearchArray(11, myperson(i).Column) += 1
                                    Case ResourceName(12) : SearchArray(12, myperson(i).Column) += 1
                                    Case ResourceName(13) : SearchArray(13, myperson(i).Column) += 1
                                End Select
                            Next
                        End If
                    End If
                End If
            End If
        Next
        ' Clear removes the column headers as well as the items, which is why the headers are
        ' added again on the next line.
        lvwResults.Clear()
        lvwResults.BeginUpdate()
        lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Resource, Me.Resource1, Me.CheckIn, Me.Assigned, Me.Available, Me.OOS, Me.CheckOut})
        For row = 0 To NumberOfKinds
            ' Each row has the kind index as its text, the kind name as subitem 1, one count per
            ' column and then a blank subitem.
            lvw = lvwResults.Items.Add(row.ToString)
            lvw.SubItems.Add(ResourceName(row))
            For c = 0 To Globals.NumberOfColumns - 1
                lvw.SubItems.Add(SearchArray(row, c).ToString)
            Next
            lvw.SubItems.Add("")
        Next
        ' Each column is summed over all kinds, and GrandTotal is the sum of every cell. If column
        ' 0 totals 5, column 1 totals 3 and the rest are 0, GrandTotal is 8 and the label reads "
        ' Totals (8)".
        For c = 0 To Globals.NumberOfColumns - 1
            For row = 0 To NumberOfKinds
                GrandTotals(c) = GrandTotals(c) + SearchArray(row, c)
            Next
            GrandTotal += GrandTotals(c)
        Next
        lvw = lvwResults.Items.Add("Totals")
        lvw.SubItems.Add(" Totals" + " (" & GrandTotal & ")")
        For c = 0 To Globals.NumberOfColumns - 1
            lvw.SubItems.Add(GrandTotals(c).ToString)
        Next
        ' Assigning a sorter sorts the items at once, here by the kind-name subitem. The totals
        ' row takes part in this sort like any other row.
        lvwResults.ListViewItemSorter = New ListViewComparer(1)
        'size all columns but first one
        For i = 1 To lvwResults.Columns.Count - 1
            ' A width of -2 sizes each column to fit its header and contents. Column 0 keeps the
            ' width it already has.
            lvwResults.Columns(i).Width = -2
        Next
        lvwResults.EndUpdate()
        lvwResults.Update()
        ' Colors are applied after EndUpdate and the sort, because the sort reorders the rows.
        ColorResources(lvwResults)
        ' Selecting the first row after the sort gives the list a visible current row when the
        ' form opens.
        If lvwResults.Items.Count > 0 Then
            lvwResults.Items(0).Selected = True
            lvwResults.Focus()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lvwResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwResults.ColumnClick
        ' Column 1 holds kind names, so it gets a text comparer. Every other column holds numbers
        ' and gets a numeric comparer, so that, for example, 10 sorts after 9.
        If e.Column = 1 Then
            lvwResults.ListViewItemSorter = New ListViewComparer(e.Column)
        Else
            lvwResults.ListViewItemSorter = New ListViewNumberComparer(e.Column)
        End If
        ' Reset colors
        ColorResources(lvwResults)
    End Sub
    Private Sub mnuSaveToCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveToCSVFile.Click
        PrintReportToCSVFile(lvwResults)
    End Sub
    Private Sub PrintReportToCSVFile(ByVal lvw As ListView)
        Dim fileName As String
        Dim newfile As FileOpsReadWriteText
        Dim li As ListViewItem
        Dim saveFile As New SaveFileDialog
        Dim s As String
        ' An empty list produces a message and no file.
        If lvw.Items.Count = 0 Then
            Call MsgBox("Nothing to save", MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If
        ' The caption line comes from the column header captions; the item passed in is not read.
        ' Because s is Nothing at this point, the concatenation starts from an empty string.
        s = s & MakeResourceStringTitleForCSVFile(li) & vbCrLf
        ' Items are written in their current sorted order, and the totals row is included.
        For Each li In lvw.Items
            s = s & MakeResourceStringForCSVFile(li) & vbCrLf
        Next li
        FreeSpaceWarning()
        newfile = New FileOpsReadWriteText("csv", "Text", saveFile)
        newfile.TextSave = s
        ' The success message shows the path that the save object reports after the file is
        ' written.
        If newfile.FileSaveText() Then
            fileName = newfile.FileNameAndPath
            Call MsgBox(fileName & " created", MsgBoxStyle.Information, Title)
        Else
            Call MsgBox("Unable to save file" & fileName, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
        End If
    End Sub
    ''' <summary>
    ''' Seven captions are joined, leaving out the ID column. This matches the seven fields that
    ''' MakeResourceStringForCSVFile writes for each row.
    ''' </summary>
    Private Function MakeResourceStringTitleForCSVFile(ByVal li As ListViewItem) As String

        Dim Sep As String = ","
        Return String.Join(Sep, New String() {Resource.Text, _
                                              Resource1.Text, _
                                              CheckIn.Text, _
                                              Assigned.Text, _
                                              Available.Text, _
                                              OOS.Text, _
                                              CheckOut.Text _
        })
    End Function
    ''' <summary>
    ''' Subitems 1 through 7 are each wrapped in double quotes, and subitem 0 (the kind index) is
    ''' left out. Every item therefore needs at least eight subitems, or the indexing fails.
    ''' </summary>
    Private Function MakeResourceStringForCSVFile(ByVal li As ListViewItem) As String

        Dim Sep As String = ","
        Return String.Join(Sep, New String() {"""" & li.SubItems(1).Text & """", _
                                              """" & li.SubItems(2).Text & """", _
                                              """" & li.SubItems(3).Text & """", _
                                              """" & li.SubItems(4).Text & """", _
                                              """" & li.SubItems(5).Text & """", _
                                              """" & li.SubItems(6).Text & """", _
                                              """" & li.SubItems(7).Text & """" _
        })
    End Function

End Class
