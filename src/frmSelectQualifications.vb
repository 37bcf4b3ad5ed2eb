''' <summary>
''' A dialog where the user ticks qualification check boxes; Accept joins the chosen qualification
''' values into StringToAdd, which the caller can read after the form closes. Cancel closes without
''' touching StringToAdd, so it keeps any earlier value. The Select All radio button sets every box
''' to its own state.
''' </summary>
Public Class frmSelectQualifications
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Forces Globals.Form to be created before it is passed as the owner of the help window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder + HelpFileName, "mnuSelectQualifications.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' add new qualification(s) to list
        Dim sb(5) As String
        ' Each box has a fixed slot in sb, and unchecked slots stay Nothing.
        If cboK9.Checked Then
            sb(0) = QualificationsK9
        End If
        If cboMedics.Checked Then
            sb(1) = QualificationsMedic
        End If


        If cboWater.Checked Then
            sb(2) = QualificationsWater
        End If

        If cboNASAR.Checked Then
            sb(3) = QualificationsNASAR
        End If


        If cboOther.Checked Then
            sb(4) = QualificationsOther
        End If

        If cboICS.Checked Then
            sb(5) = QualificationsICS
        End If

        ' Join writes Nothing slots as empty text, so with only K9 and Water ticked the result is
        ' K9,,Water,,, with the qualification values in place of the names.
        _StringToAdd = String.Join(",", sb)
        ' remove dups won't be a problem in this function
        _StringToAdd = RemoveInitialAndFinalCommas(_StringToAdd)
        ' don't process any duplicates since all are in the string
        ' to be added...
        Me.Close()
    End Sub
    Private _StringToAdd As String
    Public Property StringToAdd() As String
        Get
            Return _StringToAdd
        End Get
        Set(ByVal Value As String)
            _StringToAdd = Value
        End Set
    End Property

    Private Sub frmSelectQualifications_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub rdoSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSelectAll.CheckedChanged
        ' select all ?
        Dim tf As Boolean
        ' Unchecking the radio button also clears every box, including ones ticked by hand.
        If rdoSelectAll.Checked Then
            tf = True
        Else
            tf = False
        End If

        cboK9.Checked = tf
        cboWater.Checked = tf
        cboNASAR.Checked = tf
        cboOther.Checked = tf
        cboMedics.Checked = tf
        cboICS.Checked = tf

    End Sub
End Class
