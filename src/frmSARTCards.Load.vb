' Builds the main board when the form loads and keeps it in step with the loaded resources. Load
' switches the thread to US culture, runs start-up checks, and creates the column headings, the
' resource-type table and its buttons. It then shows the splash and a dialog whose result sizes
' the resource arrays, and builds the grid of labels. InitializeGlobalMenu publishes this form's
' menus in Globals, so the Shared InitializeMenu, Display and AppendToDisplay can work on them,
' and on the Globals.labels grid, without an instance. Order matters: InitializeGlobalMenu and
' AddTable must run before InitializeMenu, which reads the Globals menu references and the
' TableButton array.
Partial Public Class frmSARTCards
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    '------------------------------------------------
    'FormLoad
    '------------------------------------------------
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'First, set date format
        Dim mOldCultureName As String

        ' The current culture's name is kept only to decide whether a switch and the warning
        ' message are needed.
        mOldCultureName = System.Threading.Thread.CurrentThread.CurrentCulture.ToString


            If mOldCultureName <> "en-US" Then

                ' Passing False means the user's overrides in the control panel are ignored, so
                ' dates use the stock month/day/year pattern of en-US.
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", False)

                ' The message is shown only when the culture was actually changed.
                MessageBox.Show("Date format used is month, day, year.", "Important", MessageBoxButtons.OK)
            End If

        CheckForUpdates(True)

        If ToolbarHeight = 0 Then
            ToolBar1.Visible = False
        End If
        ' Kept even when the toolbar is hidden, because the Shared InitializeMenu reaches the
        ' toolbar through this field.
        mToolBar1 = ToolBar1

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Check if XP for good measure
        If mydebug.IsXP = False Then
            ' Choosing Cancel ends the process at once with End, before any board controls are
            ' built.
            If MsgBox("This computer is not a Windows XP machine, so SAR T-Cards may not run properly.  Continue anyway?", MsgBoxStyle.OkCancel, Globals.Title) = MsgBoxResult.Cancel Then
                End
            End If
        End If

        ' Must come before InitializeMenu below, which only reaches the menus through the Globals
        ' references set here.
        InitializeGlobalMenu()

        InitializeImageList()

        ' Bits gets one entry per column, so NumberOfColumns must already be set at this point.
        InitializeBits()
        CheckForWC3()
        CheckForClueManager()
        ' Sets HelpExists and the help menu items once, at load time.
        CheckHelpExists()

        CheckForMagnifier()
        InitializeToolTip()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Headings sit on the YStartPosition row; InitializeLabels later starts the grid 24 pixels
        ' lower, so the headings must use the same column spacing.
        InitializeColumns()
        Me.AutoScroll = True

        ' Creates TableButton, which InitializeMenu loops over, so this must run first.
        AddTable()

        InitializeMenu()

        ' ShowDialog blocks, so Success is read only after the splash closes; a Failure value
        ' quits the application instead of going on to build the grid.
        LoadSplash(False)
        If Success = MenuReturnValues.Failure Then
            ' Lets pending window messages be processed before the application is asked to exit.
            Application.DoEvents()
            Application.Exit()
        Else

            ' Get number of tcards
            Dim myNumberOfTCards As New frmNumberOfTCards
            myNumberOfTCards.Icon = Me.Icon
            ' Modal, so NumberOfResources and NumberOfDatabaseFields are read below only after
            ' this dialog has closed.
            myNumberOfTCards.ShowDialog()

            ReDim myperson(NumberOfResources)
            ReDim mypersonDatabase(NumberOfDatabaseFields)

            ' VB array bounds are upper indexes, so N - 1 gives exactly N slots; for example,
            ' NumberOfResources = 10 gives myperson(0) to myperson(9).
            ReDim myperson(NumberOfResources - 1)
            ReDim mypersonDatabase(NumberOfDatabaseFields - 1)

            frmCommandStructure.InitializeICSLabels()

            frmNonCommandStructure.InitializeNonICSLabels()

            Application.DoEvents()
            ' Shown without blocking, and followed by DoEvents so it paints before the long
            ' label-building loop ties up the UI thread.
            Dim mypleasewait As New frmPleaseWait
            mypleasewait.Icon = Me.Icon
            mypleasewait.Text = Title
            mypleasewait.StartPosition = FormStartPosition.CenterScreen
            mypleasewait.Show()
            Application.DoEvents()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            InitializeLabels()

            ' Closed only once every grid label has been created and added to Panel1.
            mypleasewait.Close()

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    '----------------------------------
    'LoadSplash
    '----------------------------------
    Private Sub LoadSplash(ByVal Wider As Boolean)

        ' The splash is widened by 30 pixels only when Wider is True; the load path passes False.
        Dim SplashForm As New frmSplash
        SplashForm.Icon = Me.Icon
        SplashForm.Text = Globals.Title
        If Wider Then SplashForm.Width = SplashForm.Width + 30
        SplashForm.StartPosition = FormStartPosition.CenterParent
        ' Blocks until the splash is closed, which is why Load can test Success right after this
        ' call.
        SplashForm.ShowDialog()
    End Sub

    '-----------------------------------------------
    'InitializeLabels
    '-----------------------------------------------
    Private Sub InitializeLabels()
        Dim YStartOffset As Integer
        Dim colWidth As Integer
        Dim i, j As Integer

        ' The first grid row is placed 24 pixels below the heading row.
        YStartOffset = 24 + YStartPosition
        colWidth = 104

        ' The grid is indexed (row, column), which is the order Display and AppendToDisplay use
        ' when they write into column 0.
        ReDim Globals.labels(NumberOfLabels, NumberOfColumns - 1)

        For i = 0 To NumberOfLabels - 1
            For j = 0 To NumberOfColumns - 1
                Globals.labels(i, j) = New Label
                ' x = 8 + j * 104, the same formula as the headings; for example, column 2 sits at
                ' 8 + 208 = 216 under its title.
                Globals.labels(i, j).Location = New Point(28 - 20 + j * colWidth, YStartOffset)
                ' Each new label is reset through Labels.EmptyLabel before its alignment and
                ' handlers are set.
                Labels.EmptyLabel(i, j)
                Globals.labels(i, j).TextAlign = ContentAlignment.MiddleLeft

                AddHandler Globals.labels(i, j).MouseDown, AddressOf lblLabelMouseDown
                AddHandler Globals.labels(i, j).DoubleClick, AddressOf lblLabelDoubleClick
                AddHandler Globals.labels(i, j).MouseHover, AddressOf Label_MouseHover

                ' The name is "row column", for example "3 2"; Label_MouseHover splits on the
                ' space and reads the second part as the column number.
                Globals.labels(i, j).Name = i.ToString & " " & j.ToString

                SetTooltip(Globals.labels(i, j), j)

                Panel1.Controls.Add(Globals.labels(i, j))
            Next j
            ' Each row is 24 pixels below the previous one, matching the row step in AddTable.
            YStartOffset = YStartOffset + 24
        Next i


    End Sub

    '------------------------------------------------------
    'SetTooltip
    '------------------------------------------------------
    Private Sub SetTooltip(ByVal lbl As System.Windows.Forms.Label, ByVal column As Integer)
        ' Columns 0 to 5 get their column name as a tooltip; any other column number leaves the
        ' label's tooltip as it was.
        Select Case column
            Case 0
                ToolTip1.SetToolTip(lbl, ColumnNames(column))
            Case 1
                ToolTip1.SetToolTip(lbl, ColumnNames(column))
            Case 2
                ToolTip1.SetToolTip(lbl, ColumnNames(column))
            Case 3
                ToolTip1.SetToolTip(lbl, ColumnNames(column))
            Case 4
                ToolTip1.SetToolTip(lbl, ColumnNames(column))
            Case 5
                ToolTip1.SetToolTip(lbl, ColumnNames(column))

        End Select

    End Sub

    '-----------------------------------------------------
    'InitializeColumns
    'Label column title
    '-----------------------------------------------------
    Private Sub InitializeColumns()
        Dim j As Integer

        Dim YStartOffset As Integer
        Dim colWidth As Integer

        YStartOffset = YStartPosition
        colWidth = 104

        For j = 0 To NumberOfColumns - 1
            ColumnTitle(j) = New Label
            ColumnTitle(j).Location = New Point(28 - 20 + j * colWidth, YStartOffset)

            ' These headings get a Tag of "-2", the same value AddTable gives the table labels,
            ' and they receive no hover handler.
            ColumnTitle(j).Tag = "-2"
            ColumnTitle(j).Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ColumnTitle(j).TextAlign = ContentAlignment.MiddleCenter
            ' Headings share the grid labels' mouse-down handler.
            AddHandler ColumnTitle(j).MouseDown, AddressOf lblLabelMouseDown

            Panel1.Controls.Add(ColumnTitle(j))
        Next j

        ' Titles are bounded by ColumnNames.Length, so ColumnTitle needs at least that many
        ' entries; headings beyond it keep no text or context menu.
        For j = 0 To ColumnNames.Length - 1
            ColumnTitle(j).Text = ColumnNames(j)
            ColumnTitle(j).Name = ColumnNames(j)
            ' Heading right-clicks open ContextMenu1, whose items InitializeMenu enables or
            ' disables with SearchInProgress.
            ColumnTitle(j).ContextMenu = ContextMenu1
        Next

    End Sub

    '-------------------------------------------
    'InitializeToolTip
    '-------------------------------------------
    Private Sub InitializeToolTip()

        ' Delays are in milliseconds: a tip stays 10 seconds, appears after 100 ms, and takes 500
        ' ms to move to another control.
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 500

    End Sub

    '-------------------------------------------
    'InitializeImageList
    '-------------------------------------------
    Private Sub InitializeImageList()

        myImageList = ImageListWhite
        myImageList = ImageListTrans
    End Sub

    '-------------------------------------------
    'CheckHelpExists
    '-------------------------------------------
    Private Sub CheckHelpExists()
        Dim FileName As String
        Dim FileExists As Boolean

        ' The help file is looked for only in the application folder.
        FileName = FileOperations.CombinePathAndBaseFileName(ApplicationFolder, Globals.HelpFileName)

        If System.IO.File.Exists(FileName) = False Then
            FileExists = False
        Else
            FileExists = True
        End If
        ' Both help menu items and the HelpExists flag follow the same single File.Exists check.
        mnuHelpTopics.Enabled = FileExists
        mnuCredits.Enabled = FileExists
        HelpExists = FileExists

    End Sub

    '--------------------------------------------------
    'AddTable
    'Create each button on the table
    '-------------------------------------------

    Private Sub AddTable()       ' Add each new button to the table page.
        Dim i As Integer
        Dim YStartOffset As Integer
        Dim XOffset As Integer
        Dim msize As Size ' System.Drawing.Size

        ' The table's first row lines up with the first grid row, at x = 637 to the right of the
        ' grid.
        YStartOffset = 24 + YStartPosition
        XOffset = 637

        ' One label and one button per resource type name.
        ReDim Table(ResourceName.Length - 1)
        ReDim TableButton(ResourceName.Length - 1)

        For i = 0 To ResourceName.Length - 1
            Table(i) = New Label
            Table(i).Location = New System.Drawing.Point(XOffset, YStartOffset)
            Table(i).Tag = "-2"
            Table(i).TextAlign = ContentAlignment.MiddleLeft

            Panel1.Controls.Add(Table(i))
            TableButton(i) = New System.Windows.Forms.Button
            mSize = New System.Drawing.Size(24, 24)
            TableButton(i).Size = mSize
            ' Each 24 by 24 button sits 104 pixels to the right of its label, on the same row.
            TableButton(i).Location = New System.Drawing.Point(XOffset + 104, YStartOffset)
            TableButton(i).FlatStyle = System.Windows.Forms.FlatStyle.Standard
            TableButton(i).Enabled = True
            TableButton(i).Visible = True
            ' The button's Tag carries the resource type name for that row.
            TableButton(i).Tag = ResourceName(i)

            AddHandler TableButton(i).MouseDown, AddressOf TableButton_MouseDown

            Panel1.Controls.Add(TableButton(i))
            YStartOffset = YStartOffset + 24

        Next i

        ' The blocks below use fixed indexes 0 to 13, so ResourceName needs at least 14 entries in
        ' this order; each index is also the image index passed to Labels.
        i = 0
        Table(i).Text = ResourceName(0)
        Table(i).BackColor = Globals.Aircraft
        Labels.AddImageToLabel(Table(i), 0)
        TableButton(i).BackColor = Globals.Aircraft
        Labels.AddImageToButton(TableButton(i), 0)
        ToolTip1.SetToolTip(TableButton(i), "Aircraft team")

        i = i + 1
        Table(i).Text = ResourceName(1)
        Table(i).BackColor = Globals.ATV
        Labels.AddImageToLabel(Table(i), 1)
        TableButton(i).BackColor = Globals.ATV
        Labels.AddImageToButton(TableButton(i), 1)
        ToolTip1.SetToolTip(TableButton(i), "ATV team")

        i = i + 1
        Table(i).Text = ResourceName(2)
        Table(i).BackColor = Globals.Command
        Labels.AddImageToLabel(Table(i), 2)
        TableButton(i).BackColor = Globals.Command
        Labels.AddImageToButton(TableButton(i), 2)
        ToolTip1.SetToolTip(TableButton(i), "Command team")

        i = i + 1
        Table(i).Text = ResourceName(3)
        Table(i).BackColor = Globals.Crew
        Labels.AddImageToLabel(Table(i), 3)
        TableButton(i).BackColor = Globals.Crew
        Labels.AddImageToButton(TableButton(i), 3)
        ToolTip1.SetToolTip(TableButton(i), "Crew team")

        i = i + 1
        Table(i).Text = ResourceName(4)
        Table(i).BackColor = Globals.Dozer
        Labels.AddImageToLabel(Table(i), 4)
        TableButton(i).BackColor = Globals.Dozer
        Labels.AddImageToButton(TableButton(i), 4)
        ToolTip1.SetToolTip(TableButton(i), "Dozer team")

        i = i + 1
        Table(i).Text = ResourceName(5)
        Table(i).BackColor = Globals.Engine
        Labels.AddImageToLabel(Table(i), 5)
        TableButton(i).BackColor = Globals.Engine
        Labels.AddImageToButton(TableButton(i), 5)
        ToolTip1.SetToolTip(TableButton(i), "Engine team")

        i = i + 1
        Table(i).Text = ResourceName(6)
        Table(i).BackColor = Globals.GroundSearcher
        Labels.AddImageToLabel(Table(i), 6)
        TableButton(i).BackColor = Globals.GroundSearcher
        Labels.AddImageToButton(TableButton(i), 6)
        ToolTip1.SetToolTip(TableButton(i), "Ground Searcher team")

        i = i + 1
        Table(i).Text = ResourceName(7)
        Table(i).BackColor = Globals.GroundVehicle
        Labels.AddImageToLabel(Table(i), 7)
        TableButton(i).BackColor = Globals.GroundVehicle
        Labels.AddImageToButton(TableButton(i), 7)
        ToolTip1.SetToolTip(TableButton(i), "Ground Vehicle team")

        i = i + 1
        Table(i).Text = ResourceName(8)
        Table(i).BackColor = Globals.Helicopter
        Labels.AddImageToLabel(Table(i), 8)
        TableButton(i).BackColor = Globals.Helicopter
        Labels.AddImageToButton(TableButton(i), 8)
        ToolTip1.SetToolTip(TableButton(i), "Helicopter team")

        i = i + 1
        Table(i).Text = ResourceName(9)
        Table(i).BackColor = Globals.HorsePatrol
        Labels.AddImageToLabel(Table(i), 9)
        TableButton(i).BackColor = Globals.HorsePatrol
        Labels.AddImageToButton(TableButton(i), 9)
        ToolTip1.SetToolTip(TableButton(i), "Horse Patrol team")


        i = i + 1
        Table(i).Text = ResourceName(10)
        Table(i).BackColor = Globals.K9
        Labels.AddImageToLabel(Table(i), 10)
        TableButton(i).BackColor = Globals.K9
        Labels.AddImageToButton(TableButton(i), 10)
        ToolTip1.SetToolTip(TableButton(i), "K9 team")

        i = i + 1
        Table(i).Text = ResourceName(11)
        Table(i).BackColor = Globals.Miscellaneous
        Labels.AddImageToLabel(Table(i), 11)
        TableButton(i).BackColor = Globals.Miscellaneous
        Labels.AddImageToButton(TableButton(i), 11)
        ToolTip1.SetToolTip(TableButton(i), "Miscellaneous team")

        i = i + 1
        Table(i).Text = ResourceName(12)
        Table(i).BackColor = Globals.Personnel
        Labels.AddImageToLabel(Table(i), 12)
        TableButton(i).BackColor = Globals.Personnel
        Labels.AddImageToButton(TableButton(i), 12)
        ToolTip1.SetToolTip(TableButton(i), "Personnel team")


        i = i + 1
        Table(i).Text = ResourceName(13)
        Table(i).BackColor = WaterCraft
        Labels.AddImageToLabel(Table(i), 13)
        TableButton(i).BackColor = WaterCraft
        Labels.AddImageToButton(TableButton(i), 13)
        ToolTip1.SetToolTip(TableButton(i), "Water Searcher team")

    End Sub

    '----------------------------------------------
    'Display
    '----------------------------------------------
    Public Shared Sub Display()
        Dim i As Integer
        Dim IDX As Integer

        'Sort the labels
        System.Array.Sort(myperson, New ResourceComparer())

        ' After sorting, each resource's Row is its position in the sorted array, and every
        ' resource is placed in column 0.
        For i = 0 To myperson.Length - 1
            myperson(i).Row = i
            myperson(i).Column = 0
            Globals.labels(i, 0).BackColor = myperson(i).Color
            ' Shows "Name, FirstName" when a first name exists, otherwise just the name.
            If myperson(i).FirstName.Length > 0 Then
                Globals.labels(i, 0).Text = myperson(i).Name & ", " & myperson(i).FirstName
            Else
                Globals.labels(i, 0).Text = myperson(i).Name
            End If
            ' Text is cut to its first 30 characters to fit the label.
            If Globals.labels(i, 0).Text.Length > 30 Then
                Globals.labels(i, 0).Text = Globals.labels(i, 0).Text.Substring(0, 30)
            End If

            IDX = i
            ' The tag holds the resource ID, which Label_MouseHover turns back into an index with
            ' MakeString.GetResourceNumber.
            Globals.labels(i, 0).Tag = myperson(IDX).ID

            Labels.AddImages(i, Globals.labels(i, 0))

        Next i

    End Sub

    ''' <summary>
    ''' Places one resource in the first free row of column 0 without re-sorting, unlike Display.
    ''' </summary>
    Public Shared Sub AppendToDisplay(ByVal resourcenumber As Integer)
        Dim firstrowfree, i As Integer

        i = resourcenumber
        firstrowfree = Labels.GetFirstFreeRowInColumn(0)

        ' -3 from GetFirstFreeRowInColumn is treated as no usable row; only the message is shown
        ' and nothing is changed.
        If firstrowfree = -3 Then
            MsgBox("Problem in ROW")

        Else

            myperson(i).Row = firstrowfree
            myperson(i).Column = 0
            Globals.labels(firstrowfree, 0).BackColor = myperson(i).Color
            If myperson(i).FirstName.Length > 0 Then
                Globals.labels(firstrowfree, 0).Text = myperson(i).Name & ", " & myperson(i).FirstName
            Else
                Globals.labels(firstrowfree, 0).Text = myperson(i).Name
            End If
            If Globals.labels(firstrowfree, 0).Text.Length > 30 Then
                Globals.labels(firstrowfree, 0).Text = Globals.labels(firstrowfree, 0).Text.Substring(0, 30)
            End If
            Globals.labels(firstrowfree, 0).Tag = myperson(resourcenumber).ID

            ' AddImages is passed the resource index here, while Display passes the row index.
            Labels.AddImages(i, Globals.labels(firstrowfree, 0))

        End If


    End Sub

    '----------------------------------------------------------------
    'InitializeBits (My Bits)
    '----------------------------------------------------------------
    Private Sub InitializeBits()
        Dim i As Integer
        ReDim Bits(NumberOfColumns - 1)
        For i = 0 To NumberOfColumns - 1
            ' Column i gets 2 to the power i, so the values are 1, 2, 4, 8 and so on; for example,
            ' column 3 gets 8. CInt turns the Double result of ^ into an Integer.
            Bits(i) = CInt(2 ^ i)
        Next i
    End Sub

    '----------------------------------------------------------------
    'InitializeGlobalMenu (My Global Menu)
    '----------------------------------------------------------------
    Private Sub InitializeGlobalMenu()
        ' Publishes the form and its menus so Shared methods can reach them; InitializeMenu
        ' depends on every reference set here.
        Globals.frmSARTCards = Me

        Globals.mnuSaveResourceFile = Me.mnuSaveResourceFile
        Globals.mnuSaveStatus = Me.mnuSaveStatus
        Globals.mnuAutoSaveStatus = Me.mnuAutoSaveStatus
        Globals.mnuSearch = Me.mnuSearch
        Globals.mnuLog = Me.mnuLog
        Globals.mnuOpenDemo = Me.mnuOpenDemo
        Globals.ContextMenu1 = Me.ContextMenu1
        Globals.mnuClearResources = Me.mnuClearResources
        Globals.mnuOperationalPeriod = Me.mnuOperationalPeriod
        Globals.mnuReports = Me.mnuReports
        Globals.mnuSavePartialStatus = Me.mnuSavePartialStatus
        Globals.Toolbar1 = Me.ToolBar1
        Globals.mnuShowAll = Me.mnuShowAll

        Globals.mnuHideIcons = Me.mnuHideIcons
        Globals.mnuSortColumns = Me.mnuSortColumns

    End Sub

    '-------------------------------------------------------------
    'InititalizeMenu
    '   The array holding the TableButtons =TableButton(Row)
    '-------------------------------------------------------------
    Public Shared Sub InitializeMenu()
        '  Enable all menu items that can be used AFTER an incident has been loaded or started.
        '  These should have been DIS-abled before.

        Dim tf As Boolean

        ' tf simply mirrors SearchInProgress.
        If SearchInProgress = True Then

            tf = True
        Else
            tf = False
        End If

        Globals.mnuSaveResourceFile.Enabled = tf
        Globals.mnuSaveStatus.Enabled = tf
        Globals.mnuAutoSaveStatus.Enabled = tf
        Globals.mnuSearch.Enabled = tf
        Globals.mnuShowAll.Enabled = tf
        Globals.mnuLog.Enabled = tf
        ' Opening the demo is the one item with the opposite state: it is only available when no
        ' search is in progress.
        Globals.mnuOpenDemo.Enabled = Not tf
        Globals.mnuClearResources.Enabled = tf
        Globals.mnuOperationalPeriod.Enabled = tf
        Globals.mnuReports.Enabled = tf
        Globals.mnuSavePartialStatus.Enabled = tf
        Globals.Toolbar1.Enabled = tf
        Globals.mnuHideIcons.Enabled = tf
        Globals.mnuSortColumns.Enabled = tf

        Dim i As Integer
        For i = 0 To ResourceName.Length - 1
            ' The table buttons follow OutOfRoom, not tf: they are enabled exactly when OutOfRoom
            ' is False.
            TableButton(i).Enabled = OutOfRoom = False
        Next i

        'This is for the buttons (aircraft, etc.) on the top
        mToolBar1.Enabled = OutOfRoom = False

        '   This is for the Resources column pull down
        For i = 0 To Globals.ContextMenu1.MenuItems.Count - 1
            ' Every item in the column context menu follows tf.
            Globals.ContextMenu1.MenuItems(i).Enabled = tf
        Next i

    End Sub

    '-------------------------------------------------------------
    'OnClosing
    '-------------------------------------------------------------
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Only No cancels the close; any other answer lets the form close.
        Select Case MsgBox("Are you sure you want to exit?", MsgBoxStyle.YesNo, CStr(Globals.Title))
            Case MsgBoxResult.No 'user selected no 
                ' Do not close the window 
                e.Cancel = True
            Case Else
                ' The save prompt appears only while an incident is in progress; answering No
                ' closes without saving.
                If SearchInProgress = True Then
                    Select Case MsgBox("You have an incident in progress.  Would you like to save its status?", MsgBoxStyle.YesNo, CStr(Globals.Title))
                        Case MsgBoxResult.Yes
                            MakeString.SaveStatus()
                    End Select
                End If
                'don't do anything and let the form close... 
        End Select


    End Sub

    '--------------------------------------------------------------------------------------------------------------------
    'Label_MouseHover
    'If the tag is
    '       -1 then it is one of the labels in a row, and the column name is shown
    '       otherwise the resource details are shown
    '--------------------------------------------------------------------------------------------------------------------
    Private Sub Label_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim thislabel As System.Windows.Forms.Label
        Dim ResourceNumber As Integer


        thislabel = CType(sender, Windows.Forms.Label)
        ' A Tag that converts to -1 takes the column-name tooltip path; any other tag is treated
        ' as a resource ID.
        If CType(thislabel.Tag, Integer) = -1 Then
            Dim ColumnInfo() As String
            Dim ColNumber As Integer

            ' The name has the form "row column", so element 1 of the split is the column number
            ' used for the tooltip.
            ColumnInfo = thislabel.Name.Split(New Char() {" "c})

            ColNumber = CInt(CType(ColumnInfo(1), String))

            SetTooltip(thislabel, ColNumber)
        Else
            ' While mFromLabelText holds text, hovering shows no resource details.
            If mFromLabelText.Length <> 0 Then
                Exit Sub
            End If

            ' In VB, comparing a string with Nothing treats an empty string as equal, so this test
            ' already skips empty labels.
            If thislabel.Text <> Nothing Then
                If thislabel.Text.Length > 0 Then
                    ' Turns the ID in the tag into a resource index; -1 means no matching
                    ' resource, and then no tooltip is set.
                    ResourceNumber = MakeString.GetResourceNumber(CInt(thislabel.Tag))

                    If ResourceNumber <> -1 Then
                        Dim TipString As String
                        TipString = MakeString.ForTooltip(ResourceNumber)
                        ' The tooltip is the resource details followed by its team members.
                        TipString = TipString & MakeString.MakeTeamMembersString(ResourceNumber)
                        ToolTip1.SetToolTip(thislabel, TipString)
                    End If
                End If
            End If
        End If


    End Sub

End Class
