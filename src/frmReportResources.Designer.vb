Partial Class frmReportResources
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents lvwResults As ExtListView.ExtListView
    Friend WithEvents CheckIn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents Resource As System.Windows.Forms.ColumnHeader
    Friend WithEvents Resource1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Assigned As System.Windows.Forms.ColumnHeader
    Friend WithEvents Available As System.Windows.Forms.ColumnHeader
    Friend WithEvents OOS As System.Windows.Forms.ColumnHeader
    Friend WithEvents Blank As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSaveToCSVFile As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvwResults = New ExtListView.ExtListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.Resource = New System.Windows.Forms.ColumnHeader
        Me.Resource1 = New System.Windows.Forms.ColumnHeader
        Me.CheckIn = New System.Windows.Forms.ColumnHeader
        Me.Assigned = New System.Windows.Forms.ColumnHeader
        Me.Available = New System.Windows.Forms.ColumnHeader
        Me.OOS = New System.Windows.Forms.ColumnHeader
        Me.CheckOut = New System.Windows.Forms.ColumnHeader
        Me.Blank = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuSaveToCSVFile = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwResults
        '
        Me.lvwResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Resource, Me.Resource1, Me.CheckIn, Me.Assigned, Me.Available, Me.OOS, Me.CheckOut, Me.Blank})
        Me.lvwResults.ContextMenu = Me.ContextMenu1
        Me.lvwResults.FullRowSelect = True
        Me.lvwResults.GridLines = True
        Me.lvwResults.Location = New System.Drawing.Point(12, 8)
        Me.lvwResults.MultiSelect = False
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(520, 256)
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
        'Resource
        '
        Me.Resource.Text = "Kind Of Resource"
        Me.Resource.Width = 102
        '
        'Resource1
        '
        Me.Resource1.Text = "Resource"
        Me.Resource1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckIn
        '
        Me.CheckIn.Text = "Checked In"
        Me.CheckIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckIn.Width = 72
        '
        'Assigned
        '
        Me.Assigned.Text = "Assigned"
        Me.Assigned.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Available
        '
        Me.Available.Text = "Available"
        Me.Available.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OOS
        '
        Me.OOS.Text = "Out Of Service"
        Me.OOS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OOS.Width = 83
        '
        'CheckOut
        '
        Me.CheckOut.Text = "Checked Out"
        Me.CheckOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckOut.Width = 75
        '
        'Blank
        '
        Me.Blank.Text = ""
        Me.Blank.Width = 0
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
        'frmReportResources
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 254)
        Me.Controls.Add(Me.lvwResults)
        Me.Name = "frmReportResources"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report: Resources"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
