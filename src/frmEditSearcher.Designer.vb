Partial Class frmEditSearcher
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateCheckIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TimeCheckIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOOS As System.Windows.Forms.TextBox
    Friend WithEvents txtChannelName As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents txtQualifications As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents TimeAssigned As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateAssigned As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents TimeOOS As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateOOS As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeAvailable As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateAvailable As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeCheckOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateCheckOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblETCI As System.Windows.Forms.Label
    Friend WithEvents lblETAS As System.Windows.Forms.Label
    Friend WithEvents lblETCO As System.Windows.Forms.Label
    Friend WithEvents lblETOOS As System.Windows.Forms.Label
    Friend WithEvents lblETAV As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtAgency As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioFrequencyReceive As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents lblETA As System.Windows.Forms.Label
    Friend WithEvents txtRadioFrequencyTransmit As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents TimeLeftHome As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateETA As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTone As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeETA As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRH As System.Windows.Forms.Label
    Friend WithEvents DateReturnedHome As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeReturnedHome As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSkillsEquipment As System.Windows.Forms.TextBox
    Friend WithEvents lblLH As System.Windows.Forms.Label
    Friend WithEvents DateLeftHome As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnRF As System.Windows.Forms.Button
    Friend WithEvents Label800 As System.Windows.Forms.Label
    Friend WithEvents Label600 As System.Windows.Forms.Label
    Friend WithEvents Label500 As System.Windows.Forms.Label
    Friend WithEvents Label400 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label511 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEditSearcher))
        Me.cboList = New System.Windows.Forms.ComboBox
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
        Me.TimeETA = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.DateETA = New System.Windows.Forms.DateTimePicker
        Me.lblETA = New System.Windows.Forms.Label
        Me.TimeReturnedHome = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.DateReturnedHome = New System.Windows.Forms.DateTimePicker
        Me.lblRH = New System.Windows.Forms.Label
        Me.TimeLeftHome = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.DateLeftHome = New System.Windows.Forms.DateTimePicker
        Me.lblLH = New System.Windows.Forms.Label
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
        Me.txtAgency = New System.Windows.Forms.TextBox
        Me.txtQualifications = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.txtSkillsEquipment = New System.Windows.Forms.TextBox
        Me.Label345 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label511 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboList
        '
        Me.cboList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboList.Location = New System.Drawing.Point(138, 8)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(121, 21)
        Me.cboList.Sorted = True
        Me.cboList.TabIndex = 0
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(366, 496)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(251, 496)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(136, 496)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 5
        Me.btnAccept.Text = "&Accept"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Kind Of Resource"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateCheckIn
        '
        Me.DateCheckIn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateCheckIn.Location = New System.Drawing.Point(112, 32)
        Me.DateCheckIn.Name = "DateCheckIn"
        Me.DateCheckIn.ShowUpDown = True
        Me.DateCheckIn.Size = New System.Drawing.Size(104, 20)
        Me.DateCheckIn.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Check In"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(116, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Month/day/year"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TimeCheckIn
        '
        Me.TimeCheckIn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeCheckIn.Location = New System.Drawing.Point(224, 32)
        Me.TimeCheckIn.Name = "TimeCheckIn"
        Me.TimeCheckIn.ShowUpDown = True
        Me.TimeCheckIn.Size = New System.Drawing.Size(72, 20)
        Me.TimeCheckIn.TabIndex = 1
        '
        'TimeAssigned
        '
        Me.TimeAssigned.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeAssigned.Location = New System.Drawing.Point(224, 56)
        Me.TimeAssigned.Name = "TimeAssigned"
        Me.TimeAssigned.ShowUpDown = True
        Me.TimeAssigned.Size = New System.Drawing.Size(72, 20)
        Me.TimeAssigned.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Assigned"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateAssigned
        '
        Me.DateAssigned.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateAssigned.Location = New System.Drawing.Point(112, 56)
        Me.DateAssigned.Name = "DateAssigned"
        Me.DateAssigned.ShowUpDown = True
        Me.DateAssigned.Size = New System.Drawing.Size(104, 20)
        Me.DateAssigned.TabIndex = 2
        '
        'TimeOOS
        '
        Me.TimeOOS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeOOS.Location = New System.Drawing.Point(224, 104)
        Me.TimeOOS.Name = "TimeOOS"
        Me.TimeOOS.ShowUpDown = True
        Me.TimeOOS.Size = New System.Drawing.Size(72, 20)
        Me.TimeOOS.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Out Of Service"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateOOS
        '
        Me.DateOOS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateOOS.Location = New System.Drawing.Point(112, 104)
        Me.DateOOS.Name = "DateOOS"
        Me.DateOOS.ShowUpDown = True
        Me.DateOOS.Size = New System.Drawing.Size(104, 20)
        Me.DateOOS.TabIndex = 6
        '
        'TimeAvailable
        '
        Me.TimeAvailable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeAvailable.Location = New System.Drawing.Point(224, 80)
        Me.TimeAvailable.Name = "TimeAvailable"
        Me.TimeAvailable.ShowUpDown = True
        Me.TimeAvailable.Size = New System.Drawing.Size(72, 20)
        Me.TimeAvailable.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(40, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Available"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateAvailable
        '
        Me.DateAvailable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateAvailable.Location = New System.Drawing.Point(112, 80)
        Me.DateAvailable.Name = "DateAvailable"
        Me.DateAvailable.ShowUpDown = True
        Me.DateAvailable.Size = New System.Drawing.Size(104, 20)
        Me.DateAvailable.TabIndex = 4
        '
        'TimeCheckOut
        '
        Me.TimeCheckOut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeCheckOut.Location = New System.Drawing.Point(224, 128)
        Me.TimeCheckOut.Name = "TimeCheckOut"
        Me.TimeCheckOut.ShowUpDown = True
        Me.TimeCheckOut.Size = New System.Drawing.Size(72, 20)
        Me.TimeCheckOut.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Check Out"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateCheckOut
        '
        Me.DateCheckOut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateCheckOut.Location = New System.Drawing.Point(112, 128)
        Me.DateCheckOut.Name = "DateCheckOut"
        Me.DateCheckOut.ShowUpDown = True
        Me.DateCheckOut.Size = New System.Drawing.Size(104, 20)
        Me.DateCheckOut.TabIndex = 8
        '
        'txtOOS
        '
        Me.txtOOS.Location = New System.Drawing.Point(416, 104)
        Me.txtOOS.Name = "txtOOS"
        Me.txtOOS.ReadOnly = True
        Me.txtOOS.Size = New System.Drawing.Size(120, 20)
        Me.txtOOS.TabIndex = 26
        Me.txtOOS.Text = ""
        '
        'lblETCI
        '
        Me.lblETCI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETCI.Location = New System.Drawing.Point(304, 32)
        Me.lblETCI.Name = "lblETCI"
        Me.lblETCI.TabIndex = 27
        Me.lblETCI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(304, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Elapsed Time"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblETAS
        '
        Me.lblETAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETAS.Location = New System.Drawing.Point(304, 56)
        Me.lblETAS.Name = "lblETAS"
        Me.lblETAS.TabIndex = 29
        Me.lblETAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETCO
        '
        Me.lblETCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETCO.Location = New System.Drawing.Point(304, 128)
        Me.lblETCO.Name = "lblETCO"
        Me.lblETCO.TabIndex = 30
        Me.lblETCO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETOOS
        '
        Me.lblETOOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETOOS.Location = New System.Drawing.Point(304, 104)
        Me.lblETOOS.Name = "lblETOOS"
        Me.lblETOOS.TabIndex = 31
        Me.lblETOOS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblETAV
        '
        Me.lblETAV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETAV.Location = New System.Drawing.Point(304, 80)
        Me.lblETAV.Name = "lblETAV"
        Me.lblETAV.TabIndex = 32
        Me.lblETAV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TimeETA)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Controls.Add(Me.DateETA)
        Me.GroupBox11.Controls.Add(Me.lblETA)
        Me.GroupBox11.Controls.Add(Me.TimeReturnedHome)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.DateReturnedHome)
        Me.GroupBox11.Controls.Add(Me.lblRH)
        Me.GroupBox11.Controls.Add(Me.TimeLeftHome)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.DateLeftHome)
        Me.GroupBox11.Controls.Add(Me.lblLH)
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
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox11.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(560, 232)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " Dates And Times"
        '
        'TimeETA
        '
        Me.TimeETA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeETA.Location = New System.Drawing.Point(224, 176)
        Me.TimeETA.Name = "TimeETA"
        Me.TimeETA.ShowUpDown = True
        Me.TimeETA.Size = New System.Drawing.Size(72, 20)
        Me.TimeETA.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 23)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "ETA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateETA
        '
        Me.DateETA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateETA.Location = New System.Drawing.Point(112, 176)
        Me.DateETA.Name = "DateETA"
        Me.DateETA.ShowUpDown = True
        Me.DateETA.Size = New System.Drawing.Size(104, 20)
        Me.DateETA.TabIndex = 12
        '
        'lblETA
        '
        Me.lblETA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETA.Location = New System.Drawing.Point(304, 176)
        Me.lblETA.Name = "lblETA"
        Me.lblETA.TabIndex = 44
        Me.lblETA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeReturnedHome
        '
        Me.TimeReturnedHome.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeReturnedHome.Location = New System.Drawing.Point(224, 200)
        Me.TimeReturnedHome.Name = "TimeReturnedHome"
        Me.TimeReturnedHome.ShowUpDown = True
        Me.TimeReturnedHome.Size = New System.Drawing.Size(72, 20)
        Me.TimeReturnedHome.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 23)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Returned ""Home"""
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateReturnedHome
        '
        Me.DateReturnedHome.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateReturnedHome.Location = New System.Drawing.Point(112, 200)
        Me.DateReturnedHome.Name = "DateReturnedHome"
        Me.DateReturnedHome.ShowUpDown = True
        Me.DateReturnedHome.Size = New System.Drawing.Size(104, 20)
        Me.DateReturnedHome.TabIndex = 14
        '
        'lblRH
        '
        Me.lblRH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRH.Location = New System.Drawing.Point(304, 200)
        Me.lblRH.Name = "lblRH"
        Me.lblRH.TabIndex = 40
        Me.lblRH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeLeftHome
        '
        Me.TimeLeftHome.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeLeftHome.Location = New System.Drawing.Point(224, 152)
        Me.TimeLeftHome.Name = "TimeLeftHome"
        Me.TimeLeftHome.ShowUpDown = True
        Me.TimeLeftHome.Size = New System.Drawing.Size(72, 20)
        Me.TimeLeftHome.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(40, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 23)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Left ""Home"""
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateLeftHome
        '
        Me.DateLeftHome.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateLeftHome.Location = New System.Drawing.Point(112, 152)
        Me.DateLeftHome.Name = "DateLeftHome"
        Me.DateLeftHome.ShowUpDown = True
        Me.DateLeftHome.Size = New System.Drawing.Size(104, 20)
        Me.DateLeftHome.TabIndex = 10
        '
        'lblLH
        '
        Me.lblLH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLH.Location = New System.Drawing.Point(304, 152)
        Me.lblLH.Name = "lblLH"
        Me.lblLH.TabIndex = 36
        Me.lblLH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.GroupBox1.Location = New System.Drawing.Point(8, 314)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 80)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Radio Frequency "
        '
        'btnRF
        '
        Me.btnRF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRF.Location = New System.Drawing.Point(448, 48)
        Me.btnRF.Name = "btnRF"
        Me.btnRF.Size = New System.Drawing.Size(88, 23)
        Me.btnRF.TabIndex = 4
        Me.btnRF.Text = "Previously U&sed"
        '
        'txtChannelName
        '
        Me.txtChannelName._DecimalPoint = False
        Me.txtChannelName._HighlightText = False
        Me.txtChannelName._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.All
        Me.txtChannelName._MinusSign = False
        Me.txtChannelName._ThousandsSeparator = False
        Me.txtChannelName._TrimSpaces = True
        Me.txtChannelName.Location = New System.Drawing.Point(446, 16)
        Me.txtChannelName.Name = "txtChannelName"
        Me.txtChannelName.TabIndex = 2
        Me.txtChannelName.Text = ""
        Me.txtChannelName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label800
        '
        Me.Label800.Location = New System.Drawing.Point(360, 16)
        Me.Label800.Name = "Label800"
        Me.Label800.Size = New System.Drawing.Size(80, 23)
        Me.Label800.TabIndex = 25
        Me.Label800.Text = "Channel Name"
        Me.Label800.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTone
        '
        Me.txtTone.Location = New System.Drawing.Point(312, 48)
        Me.txtTone.Name = "txtTone"
        Me.txtTone.TabIndex = 3
        Me.txtTone.Text = ""
        Me.txtTone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label600
        '
        Me.Label600.Location = New System.Drawing.Point(8, 48)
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
        Me.txtRadioFrequencyTransmit._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.All
        Me.txtRadioFrequencyTransmit._MinusSign = False
        Me.txtRadioFrequencyTransmit._ThousandsSeparator = False
        Me.txtRadioFrequencyTransmit._TrimSpaces = True
        Me.txtRadioFrequencyTransmit.Location = New System.Drawing.Point(248, 16)
        Me.txtRadioFrequencyTransmit.Name = "txtRadioFrequencyTransmit"
        Me.txtRadioFrequencyTransmit.TabIndex = 1
        Me.txtRadioFrequencyTransmit.Text = ""
        Me.txtRadioFrequencyTransmit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label500
        '
        Me.Label500.Location = New System.Drawing.Point(192, 16)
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
        Me.txtRadioFrequencyReceive._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.All
        Me.txtRadioFrequencyReceive._MinusSign = False
        Me.txtRadioFrequencyReceive._ThousandsSeparator = False
        Me.txtRadioFrequencyReceive._TrimSpaces = True
        Me.txtRadioFrequencyReceive.Location = New System.Drawing.Point(62, 16)
        Me.txtRadioFrequencyReceive.Name = "txtRadioFrequencyReceive"
        Me.txtRadioFrequencyReceive.TabIndex = 0
        Me.txtRadioFrequencyReceive.Text = ""
        Me.txtRadioFrequencyReceive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label400
        '
        Me.Label400.Location = New System.Drawing.Point(8, 16)
        Me.Label400.Name = "Label400"
        Me.Label400.Size = New System.Drawing.Size(48, 23)
        Me.Label400.TabIndex = 16
        Me.Label400.Text = "Receive"
        Me.Label400.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(378, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 23)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Location"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(442, 8)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.TabIndex = 1
        Me.txtLocation.Text = ""
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(24, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 23)
        Me.Label41.TabIndex = 37
        Me.Label41.Text = "Agency"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgency
        '
        Me.txtAgency.Location = New System.Drawing.Point(80, 24)
        Me.txtAgency.Name = "txtAgency"
        Me.txtAgency.ReadOnly = True
        Me.txtAgency.TabIndex = 36
        Me.txtAgency.TabStop = False
        Me.txtAgency.Text = ""
        '
        'txtQualifications
        '
        Me.txtQualifications.Location = New System.Drawing.Point(336, 24)
        Me.txtQualifications.Name = "txtQualifications"
        Me.txtQualifications.ReadOnly = True
        Me.txtQualifications.Size = New System.Drawing.Size(208, 20)
        Me.txtQualifications.TabIndex = 38
        Me.txtQualifications.TabStop = False
        Me.txtQualifications.Text = ""
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(192, 24)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(136, 23)
        Me.Label77.TabIndex = 41
        Me.Label77.Text = "Qualifications/Certification"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSkillsEquipment
        '
        Me.txtSkillsEquipment.Location = New System.Drawing.Point(336, 56)
        Me.txtSkillsEquipment.Name = "txtSkillsEquipment"
        Me.txtSkillsEquipment.ReadOnly = True
        Me.txtSkillsEquipment.Size = New System.Drawing.Size(208, 20)
        Me.txtSkillsEquipment.TabIndex = 39
        Me.txtSkillsEquipment.TabStop = False
        Me.txtSkillsEquipment.Text = ""
        '
        'Label345
        '
        Me.Label345.Location = New System.Drawing.Point(232, 56)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(96, 23)
        Me.Label345.TabIndex = 40
        Me.Label345.Text = "Skills/Equipment"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtQualifications)
        Me.GroupBox2.Controls.Add(Me.Label77)
        Me.GroupBox2.Controls.Add(Me.txtSkillsEquipment)
        Me.GroupBox2.Controls.Add(Me.Label345)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txtAgency)
        Me.GroupBox2.Controls.Add(Me.Label511)
        Me.GroupBox2.Controls.Add(Me.txtMobile)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 399)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 88)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Information "
        '
        'Label511
        '
        Me.Label511.Location = New System.Drawing.Point(8, 56)
        Me.Label511.Name = "Label511"
        Me.Label511.Size = New System.Drawing.Size(64, 23)
        Me.Label511.TabIndex = 44
        Me.Label511.Text = "Mobile/Cell"
        Me.Label511.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(80, 56)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.ReadOnly = True
        Me.txtMobile.TabIndex = 43
        Me.txtMobile.TabStop = False
        Me.txtMobile.Text = ""
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(80, 269)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(488, 40)
        Me.txtComments.TabIndex = 3
        Me.txtComments.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 269)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 23)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Comments"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEditSearcher
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 525)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.cboList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditSearcher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Ground Searcher "
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
