' Collects the program's settings, lookup tables and shared state as Shared members of one class,
' so every form reads and writes the same values without passing them around. Several arrays and
' enums are kept in step by position: ResourceTitles follows the field order of ResourceDatabase,
' ColorName follows the Colors enum, and the ICS tables give each position its title, level, row
' and column at the same index. Arrays declared without bounds, and most control fields, start as
' Nothing and must be sized or assigned before use. Option Strict Off allows implicit narrowing
' conversions, such as a one-letter String where a Char is expected.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Public Class Globals

#Region "Constants"
  ''' <summary>
  ''' Agency through SkillsAndEquipment take the default values 0 to 4, while SkillAndQualifications
  ''' is pinned to -1, so it lies outside that run and cannot index a five-slot array the way the
  ''' others can.
  ''' </summary>
  Public Enum SearchByEnum
    Agency
    Name
    KindOfResource
    Qualifications
    SkillsAndEquipment
    SkillAndQualifications = -1
  End Enum

  Public Shared Title As String = "SAR T-Cards"
  Public Shared Version As String = "0.25"
  Public Shared VersionDate As String = "Wedneday, January 1, 2014"
  Public Shared HelpFileName As String = "SARTCards.chm"

  'adapters for the future
  Public Shared NumberOfFields As Integer = 33
  ''' <summary>
  ''' Equals the length of ResourceTitles and the number of fields in ResourceDatabase, and the
  ''' titles follow that structure's field order, so title 13 is "Active" and title 14, "ID",
  ''' belongs to IDResource; keep all three in step.
  ''' </summary>
  Public Shared NumberOfDatabaseFields As Integer = 15
  Public Shared ResourceTitles() As String = {"Name", "First Name", "Agency", "Kind Of Resource", "Radio Frequency Receive", "Radio Frequency Transmit", "Channel Name", "Tone", "Mobile Phone Number", "Skills/Equipment", "Qualifications", "Comments", "Phone Number", "Active", "ID"}

  'colors for resources
  Public Enum Colors
    ''' <summary>
    ''' Members run 0 to 14 with Empty at 13; ColorName holds the same names in this order, so
    ''' ColorName(Colors.Empty) is "Empty", and each member has a same-named shared Color below.
    ''' </summary>
    Aircraft
    ATV
    Command
    Crew
    Dozer
    Engine
    GroundSearcher
    GroundVehicle
    Helicopter
    HorsePatrol
    K9
    Miscellaneous
    Personnel
    Empty
    WaterCraft
  End Enum

  Public Shared Aircraft As System.Drawing.Color = Color.Orange
  Public Shared ATV As System.Drawing.Color = Color.LightSkyBlue
  Public Shared Command As System.Drawing.Color = Color.LightGray
  Public Shared Crew As System.Drawing.Color = Color.LightGreen
  Public Shared Dozer As System.Drawing.Color = Color.Yellow
  Public Shared Engine As System.Drawing.Color = Color.RosyBrown
  Public Shared GroundSearcher As System.Drawing.Color = Color.Chocolate
  Public Shared GroundVehicle As System.Drawing.Color = Color.Salmon
  Public Shared Helicopter As System.Drawing.Color = Color.LightBlue
  Public Shared HorsePatrol As System.Drawing.Color = Color.Lime
  Public Shared K9 As System.Drawing.Color = Color.Wheat
  Public Shared Miscellaneous As System.Drawing.Color = Color.Tan
  Public Shared Personnel As System.Drawing.Color = Color.White
  Public Shared Empty As System.Drawing.Color = Color.WhiteSmoke
  Public Shared WaterCraft As System.Drawing.Color = Color.DeepSkyBlue


  Public Shared WC3EXEFilePath As String
  Public Shared WC3EXEFolder As String
  Public Shared ClueManagerEXEFilePath As String
  Public Shared ClueManagerEXEFolder As String

  'keep track of extensive skills
  Public Shared ExtensiveSkills() As String = {"Extensive Ground Search Experience", "Extensive K9 Experience", "Extensive Outdoors Experience", "Extensive SAR Management Experience"}

#End Region

#Region "Program Globals"
  Public Shared cboListSelectedIndex As Integer = 0
  'set the default to use the cards only once from the available.
  Public Shared UseCardsOnlyOnce As Boolean = True

  Public Shared ICSFilename As String = "ICS.crs"
  Public Shared NonICSFilename As String = "Headers.crs"
  Public Shared NonICSEdited As Boolean = False
  Public Shared ICSEdited As Boolean = False
  ''' <summary>
  ''' Created as soon as the class's shared fields initialize, so this one form exists before any
  ''' code touches it and is shared by every caller.
  ''' </summary>
  Public Shared Form As New System.Windows.Forms.Form
  ''' <summary>
  ''' Accept, Retry and Cancel take 0, 1 and 2; DialogReturn keeps such a value as a plain Integer,
  ''' so compare it against the enum member converted to Integer.
  ''' </summary>
  Public Enum DialogReturnValues
    Accept
    Retry
    Cancel
  End Enum


#End Region

#Region "Resource Manager Globals"
  Public Shared DatabaseChanged As Boolean = False
  Public Shared ExportArray() As String

  Public Shared DialogReturn As Integer

  ''' <summary>
  ''' Each Qualifications string is a comma-separated list; a few items carry a leading or trailing
  ''' space, such as the item after "ICS 400," and the two "Trailing " entries, and a plain Split on
  ''' the comma keeps those spaces.
  ''' </summary>
  Public Shared QualificationsK9 As String = "K9 Avalanche Responder Type II,K9 Disaster Responder Type I,K9 Disaster Responder Type II,K9 Disaster Responder Type III,K9 Disaster Responder Type IV,K9 HRD Land Type III,K9 HRD Land Type IV,K9 HRD Land Type Other,K9 HRD Water Type I,K9 HRD Water Type II,K9 SARTECH I Area Search,K9 SARTECH I Trailing ,K9 SARTECH II Area Search,K9 SARTECH II Scent Discriminating Area Search,K9 SARTECH II Trailing ,K9 SARTECH III Area Search,K9 SARTECH III Trailing"
  Public Shared QualificationsNASAR As String = "FUNSAR,ISAR,ICSAR,MLPI,PSCSAR,SARTECH I,SARTECH II,SARTECH III"
  Public Shared QualificationsMedic As String = "EMT Paramedic,Doctor,EMT Intermediate,EMT Basic,Wilderness EMT,OEC,OFC,First Aid,Nurse,Nurse Practitioner"
  Public Shared QualificationsWater As String = "Black Water Diver,Rescue Diver"
  Public Shared QualificationsICS As String = "ICS 100,ICS 200,ICS 300,ICS 400, ICS 700,ICS 800, IC, PIO, PSC, OSC, LSC, RESL, SITL"
  Public Shared QualificationsOther As String = "HAM Technician,HAM General,HAM Advanced,HAM Extra,Field Qualified,CASIE Operator"


#End Region

#Region "Resource_Management printing"
  'Now keep track of the active number of merged non ICS cards
  Public Shared NumberOfColumns As Integer = 6
  ''' <summary>
  ''' Six labels, indexes 0 to 5, matching NumberOfColumns, the six ColumnNames and the six Columns
  ''' enum members.
  ''' </summary>
  Public Shared ColumnTitle(5) As Windows.Forms.Label
  Public Shared NumberOfNonCommandColumns As Integer = 7
  Public Shared NumberOfNonCommandLabels As Integer = 40
  ''' <summary>
  ''' Seven labels, indexes 0 to 6, matching NumberOfNonCommandColumns and the seven
  ''' NonCommandColumnNames; CommandColumnTitle has the same size for the command side.
  ''' </summary>
  Public Shared NonCommandColumnTitle(6) As Windows.Forms.Label
  ''' <summary>
  ''' Reasons start at 1, so an OutOfService value of 0 in Person matches no named reason.
  ''' </summary>
  Public Enum OOS
    Resting = 1
    Personal = 2
    Mechanical = 3
    Environment = 4
  End Enum

  ''' <summary>
  ''' Pairs a card label with its grid row and column, an ID string and an Integer color; ICSLabels
  ''' has the identical layout but is a separate type, so one cannot be assigned to the other
  ''' directly.
  ''' </summary>
  Public Structure NonICSLabels
    Dim NonICSLabel As System.Windows.Forms.Label
    Dim row As Integer
    Dim column As Integer
    Dim ID As String
    Dim color As Integer
  End Structure
  ''' <summary>
  ''' Declared without bounds, so it is Nothing until ReDim gives it both dimensions; CommandLabels
  ''' behaves the same.
  ''' </summary>
  Public Shared NonCommandLabels(, ) As NonICSLabels
  Public Shared NumberOfCommandColumns As Integer = 7
  Public Shared CommandColumnTitle(6) As Windows.Forms.Label

  Public Shared NumberOfCommandLabels As Integer = 50
  Public Structure ICSLabels
    Dim ICSLabel As System.Windows.Forms.Label
    Dim row As Integer
    Dim column As Integer
    Dim ID As String
    Dim color As Integer
  End Structure

  Public Shared CommandLabels(,) As ICSLabels

  Public Shared NonICSTitles() As String = {"Title 1", "Title 2", "Title 3", "Title 4", "Title 5", "Title 6", "Title 7", "Title 8", "Title 9", "Title 10", "Title 11", "Title 12", "Title 13", "Title 14", "Title 1", "Title 2", "Title 3", "Title 4", "Title 5", "Title 6"}
  ''' <summary>
  ''' Holds 49 titles, and ICSTitlesLevel, ICSRows and ICSColumns each hold 49 entries in the same
  ''' order, so index i describes one position across all four arrays.
  ''' </summary>
  Public Shared ICSTitles() As String = {"Unified Command", "Incident Commander", "Deputy Incident Commander", "Safety Officer", "Information Officer", "Liaison Officer", "Planning Chief", "Resources", "Situation", "Documentation", "Demobilization", "Investigator", "Technical Specialists", "Operations Chief", "Staging Area", "Air Ops Coordinator", "Logistics Chief", "Communications", "Medical", "Food", "Supply", "Facilities", "Ground Support", "Finance/Admin Chief", "Timekeeping", "Procurement", "Compensation/Claims", "Cost", "Branch I Director", "Division/Group A Supervisor", "Division/Group B Supervisor", "Division/Group C Supervisor", "Branch II Director", "Division/Group D Supervisor", "Division/Group E Supervisor", "Division/Group F Supervisor", "Blank IC1", "Blank Plans1", "Blank Plans2", "Blank Plan3", "Blank OP1", "Blank OP2", "Blank OP3", "Blank Logs1", "Blank Logs2", "Blank Logs3", "Blank Admin1", "Blank Admin2", "Blank Admin3"}
  ''' <summary>
  ''' Levels run 0 to 10, the same span as the eleven ICSColors, so a level can index that array;
  ''' Operations Chief is index 13 with level 4, which gives ForestGreen.
  ''' </summary>
  Public Shared ICSTitlesLevel() As Integer = {0, 0, 1, 1, 1, 1, 2, 3, 3, 3, 3, 3, 3, 4, 5, 5, 6, 7, 7, 7, 7, 7, 7, 8, 9, 9, 9, 9, 5, 10, 10, 10, 5, 10, 10, 10, 1, 3, 3, 3, 10, 10, 10, 7, 7, 7, 9, 9, 9}
  Public Shared ICSColors() As Color = {Color.Tomato, Color.Pink, Color.DeepSkyBlue, Color.LightSkyBlue, Color.ForestGreen, Color.LimeGreen, Color.Sienna, Color.Peru, Color.Gold, Color.Khaki, Color.PaleGreen}

  ''' <summary>
  ''' Grid placement per title: Operations Chief at index 13 sits at row 2, column 2. Columns run 0
  ''' to 6, matching the seven command columns, and rows reach 11.
  ''' </summary>
  Public Shared ICSRows() As Integer = {0, 0, 0, 0, 0, 0, 2, 3, 4, 5, 6, 7, 8, 2, 3, 3, 2, 3, 4, 5, 6, 7, 8, 2, 3, 4, 5, 6, 4, 5, 6, 7, 4, 5, 6, 7, 0, 9, 10, 11, 8, 9, 10, 9, 10, 11, 7, 8, 9}
  Public Shared ICSColumns() As Integer = {0, 1, 2, 3, 4, 5, 0, 0, 0, 0, 0, 0, 0, 2, 2, 3, 4, 4, 4, 4, 4, 4, 4, 6, 6, 6, 6, 6, 2, 2, 2, 2, 3, 3, 3, 3, 6, 0, 0, 0, 2, 2, 2, 4, 4, 4, 6, 6, 6}

  Public Shared NonICSColors As Color = Color.LightGray

  Public Shared NonICSColorsKnownColor As Integer = 30

  Public Shared Bits() As Integer
  Public Shared AllBits As Integer


  Public Shared DatabaseViewFormOpen As Boolean = False
  ''' <summary>
  ''' Thirty dashes; with Option Strict Off the one-letter String "-" converts to the Char this
  ''' String constructor takes.
  ''' </summary>
  Public Shared Line As New String("-", 30)
  Public Shared NameToAddIsDuplicate As Boolean = False


  Public Shared ICSFileExtension As String = "ics"
  Public Shared NonICSFileExtension As String = "ncs"
  Public Shared ResourceFileExtension As String = "stc"
  Public Shared ResourceFileName As String 'used for the system backup to name of resource files used.
  Public Shared StatusFileExtension As String = "sta"
  Public Shared OPFileExtension As String = "sto"
  Public Shared LogStatusFileExtension As String = "stl"
  Public Shared LogFileExtension As String = "log"
  Public Shared NumberOfDatabaseResources As Integer = 0
  ''' <summary>
  ''' Month before day and a 24-hour clock; text parsed with these patterns must follow that order.
  ''' </summary>
  Public Shared DateTimeFormat As String = "MM/dd/yyyy HH:mm"
  Public Shared DateFormat As String = "MM/dd/yyyy"
  Public Shared TimeFormat As String = "HH:mm"

  Public Shared BackColorTextBox As System.Drawing.Color = System.Drawing.Color.WhiteSmoke
  Public Shared SearchInProgress As Boolean = False
  Public Shared OutOfRoom As Boolean = False
  ''' <summary>
  ''' Wherever text is divided on one of these three separators, a value that contains the character
  ''' splits into extra pieces and shifts the fields after it.
  ''' </summary>
  Public Shared FileSeperator As String = "|"
  Public Shared CommentSeperator As String = "~"
  Public Shared CrewMembersSeperator As String = ","
  ''' <summary>
  ''' Two different empty-date values: NoDateNothing is a fixed early date, while CDate(Nothing)
  ''' yields Date's default, Date.MinValue. They are not equal, so a test against one misses the
  ''' other.
  ''' </summary>
  Public Shared NoDateNothing As New Date(1900, 1, 1, 0, 0, 0)
  Public Shared NoDate As Date = CDate(Nothing)
  Public Shared strLog As New ArrayList

  'Let's setup a couple of standard cursors.
  Public Shared myCursor As Cursor = Cursors.Hand
#End Region

#Region "Form Controls"
  Public Shared myImageList As New ImageList

#End Region

#Region "Radio Locator"
  Public Shared NumberOfLabels As Integer = 200
  ''' <summary>
  ''' Unbounded two-dimensional array; NumberOfLabels does not size it, so ReDim is needed before
  ''' indexing.
  ''' </summary>
  Public Shared labels(,) As Windows.Forms.Label
  ''' <summary>
  ''' Has 33 fields, the count held in NumberOfFields. CrewMembers is an ArrayList, a reference
  ''' type, so copying a Person copies only the reference and both copies share one list; it is
  ''' Nothing until created.
  ''' </summary>
  Public Structure Person
    Dim Name As String
    Dim FirstName As String
    Dim Agency As String
    Dim ID As Integer
    Dim KindOfResource As String
    Dim IDResource As String
    ''' <summary>
    ''' Stored as System.Drawing.Color here, while the label structures keep color as an Integer.
    ''' </summary>
    Dim Color As System.Drawing.Color
    Dim Row As Integer
    Dim Column As Integer
    Dim NumberOfPersonnel As String
    Dim DateCheckIn As Date
    Dim DateAvailable As Date
    Dim DateAssigned As Date
    Dim DateOutOfService As Date
    Dim OutOfService As Integer
    Dim DateCheckOut As Date
    Dim LeadersName As String
    Dim Location As String
    Dim RadioFrequencyReceive As String
    Dim RadioFrequencyTransmit As String
    Dim ChannelName As String
    Dim Tone As String
    Dim MobilePhoneNumber As String
    Dim SkillsEquipment As String
    Dim Qualifications As String
    Dim CrewMembers As ArrayList
    Dim IsTeam As Boolean
    Dim TeamName As String
    Dim Comments As String
    Dim PhoneNumber As String
    Dim DateLeftHome As Date
    Dim DateReturnedHome As Date
    Dim DateETA As Date
  End Structure
  Public Structure ResourceDatabase
    Dim Name As String
    Dim FirstName As String
    Dim Agency As String
    Dim KindOfResource As String
    Dim RadioFrequencyReceive As String
    Dim RadioFrequencyTransmit As String
    Dim ChannelName As String
    Dim Tone As String
    Dim MobilePhoneNumber As String
    Dim SkillsEquipment As String
    Dim Qualifications As String
    Dim Comments As String
    Dim PhoneNumber As String
    Dim Active As Boolean
    Dim IDResource As String
  End Structure

  ''' <summary>
  ''' Both arrays are unbounded and stay Nothing until ReDim sizes them.
  ''' </summary>
  Public Shared mypersonDatabase() As ResourceDatabase
  Public Shared myperson() As Person

  ''' <summary>
  ''' Fourteen members with no Empty, so WaterCraft is 13 here but 14 in Colors; the two enums agree
  ''' only from Aircraft through Personnel, 0 to 12. ResourceName lists display names in this order.
  ''' </summary>
  Public Enum ResourceNumber
    Aircraft
    ATV
    Command
    Crew
    Dozer
    Engine
    GroundSearcher
    GroundVehicle
    Helicopter
    HorsePatrol
    K9
    Miscellaneous
    Personnel
    WaterCraft
  End Enum
  'use this for C Cards:
  'COmmand
  'Crew
  'Dozer,Engine
  '
  Public Enum Image
    Aircraft
    ATV
    Command
    Crew
    Dozer
    Engine
    GroundSearcher
    GroundVehicle
    Helicopter
    HorsePatrol
    K9
    Miscellaneous
    Personnel
    WaterCraft
  End Enum


  ''' <summary>
  ''' Order differs from Image: Diamond takes 0, so Aircraft is 1 here and 0 in Image, and stored
  ''' values must be mapped by name, not by number.
  ''' </summary>
  Public Enum ImageOld  'for backwards compatability
    Diamond
    Aircraft
    Dozer
    Helicopter
    HorsePatrol
    K9
    Crew
    GroundSearcher
    GroundVehicle
    Miscellaneous
    WaterCraft
    Engine
    Personnel
  End Enum

  Public Shared Table() As Windows.Forms.Label
  Public Shared TableButton() As Windows.Forms.Button
  Public Shared ColorName() As String = {"Aircraft", "ATV", "Command", "Crew", "Dozer", "Engine", "GroundSearcher", "GroundVehicle", "Helicopter", "HorsePatrol", "K9", "Miscellaneous", "Personnel", "Empty", "WaterCraft"}

  Public Enum MenuReturnValues
    Success
    Failure
    Cancel
  End Enum

#End Region

#Region "T Cards"

  Public Shared NewClueName As String = "Event-Clue"
  ''' <summary>
  ''' Chr(127) is a non-printing control character, which keeps it apart from ordinary typed text.
  ''' </summary>
  Public Shared EndOfCommentMarker As Char = Chr(127) 'pick the allowable end of marker
  Public Shared ResourceName() As String = {"Aircraft", "ATV/Snowmobile", "Command", "Crew", "Dozer", "Engine", "Ground Searcher", "Ground Vehicle", "Helicopter", "Horse Patrol", "K9", "Miscellaneous", "Personnel", "Water Searcher"}
  ''' <summary>
  ''' Six states in this order, matching the headings in ColumnNames.
  ''' </summary>
  Public Enum Columns
    Resource
    CheckedIn
    Assigned
    Available
    OOS
    CheckedOut
  End Enum

#End Region

#Region "Resource_Management printing"
  Public Shared ColumnNames() As String = {"Resource", "Checked In", "Assigned", "Available", "Out Of Service", "Checked Out"}
  Public Shared CommandColumnNames() As String = {"ICS Positions", "", "", "", "", "", ""}
  Public Shared NonCommandColumnNames() As String = {"Non ICS Positions", "", "", "", "", "", ""}

  Public Shared NumberImportedIntoDatabase As Integer = 0
  Public Shared NumberDuplicatesIntoDatabase As Integer = 0

  Public Shared NumberExportedIntoTCards As Integer = 0
  Public Shared NumberDuplicatesIntoTCards As Integer = 0
  Public Shared NumberOfOperations As Integer = 0
  Public Shared MaximumNumberOfOperations As Integer = -1
  Public Shared NumberOfResources As Integer = 0
#End Region


  'Four characters can not be in a resource name and they are: ,-|~
  Public Shared InvalidCharacter As Boolean = False

  Public Shared ApplicationFolder As String
  Public Shared FolderSaveName As String

  ''' <summary>
  ''' Resources exist while an incident is in progress.
  ''' </summary>
  Public Shared ReadOnly Property ResourcesExist As Boolean
    Get
      ' Mirrors SearchInProgress, so setting that flag is the only way to change this result.
      Return SearchInProgress
    End Get
  End Property
  Public Shared HelpExists As Boolean

  Public Shared Success As MenuReturnValues
  Public Shared UpdateLog As Boolean = False
  Public Shared SelectedPrinter As String
  Public Shared NoSelectedPrinter As Boolean = False

  Public Shared dvbcrlf As String = Chr(13) + Chr(10) & Chr(13) + Chr(10) 'two carriage returns and line feeds.

  Public Shared MinimumDriveSize As Long = 50000
  Public Shared LowDriveSize As Long = 30000

#Region "Shared Controls"
  ''' <summary>
  ''' Only these two ListViews are created with the class; every other control field here is Nothing
  ''' until a form assigns it, and using one earlier raises a NullReferenceException.
  ''' </summary>
  Public Shared mlvwDetails As New ListView
  Public Shared mlvwCards As New ListView
  Public Shared mfrmClueLog As System.Windows.Forms.Form
  Public Shared mlvwClueDetails As ListView
  Public Shared mlvwClueNumber As ListView
  Public Shared mlvwCheckedDetails As ListView
  Public Shared mlvwClueLog As ListView
  Public Shared mlvwDeckElements As ListView
  Public Shared lvwDatabase As ListView
  Public Shared mnuSaveResourceFile As MenuItem
  Public Shared mnuSaveStatus As MenuItem
  Public Shared mnuAutoSaveStatus As MenuItem
  Public Shared mnuSearch As MenuItem
  Public Shared mnuLog As MenuItem
  Public Shared mnuOpenDemo As MenuItem
  Public Shared ContextMenu1 As ContextMenu
  Public Shared mnuClearResources As MenuItem
  Public Shared mnuOperationalPeriod As MenuItem
  Public Shared mnuReports As MenuItem
  Public Shared mnuSavePartialStatus As MenuItem
  Public Shared mnuShowAll As MenuItem
  Public Shared mnuHideIcons As MenuItem
  Public Shared mnuSortColumns As MenuItem
  Public Shared Toolbar1 As ToolBar
  Public Shared frmSARTCards As System.Windows.Forms.Form
#End Region
End Class
