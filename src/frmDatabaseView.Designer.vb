Partial Class frmDatabaseView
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

    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Agency As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkillEquipment As System.Windows.Forms.ColumnHeader
    Friend WithEvents Name1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Kind As System.Windows.Forms.ColumnHeader
    Friend WithEvents FirstName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Active As System.Windows.Forms.ColumnHeader
    Friend WithEvents Qualifications As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lvwDatabase As ExtListView.ExtListView
    Friend WithEvents btnAddResource As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDeleteResource As System.Windows.Forms.Button
    Friend WithEvents Landline As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mobile As System.Windows.Forms.ColumnHeader
    Friend WithEvents Rx As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tx As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tone As System.Windows.Forms.ColumnHeader
    Friend WithEvents Comment As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuFindInName As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuExportAllToFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFind As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInAnyField As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInAgency As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInKindOfResource As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInQualifications As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInSkillsEquipment As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindActive As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInactive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCheck As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowCheckboxes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHideCheckboxes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectCheckAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectCheckSome As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportChecked As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowAllResources As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportAllToTCards As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportCheckedToTCards As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportCheckedToFile As System.Windows.Forms.MenuItem
    Friend WithEvents ChannelName As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintToFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintToPrinter As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToCSVFile As System.Windows.Forms.MenuItem
    Friend WithEvents IDResouce As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuExportToCSVFile As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDatabaseView))
        Me.lvwDatabase = New ExtListView.ExtListView()
        Me.ID = New System.Windows.Forms.ColumnHeader()
        Me.Name1 = New System.Windows.Forms.ColumnHeader()
        Me.FirstName = New System.Windows.Forms.ColumnHeader()
        Me.Agency = New System.Windows.Forms.ColumnHeader()
        Me.Kind = New System.Windows.Forms.ColumnHeader()
        Me.SkillEquipment = New System.Windows.Forms.ColumnHeader()
        Me.Qualifications = New System.Windows.Forms.ColumnHeader()
        Me.Active = New System.Windows.Forms.ColumnHeader()
        Me.Landline = New System.Windows.Forms.ColumnHeader()
        Me.Mobile = New System.Windows.Forms.ColumnHeader()
        Me.Rx = New System.Windows.Forms.ColumnHeader()
        Me.Tx = New System.Windows.Forms.ColumnHeader()
        Me.ChannelName = New System.Windows.Forms.ColumnHeader()
        Me.Tone = New System.Windows.Forms.ColumnHeader()
        Me.Comment = New System.Windows.Forms.ColumnHeader()
        Me.IDResouce = New System.Windows.Forms.ColumnHeader()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAddResource = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDeleteResource = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuCheck = New System.Windows.Forms.MenuItem()
        Me.mnuShowCheckboxes = New System.Windows.Forms.MenuItem()
        Me.mnuHideCheckboxes = New System.Windows.Forms.MenuItem()
        Me.mnuFind = New System.Windows.Forms.MenuItem()
        Me.mnuShowAllResources = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuFindInAnyField = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuFindInAgency = New System.Windows.Forms.MenuItem()
        Me.mnuFindInKindOfResource = New System.Windows.Forms.MenuItem()
        Me.mnuFindInName = New System.Windows.Forms.MenuItem()
        Me.mnuFindInQualifications = New System.Windows.Forms.MenuItem()
        Me.mnuFindInSkillsEquipment = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuFindActive = New System.Windows.Forms.MenuItem()
        Me.mnuFindInactive = New System.Windows.Forms.MenuItem()
        Me.mnuExport = New System.Windows.Forms.MenuItem()
        Me.mnuSelectCheckAll = New System.Windows.Forms.MenuItem()
        Me.mnuSelectCheckSome = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuAll = New System.Windows.Forms.MenuItem()
        Me.mnuExportAllToTCards = New System.Windows.Forms.MenuItem()
        Me.mnuExportAllToFile = New System.Windows.Forms.MenuItem()
        Me.mnuExportToCSVFile = New System.Windows.Forms.MenuItem()
        Me.mnuExportChecked = New System.Windows.Forms.MenuItem()
        Me.mnuExportCheckedToTCards = New System.Windows.Forms.MenuItem()
        Me.mnuExportCheckedToFile = New System.Windows.Forms.MenuItem()
        Me.mnuImport = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintToPrinter = New System.Windows.Forms.MenuItem()
        Me.mnuPrintToFile = New System.Windows.Forms.MenuItem()
        Me.mnuToCSVFile = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'lvwDatabase
        '
        Me.lvwDatabase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDatabase.CheckBoxes = True
        Me.lvwDatabase.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Name1, Me.FirstName, Me.Agency, Me.Kind, Me.SkillEquipment, Me.Qualifications, Me.Active, Me.Landline, Me.Mobile, Me.Rx, Me.Tx, Me.ChannelName, Me.Tone, Me.Comment, Me.IDResouce})
        Me.lvwDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwDatabase.FullRowSelect = True
        Me.lvwDatabase.GridLines = True
        Me.lvwDatabase.HideSelection = False
        Me.lvwDatabase.Location = New System.Drawing.Point(8, 8)
        Me.lvwDatabase.MultiSelect = False
        Me.lvwDatabase.Name = "lvwDatabase"
        Me.lvwDatabase.Size = New System.Drawing.Size(776, 480)
        Me.lvwDatabase.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwDatabase.TabIndex = 0
        Me.lvwDatabase.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = ""
        Me.ID.Width = 0
        '
        'Name1
        '
        Me.Name1.Text = "Name"
        '
        'FirstName
        '
        Me.FirstName.Text = "First Name"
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
        Me.SkillEquipment.Text = "Skill/Equipment"
        '
        'Qualifications
        '
        Me.Qualifications.Text = "Qualifications"
        '
        'Active
        '
        Me.Active.Text = "Active"
        '
        'Landline
        '
        Me.Landline.Text = "Landline"
        '
        'Mobile
        '
        Me.Mobile.Text = "Mobile"
        '
        'Rx
        '
        Me.Rx.Text = "Rx"
        '
        'Tx
        '
        Me.Tx.Text = "Tx"
        '
        'ChannelName
        '
        Me.ChannelName.Text = "Channel Name"
        '
        'Tone
        '
        Me.Tone.Text = "Tone"
        '
        'Comment
        '
        Me.Comment.Text = "Comment"
        '
        'IDResouce
        '
        Me.IDResouce.Text = "ID"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(612, 496)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(101, 23)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(479, 496)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(101, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Close"
        '
        'btnAddResource
        '
        Me.btnAddResource.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddResource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddResource.Location = New System.Drawing.Point(80, 496)
        Me.btnAddResource.Name = "btnAddResource"
        Me.btnAddResource.Size = New System.Drawing.Size(101, 23)
        Me.btnAddResource.TabIndex = 4
        Me.btnAddResource.Text = "&Add New Resource"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(346, 496)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(101, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "&Edit Resource"
        '
        'btnDeleteResource
        '
        Me.btnDeleteResource.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteResource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteResource.Location = New System.Drawing.Point(213, 496)
        Me.btnDeleteResource.Name = "btnDeleteResource"
        Me.btnDeleteResource.Size = New System.Drawing.Size(101, 23)
        Me.btnDeleteResource.TabIndex = 8
        Me.btnDeleteResource.Text = "&Delete Resource"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCheck, Me.mnuFind, Me.mnuExport, Me.mnuImport, Me.mnuPrint})
        '
        'mnuCheck
        '
        Me.mnuCheck.Index = 0
        Me.mnuCheck.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowCheckboxes, Me.mnuHideCheckboxes})
        Me.mnuCheck.Text = "&Checkboxes"
        Me.mnuCheck.Visible = False
        '
        'mnuShowCheckboxes
        '
        Me.mnuShowCheckboxes.Index = 0
        Me.mnuShowCheckboxes.Text = "&Show"
        '
        'mnuHideCheckboxes
        '
        Me.mnuHideCheckboxes.Index = 1
        Me.mnuHideCheckboxes.Text = "&Hide"
        '
        'mnuFind
        '
        Me.mnuFind.Index = 1
        Me.mnuFind.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowAllResources, Me.MenuItem3, Me.mnuFindInAnyField, Me.MenuItem2, Me.mnuFindInAgency, Me.mnuFindInKindOfResource, Me.mnuFindInName, Me.mnuFindInQualifications, Me.mnuFindInSkillsEquipment, Me.MenuItem1, Me.mnuFindActive, Me.mnuFindInactive})
        Me.mnuFind.Text = "&Filter"
        '
        'mnuShowAllResources
        '
        Me.mnuShowAllResources.Index = 0
        Me.mnuShowAllResources.Text = "&Show All Resources"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuFindInAnyField
        '
        Me.mnuFindInAnyField.Index = 2
        Me.mnuFindInAnyField.Text = "&Filter By Any Field"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'mnuFindInAgency
        '
        Me.mnuFindInAgency.Index = 4
        Me.mnuFindInAgency.Text = "Filter By &Agency"
        '
        'mnuFindInKindOfResource
        '
        Me.mnuFindInKindOfResource.Index = 5
        Me.mnuFindInKindOfResource.Text = "Filter By &Kind Of Resource"
        '
        'mnuFindInName
        '
        Me.mnuFindInName.Index = 6
        Me.mnuFindInName.Text = "Filter By &Name"
        '
        'mnuFindInQualifications
        '
        Me.mnuFindInQualifications.Index = 7
        Me.mnuFindInQualifications.Text = "Filter By &Qualifications"
        '
        'mnuFindInSkillsEquipment
        '
        Me.mnuFindInSkillsEquipment.Index = 8
        Me.mnuFindInSkillsEquipment.Text = "Filter By &Skills/Equipment"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 9
        Me.MenuItem1.Text = "-"
        '
        'mnuFindActive
        '
        Me.mnuFindActive.Index = 10
        Me.mnuFindActive.Text = "Filter By A&ctive"
        '
        'mnuFindInactive
        '
        Me.mnuFindInactive.Index = 11
        Me.mnuFindInactive.Text = "Filter By &Inactive"
        '
        'mnuExport
        '
        Me.mnuExport.Index = 2
        Me.mnuExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSelectCheckAll, Me.mnuSelectCheckSome, Me.MenuItem5, Me.mnuAll, Me.mnuExportChecked})
        Me.mnuExport.Text = "&Export"
        '
        'mnuSelectCheckAll
        '
        Me.mnuSelectCheckAll.Index = 0
        Me.mnuSelectCheckAll.Text = "&Select, All Checked"
        '
        'mnuSelectCheckSome
        '
        Me.mnuSelectCheckSome.Index = 1
        Me.mnuSelectCheckSome.Text = "Select, &None Checked"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        '
        'mnuAll
        '
        Me.mnuAll.Index = 3
        Me.mnuAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportAllToTCards, Me.mnuExportAllToFile, Me.mnuExportToCSVFile})
        Me.mnuAll.Text = "Export &All"
        '
        'mnuExportAllToTCards
        '
        Me.mnuExportAllToTCards.Index = 0
        Me.mnuExportAllToTCards.Text = "To &T-Cards"
        '
        'mnuExportAllToFile
        '
        Me.mnuExportAllToFile.Index = 1
        Me.mnuExportAllToFile.Text = "To Resource &File"
        '
        'mnuExportToCSVFile
        '
        Me.mnuExportToCSVFile.Index = 2
        Me.mnuExportToCSVFile.Text = "To &CSV File"
        '
        'mnuExportChecked
        '
        Me.mnuExportChecked.Index = 4
        Me.mnuExportChecked.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportCheckedToTCards, Me.mnuExportCheckedToFile})
        Me.mnuExportChecked.Text = "&Export Checked"
        '
        'mnuExportCheckedToTCards
        '
        Me.mnuExportCheckedToTCards.Index = 0
        Me.mnuExportCheckedToTCards.Text = "To &T-Cards"
        '
        'mnuExportCheckedToFile
        '
        Me.mnuExportCheckedToFile.Index = 1
        Me.mnuExportCheckedToFile.Text = "To Resource &File"
        '
        'mnuImport
        '
        Me.mnuImport.Index = 3
        Me.mnuImport.Text = "&Import"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 4
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintToPrinter, Me.mnuPrintToFile, Me.mnuToCSVFile})
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPrintToPrinter
        '
        Me.mnuPrintToPrinter.Index = 0
        Me.mnuPrintToPrinter.Text = "To &Printer"
        '
        'mnuPrintToFile
        '
        Me.mnuPrintToFile.Index = 1
        Me.mnuPrintToFile.Text = "To Txt &File"
        '
        'mnuToCSVFile
        '
        Me.mnuToCSVFile.Index = 2
        Me.mnuToCSVFile.Text = "To &CSV File"
        '
        'frmDatabaseView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 525)
        Me.Controls.Add(Me.btnDeleteResource)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAddResource)
        Me.Controls.Add(Me.lvwDatabase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmDatabaseView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Resource File: "
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
