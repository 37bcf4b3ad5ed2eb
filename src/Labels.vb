''' <summary>
''' Keeps the grid of board labels in Globals.labels in step with the resources in Globals.myperson.
''' A label's Tag marks its state: "-1" means the slot is free, and any other value is the ID of the
''' resource shown there. Each resource's Row and Column point back at its slot. Placement runs
''' InsertLabel, then CopyPersonToLabel, then AddImages, and clearing goes through EmptyLabel.
''' Colors and images are chosen by the position of the resource's kind in Globals.ResourceName, and
''' ListViews reuses the color lookup.
''' </summary>
Public Class Labels

  Public Shared Sub EmptyLabels()

    Dim rowcounter As Integer
    Dim columncounter As Integer

    Dim ipsn As Integer
    ' Only resources with a non-negative Row and Column are on the board. Their slots are cleared,
    ' but Row and Column on the resource are left unchanged, so they still point at the now-empty
    ' slot.
    For ipsn = 0 To Globals.NumberOfResources - 1
      rowcounter = Globals.myperson(ipsn).Row
      columncounter = Globals.myperson(ipsn).Column
      If rowcounter >= 0 AndAlso columncounter >= 0 Then EmptyLabel(rowcounter, columncounter)
    Next


  End Sub
    ''' <summary>
    ''' Clears rows 0 through NumberOfResources - 1 of one column, using the resource count as the
    ''' row count. No resource's Row or Column changes.
    ''' </summary>
    Public Shared Sub EmptyColumn(ByVal whichcolumn As Integer)
        Dim i As Integer
        For i = 0 To Globals.NumberOfResources - 1
            EmptyLabel(i, whichcolumn)
        Next
    End Sub


  ''' <summary>
  ''' Takes the image at this index in the shared image list. AddImages passes the kind's index in
  ''' Globals.ResourceName, so both lists must share one order.
  ''' </summary>
  Public Shared Sub AddImageToLabel(ByVal lbl As Windows.Forms.Label, ByVal imagenumber As Integer)
    lbl.Image = Globals.myImageList.Images(imagenumber)
    lbl.ImageAlign = ContentAlignment.MiddleRight
  End Sub

  Public Shared Sub AddImageToButton(ByVal lbl As Windows.Forms.Button, ByVal imagenumber As Integer)
    lbl.Image = Globals.myImageList.Images(imagenumber)
    lbl.ImageAlign = ContentAlignment.MiddleRight
  End Sub

  Public Shared Sub RemoveImageFromLabel(ByVal lbl As System.Windows.Forms.Label)
    lbl.Image = Nothing
  End Sub

  ''' <summary>
  ''' Puts a slot back in its free state: no text, the Globals.Empty background, no image, and a Tag
  ''' of "-1", which is the value the free-slot searches look for.
  ''' </summary>
  Public Shared Sub EmptyLabel(ByVal row As Integer, ByVal column As Integer)

    Globals.labels(row, column).Text = ""
    Globals.labels(row, column).BackColor = Globals.Empty
    Globals.labels(row, column).Tag = "-1"
    RemoveImageFromLabel(Globals.labels(row, column))

  End Sub

  Public Shared Sub EmptyLabel(ByRef lbl As Windows.Forms.Label)

    lbl.Text = ""
    lbl.BackColor = Globals.Empty
    lbl.Tag = "-1"
    RemoveImageFromLabel(lbl)

  End Sub

  ''' <summary>
  ''' Fills the first free row of the column, counting from the top, and records that row and column
  ''' on the resource before drawing it. If every row is taken, nothing is drawn and the resource's
  ''' Row and Column keep their old values.
  ''' </summary>
  Public Shared Sub InsertLabel(ByVal crewnumber As Integer, ByVal col As Integer)

    Dim currentrow As Integer
    For currentrow = 0 To Globals.NumberOfLabels - 1

      If Globals.labels(currentrow, col).Tag Is "-1" Then
        Globals.myperson(crewnumber).Row = currentrow
        Globals.myperson(crewnumber).Column = col
        CopyPersonToLabel(crewnumber, currentrow, col)
        Exit For
      End If
    Next

  End Sub

  ''' <summary>
  ''' Scans the column from the top. CStr lets a Tag that holds a non-string ID compare as text.
  ''' </summary>
  Public Shared Function GetFirstFreeRowInColumn(ByVal column As Integer) As Integer

    Dim currentrow As Integer
    For currentrow = 0 To Globals.NumberOfLabels - 1 'for each row in appropriate column. Same as for each row with that column...

      If CStr(Globals.labels(currentrow, column).Tag) = "-1" Then
        Return currentrow
      End If

    Next

    ' -3 means the column is full, which keeps it apart from the -1 that GetResourceNumberFromRow
    ' returns.
    Return -3

  End Function

  Public Shared Sub CopyPersonToLabel(ByVal iperson As Integer, ByVal whichrow As Integer, ByVal whichcolumn As Integer)

    Dim lbl As Windows.Forms.Label = (Globals.labels(whichrow, whichcolumn))

    Globals.labels(whichrow, whichcolumn).BackColor = Globals.myperson(iperson).Color

    ' With a first name, "Callahan" and "Harry" give "Callahan, Harry". With an empty first name,
    ' as for unit "732", the name stands alone.
    If Globals.myperson(iperson).FirstName.Length > 0 Then
      Globals.labels(whichrow, whichcolumn).Text = Globals.myperson(iperson).Name & ", " & Globals.myperson(iperson).FirstName
    Else
      Globals.labels(whichrow, whichcolumn).Text = Globals.myperson(iperson).Name
    End If

    ' Caps the text at 30 characters, so a 34-character name keeps only its first 30.
    If Globals.labels(whichrow, whichcolumn).Text.Length > 30 Then Globals.labels(whichrow, whichcolumn).Text = Globals.labels(whichrow, whichcolumn).Text.Substring(0, 30)


    ' Writing the ID into Tag is what marks the slot as taken.
    Globals.labels(whichrow, whichcolumn).Tag = Globals.myperson(iperson).ID
    AddImages(iperson, Globals.labels(whichrow, whichcolumn))

  End Sub

  ''' <summary>
  ''' Uses the image whose index equals the kind's position in Globals.ResourceName, for positions 0
  ''' to 13. An unknown kind has its image removed, so a stale image from an earlier occupant does
  ''' not remain. If two entries were equal, the first test in the chain would win.
  ''' </summary>
  Public Shared Sub AddImages(ByVal resourcenumber As Integer, ByVal lbl As Windows.Forms.Label)

    Dim resourcekind As String = Globals.myperson(resourcenumber).KindOfResource

    If resourcekind = Globals.ResourceName(4) Then
      AddImageToLabel(lbl, 4)
    ElseIf resourcekind = Globals.ResourceName(0) Then
      AddImageToLabel(lbl, 0)
    ElseIf resourcekind = Globals.ResourceName(1) Then
      AddImageToLabel(lbl, 1)
    ElseIf resourcekind = Globals.ResourceName(2) Then
      AddImageToLabel(lbl, 2)
    ElseIf resourcekind = Globals.ResourceName(8) Then
      AddImageToLabel(lbl, 8)
    ElseIf resourcekind = Globals.ResourceName(9) Then
      AddImageToLabel(lbl, 9)
    ElseIf resourcekind = Globals.ResourceName(10) Then
      AddImageToLabel(lbl, 10)
    ElseIf resourcekind = Globals.ResourceName(3) Then
      AddImageToLabel(lbl, 3)
    ElseIf resourcekind = Globals.ResourceName(6) Then
      AddImageToLabel(lbl, 6)
    ElseIf resourcekind = Globals.ResourceName(7) Then
      AddImageToLabel(lbl, 7)
    ElseIf resourcekind = Globals.ResourceName(11) Then
      AddImageToLabel(lbl, 11)
    ElseIf resourcekind = Globals.ResourceName(13) Then
      AddImageToLabel(lbl, 13)
    ElseIf resourcekind = Globals.ResourceName(5) Then
      AddImageToLabel(lbl, 5)
    ElseIf resourcekind = Globals.ResourceName(12) Then
      AddImageToLabel(lbl, 12)
    Else
      RemoveImageFromLabel(lbl)
    End If
  End Sub

  ''' <summary>
  ''' Maps the kind to its board color and falls back to black for an unknown kind. The string
  ''' overload below gives the same result.
  ''' </summary>
  Public Shared Function AddLabelColor(ByVal per As Globals.Person) As Color

    Dim resourcekind As String = per.KindOfResource

    If resourcekind = Globals.ResourceName(0) Then
      Return Globals.Aircraft
    ElseIf resourcekind = Globals.ResourceName(1) Then
      Return Globals.ATV
    ElseIf resourcekind = Globals.ResourceName(2) Then
      Return Globals.Command
    ElseIf resourcekind = Globals.ResourceName(3) Then
      Return Globals.Crew
    ElseIf resourcekind = Globals.ResourceName(4) Then
      Return Globals.Dozer
    ElseIf resourcekind = Globals.ResourceName(5) Then
      Return Globals.Engine
    ElseIf resourcekind = Globals.ResourceName(6) Then
      Return Globals.GroundSearcher
    ElseIf resourcekind = Globals.ResourceName(7) Then
      Return Globals.GroundVehicle
    ElseIf resourcekind = Globals.ResourceName(8) Then
      Return Globals.Helicopter
    ElseIf resourcekind = Globals.ResourceName(9) Then
      Return Globals.HorsePatrol
    ElseIf resourcekind = Globals.ResourceName(10) Then
      Return Globals.K9
    ElseIf resourcekind = Globals.ResourceName(11) Then
      Return Globals.Miscellaneous
    ElseIf resourcekind = Globals.ResourceName(12) Then
      Return Globals.Personnel
    ElseIf resourcekind = Globals.ResourceName(13) Then
      Return Globals.WaterCraft
    Else
      Return Color.Black

    End If

  End Function

  ''' <summary>
  ''' Same mapping, with the kind passed as text. ListViews.ColorRows relies on it, so an unmatched
  ''' kind there turns black.
  ''' </summary>
  Public Shared Function AddLabelColor(ByVal KindOfResource As String) As Color

    'Return's the color for the label

    Select Case KindOfResource
      Case Globals.ResourceName(0)
        Return Globals.Aircraft
      Case Globals.ResourceName(1)
        Return Globals.ATV
      Case Globals.ResourceName(2)
        Return Globals.Command
      Case Globals.ResourceName(3)
        Return Globals.Crew
      Case Globals.ResourceName(4)
        Return Globals.Dozer
      Case Globals.ResourceName(5)
        Return Globals.Engine
      Case Globals.ResourceName(6)
        Return Globals.GroundSearcher
      Case Globals.ResourceName(7)
        Return Globals.GroundVehicle
      Case Globals.ResourceName(8)
        Return Globals.Helicopter
      Case Globals.ResourceName(9)
        Return Globals.HorsePatrol
      Case Globals.ResourceName(10)
        Return Globals.K9
      Case Globals.ResourceName(11)
        Return Globals.Miscellaneous
      Case Globals.ResourceName(12)
        Return Globals.Personnel
      Case Globals.ResourceName(13)
        Return Globals.WaterCraft
      Case Else
        Return Color.Black
    End Select

  End Function

  Public Shared Sub FocusLabel(ByVal resourcenumber As Integer)

    Dim rownumber As Integer = Globals.myperson(resourcenumber).Row
    Dim columnnumber As Integer = Globals.myperson(resourcenumber).Column

    ' Positions outside the grid make this a silent no-op, and that includes the negative values
    ' of a resource that is not on the board. Rows are bounded by the resource count and columns
    ' by 0 to 6.
    If rownumber < 0 Or rownumber > Globals.NumberOfResources Then Return
    If columnnumber < 0 Or columnnumber > 6 Then Return

    Globals.labels(rownumber, columnnumber).Focus()

  End Sub

  ''' <summary>
  ''' Searches every resource for a matching Row and Column. The first match wins, and -1 means no
  ''' resource sits in that slot.
  ''' </summary>
  Public Shared Function GetResourceNumberFromRow(ByVal row As Integer, ByVal whichcolumn As Integer) As Integer

    Dim ipsn As Integer
    For ipsn = 0 To Globals.myperson.Length - 1
      If Globals.myperson(ipsn).Column = whichcolumn AndAlso Globals.myperson(ipsn).Row = row Then
        'we found our row, so return the value.
        Return ipsn
      End If
    Next ipsn

    Return -1

  End Function

End Class
