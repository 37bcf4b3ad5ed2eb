#Region "Option Statements"
Option Strict On
Option Explicit On 
#End Region

Partial Public Class frmSARTCards : Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' WithEvents lets Handles clauses catch its Click; InitializeComponent places it tenth under
    ''' Help.
    ''' </summary>
    Friend WithEvents mnuNORVAREX As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSARTCards))
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuSortByAgency = New System.Windows.Forms.MenuItem
        Me.mnuSortByResource = New System.Windows.Forms.MenuItem
        Me.mnuSortByName = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuOpenTopCard = New System.Windows.Forms.MenuItem
        Me.mnuCloseUp = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuPrintColumn = New System.Windows.Forms.MenuItem
        Me.mnuPrintTCardToFile = New System.Windows.Forms.MenuItem
        Me.mnuPrintTCardToPrinter = New System.Windows.Forms.MenuItem
        Me.mnuBar = New System.Windows.Forms.MenuItem
        Me.mnuIsolateCommand = New System.Windows.Forms.MenuItem
        Me.mnuFieldResources = New System.Windows.Forms.MenuItem
        Me.mnuUsingEachCardOnce = New System.Windows.Forms.MenuItem
        Me.mnuUsingCardsMultipleTimes = New System.Windows.Forms.MenuItem
        Me.mnuBar1 = New System.Windows.Forms.MenuItem
        Me.mnuRemoveEntriesInResourceColumn = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpenResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuSaveResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuClearResources = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenStatus = New System.Windows.Forms.MenuItem
        Me.mnuSaveStatus = New System.Windows.Forms.MenuItem
        Me.mnuSavePartialStatus = New System.Windows.Forms.MenuItem
        Me.mnuAutoSaveStatus = New System.Windows.Forms.MenuItem
        Me.mnuEvery5LogEntries = New System.Windows.Forms.MenuItem
        Me.mnuEvery10LogEntries = New System.Windows.Forms.MenuItem
        Me.mnuEvery20LogEntries = New System.Windows.Forms.MenuItem
        Me.mnuDoNotAutosave = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuOpenDemo = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuLog = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentToLog = New System.Windows.Forms.MenuItem
        Me.mnuViewLog = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuOperationalPeriod = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuEditICSTitles = New System.Windows.Forms.MenuItem
        Me.mnuEditFieldResourceTitles = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuCreateResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuAddResourceToFile = New System.Windows.Forms.MenuItem
        Me.mnuEditResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuViewResourceFile = New System.Windows.Forms.MenuItem
        Me.mnuConvertTabDelimitedFile = New System.Windows.Forms.MenuItem
        Me.mnuShowAll = New System.Windows.Forms.MenuItem
        Me.mnuShowAllTeams = New System.Windows.Forms.MenuItem
        Me.mnuAllResourcesInTeams = New System.Windows.Forms.MenuItem
        Me.mnuAllResourcesInTeamsWithTeams = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuShowAllResources = New System.Windows.Forms.MenuItem
        Me.mnuShowAllResourcesEnRoute = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuResourcesCheckedIn = New System.Windows.Forms.MenuItem
        Me.mnuResourcesTeamsAssigned = New System.Windows.Forms.MenuItem
        Me.mnuResourcesTeamsAvailable = New System.Windows.Forms.MenuItem
        Me.mnuResourcesTeamsOOS = New System.Windows.Forms.MenuItem
        Me.mnuResourcesCheckedOut = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.mnuFindInAnyField = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.mnuSearchByAgency = New System.Windows.Forms.MenuItem
        Me.mnuSearchByKindOfResource = New System.Windows.Forms.MenuItem
        Me.mnuSearchByLastName = New System.Windows.Forms.MenuItem
        Me.mnuFindInQualifications = New System.Windows.Forms.MenuItem
        Me.mnuSearchBySkillEquipment = New System.Windows.Forms.MenuItem
        Me.mnuBothQualificationsAndSkillEquipment = New System.Windows.Forms.MenuItem
        Me.mnuReports = New System.Windows.Forms.MenuItem
        Me.mnuHours = New System.Windows.Forms.MenuItem
        Me.mnuAll = New System.Windows.Forms.MenuItem
        Me.mnuAllCompleted = New System.Windows.Forms.MenuItem
        Me.mnuByAgency = New System.Windows.Forms.MenuItem
        Me.mnuResources = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuPrintToBMPFile = New System.Windows.Forms.MenuItem
        Me.mnuPrintToPrinter = New System.Windows.Forms.MenuItem
        Me.mnuSortColumns = New System.Windows.Forms.MenuItem
        Me.mnuRAgency = New System.Windows.Forms.MenuItem
        Me.mnuRKindOfResource = New System.Windows.Forms.MenuItem
        Me.mnuRName = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuTransparentIcons = New System.Windows.Forms.MenuItem
        Me.mnuHideIcons = New System.Windows.Forms.MenuItem
        Me.mnuDisplayKindsOfResources = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuHelpTopics = New System.Windows.Forms.MenuItem
        Me.mnuCheckForUpdates = New System.Windows.Forms.MenuItem
        Me.mnuHistoryOfChanges = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuOtherSARSoftwareOnTheWeb = New System.Windows.Forms.MenuItem
        Me.mnuNORVAREX = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuSendEmailToSARTCardsAuthor = New System.Windows.Forms.MenuItem
        Me.mnuRunClueManager = New System.Windows.Forms.MenuItem
        Me.mnuRunWC3 = New System.Windows.Forms.MenuItem
        Me.mnuSep = New System.Windows.Forms.MenuItem
        Me.mnuMagnifier = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuCredits = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListTrans = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListWhite = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.Aircraft = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ATV = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Command = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.Crew = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Dozer = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.Engine = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.GroundSearcher = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.GroundVehicle = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.Helicopter = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.HorsePatrol = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.K9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Miscellaneous = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.Personnel = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.WaterSearcher = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSortByAgency, Me.mnuSortByResource, Me.mnuSortByName, Me.MenuItem5, Me.mnuOpenTopCard, Me.mnuCloseUp, Me.MenuItem13, Me.mnuPrintColumn, Me.mnuBar, Me.mnuIsolateCommand, Me.mnuFieldResources, Me.mnuBar1, Me.mnuRemoveEntriesInResourceColumn})
        '
        'mnuSortByAgency
        '
        Me.mnuSortByAgency.Index = 0
        Me.mnuSortByAgency.Text = "Sort By Agency"
        '
        'mnuSortByResource
        '
        Me.mnuSortByResource.Index = 1
        Me.mnuSortByResource.Text = "Sort By Kind Of Resource"
        '
        'mnuSortByName
        '
        Me.mnuSortByName.Index = 2
        Me.mnuSortByName.Text = "Sort By Name"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'mnuOpenTopCard
        '
        Me.mnuOpenTopCard.Index = 4
        Me.mnuOpenTopCard.Text = "Move Down One Slot"
        '
        'mnuCloseUp
        '
        Me.mnuCloseUp.Index = 5
        Me.mnuCloseUp.Text = "Close Up"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 6
        Me.MenuItem13.Text = "-"
        '
        'mnuPrintColumn
        '
        Me.mnuPrintColumn.Index = 7
        Me.mnuPrintColumn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintTCardToFile, Me.mnuPrintTCardToPrinter})
        Me.mnuPrintColumn.Text = "Print"
        '
        'mnuPrintTCardToFile
        '
        Me.mnuPrintTCardToFile.Index = 0
        Me.mnuPrintTCardToFile.Text = "To &File"
        '
        'mnuPrintTCardToPrinter
        '
        Me.mnuPrintTCardToPrinter.Index = 1
        Me.mnuPrintTCardToPrinter.Text = "To &Printer"
        '
        'mnuBar
        '
        Me.mnuBar.Index = 8
        Me.mnuBar.Text = "-"
        '
        'mnuIsolateCommand
        '
        Me.mnuIsolateCommand.Enabled = False
        Me.mnuIsolateCommand.Index = 9
        Me.mnuIsolateCommand.Text = "Command T-Cards Structure"
        Me.mnuIsolateCommand.Visible = False
        '
        'mnuFieldResources
        '
        Me.mnuFieldResources.Enabled = False
        Me.mnuFieldResources.Index = 10
        Me.mnuFieldResources.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUsingEachCardOnce, Me.mnuUsingCardsMultipleTimes})
        Me.mnuFieldResources.Text = "Assigned Resources T-Cards Structure"
        Me.mnuFieldResources.Visible = False
        '
        'mnuUsingEachCardOnce
        '
        Me.mnuUsingEachCardOnce.Index = 0
        Me.mnuUsingEachCardOnce.Text = "Using Each Card Once"
        '
        'mnuUsingCardsMultipleTimes
        '
        Me.mnuUsingCardsMultipleTimes.Index = 1
        Me.mnuUsingCardsMultipleTimes.Text = "Using Cards Multiple Times"
        '
        'mnuBar1
        '
        Me.mnuBar1.Index = 11
        Me.mnuBar1.Text = "-"
        Me.mnuBar1.Visible = False
        '
        'mnuRemoveEntriesInResourceColumn
        '
        Me.mnuRemoveEntriesInResourceColumn.Enabled = False
        Me.mnuRemoveEntriesInResourceColumn.Index = 12
        Me.mnuRemoveEntriesInResourceColumn.Text = "Remove Entries In Resource Column"
        Me.mnuRemoveEntriesInResourceColumn.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuResourceFile, Me.mnuShowAll, Me.mnuSearch, Me.mnuReports, Me.mnuPrint, Me.mnuSortColumns, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenResourceFile, Me.mnuSaveResourceFile, Me.mnuClearResources, Me.MenuItem1, Me.mnuOpenStatus, Me.mnuSaveStatus, Me.mnuSavePartialStatus, Me.mnuAutoSaveStatus, Me.MenuItem2, Me.mnuOpenDemo, Me.MenuItem3, Me.mnuLog, Me.MenuItem8, Me.mnuOperationalPeriod, Me.MenuItem4, Me.mnuEditICSTitles, Me.mnuEditFieldResourceTitles, Me.MenuItem15, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuOpenResourceFile
        '
        Me.mnuOpenResourceFile.Index = 0
        Me.mnuOpenResourceFile.Text = "&Import Resource File"
        '
        'mnuSaveResourceFile
        '
        Me.mnuSaveResourceFile.Index = 1
        Me.mnuSaveResourceFile.Text = "&Save Resource File"
        Me.mnuSaveResourceFile.Visible = False
        '
        'mnuClearResources
        '
        Me.mnuClearResources.Index = 2
        Me.mnuClearResources.Text = "&Clear Resources"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'mnuOpenStatus
        '
        Me.mnuOpenStatus.Index = 4
        Me.mnuOpenStatus.Text = "&Open Status"
        '
        'mnuSaveStatus
        '
        Me.mnuSaveStatus.Index = 5
        Me.mnuSaveStatus.Text = "S&ave Status"
        '
        'mnuSavePartialStatus
        '
        Me.mnuSavePartialStatus.Index = 6
        Me.mnuSavePartialStatus.Text = "Sa&ve Partial Status"
        '
        'mnuAutoSaveStatus
        '
        Me.mnuAutoSaveStatus.Index = 7
        Me.mnuAutoSaveStatus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEvery5LogEntries, Me.mnuEvery10LogEntries, Me.mnuEvery20LogEntries, Me.mnuDoNotAutosave})
        Me.mnuAutoSaveStatus.Text = "&Remind Save Status"
        '
        'mnuEvery5LogEntries
        '
        Me.mnuEvery5LogEntries.Index = 0
        Me.mnuEvery5LogEntries.Text = "Every &5 Log Entries"
        '
        'mnuEvery10LogEntries
        '
        Me.mnuEvery10LogEntries.Index = 1
        Me.mnuEvery10LogEntries.Text = "Every &10 Log Entries"
        '
        'mnuEvery20LogEntries
        '
        Me.mnuEvery20LogEntries.Index = 2
        Me.mnuEvery20LogEntries.Text = "&Every 20 Log Entries"
        '
        'mnuDoNotAutosave
        '
        Me.mnuDoNotAutosave.Checked = True
        Me.mnuDoNotAutosave.Index = 3
        Me.mnuDoNotAutosave.Text = "&Do Not Remind"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 8
        Me.MenuItem2.Text = "-"
        '
        'mnuOpenDemo
        '
        Me.mnuOpenDemo.Index = 9
        Me.mnuOpenDemo.Text = "Open &Demo"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 10
        Me.MenuItem3.Text = "-"
        '
        'mnuLog
        '
        Me.mnuLog.Index = 11
        Me.mnuLog.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddCommentToLog, Me.mnuViewLog})
        Me.mnuLog.Text = "&Log"
        '
        'mnuAddCommentToLog
        '
        Me.mnuAddCommentToLog.Index = 0
        Me.mnuAddCommentToLog.Text = "&Add Comment To Log"
        '
        'mnuViewLog
        '
        Me.mnuViewLog.Index = 1
        Me.mnuViewLog.Text = "&View Log"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 12
        Me.MenuItem8.Text = "-"
        '
        'mnuOperationalPeriod
        '
        Me.mnuOperationalPeriod.Index = 13
        Me.mnuOperationalPeriod.Text = "Operational &Period"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 14
        Me.MenuItem4.Text = "-"
        '
        'mnuEditICSTitles
        '
        Me.mnuEditICSTitles.Index = 15
        Me.mnuEditICSTitles.Text = "&Edit ICS Titles"
        '
        'mnuEditFieldResourceTitles
        '
        Me.mnuEditFieldResourceTitles.Index = 16
        Me.mnuEditFieldResourceTitles.Text = "Edit &Assigned Resource Headers"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 17
        Me.MenuItem15.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 18
        Me.mnuExit.Text = "E&xit"
        '
        'mnuResourceFile
        '
        Me.mnuResourceFile.Index = 1
        Me.mnuResourceFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCreateResourceFile, Me.mnuAddResourceToFile, Me.mnuEditResourceFile, Me.mnuViewResourceFile, Me.mnuConvertTabDelimitedFile})
        Me.mnuResourceFile.Text = "&Resource File"
        '
        'mnuCreateResourceFile
        '
        Me.mnuCreateResourceFile.Index = 0
        Me.mnuCreateResourceFile.Text = "&Create Resource File"
        '
        'mnuAddResourceToFile
        '
        Me.mnuAddResourceToFile.Index = 1
        Me.mnuAddResourceToFile.Text = "&Add Resource To File"
        Me.mnuAddResourceToFile.Visible = False
        '
        'mnuEditResourceFile
        '
        Me.mnuEditResourceFile.Index = 2
        Me.mnuEditResourceFile.Text = "&Edit Resource File"
        Me.mnuEditResourceFile.Visible = False
        '
        'mnuViewResourceFile
        '
        Me.mnuViewResourceFile.Index = 3
        Me.mnuViewResourceFile.Text = "&Open Resource File"
        '
        'mnuConvertTabDelimitedFile
        '
        Me.mnuConvertTabDelimitedFile.Index = 4
        Me.mnuConvertTabDelimitedFile.Text = "Con&vert Tab Delimited File"
        '
        'mnuShowAll
        '
        Me.mnuShowAll.Index = 2
        Me.mnuShowAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowAllTeams, Me.mnuAllResourcesInTeams, Me.mnuAllResourcesInTeamsWithTeams, Me.MenuItem12, Me.mnuShowAllResources, Me.mnuShowAllResourcesEnRoute, Me.MenuItem11, Me.mnuResourcesCheckedIn, Me.mnuResourcesTeamsAssigned, Me.mnuResourcesTeamsAvailable, Me.mnuResourcesTeamsOOS, Me.mnuResourcesCheckedOut})
        Me.mnuShowAll.Text = "&Show"
        '
        'mnuShowAllTeams
        '
        Me.mnuShowAllTeams.Index = 0
        Me.mnuShowAllTeams.Text = "All &Teams"
        '
        'mnuAllResourcesInTeams
        '
        Me.mnuAllResourcesInTeams.Index = 1
        Me.mnuAllResourcesInTeams.Text = "&All Resources In Teams"
        '
        'mnuAllResourcesInTeamsWithTeams
        '
        Me.mnuAllResourcesInTeamsWithTeams.Index = 2
        Me.mnuAllResourcesInTeamsWithTeams.Text = "All Resources In Teams &With Teams"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'mnuShowAllResources
        '
        Me.mnuShowAllResources.Index = 4
        Me.mnuShowAllResources.Text = "All &Resources"
        '
        'mnuShowAllResourcesEnRoute
        '
        Me.mnuShowAllResourcesEnRoute.Index = 5
        Me.mnuShowAllResourcesEnRoute.Text = "All Resources &En Route"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 6
        Me.MenuItem11.Text = "-"
        '
        'mnuResourcesCheckedIn
        '
        Me.mnuResourcesCheckedIn.Index = 7
        Me.mnuResourcesCheckedIn.Text = "All Resources/Teams In &Checked In Column"
        '
        'mnuResourcesTeamsAssigned
        '
        Me.mnuResourcesTeamsAssigned.Index = 8
        Me.mnuResourcesTeamsAssigned.Text = "All Resources/Teams In &Assigned Column"
        '
        'mnuResourcesTeamsAvailable
        '
        Me.mnuResourcesTeamsAvailable.Index = 9
        Me.mnuResourcesTeamsAvailable.Text = "All Resources/Teams In A&vailable Column"
        '
        'mnuResourcesTeamsOOS
        '
        Me.mnuResourcesTeamsOOS.Index = 10
        Me.mnuResourcesTeamsOOS.Text = "All Resources/Teams In Out Of &Service Column"
        '
        'mnuResourcesCheckedOut
        '
        Me.mnuResourcesCheckedOut.Index = 11
        Me.mnuResourcesCheckedOut.Text = "All Resources/Teams In Checked &Out Column"
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 3
        Me.mnuSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFindInAnyField, Me.MenuItem10, Me.mnuSearchByAgency, Me.mnuSearchByKindOfResource, Me.mnuSearchByLastName, Me.mnuFindInQualifications, Me.mnuSearchBySkillEquipment, Me.mnuBothQualificationsAndSkillEquipment})
        Me.mnuSearch.Text = "F&ind"
        '
        'mnuFindInAnyField
        '
        Me.mnuFindInAnyField.Index = 0
        Me.mnuFindInAnyField.Text = "In Any &Field"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "-"
        '
        'mnuSearchByAgency
        '
        Me.mnuSearchByAgency.Index = 2
        Me.mnuSearchByAgency.Text = "In &Agency"
        '
        'mnuSearchByKindOfResource
        '
        Me.mnuSearchByKindOfResource.Index = 3
        Me.mnuSearchByKindOfResource.Text = "In &Kind Of Resource"
        '
        'mnuSearchByLastName
        '
        Me.mnuSearchByLastName.Index = 4
        Me.mnuSearchByLastName.Text = "In &Name"
        '
        'mnuFindInQualifications
        '
        Me.mnuFindInQualifications.Index = 5
        Me.mnuFindInQualifications.Text = "In &Qualifications"
        '
        'mnuSearchBySkillEquipment
        '
        Me.mnuSearchBySkillEquipment.Index = 6
        Me.mnuSearchBySkillEquipment.Text = "In &Skills/Equipment"
        '
        'mnuBothQualificationsAndSkillEquipment
        '
        Me.mnuBothQualificationsAndSkillEquipment.Index = 7
        Me.mnuBothQualificationsAndSkillEquipment.Text = "In &Both Qualifications And Skills/Equipment"
        '
        'mnuReports
        '
        Me.mnuReports.Index = 4
        Me.mnuReports.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHours, Me.mnuResources})
        Me.mnuReports.Text = "R&eports"
        '
        'mnuHours
        '
        Me.mnuHours.Index = 0
        Me.mnuHours.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAll, Me.mnuAllCompleted, Me.mnuByAgency})
        Me.mnuHours.Text = "&Hours"
        '
        'mnuAll
        '
        Me.mnuAll.Index = 0
        Me.mnuAll.Text = "&All Resources"
        '
        'mnuAllCompleted
        '
        Me.mnuAllCompleted.Index = 1
        Me.mnuAllCompleted.Text = "All &Checked Out"
        '
        'mnuByAgency
        '
        Me.mnuByAgency.Index = 2
        Me.mnuByAgency.Text = "All Checked &Out By Agency"
        '
        'mnuResources
        '
        Me.mnuResources.Index = 1
        Me.mnuResources.Text = "&Resources"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 5
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintToBMPFile, Me.mnuPrintToPrinter})
        Me.mnuPrint.Text = "&Print Screen"
        '
        'mnuPrintToBMPFile
        '
        Me.mnuPrintToBMPFile.Index = 0
        Me.mnuPrintToBMPFile.Text = "To &JPG File"
        '
        'mnuPrintToPrinter
        '
        Me.mnuPrintToPrinter.Index = 1
        Me.mnuPrintToPrinter.Text = "To &Printer"
        '
        'mnuSortColumns
        '
        Me.mnuSortColumns.Index = 6
        Me.mnuSortColumns.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRAgency, Me.mnuRKindOfResource, Me.mnuRName})
        Me.mnuSortColumns.Text = "Sort All &Columns"
        '
        'mnuRAgency
        '
        Me.mnuRAgency.Index = 0
        Me.mnuRAgency.Text = "By &Agency"
        '
        'mnuRKindOfResource
        '
        Me.mnuRKindOfResource.Index = 1
        Me.mnuRKindOfResource.Text = "By &Kind Of Resource"
        '
        'mnuRName
        '
        Me.mnuRName.Index = 2
        Me.mnuRName.Text = "By &Name"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 7
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTransparentIcons, Me.mnuHideIcons, Me.mnuDisplayKindsOfResources, Me.MenuItem6, Me.mnuHelpTopics, Me.mnuCheckForUpdates, Me.mnuHistoryOfChanges, Me.MenuItem7, Me.mnuOtherSARSoftwareOnTheWeb, Me.mnuNORVAREX, Me.MenuItem9, Me.mnuSendEmailToSARTCardsAuthor, Me.mnuRunClueManager, Me.mnuRunWC3, Me.mnuSep, Me.mnuMagnifier, Me.MenuItem14, Me.mnuCredits, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuTransparentIcons
        '
        Me.mnuTransparentIcons.Checked = True
        Me.mnuTransparentIcons.Index = 0
        Me.mnuTransparentIcons.Text = "&Transparent Icons"
        '
        'mnuHideIcons
        '
        Me.mnuHideIcons.Index = 1
        Me.mnuHideIcons.Text = "Hide &Icons"
        '
        'mnuDisplayKindsOfResources
        '
        Me.mnuDisplayKindsOfResources.Index = 2
        Me.mnuDisplayKindsOfResources.Text = "&Display Kinds Of Resources"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'mnuHelpTopics
        '
        Me.mnuHelpTopics.Index = 4
        Me.mnuHelpTopics.Text = "&Help Topics"
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Index = 5
        Me.mnuCheckForUpdates.Text = "Check For &Updates"
        '
        'mnuHistoryOfChanges
        '
        Me.mnuHistoryOfChanges.Index = 6
        Me.mnuHistoryOfChanges.Text = "History &Of Changes"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 7
        Me.MenuItem7.Text = "-"
        '
        'mnuOtherSARSoftwareOnTheWeb
        '
        Me.mnuOtherSARSoftwareOnTheWeb.Index = 8
        Me.mnuOtherSARSoftwareOnTheWeb.Text = "Other SAR Software On The &Web"
        '
        'mnuNORVAREX
        '
        Me.mnuNORVAREX.Index = 9
        Me.mnuNORVAREX.Text = """RESCUE-HUB.E&XAMPLE"" On The Web"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 10
        Me.MenuItem9.Text = "-"
        '
        'mnuSendEmailToSARTCardsAuthor
        '
        Me.mnuSendEmailToSARTCardsAuthor.Index = 11
        Me.mnuSendEmailToSARTCardsAuthor.Text = "&Send Email To SAR T-Card Author"
        '
        'mnuRunClueManager
        '
        Me.mnuRunClueManager.Index = 12
        Me.mnuRunClueManager.Text = "Run C&lue Manager"
        Me.mnuRunClueManager.Visible = False
        '
        'mnuRunWC3
        '
        Me.mnuRunWC3.Index = 13
        Me.mnuRunWC3.Text = "&Run Win C.A.S.I.E. III"
        Me.mnuRunWC3.Visible = False
        '
        'mnuSep
        '
        Me.mnuSep.Index = 14
        Me.mnuSep.Text = "-"
        '
        'mnuMagnifier
        '
        Me.mnuMagnifier.Index = 15
        Me.mnuMagnifier.Text = "&Magnifier"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 16
        Me.MenuItem14.Text = "-"
        '
        'mnuCredits
        '
        Me.mnuCredits.Index = 17
        Me.mnuCredits.Text = "&Credits"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 18
        Me.mnuAbout.Text = "&About"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListTrans
        '
        Me.ImageListTrans.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListTrans.ImageStream = CType(resources.GetObject("ImageListTrans.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTrans.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListWhite
        '
        Me.ImageListWhite.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListWhite.ImageStream = CType(resources.GetObject("ImageListWhite.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListWhite.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Aircraft, Me.ToolBarButton2, Me.ATV, Me.ToolBarButton1, Me.Command, Me.ToolBarButton3, Me.Crew, Me.ToolBarButton4, Me.Dozer, Me.ToolBarButton5, Me.Engine, Me.ToolBarButton6, Me.GroundSearcher, Me.ToolBarButton7, Me.GroundVehicle, Me.ToolBarButton8, Me.Helicopter, Me.ToolBarButton9, Me.HorsePatrol, Me.ToolBarButton10, Me.K9, Me.ToolBarButton11, Me.Miscellaneous, Me.ToolBarButton12, Me.Personnel, Me.ToolBarButton13, Me.WaterSearcher, Me.ToolBarButton15})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageListTrans
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(764, 29)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Wrappable = False
        '
        'Aircraft
        '
        Me.Aircraft.ImageIndex = 0
        Me.Aircraft.ToolTipText = "Aircraft team"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ATV
        '
        Me.ATV.ImageIndex = 1
        Me.ATV.ToolTipText = "ATV/Snowmobile team"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Command
        '
        Me.Command.ImageIndex = 2
        Me.Command.ToolTipText = "Command team"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Crew
        '
        Me.Crew.ImageIndex = 3
        Me.Crew.ToolTipText = "Crew team"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Dozer
        '
        Me.Dozer.ImageIndex = 4
        Me.Dozer.ToolTipText = "Dozer team"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Engine
        '
        Me.Engine.ImageIndex = 5
        Me.Engine.ToolTipText = "Engine team"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'GroundSearcher
        '
        Me.GroundSearcher.ImageIndex = 6
        Me.GroundSearcher.ToolTipText = "Ground Searcher team"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'GroundVehicle
        '
        Me.GroundVehicle.ImageIndex = 7
        Me.GroundVehicle.ToolTipText = "Ground Vehicle team"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Helicopter
        '
        Me.Helicopter.ImageIndex = 8
        Me.Helicopter.ToolTipText = "Helicopter team"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'HorsePatrol
        '
        Me.HorsePatrol.ImageIndex = 9
        Me.HorsePatrol.ToolTipText = "Horse Patrol team"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'K9
        '
        Me.K9.ImageIndex = 10
        Me.K9.ToolTipText = "K9 team"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Miscellaneous
        '
        Me.Miscellaneous.ImageIndex = 11
        Me.Miscellaneous.ToolTipText = "Miscellaneous team"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Personnel
        '
        Me.Personnel.ImageIndex = 12
        Me.Personnel.ToolTipText = "Personnel team"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'WaterSearcher
        '
        Me.WaterSearcher.ImageIndex = 13
        Me.WaterSearcher.ToolTipText = "Water Searcher team"
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(1, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 456)
        Me.Panel1.TabIndex = 1
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmSARTCards
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(766, 483)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmSARTCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " SAR T-Cards "
        Me.ResumeLayout(False)

    End Sub
End Class
