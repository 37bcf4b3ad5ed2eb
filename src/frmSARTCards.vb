' Sets up a Windows Forms window: its constructor, its disposal and its member declarations. The
' constructor builds the controls through InitializeComponent, then widens the form by 30 pixels
' and centers it when the primary screen's working area has room, recording that in blnWider.
' Dispose releases the components container before handing off to the base form. The other members
' are designer-declared menus, toolbar buttons, image lists, dialogs and a timer, private fields
' with their starting values, and Windows API imports for copying pixels between device contexts.
#Region " Imports "

Imports System
Imports System.io
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Threading

#End Region

#Region " Inherits Form "

Partial Public Class frmSARTCards
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before the width test, because only then does Me.Width hold the
    ''' designed width rather than the default.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' The 40-pixel margin exceeds the 30-pixel growth, so a widened form still leaves 10
        ' pixels spare. For an 800-pixel form on a 1024-pixel working area, 1024 > 840 holds and
        ' the width becomes 830. On an 830-pixel working area, 830 > 840 fails and the form keeps
        ' its size and default start position.
        If Screen.PrimaryScreen.WorkingArea.Width > Me.Width + 40 Then
            Me.Width = Me.Width + 30
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            ' Set only in this branch, so it stays False, its initial value, whenever the screen
            ' is too narrow to widen.
            blnWider = True
        End If

    End Sub

    ''' <summary>
    ''' The components container is released only when disposing is True, meaning a call from
    ''' Dispose rather than from the finalizer. MyBase.Dispose runs in both cases so the base form
    ''' always frees its own resources.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            ' The container may be Nothing when no components were placed in it, so it is tested
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    ''' <summary>
    ''' Container of non-control components that Dispose releases along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Each field
    ''' stays Nothing until a control is assigned to it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSortByResource As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSortByName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSortByAgency As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOperationalPeriod As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHours As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByAgency As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuSavePartialStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveEntriesInResourceColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowAllTeams As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResources As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Aircraft As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuPrintTCardToPrinter As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintTCardToFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindInQualifications As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEvery20LogEntries As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoSaveStatus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuDoNotAutosave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mnuEvery10LogEntries As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEvery5LogEntries As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddResourceToFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCredits As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSARAZ As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpTopics As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintColumn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearResources As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenDemo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTransparentIcons As System.Windows.Forms.MenuItem
    Friend WithEvents ImageListWhite As System.Windows.Forms.ImageList
    Friend WithEvents ImageListTrans As System.Windows.Forms.ImageList
    Friend WithEvents mnuPrintToBMPFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLog As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearchBySkillEquipment As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintToPrinter As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearchByKindOfResource As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearchByAgency As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOtherSARSoftwareOnTheWeb As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearchByLastName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditICSTitles As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFieldResources As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveResourceFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditFieldResourceTitles As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUsingEachCardOnce As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUsingCardsMultipleTimes As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before any
    ''' assignment.
    ''' </summary>
    Private mFromLabelText As String = ""
    ''' <summary>
    ''' A Label instance is created for every form instance at construction. The shown code does not
    ''' add it to the form's Controls.
    ''' </summary>
    Private mfromLabel As System.Windows.Forms.Label = New System.Windows.Forms.Label()
    Private mfromColumn As Integer
    Private mLabelName As String
    Private blnWider As Boolean = False
    ''' <summary>
    ''' These are plain starting values, 30 and 0, that other members can read or change.
    ''' </summary>
    Private ToolbarHeight As Integer = 30
    Private YStartPosition As Integer = 0
    ''' <summary>
    ''' Shared, so a single value is common to every instance of this form and can be reached
    ''' through the class name without an instance.
    ''' </summary>
    Public Shared mToolBar1 As System.Windows.Forms.ToolBar

    ''' <summary>
    ''' GDI raster-operation code that tells BitBlt to copy source pixels to the destination
    ''' unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Private bmp As System.Drawing.Bitmap

    ''' <summary>
    ''' Copies a rectangle of pixels from the source device context at (xSrc, ySrc) to the
    ''' destination at (x, y), combining them by dwRop. Handles and the return value are declared as
    ''' 32-bit Integer.
    ''' </summary>
    Private Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    ''' <summary>
    ''' Returns a device context for the window handle. Each context obtained this way has to be
    ''' handed back through ReleaseDC with the same window handle.
    ''' </summary>
    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer

End Class

#End Region
