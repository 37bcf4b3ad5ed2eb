Partial Public Class frmReportAll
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
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Agency As System.Windows.Forms.ColumnHeader
    Friend WithEvents Name1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwResults As ExtListView.ExtListView
    Friend WithEvents CheckIn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents Assigned As System.Windows.Forms.ColumnHeader
    Friend WithEvents Available As System.Windows.Forms.ColumnHeader
    Friend WithEvents OOS As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvwResults = New ExtListView.ExtListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Name1 = New System.Windows.Forms.ColumnHeader
        Me.Agency = New System.Windows.Forms.ColumnHeader
        Me.CheckIn = New System.Windows.Forms.ColumnHeader
        Me.Assigned = New System.Windows.Forms.ColumnHeader
        Me.Available = New System.Windows.Forms.ColumnHeader
        Me.OOS = New System.Windows.Forms.ColumnHeader
        Me.CheckOut = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuSaveToCSVFile = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwResults
        '
        Me.lvwResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Name1, Me.Agency, Me.CheckIn, Me.Assigned, Me.Available, Me.OOS, Me.CheckOut})
        Me.lvwResults.ContextMenu = Me.ContextMenu1
        Me.lvwResults.FullRowSelect = True
        Me.lvwResults.GridLines = True
        Me.lvwResults.Location = New System.Drawing.Point(12, 8)
        Me.lvwResults.MultiSelect = False
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(768, 376)
        Me.lvwResults.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwResults.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lvwResults, "Right click to save")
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
        'Agency
        '
        Me.Agency.Text = "Agency"
        '
        'CheckIn
        '
        Me.CheckIn.Text = "Checked In"
        '
        'Assigned
        '
        Me.Assigned.Text = "Assigned"
        Me.Assigned.Width = 85
        '
        'Available
        '
        Me.Available.Text = "Available"
        '
        'OOS
        '
        Me.OOS.Text = "Out Of Service"
        '
        'CheckOut
        '
        Me.CheckOut.Text = "Checked Out"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveToCSVFile})
        '
        'mnuSaveToCSVFile
        '
        Me.mnuSaveToCSVFile.Index = 0
        Me.mnuSaveToCSVFile.Text = "Save To CSV File"
        '
        'frmReportAll
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 398)
        Me.Controls.Add(Me.lvwResults)
        Me.Name = "frmReportAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report: All"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSaveToCSVFile As System.Windows.Forms.MenuItem

End Class
