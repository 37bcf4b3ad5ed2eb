Option Strict Off
Option Explicit On

Partial Class frmReportHours

#Region "Windows Form Designer generated code "
    Private components As System.ComponentModel.IContainer
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Agency As System.Windows.Forms.ColumnHeader
    Friend WithEvents Name1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwResults As ExtListView.ExtListView
    Friend WithEvents CheckInOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents Home As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckIn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents LeaveHome As System.Windows.Forms.ColumnHeader
    Friend WithEvents ReturnHome As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSaveHoursToCSVFile As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.lvwResults = New ExtListView.ExtListView
		Me.ID = New System.Windows.Forms.ColumnHeader
		Me.Name1 = New System.Windows.Forms.ColumnHeader
		Me.Agency = New System.Windows.Forms.ColumnHeader
		Me.CheckIn = New System.Windows.Forms.ColumnHeader
		Me.CheckOut = New System.Windows.Forms.ColumnHeader
		Me.CheckInOut = New System.Windows.Forms.ColumnHeader
		Me.LeaveHome = New System.Windows.Forms.ColumnHeader
		Me.ReturnHome = New System.Windows.Forms.ColumnHeader
		Me.Home = New System.Windows.Forms.ColumnHeader
		Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
		Me.mnuSaveHoursToCSVFile = New System.Windows.Forms.MenuItem
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuspendLayout()
		'
		'lvwResults
		'
		Me.lvwResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Name1, Me.Agency, Me.CheckIn, Me.CheckOut, Me.CheckInOut, Me.LeaveHome, Me.ReturnHome, Me.Home})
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
		'CheckOut
		'
		Me.CheckOut.Text = "Checked Out"
		'
		'CheckInOut
		'
		Me.CheckInOut.Text = "In/Out"
		Me.CheckInOut.Width = 85
		'
		'LeaveHome
		'
		Me.LeaveHome.Text = "Leave ""Home"""
		'
		'ReturnHome
		'
		Me.ReturnHome.Text = "Return ""Home"""
		'
		'Home
		'
		Me.Home.Text = "Leave/Return"
		Me.Home.Width = 119
		'
		'ContextMenu1
		'
		Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveHoursToCSVFile})
		'
		'mnuSaveHoursToCSVFile
		'
		Me.mnuSaveHoursToCSVFile.Index = 0
		Me.mnuSaveHoursToCSVFile.Text = "Save To CSV File"
		'
		'frmReportHours
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(792, 398)
		Me.Controls.Add(Me.lvwResults)
		Me.Name = "frmReportHours"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Report: Hours Checked Out"
		Me.ResumeLayout(False)

	End Sub
#End Region

End Class
