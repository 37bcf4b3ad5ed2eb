Partial Public Class frmCommandStructure
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuMoveToBottomOfColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveToTopOfColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveAllToBottom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveAllToTop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInformation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToBottom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoToTop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSaveToJPGFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenamePosition As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar4 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuHideUnusedIcon As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCommandStructure))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuSaveStatus = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuRenamePosition = New System.Windows.Forms.MenuItem
        Me.mnuBar4 = New System.Windows.Forms.MenuItem
        Me.mnuMoveToBottomOfColumn = New System.Windows.Forms.MenuItem
        Me.mnuMoveAllToBottom = New System.Windows.Forms.MenuItem
        Me.mnuBar1 = New System.Windows.Forms.MenuItem
        Me.mnuMoveToTopOfColumn = New System.Windows.Forms.MenuItem
        Me.mnuMoveAllToTop = New System.Windows.Forms.MenuItem
        Me.mnuBar2 = New System.Windows.Forms.MenuItem
        Me.mnuInformation = New System.Windows.Forms.MenuItem
        Me.mnuBar3 = New System.Windows.Forms.MenuItem
        Me.mnuHideUnusedIcon = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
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
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(1, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 488)
        Me.Panel1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Panel1, "Right-click for various options.")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveStatus, Me.MenuItem4, Me.mnuRenamePosition, Me.mnuBar4, Me.mnuMoveToBottomOfColumn, Me.mnuMoveAllToBottom, Me.mnuBar1, Me.mnuMoveToTopOfColumn, Me.mnuMoveAllToTop, Me.mnuBar2, Me.mnuInformation, Me.mnuBar3, Me.mnuHideUnusedIcon, Me.MenuItem2, Me.mnuPrint, Me.mnuSaveToJPGFile, Me.MenuItem1, Me.mnuGoToTop, Me.mnuGoToBottom, Me.MenuItem3, Me.mnuClose, Me.mnuHelp})
        '
        'mnuSaveStatus
        '
        Me.mnuSaveStatus.Index = 0
        Me.mnuSaveStatus.Text = "Save Status"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnuRenamePosition
        '
        Me.mnuRenamePosition.Index = 2
        Me.mnuRenamePosition.Text = "Rename ICS Position"
        '
        'mnuBar4
        '
        Me.mnuBar4.Index = 3
        Me.mnuBar4.Text = "-"
        '
        'mnuMoveToBottomOfColumn
        '
        Me.mnuMoveToBottomOfColumn.Index = 4
        Me.mnuMoveToBottomOfColumn.Text = "Move Card To Bottom Of Column"
        '
        'mnuMoveAllToBottom
        '
        Me.mnuMoveAllToBottom.Index = 5
        Me.mnuMoveAllToBottom.Text = "Move All Unused Cards To Bottom"
        '
        'mnuBar1
        '
        Me.mnuBar1.Index = 6
        Me.mnuBar1.Text = "-"
        '
        'mnuMoveToTopOfColumn
        '
        Me.mnuMoveToTopOfColumn.Index = 7
        Me.mnuMoveToTopOfColumn.Text = "Move Card To Top Of Column"
        '
        'mnuMoveAllToTop
        '
        Me.mnuMoveAllToTop.Index = 8
        Me.mnuMoveAllToTop.Text = "Move All Unused Cards To Top"
        '
        'mnuBar2
        '
        Me.mnuBar2.Index = 9
        Me.mnuBar2.Text = "-"
        '
        'mnuInformation
        '
        Me.mnuInformation.Index = 10
        Me.mnuInformation.Text = "Resource Information"
        '
        'mnuBar3
        '
        Me.mnuBar3.Index = 11
        Me.mnuBar3.Text = "-"
        '
        'mnuHideUnusedIcon
        '
        Me.mnuHideUnusedIcon.Index = 12
        Me.mnuHideUnusedIcon.Text = "Hide Unused Icons"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 13
        Me.MenuItem2.Text = "-"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 14
        Me.mnuPrint.Text = "Print"
        '
        'mnuSaveToJPGFile
        '
        Me.mnuSaveToJPGFile.Index = 15
        Me.mnuSaveToJPGFile.Text = "Save To JPG File"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 16
        Me.MenuItem1.Text = "-"
        '
        'mnuGoToTop
        '
        Me.mnuGoToTop.Index = 17
        Me.mnuGoToTop.Text = "Go To Top"
        '
        'mnuGoToBottom
        '
        Me.mnuGoToBottom.Index = 18
        Me.mnuGoToBottom.Text = "Go To Bottom"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 19
        Me.MenuItem3.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 20
        Me.mnuClose.Text = "Close"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 21
        Me.mnuHelp.Text = "Help"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmCommandStructure
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(766, 504)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCommandStructure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Command T-Cards Structure"
        Me.ResumeLayout(False)

    End Sub

End Class
