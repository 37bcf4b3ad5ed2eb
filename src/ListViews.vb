''' <summary>
''' Formats WinForms ListViews by sizing columns, striping rows and coloring rows by resource kind
''' with the same Globals colors the board labels use. ColorItems and ColorRows end by selecting and
''' focusing the first item through HighLightFirstItemInListview, but ColorResources does not. The
''' two kind-based colorings read the kind from different subitems, 4 and 1, so each fits a list
''' with a different column layout.
''' </summary>
Public Class ListViews

  Public Shared Sub ResizeColumns(ByVal lvw As ListView, ByVal start As Integer)

    Dim i As Integer

    For i = start To lvw.Columns.Count - 1
      ' In WinForms, a width of -2 autosizes the column to its heading. Columns before start keep
      ' their widths.
      lvw.Columns(i).Width = -2
    Next
  End Sub

  Public Shared Sub ColorItems(ByVal lvw As System.Windows.Forms.ListView)


    'Alternates colors for different items.

    Dim itm As Windows.Forms.ListViewItem

    For Each itm In lvw.Items
      ' Indexes 0, 2 and 4 get AliceBlue and 1, 3 and 5 get White, which gives alternating
      ' stripes.
      If (itm.Index Mod 2 = 0) Then 'it's an even value
        itm.BackColor = Color.AliceBlue
      Else
        itm.BackColor = Color.White
      End If
    Next

    HighLightFirstItemInListview(lvw)

  End Sub

  Public Shared Sub ColorRows(ByVal lvw As System.Windows.Forms.ListView)


    'Colors each item by its kind of resource.

    Dim itm As Windows.Forms.ListViewItem
    Dim strColor As String

    For Each itm In lvw.Items
      strColor = itm.SubItems(4).Text
      ' A kind with no match comes back black from AddLabelColor.
      itm.BackColor = Labels.AddLabelColor(strColor)
    Next

    HighLightFirstItemInListview(lvw)

  End Sub

  Public Shared Sub HighLightFirstItemInListview(ByVal lvw As Windows.Forms.ListView)

    'Highlights the first item in the list box.
    If lvw.Items.Count > 0 Then
      ' An empty list is left alone, so nothing is selected and focus does not move.
      lvw.Items(0).Selected = True
      lvw.Focus()
    End If


  End Sub

  Public Shared Sub ColorResources(ByVal lvw As Windows.Forms.ListView)

    'Given a list box, color the rows based on the individual resource.

    Dim rowcount As Integer
    Dim resourcekind As String
    For rowcount = 0 To lvw.Items.Count - 1

      resourcekind = lvw.Items(rowcount).SubItems(1).Text

      ' A kind not found in Globals.ResourceName keeps the row's existing back color, unlike
      ' ColorRows, which sets it to black.
      If resourcekind = Globals.ResourceName(0) Then
        lvw.Items(rowcount).BackColor = Globals.Aircraft
      ElseIf resourcekind = Globals.ResourceName(1) Then
        lvw.Items(rowcount).BackColor = Globals.ATV
      ElseIf resourcekind = Globals.ResourceName(2) Then
        lvw.Items(rowcount).BackColor = Globals.Command
      ElseIf resourcekind = Globals.ResourceName(3) Then
        lvw.Items(rowcount).BackColor = Globals.Crew
      ElseIf resourcekind = Globals.ResourceName(4) Then
        lvw.Items(rowcount).BackColor = Globals.Dozer
      ElseIf resourcekind = Globals.ResourceName(5) Then
        lvw.Items(rowcount).BackColor = Globals.Engine
      ElseIf resourcekind = Globals.ResourceName(6) Then
        lvw.Items(rowcount).BackColor = Globals.GroundSearcher
      ElseIf resourcekind = Globals.ResourceName(7) Then
        lvw.Items(rowcount).BackColor = Globals.GroundVehicle
      ElseIf resourcekind = Globals.ResourceName(8) Then
        lvw.Items(rowcount).BackColor = Globals.Helicopter
      ElseIf resourcekind = Globals.ResourceName(9) Then
        lvw.Items(rowcount).BackColor = Globals.HorsePatrol
      ElseIf resourcekind = Globals.ResourceName(10) Then
        lvw.Items(rowcount).BackColor = Globals.K9
      ElseIf resourcekind = Globals.ResourceName(11) Then
        lvw.Items(rowcount).BackColor = Globals.Miscellaneous
      ElseIf resourcekind = Globals.ResourceName(12) Then
        lvw.Items(rowcount).BackColor = Globals.Personnel
      ElseIf resourcekind = Globals.ResourceName(13) Then
        lvw.Items(rowcount).BackColor = Globals.WaterCraft
      End If
    Next

  End Sub
End Class
