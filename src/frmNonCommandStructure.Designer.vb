Partial Class frmNonCommandStructure
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuMoveToBottomOfColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveToTopOfColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInformation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToBottom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToTop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveToJPGFile As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenamePosition As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar4 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExposeAllFieldResources As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInsertAllFieldResourcesH As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInsertAllFieldResourcesV As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAircraft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAircraftH As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveCard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInsertAssignedResourcesByKind As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuExposeAllFieldResources = New System.Windows.Forms.MenuItem
        Me.mnuInsertAllFieldResourcesH = New System.Windows.Forms.MenuItem
        Me.mnuInsertAllFieldResourcesV = New System.Windows.Forms.MenuItem
        Me.mnuInsertAssignedResourcesByKind = New System.Windows.Forms.MenuItem
        Me.mnuAircraft = New System.Windows.Forms.MenuItem
        Me.mnuAircraftH = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.mnuRemoveCard = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSaveStatus = New System.Windows.Forms.MenuItem
        Me.mnuBar10 = New System.Windows.Forms.MenuItem
        Me.mnuRenamePosition = New System.Windows.Forms.MenuItem
        Me.mnuBar4 = New System.Windows.Forms.MenuItem
        Me.mnuMoveToBottomOfColumn = New System.Windows.Forms.MenuItem
        Me.mnuMoveToTopOfColumn = New System.Windows.Forms.MenuItem
        Me.mnuBar2 = New System.Windows.Forms.MenuItem
        Me.mnuInformation = New System.Windows.Forms.MenuItem
        Me.mnuBar3 = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuSaveToJPGFile = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuGoToTop = New System.Windows.Forms.MenuItem
        Me.mnuGoToBottom = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(1, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 488)
        Me.Panel1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Panel1, "Right-click for various options.")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExposeAllFieldResources, Me.mnuInsertAssignedResourcesByKind, Me.mnuRemoveCard, Me.MenuItem2, Me.mnuSaveStatus, Me.mnuBar10, Me.mnuRenamePosition, Me.mnuBar4, Me.mnuMoveToBottomOfColumn, Me.mnuMoveToTopOfColumn, Me.mnuBar2, Me.mnuInformation, Me.mnuBar3, Me.mnuPrint, Me.mnuSaveToJPGFile, Me.MenuItem1, Me.mnuGoToTop, Me.mnuGoToBottom, Me.MenuItem3, Me.mnuClose, Me.mnuHelp})
        '
        'mnuExposeAllFieldResources
        '
        Me.mnuExposeAllFieldResources.Index = 0
        Me.mnuExposeAllFieldResources.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInsertAllFieldResourcesH, Me.mnuInsertAllFieldResourcesV})
        Me.mnuExposeAllFieldResources.Text = "Insert All Assigned Resources"
        '
        'mnuInsertAllFieldResourcesH
        '
        Me.mnuInsertAllFieldResourcesH.Index = 0
        Me.mnuInsertAllFieldResourcesH.Text = "Horizontally"
        '
        'mnuInsertAllFieldResourcesV
        '
        Me.mnuInsertAllFieldResourcesV.Index = 1
        Me.mnuInsertAllFieldResourcesV.Text = "Vertically"
        '
        'mnuInsertAssignedResourcesByKind
        '
        Me.mnuInsertAssignedResourcesByKind.Index = 1
        Me.mnuInsertAssignedResourcesByKind.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAircraft, Me.MenuItem4, Me.MenuItem6, Me.MenuItem7, Me.MenuItem42, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
        Me.mnuInsertAssignedResourcesByKind.Text = "Insert Assigned Resources By Kind"
        '
        'mnuAircraft
        '
        Me.mnuAircraft.Index = 0
        Me.mnuAircraft.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAircraftH, Me.MenuItem29})
        Me.mnuAircraft.Text = "Aircraft"
        '
        'mnuAircraftH
        '
        Me.mnuAircraftH.Index = 0
        Me.mnuAircraftH.Text = "Horizontally"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 1
        Me.MenuItem29.Text = "Vertically"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem28, Me.MenuItem41})
        Me.MenuItem4.Text = "ATV/Snowmobile"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 0
        Me.MenuItem28.Text = "Horizontally"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 1
        Me.MenuItem41.Text = "Vertically"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem27, Me.MenuItem40})
        Me.MenuItem6.Text = "Command"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 0
        Me.MenuItem27.Text = "Horizontally"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 1
        Me.MenuItem40.Text = "Vertically"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem26, Me.MenuItem39})
        Me.MenuItem7.Text = "Crew"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 0
        Me.MenuItem26.Text = "Horizontally"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 1
        Me.MenuItem39.Text = "Vertically"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 4
        Me.MenuItem42.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem43, Me.MenuItem44})
        Me.MenuItem42.Text = "Dozer"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 0
        Me.MenuItem43.Text = "Horizontally"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 1
        Me.MenuItem44.Text = "Vertically"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem25, Me.MenuItem38})
        Me.MenuItem8.Text = "Engine"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 0
        Me.MenuItem25.Text = "Horizontally"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 1
        Me.MenuItem38.Text = "Vertically"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem24, Me.MenuItem37})
        Me.MenuItem9.Text = "Ground Searcher"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 0
        Me.MenuItem24.Text = "Horizontally"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 1
        Me.MenuItem37.Text = "Vertically"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem36})
        Me.MenuItem10.Text = "Ground Vehicle"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Horizontally"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 1
        Me.MenuItem36.Text = "Vertically"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem35})
        Me.MenuItem11.Text = "Helicopter"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 0
        Me.MenuItem22.Text = "Horizontally"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 1
        Me.MenuItem35.Text = "Vertically"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 9
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem21, Me.MenuItem34})
        Me.MenuItem12.Text = "Horse Patrol"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 0
        Me.MenuItem21.Text = "Horizontally"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 1
        Me.MenuItem34.Text = "Vertically"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 10
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem20, Me.MenuItem33})
        Me.MenuItem13.Text = "K9"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 0
        Me.MenuItem20.Text = "Horizontally"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 1
        Me.MenuItem33.Text = "Vertically"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 11
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem19, Me.MenuItem32})
        Me.MenuItem14.Text = "Miscellaneous"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 0
        Me.MenuItem19.Text = "Horizontally"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 1
        Me.MenuItem32.Text = "Vertically"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 12
        Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18, Me.MenuItem31})
        Me.MenuItem15.Text = "Personnel"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 0
        Me.MenuItem18.Text = "Horizontally"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 1
        Me.MenuItem31.Text = "Vertically"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 13
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem30})
        Me.MenuItem16.Text = "Water Searcher"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "Horizontally"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 1
        Me.MenuItem30.Text = "Vertically"
        '
        'mnuRemoveCard
        '
        Me.mnuRemoveCard.Index = 2
        Me.mnuRemoveCard.Text = "Remove Card"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'mnuSaveStatus
        '
        Me.mnuSaveStatus.Index = 4
        Me.mnuSaveStatus.Text = "Save Status"
        '
        'mnuBar10
        '
        Me.mnuBar10.Index = 5
        Me.mnuBar10.Text = "-"
        '
        'mnuRenamePosition
        '
        Me.mnuRenamePosition.Index = 6
        Me.mnuRenamePosition.Text = "Rename Assigned Resource Header"
        '
        'mnuBar4
        '
        Me.mnuBar4.Index = 7
        Me.mnuBar4.Text = "-"
        '
        'mnuMoveToBottomOfColumn
        '
        Me.mnuMoveToBottomOfColumn.Index = 8
        Me.mnuMoveToBottomOfColumn.Text = "Move Card To Bottom Of Column"
        '
        'mnuMoveToTopOfColumn
        '
        Me.mnuMoveToTopOfColumn.Index = 9
        Me.mnuMoveToTopOfColumn.Text = "Move Card To Top Of Column"
        '
        'mnuBar2
        '
        Me.mnuBar2.Index = 10
        Me.mnuBar2.Text = "-"
        '
        'mnuInformation
        '
        Me.mnuInformation.Enabled = False
        Me.mnuInformation.Index = 11
        Me.mnuInformation.Text = "Resource Information"
        Me.mnuInformation.Visible = False
        '
        'mnuBar3
        '
        Me.mnuBar3.Enabled = False
        Me.mnuBar3.Index = 12
        Me.mnuBar3.Text = "-"
        Me.mnuBar3.Visible = False
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 13
        Me.mnuPrint.Text = "Print"
        '
        'mnuSaveToJPGFile
        '
        Me.mnuSaveToJPGFile.Index = 14
        Me.mnuSaveToJPGFile.Text = "Save To JPG File"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 15
        Me.MenuItem1.Text = "-"
        '
        'mnuGoToTop
        '
        Me.mnuGoToTop.Index = 16
        Me.mnuGoToTop.Text = "Go To Top"
        '
        'mnuGoToBottom
        '
        Me.mnuGoToBottom.Index = 17
        Me.mnuGoToBottom.Text = "Go To Bottom"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 18
        Me.MenuItem3.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 19
        Me.mnuClose.Text = "Close"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 20
        Me.mnuHelp.Text = "Help"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmNonCommandStructure
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(766, 504)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmNonCommandStructure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Assigned Resources T-Cards Structure"
        Me.ResumeLayout(False)

    End Sub

End Class
