<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTeam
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

    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateCheckIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TimeCheckIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeAssigned As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateAssigned As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeOOS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateOOS As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeAvailable As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateAvailable As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeCheckOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateCheckOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtOOS As System.Windows.Forms.TextBox
    Friend WithEvents lblETCI As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblETAS As System.Windows.Forms.Label
    Friend WithEvents lblETCO As System.Windows.Forms.Label
    Friend WithEvents lblETOOS As System.Windows.Forms.Label
    Friend WithEvents lblETAV As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChannelName As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label800 As System.Windows.Forms.Label
    Friend WithEvents txtTone As System.Windows.Forms.TextBox
    Friend WithEvents Label600 As System.Windows.Forms.Label
    Friend WithEvents txtRadioFrequencyTransmit As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label500 As System.Windows.Forms.Label
    Friend WithEvents txtRadioFrequencyReceive As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label400 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtSkillsEquipment As System.Windows.Forms.TextBox
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboTeamLeader As System.Windows.Forms.ComboBox
    Friend WithEvents lvwTeamMembers As ExtListView.ExtListView
    Friend WithEvents TeamMembers As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents cboListResource As System.Windows.Forms.ComboBox
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents btnRF As System.Windows.Forms.Button
    Friend WithEvents btnSkills As System.Windows.Forms.Button
    Friend WithEvents txtTeamName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEditTeam))
        Me.cboListResource = New System.Windows.Forms.ComboBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateCheckIn = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TimeCheckIn = New System.Windows.Forms.DateTimePicker
        Me.TimeAssigned = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateAssigned = New System.Windows.Forms.DateTimePicker
        Me.TimeOOS = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateOOS = New System.Windows.Forms.DateTimePicker
        Me.TimeAvailable = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateAvailable = New System.Windows.Forms.DateTimePicker
        Me.TimeCheckOut = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.DateCheckOut = New System.Windows.Forms.DateTimePicker
        Me.txtOOS = New System.Windows.Forms.TextBox
        Me.lblETCI = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblETAS = New System.Windows.Forms.Label
        Me.lblETCO = New System.Windows.Forms.Label
        Me.lblETOOS = New System.Windows.Forms.Label
        Me.lblETAV = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnRF = New System.Windows.Forms.Button
        Me.txtChannelName = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label800 = New System.Windows.Forms.Label
        Me.txtTone = New System.Windows.Forms.TextBox
        Me.Label600 = New System.Windows.Forms.Label
        Me.txtRadioFrequencyTransmit = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label500 = New System.Windows.Forms.Label
        Me.txtRadioFrequencyReceive = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label400 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtSkillsEquipment = New System.Windows.Forms.TextBox
        Me.Label345 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSkills = New System.Windows.Forms.Button
        Me.cboList = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboTeamLeader = New System.Windows.Forms.ComboBox
        Me.lvwTeamMembers = New ExtListView.ExtListView
        Me.TeamMembers = New System.Windows.Forms.ColumnHeader
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.txtTeamName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboListResource
        '
        Me.cboListResource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboListResource.Location = New System.Drawing.Point(384, 8)
        Me.cboListResource.Name = "cboListResource"
        Me.cboListResource.Size = New System.Drawing.Size(121, 21)
        Me.cboListResource.Sorted = True
        Me.cboListResource.TabIndex = 1
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Location = New System.Drawing.Point(532, 440)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(343, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAccept.Location = New System.Drawing.Point(154, 440)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 8
        Me.btnAccept.Text = "&Accept"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(280, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Kind Of Resource"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateCheckIn
        '
        Me.DateCheckIn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateCheckIn.Location = New System.Drawing.Point(104, 40)
        Me.DateCheckIn.Name = "DateCheckIn"
        Me.DateCheckIn.ShowUpDown = True
        Me.DateCheckIn.Size = New System.Drawing.Size(104, 20)
        Me.DateCheckIn.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Check In"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(96, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Month/day/year"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TimeCheckIn
        '
        Me.TimeCheckIn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeCheckIn.Location = New System.Drawing.Point(216, 40)
        Me.TimeCheckIn.Name = "TimeCheckIn"
        Me.TimeCheckIn.ShowUpDown = True
        Me.TimeCheckIn.Size = New System.Drawing.Size(72, 20)
        Me.TimeCheckIn.TabIndex = 1
        '
        'TimeAssigned
        '
        Me.TimeAssigned.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeAssigned.Location = New System.Drawing.Point(216, 70)
        Me.TimeAssigned.Name = "TimeAssigned"
        Me.TimeAssigned.ShowUpDown = True
        Me.TimeAssigned.Size = New System.Drawing.Size(72, 20)
        Me.TimeAssigned.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Assigned"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateAssigned
        '
        Me.DateAssigned.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateAssigned.Location = New System.Drawing.Point(104, 70)
        Me.DateAssigned.Name = "DateAssigned"
        Me.DateAssigned.ShowUpDown = True
        Me.DateAssigned.Size = New System.Drawing.Size(104, 20)
        Me.DateAssigned.TabIndex = 2
        '
        'TimeOOS
        '
        Me.TimeOOS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeOOS.Location = New System.Drawing.Point(216, 130)
        Me.TimeOOS.Name = "TimeOOS"
        Me.TimeOOS.ShowUpDown = True
        Me.TimeOOS.Size = New System.Drawing.Size(72, 20)
        Me.TimeOOS.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Out Of Service"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateOOS
        '
        Me.DateOOS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateOOS.Location = New System.Drawing.Point(104, 130)
        Me.DateOOS.Name = "DateOOS"
        Me.DateOOS.ShowUpDown = True
        Me.DateOOS.Size = New System.Drawing.Size(104, 20)
        Me.DateOOS.TabIndex = 6
        '
        'TimeAvailable
        '
        Me.TimeAvailable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeAvailable.Location = New System.Drawing.Point(216, 100)
        Me.TimeAvailable.Name = "TimeAvailable"
        Me.TimeAvailable.ShowUpDown = True
        Me.TimeAvailable.Size = New System.Drawing.Size(72, 20)
        Me.TimeAvailable.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(32, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Available"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateAvailable
        '
        Me.DateAvailable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateAvailable.Location = New System.Drawing.Point(104, 100)
        Me.DateAvailable.Name = "DateAvailable"
        Me.DateAvailable.ShowUpDown = True
        Me.DateAvailable.Size = New System.Drawing.Size(104, 20)
        Me.DateAvailable.TabIndex = 4
        '
        'TimeCheckOut
        '
        Me.TimeCheckOut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeCheckOut.Location = New System.Drawing.Point(216, 160)
        Me.TimeCheckOut.Name = "TimeCheckOut"
        Me.TimeCheckOut.ShowUpDown = True
        Me.TimeCheckOut.Size = New System.Drawing.Size(72, 20)
        Me.TimeCheckOut.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Check Out"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateCheckOut
        '
        Me.DateCheckOut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateCheckOut.Location = New System.Drawing.Point(104, 160)
        Me.DateCheckOut.Name = "DateCheckOut"
        Me.DateCheckOut.ShowUpDown = True
        Me.DateCheckOut.Size = New System.Drawing.Size(104, 20)
        Me.DateCheckOut.TabIndex = 8
        '
        'txtOOS
        '
        Me.txtOOS.Location = New System.Drawing.Point(408, 130)
        Me.txtOOS.Name = "txtOOS"
        Me.txtOOS.ReadOnly = True
        Me.txtOOS.Size = New System.Drawing.Size(120, 20)
        Me.txtOOS.TabIndex = 26
        Me.txtOOS.Text = ""
        '
        'lblETCI
        '
        Me.lblETCI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETCI.Location = New System.Drawing.Point(296, 40)
        Me.lblETCI.Name = "lblETCI"
        Me.lblETCI.TabIndex = 27
        Me.lblETCI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(296, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Elapsed Time"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblETAS
        '
        Me.lblETAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETAS.Location = New System.Drawing.Point(296, 70)
        Me.lblETAS.Name = "lblETAS"
        Me.lblETAS.TabIndex = 29
        Me.lblETAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETCO
        '
        Me.lblETCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETCO.Location = New System.Drawing.Point(296, 160)
        Me.lblETCO.Name = "lblETCO"
        Me.lblETCO.TabIndex = 30
        Me.lblETCO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETOOS
        '
        Me.lblETOOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETOOS.Location = New System.Drawing.Point(296, 130)
        Me.lblETOOS.Name = "lblETOOS"
        Me.lblETOOS.TabIndex = 31
        Me.lblETOOS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETAV
        '
        Me.lblETAV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETAV.Location = New System.Drawing.Point(296, 100)
        Me.lblETAV.Name = "lblETAV"
        Me.lblETAV.TabIndex = 32
        Me.lblETAV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblETCI)
        Me.GroupBox11.Controls.Add(Me.lblETAV)
        Me.GroupBox11.Controls.Add(Me.lblETOOS)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.lblETAS)
        Me.GroupBox11.Controls.Add(Me.DateCheckIn)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.Label3)
        Me.GroupBox11.Controls.Add(Me.TimeCheckIn)
        Me.GroupBox11.Controls.Add(Me.TimeAssigned)
        Me.GroupBox11.Controls.Add(Me.Label4)
        Me.GroupBox11.Controls.Add(Me.DateAssigned)
        Me.GroupBox11.Controls.Add(Me.TimeOOS)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.DateOOS)
        Me.GroupBox11.Controls.Add(Me.TimeAvailable)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.DateAvailable)
        Me.GroupBox11.Controls.Add(Me.TimeCheckOut)
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.DateCheckOut)
        Me.GroupBox11.Controls.Add(Me.txtOOS)
        Me.GroupBox11.Controls.Add(Me.lblETCO)
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox11.Location = New System.Drawing.Point(16, 40)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(544, 200)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " Dates And Times"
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
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(16, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(544, 104)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Radio Frequency "
        '
        'btnRF
        '
        Me.btnRF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRF.Location = New System.Drawing.Point(432, 64)
        Me.btnRF.Name = "btnRF"
        Me.btnRF.Size = New System.Drawing.Size(88, 23)
        Me.btnRF.TabIndex = 4
        Me.btnRF.Text = "Previously U&sed"
        '
        'txtChannelName
        '
        Me.txtChannelName._DecimalPoint = False
        Me.txtChannelName._HighlightText = False
        Me.txtChannelName._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.AcceptAll
        Me.txtChannelName._MinusSign = False
        Me.txtChannelName._ThousandsSeparator = False
        Me.txtChannelName._TrimSpaces = True
        Me.txtChannelName.Location = New System.Drawing.Point(432, 24)
        Me.txtChannelName.Name = "txtChannelName"
        Me.txtChannelName.TabIndex = 2
        Me.txtChannelName.Text = ""
        Me.txtChannelName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label800
        '
        Me.Label800.Location = New System.Drawing.Point(336, 24)
        Me.Label800.Name = "Label800"
        Me.Label800.Size = New System.Drawing.Size(88, 23)
        Me.Label800.TabIndex = 25
        Me.Label800.Text = "Channel Name"
        Me.Label800.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTone
        '
        Me.txtTone.Location = New System.Drawing.Point(320, 64)
        Me.txtTone.Name = "txtTone"
        Me.txtTone.TabIndex = 3
        Me.txtTone.Text = ""
        Me.txtTone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label600
        '
        Me.Label600.Location = New System.Drawing.Point(16, 64)
        Me.Label600.Name = "Label600"
        Me.Label600.Size = New System.Drawing.Size(296, 23)
        Me.Label600.TabIndex = 22
        Me.Label600.Text = "CTCSS/PL/ChannelGuard or Digital Squelch Code (Tone)"
        Me.Label600.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyTransmit
        '
        Me.txtRadioFrequencyTransmit._DecimalPoint = False
        Me.txtRadioFrequencyTransmit._HighlightText = False
        Me.txtRadioFrequencyTransmit._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.AcceptAll
        Me.txtRadioFrequencyTransmit._MinusSign = False
        Me.txtRadioFrequencyTransmit._ThousandsSeparator = False
        Me.txtRadioFrequencyTransmit._TrimSpaces = True
        Me.txtRadioFrequencyTransmit.Location = New System.Drawing.Point(232, 25)
        Me.txtRadioFrequencyTransmit.Name = "txtRadioFrequencyTransmit"
        Me.txtRadioFrequencyTransmit.TabIndex = 1
        Me.txtRadioFrequencyTransmit.Text = ""
        Me.txtRadioFrequencyTransmit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label500
        '
        Me.Label500.Location = New System.Drawing.Point(176, 25)
        Me.Label500.Name = "Label500"
        Me.Label500.Size = New System.Drawing.Size(48, 23)
        Me.Label500.TabIndex = 18
        Me.Label500.Text = "Transmit"
        Me.Label500.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyReceive
        '
        Me.txtRadioFrequencyReceive._DecimalPoint = False
        Me.txtRadioFrequencyReceive._HighlightText = False
        Me.txtRadioFrequencyReceive._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.AcceptAll
        Me.txtRadioFrequencyReceive._MinusSign = False
        Me.txtRadioFrequencyReceive._ThousandsSeparator = False
        Me.txtRadioFrequencyReceive._TrimSpaces = True
        Me.txtRadioFrequencyReceive.Location = New System.Drawing.Point(64, 25)
        Me.txtRadioFrequencyReceive.Name = "txtRadioFrequencyReceive"
        Me.txtRadioFrequencyReceive.TabIndex = 0
        Me.txtRadioFrequencyReceive.Text = ""
        Me.txtRadioFrequencyReceive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label400
        '
        Me.Label400.Location = New System.Drawing.Point(8, 25)
        Me.Label400.Name = "Label400"
        Me.Label400.Size = New System.Drawing.Size(48, 23)
        Me.Label400.TabIndex = 16
        Me.Label400.Text = "Receive"
        Me.Label400.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(554, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 23)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Location"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(618, 8)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.TabIndex = 2
        Me.txtLocation.Text = ""
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(8, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 23)
        Me.Label41.TabIndex = 37
        Me.Label41.Text = "Agency"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSkillsEquipment
        '
        Me.txtSkillsEquipment.Location = New System.Drawing.Point(312, 24)
        Me.txtSkillsEquipment.Name = "txtSkillsEquipment"
        Me.txtSkillsEquipment.Size = New System.Drawing.Size(304, 20)
        Me.txtSkillsEquipment.TabIndex = 1
        Me.txtSkillsEquipment.Text = ""
        '
        'Label345
        '
        Me.Label345.Location = New System.Drawing.Point(208, 24)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(96, 23)
        Me.Label345.TabIndex = 40
        Me.Label345.Text = "Skills/Equipment"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSkills)
        Me.GroupBox2.Controls.Add(Me.txtSkillsEquipment)
        Me.GroupBox2.Controls.Add(Me.Label345)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.cboList)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Location = New System.Drawing.Point(16, 368)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(728, 56)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Information "
        '
        'btnSkills
        '
        Me.btnSkills.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSkills.Location = New System.Drawing.Point(624, 24)
        Me.btnSkills.Name = "btnSkills"
        Me.btnSkills.Size = New System.Drawing.Size(88, 23)
        Me.btnSkills.TabIndex = 2
        Me.btnSkills.Text = "&Previously Used"
        '
        'cboList
        '
        Me.cboList.Location = New System.Drawing.Point(72, 24)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(121, 21)
        Me.cboList.Sorted = True
        Me.cboList.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(560, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 23)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Team Leader"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTeamLeader
        '
        Me.cboTeamLeader.Location = New System.Drawing.Point(632, 48)
        Me.cboTeamLeader.Name = "cboTeamLeader"
        Me.cboTeamLeader.Size = New System.Drawing.Size(121, 21)
        Me.cboTeamLeader.Sorted = True
        Me.cboTeamLeader.TabIndex = 4
        '
        'lvwTeamMembers
        '
        Me.lvwTeamMembers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TeamMembers})
        Me.lvwTeamMembers.GridLines = True
        Me.lvwTeamMembers.Location = New System.Drawing.Point(584, 88)
        Me.lvwTeamMembers.Name = "lvwTeamMembers"
        Me.lvwTeamMembers.Size = New System.Drawing.Size(160, 152)
        Me.lvwTeamMembers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwTeamMembers.TabIndex = 45
        Me.lvwTeamMembers.View = System.Windows.Forms.View.Details
        '
        'TeamMembers
        '
        Me.TeamMembers.Text = "Team Members"
        Me.TeamMembers.Width = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtComments)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox4.Location = New System.Drawing.Point(584, 248)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(160, 112)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Comments/Assignment "
        '
        'txtComments
        '
        Me.txtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComments.Location = New System.Drawing.Point(3, 16)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(154, 93)
        Me.txtComments.TabIndex = 0
        Me.txtComments.Text = ""
        '
        'txtTeamName
        '
        Me.txtTeamName.Location = New System.Drawing.Point(130, 8)
        Me.txtTeamName.MaxLength = 15
        Me.txtTeamName.Name = "txtTeamName"
        Me.txtTeamName.TabIndex = 0
        Me.txtTeamName.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(42, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 23)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Team Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEditTeam
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 478)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtTeamName)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lvwTeamMembers)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboTeamLeader)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.cboListResource)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditTeam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Edit Team"
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
