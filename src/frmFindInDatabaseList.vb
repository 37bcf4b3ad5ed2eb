''' <summary>
''' Dialog that lets the user pick a search value from a drop-down instead of typing it. The
''' SearchBy code sets the caption suffix in the constructor, and Load uses the same code to fill
''' cboList. Code 2 lists ResourceName, while codes 0, 3 and 4 take the Agency, Qualifications or
''' SkillsEquipment field of every mypersonDatabase record and pass it through CreateList to drop
''' duplicates. Accept stores the combo text lowercased in StringToMatch and closes, and Cancel
''' closes without changing it.
''' </summary>
Public Class frmFindInDatabaseList

    Private _StringToMatch As String = ""

    Private NumberInList As Integer = 0
    Dim UniqueMembers As String()
    Dim WhereToSearch As String
    Private _SearchBy As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' Codes 0 to 4 each add their own caption suffix; any other code leaves the caption as
    ''' designed.
    ''' </summary>
    Public Sub New(ByVal SearchBy As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _SearchBy = SearchBy
        Select Case _SearchBy
            Case 0 'Agency
                Me.Text = Me.Text & "Agency"
                WhereToSearch = "Agency"
            Case 1 'Name
                Me.Text = Me.Text & "Name"
                WhereToSearch = "Name"
            Case 2 'Kind of resource
                Me.Text = Me.Text & "Kind Of Resource"
                WhereToSearch = "Kind Of Resource"
            Case 3 'Qualifications
                Me.Text = Me.Text & "Qualifications"
                WhereToSearch = "Qualifications"
            Case 4 'Skills equipment
                Me.Text = Me.Text & "Skills/Equipment"
                WhereToSearch = "Skills/Equipment"
        End Select
    End Sub

    Public Property StringToMatch() As String
        Get
            Return _StringToMatch
        End Get
        Set(ByVal Value As String)
            _StringToMatch = Value
        End Set
    End Property

    ''' <summary>
    ''' Code 1 and any unlisted code fill nothing, so cboList starts empty and Accept does nothing
    ''' unless the combo has text.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnHelp.Enabled = HelpExists         'Module variable
        Select Case _SearchBy
            Case 2 'kind of resource
                FillResourceComboBox()
            Case 4 'Skills equipment
                FillSkillsEquipmentComboBox()
            Case 3  'Qualifications
                FillQualificationsComboBox()
            Case 0  'agency
                FillAgencyComboBox()
        End Select
    End Sub
    Private Sub FillResourceComboBox()
        ' MaxDropDownItems accepts only 1 to 100, so ResourceName must hold between 1 and 100
        ' entries here.
        cboList.MaxDropDownItems = ResourceName.Length
        Dim I As Integer
        For I = 0 To ResourceName.Length - 1
            cboList.Items.Add(ResourceName(I))
        Next
        ' Preselecting the first entry lets Accept work without an explicit choice; setting index
        ' 0 on an empty list throws, so each fill routine needs at least one item.
        cboList.SelectedIndex = 0
    End Sub

    Private Sub FillSkillsEquipmentComboBox()
        Dim I As Integer

        ' One slot per record, e.g. three records give indices 0 to 2.
        Dim TempArray(mypersonDatabase.Length - 1) As String
        For I = 0 To mypersonDatabase.Length - 1
            TempArray(I) = mypersonDatabase(I).SkillsEquipment
        Next

        ' NumberInList and UniqueMembers are read from CreateList right after this call, so the
        ' call must come first.
        CreateList.RemoveSkillDuplicates(TempArray)
        NumberInList = CreateList.NumberInList
        ReDim UniqueMembers(NumberInList - 1)
        ' UniqueMembers now refers to the array CreateList exposes, so the loop below runs over
        ' that array's length.
        UniqueMembers = CreateList.UniqueMembers
        For I = 0 To UniqueMembers.Length - 1
            cboList.Items.Add(UniqueMembers(I))
        Next
        cboList.SelectedIndex = 0
    End Sub
    Private Sub FillQualificationsComboBox()
        Dim I As Integer

        Dim TempArray(mypersonDatabase.Length - 1) As String
        For I = 0 To mypersonDatabase.Length - 1
            TempArray(I) = mypersonDatabase(I).Qualifications
        Next

        ' Qualifications go through the same duplicate-removal routine as skills and equipment.
        CreateList.RemoveSkillDuplicates(TempArray)
        NumberInList = CreateList.NumberInList
        ReDim UniqueMembers(NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        For I = 0 To UniqueMembers.Length - 1
            cboList.Items.Add(UniqueMembers(I))
        Next
        cboList.SelectedIndex = 0
    End Sub
    Private Sub FillAgencyComboBox()
        Dim I As Integer

        Dim TempArray(mypersonDatabase.Length - 1) As String
        For I = 0 To mypersonDatabase.Length - 1
            TempArray(I) = mypersonDatabase(I).Agency
        Next
        ' Agencies use a separate routine, but its results are read from the same two CreateList
        ' members.
        CreateList.RemoveUniqueAgencyDuplicates(TempArray)
        NumberInList = CreateList.NumberInList
        ReDim UniqueMembers(NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        For I = 0 To UniqueMembers.Length - 1
            cboList.Items.Add(UniqueMembers(I))
        Next
        cboList.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' An empty selection leaves the dialog open.
        If cboList.Text = "" Then Exit Sub
        ' For example, "Fire Dept" is stored as "fire dept".
        Dim matchString As String = cboList.Text.ToLower
        _StringToMatch = matchString
        Me.Close()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnuResourceFile.htm")
    End Sub
End Class
