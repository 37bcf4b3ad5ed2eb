Partial Class frmSearchResults

    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwResults As ExtListView.ExtListView
    Friend WithEvents Agency As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkillEquipment As System.Windows.Forms.ColumnHeader
    Friend WithEvents Name1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Kind As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSaveToCSVFile As System.Windows.Forms.MenuItem
    Friend WithEvents Qualifications As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents Comments As System.Windows.Forms.ColumnHeader
    Friend WithEvents Team As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuColor As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvwResults = New ExtListView.ExtListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Name1 = New System.Windows.Forms.ColumnHeader
        Me.Team = New System.Windows.Forms.ColumnHeader
        Me.Agency = New System.Windows.Forms.ColumnHeader
        Me.Kind = New System.Windows.Forms.ColumnHeader
        Me.SkillEquipment = New System.Windows.Forms.ColumnHeader
        Me.Qualifications = New System.Windows.Forms.ColumnHeader
        Me.Status = New System.Windows.Forms.ColumnHeader
        Me.Comments = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuSaveToCSVFile = New System.Windows.Forms.MenuItem
        Me.mnuColor = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwResults
        '
        Me.lvwResults.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Name1, Me.Team, Me.Agency, Me.Kind, Me.SkillEquipment, Me.Qualifications, Me.Status, Me.Comments})
        Me.lvwResults.ContextMenu = Me.ContextMenu1
        Me.lvwResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwResults.FullRowSelect = True
        Me.lvwResults.GridLines = True
        Me.lvwResults.Location = New System.Drawing.Point(0, 0)
        Me.lvwResults.MultiSelect = False
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(792, 525)
        Me.lvwResults.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwResults.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lvwResults, "Right click for more options")
        Me.lvwResults.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "ID"
        Me.ID.Width = 0
        '
        'Name1
        '
        Me.Name1.Text = "Name"
        '
        'Team
        '
        Me.Team.Text = "Team"
        '
        'Agency
        '
        Me.Agency.Text = "Agency"
        '
        'Kind
        '
        Me.Kind.Text = "Kind"
        '
        'SkillEquipment
        '
        Me.SkillEquipment.Text = "Skills/Equipment"
        '
        'Qualifications
        '
        Me.Qualifications.Text = "Qualifications"
        '
        'Status
        '
        Me.Status.Text = "Column/Status"
        '
        'Comments
        '
        Me.Comments.Text = "Comments"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveToCSVFile, Me.mnuColor})
        '
        'mnuSaveToCSVFile
        '
        Me.mnuSaveToCSVFile.Index = 0
        Me.mnuSaveToCSVFile.Text = "Save To CSV File"
        '
        'mnuColor
        '
        Me.mnuColor.Index = 1
        Me.mnuColor.Text = "Color"
        '
        'frmSearchResults
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 525)
        Me.Controls.Add(Me.lvwResults)
        Me.Name = "frmSearchResults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Results"
        Me.ResumeLayout(False)

    End Sub

End Class
