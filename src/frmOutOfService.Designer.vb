Partial Class frmOutOfService
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
        MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Friend WithEvents btnAccept As System.Windows.Forms.Button
	Friend WithEvents rdoResting As System.Windows.Forms.RadioButton
	Friend WithEvents rdoPersonal As System.Windows.Forms.RadioButton
	Friend WithEvents rdoMechanical As System.Windows.Forms.RadioButton
	Friend WithEvents rdoEnvironment As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOutOfService))
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.rdoResting = New System.Windows.Forms.RadioButton
        Me.rdoPersonal = New System.Windows.Forms.RadioButton
        Me.rdoMechanical = New System.Windows.Forms.RadioButton
        Me.rdoEnvironment = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(172, 112)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(49, 112)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "&Accept"
        '
        'rdoResting
        '
        Me.rdoResting.Checked = True
        Me.rdoResting.Location = New System.Drawing.Point(16, 22)
        Me.rdoResting.Name = "rdoResting"
        Me.rdoResting.Size = New System.Drawing.Size(64, 24)
        Me.rdoResting.TabIndex = 7
        Me.rdoResting.TabStop = True
        Me.rdoResting.Text = "Resting"
        '
        'rdoPersonal
        '
        Me.rdoPersonal.Location = New System.Drawing.Point(16, 54)
        Me.rdoPersonal.Name = "rdoPersonal"
        Me.rdoPersonal.Size = New System.Drawing.Size(72, 24)
        Me.rdoPersonal.TabIndex = 8
        Me.rdoPersonal.Text = "Personal"
        '
        'rdoMechanical
        '
        Me.rdoMechanical.Location = New System.Drawing.Point(112, 22)
        Me.rdoMechanical.Name = "rdoMechanical"
        Me.rdoMechanical.Size = New System.Drawing.Size(128, 24)
        Me.rdoMechanical.TabIndex = 9
        Me.rdoMechanical.Text = "Mechanical/Injury"
        '
        'rdoEnvironment
        '
        Me.rdoEnvironment.Location = New System.Drawing.Point(112, 54)
        Me.rdoEnvironment.Name = "rdoEnvironment"
        Me.rdoEnvironment.Size = New System.Drawing.Size(136, 24)
        Me.rdoEnvironment.TabIndex = 10
        Me.rdoEnvironment.Text = "Environment/Weather"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoResting)
        Me.GroupBox1.Controls.Add(Me.rdoPersonal)
        Me.GroupBox1.Controls.Add(Me.rdoMechanical)
        Me.GroupBox1.Controls.Add(Me.rdoEnvironment)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 80)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Out Of Service Reason "
        '
        'frmOutOfService
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(296, 150)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnAccept)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOutOfService"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmOutOfService"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
