Partial Class frmAddNewCard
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents txtSkillsEquipment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTone As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioFrequencyTransmit As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents txtRadioFrequencyReceive As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboActive As System.Windows.Forms.CheckBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtLandline As System.Windows.Forms.TextBox
    Friend WithEvents txtQualifications As System.Windows.Forms.TextBox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtChannelName As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label800 As System.Windows.Forms.Label
    Friend WithEvents Label600 As System.Windows.Forms.Label
    Friend WithEvents Label500 As System.Windows.Forms.Label
    Friend WithEvents Label400 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label511 As System.Windows.Forms.Label
    Friend WithEvents cboAgency As System.Windows.Forms.ComboBox
    Friend WithEvents btnSkills As System.Windows.Forms.Button
    Friend WithEvents btnQualifications As System.Windows.Forms.Button
    Friend WithEvents btnRF As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReopen As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboList = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.txtSkillsEquipment = New System.Windows.Forms.TextBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label511 = New System.Windows.Forms.Label()
        Me.txtLandline = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.cboAgency = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSkills = New System.Windows.Forms.Button()
        Me.btnQualifications = New System.Windows.Forms.Button()
        Me.cboActive = New System.Windows.Forms.CheckBox()
        Me.txtQualifications = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRF = New System.Windows.Forms.Button()
        Me.txtChannelName = New _2gs_ExtendedTextbox.ExtendedTextbox()
        Me.Label800 = New System.Windows.Forms.Label()
        Me.txtTone = New System.Windows.Forms.TextBox()
        Me.Label600 = New System.Windows.Forms.Label()
        Me.txtRadioFrequencyTransmit = New _2gs_ExtendedTextbox.ExtendedTextbox()
        Me.Label500 = New System.Windows.Forms.Label()
        Me.txtRadioFrequencyReceive = New _2gs_ExtendedTextbox.ExtendedTextbox()
        Me.Label400 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnReopen = New System.Windows.Forms.Button()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(64, 24)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(121, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(272, 24)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(121, 20)
        Me.txtFirstName.TabIndex = 3
        Me.txtFirstName.Text = ""
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(200, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 23)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "First Name"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(408, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 23)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Agency"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboList
        '
        Me.cboList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboList.Location = New System.Drawing.Point(176, 24)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(121, 21)
        Me.cboList.Sorted = True
        Me.cboList.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(64, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(104, 23)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Kind Of Resource"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(454, 456)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(112, 23)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(322, 456)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(58, 456)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(112, 23)
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "&Accept"
        '
        'Label345
        '
        Me.Label345.Location = New System.Drawing.Point(8, 96)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(88, 23)
        Me.Label345.TabIndex = 6
        Me.Label345.Text = "Skills/Equipment"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSkillsEquipment
        '
        Me.txtSkillsEquipment.Location = New System.Drawing.Point(112, 96)
        Me.txtSkillsEquipment.Name = "txtSkillsEquipment"
        Me.txtSkillsEquipment.Size = New System.Drawing.Size(376, 20)
        Me.txtSkillsEquipment.TabIndex = 7
        Me.txtSkillsEquipment.Text = ""
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(272, 56)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(121, 20)
        Me.txtMobile.TabIndex = 9
        Me.txtMobile.Text = ""
        '
        'Label511
        '
        Me.Label511.Location = New System.Drawing.Point(200, 56)
        Me.Label511.Name = "Label511"
        Me.Label511.Size = New System.Drawing.Size(64, 23)
        Me.Label511.TabIndex = 8
        Me.Label511.Text = "Mobile/Cell"
        Me.Label511.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLandline
        '
        Me.txtLandline.Location = New System.Drawing.Point(64, 56)
        Me.txtLandline.Name = "txtLandline"
        Me.txtLandline.Size = New System.Drawing.Size(121, 20)
        Me.txtLandline.TabIndex = 7
        Me.txtLandline.Text = ""
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 56)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(48, 23)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Landline"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label3)
        Me.GroupBox11.Controls.Add(Me.txtID)
        Me.GroupBox11.Controls.Add(Me.txtName)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.txtFirstName)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.cboAgency)
        Me.GroupBox11.Controls.Add(Me.Label511)
        Me.GroupBox11.Controls.Add(Me.txtLandline)
        Me.GroupBox11.Controls.Add(Me.txtMobile)
        Me.GroupBox11.Controls.Add(Me.Label61)
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox11.Location = New System.Drawing.Point(10, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(604, 88)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " Personal Details  "
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(416, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(464, 56)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(121, 20)
        Me.txtID.TabIndex = 11
        Me.txtID.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtID, "Badge number, call sign, membership number")
        '
        'cboAgency
        '
        Me.cboAgency.Location = New System.Drawing.Point(464, 24)
        Me.cboAgency.Name = "cboAgency"
        Me.cboAgency.Size = New System.Drawing.Size(121, 21)
        Me.cboAgency.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSkills)
        Me.GroupBox2.Controls.Add(Me.btnQualifications)
        Me.GroupBox2.Controls.Add(Me.cboActive)
        Me.GroupBox2.Controls.Add(Me.txtQualifications)
        Me.GroupBox2.Controls.Add(Me.Label77)
        Me.GroupBox2.Controls.Add(Me.cboList)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtSkillsEquipment)
        Me.GroupBox2.Controls.Add(Me.Label345)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(10, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(604, 136)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Abilities "
        '
        'btnSkills
        '
        Me.btnSkills.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSkills.Location = New System.Drawing.Point(504, 96)
        Me.btnSkills.Name = "btnSkills"
        Me.btnSkills.Size = New System.Drawing.Size(88, 23)
        Me.btnSkills.TabIndex = 8
        Me.btnSkills.Text = "Previously U&sed"
        '
        'btnQualifications
        '
        Me.btnQualifications.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnQualifications.Location = New System.Drawing.Point(504, 64)
        Me.btnQualifications.Name = "btnQualifications"
        Me.btnQualifications.Size = New System.Drawing.Size(88, 23)
        Me.btnQualifications.TabIndex = 5
        Me.btnQualifications.Text = "&Previously Used"
        '
        'cboActive
        '
        Me.cboActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboActive.Checked = True
        Me.cboActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboActive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboActive.Location = New System.Drawing.Point(384, 24)
        Me.cboActive.Name = "cboActive"
        Me.cboActive.Size = New System.Drawing.Size(56, 24)
        Me.cboActive.TabIndex = 2
        Me.cboActive.Text = "Active"
        Me.cboActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQualifications
        '
        Me.txtQualifications.Location = New System.Drawing.Point(156, 64)
        Me.txtQualifications.Name = "txtQualifications"
        Me.txtQualifications.Size = New System.Drawing.Size(332, 20)
        Me.txtQualifications.TabIndex = 4
        Me.txtQualifications.Text = ""
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(8, 64)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(136, 23)
        Me.Label77.TabIndex = 3
        Me.Label77.Text = "Qualifications/Certification"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRF)
        Me.GroupBox1.Controls.Add(Me.txtChannelName)
        Me.GroupBox1.Controls.Add(Me.Label800)
        Me.GroupBox1.Controls.Add(Me.txtTone)
        Me.GroupBox1.Controls.Add(Me.Label600)
        Me.GroupBox1.Controls.Add(Me.txtRadioFrequencyTransmit)
        Me.GroupBox1.Controls.Add(Me.Label500)
        Me.GroupBox1.Controls.Add(Me.txtRadioFrequencyReceive)
        Me.GroupBox1.Controls.Add(Me.Label400)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(604, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Radio Frequency "
        '
        'btnRF
        '
        Me.btnRF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRF.Location = New System.Drawing.Point(480, 64)
        Me.btnRF.Name = "btnRF"
        Me.btnRF.Size = New System.Drawing.Size(88, 23)
        Me.btnRF.TabIndex = 8
        Me.btnRF.Text = "Previously U&sed"
        '
        'txtChannelName
        '
        Me.txtChannelName._DecimalPoint = False
        Me.txtChannelName._HighlightText = False
        Me.txtChannelName._KeyStrokes = CType(0, _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption)
        Me.txtChannelName._MinusSign = False
        Me.txtChannelName._ThousandsSeparator = False
        Me.txtChannelName._TrimSpaces = True
        Me.txtChannelName.Location = New System.Drawing.Point(480, 24)
        Me.txtChannelName.Name = "txtChannelName"
        Me.txtChannelName.TabIndex = 3
        Me.txtChannelName.Text = ""
        Me.txtChannelName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label800
        '
        Me.Label800.Location = New System.Drawing.Point(400, 24)
        Me.Label800.Name = "Label800"
        Me.Label800.Size = New System.Drawing.Size(80, 23)
        Me.Label800.TabIndex = 2
        Me.Label800.Text = "Channel Name"
        Me.Label800.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTone
        '
        Me.txtTone.Location = New System.Drawing.Point(328, 64)
        Me.txtTone.Name = "txtTone"
        Me.txtTone.TabIndex = 7
        Me.txtTone.Text = ""
        Me.txtTone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label600
        '
        Me.Label600.Location = New System.Drawing.Point(16, 64)
        Me.Label600.Name = "Label600"
        Me.Label600.Size = New System.Drawing.Size(304, 23)
        Me.Label600.TabIndex = 6
        Me.Label600.Text = "CTCSS/PL/ChannelGuard or Digital Squelch Code (Tone)"
        Me.Label600.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyTransmit
        '
        Me.txtRadioFrequencyTransmit._DecimalPoint = False
        Me.txtRadioFrequencyTransmit._HighlightText = False
        Me.txtRadioFrequencyTransmit._KeyStrokes = CType(0, _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption)
        Me.txtRadioFrequencyTransmit._MinusSign = False
        Me.txtRadioFrequencyTransmit._ThousandsSeparator = False
        Me.txtRadioFrequencyTransmit._TrimSpaces = True
        Me.txtRadioFrequencyTransmit.Location = New System.Drawing.Point(264, 25)
        Me.txtRadioFrequencyTransmit.Name = "txtRadioFrequencyTransmit"
        Me.txtRadioFrequencyTransmit.TabIndex = 1
        Me.txtRadioFrequencyTransmit.Text = ""
        Me.txtRadioFrequencyTransmit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label500
        '
        Me.Label500.Location = New System.Drawing.Point(208, 25)
        Me.Label500.Name = "Label500"
        Me.Label500.Size = New System.Drawing.Size(48, 23)
        Me.Label500.TabIndex = 5
        Me.Label500.Text = "Transmit"
        Me.Label500.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyReceive
        '
        Me.txtRadioFrequencyReceive._DecimalPoint = False
        Me.txtRadioFrequencyReceive._HighlightText = False
        Me.txtRadioFrequencyReceive._KeyStrokes = CType(0, _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption)
        Me.txtRadioFrequencyReceive._MinusSign = False
        Me.txtRadioFrequencyReceive._ThousandsSeparator = False
        Me.txtRadioFrequencyReceive._TrimSpaces = True
        Me.txtRadioFrequencyReceive.Location = New System.Drawing.Point(70, 25)
        Me.txtRadioFrequencyReceive.Name = "txtRadioFrequencyReceive"
        Me.txtRadioFrequencyReceive.TabIndex = 0
        Me.txtRadioFrequencyReceive.Text = ""
        Me.txtRadioFrequencyReceive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label400
        '
        Me.Label400.Location = New System.Drawing.Point(14, 25)
        Me.Label400.Name = "Label400"
        Me.Label400.Size = New System.Drawing.Size(48, 23)
        Me.Label400.TabIndex = 4
        Me.Label400.Text = "Receive"
        Me.Label400.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtComments)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(10, 360)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(604, 88)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Comments "
        '
        'txtComments
        '
        Me.txtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComments.Location = New System.Drawing.Point(3, 16)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(598, 69)
        Me.txtComments.TabIndex = 0
        Me.txtComments.Text = ""
        '
        'btnReopen
        '
        Me.btnReopen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReopen.Location = New System.Drawing.Point(190, 456)
        Me.btnReopen.Name = "btnReopen"
        Me.btnReopen.Size = New System.Drawing.Size(112, 23)
        Me.btnReopen.TabIndex = 5
        Me.btnReopen.Text = "Accept and &Reopen"
        '
        'frmAddNewCard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(624, 486)
        Me.Controls.Add(Me.btnReopen)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Name = "frmAddNewCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " New Resource"
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
