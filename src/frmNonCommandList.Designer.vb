Partial Class frmNonCommandList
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
    Friend WithEvents lvwCPOD As ExtListView.ExtListView
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents cboInsertVertically As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvwCPOD = New ExtListView.ExtListView
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnUncheckAll = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.cboInsertVertically = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwCPOD
        '
        Me.lvwCPOD.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.lvwCPOD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwCPOD.CheckBoxes = True
        Me.lvwCPOD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCPOD.FullRowSelect = True
        Me.lvwCPOD.GridLines = True
        Me.lvwCPOD.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwCPOD.Location = New System.Drawing.Point(8, 8)
        Me.lvwCPOD.MultiSelect = False
        Me.lvwCPOD.Name = "lvwCPOD"
        Me.lvwCPOD.Size = New System.Drawing.Size(280, 378)
        Me.lvwCPOD.TabIndex = 0
        Me.lvwCPOD.View = System.Windows.Forms.View.Details
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(203, 474)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCheckAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckAll.Location = New System.Drawing.Point(59, 402)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.TabIndex = 1
        Me.btnCheckAll.Text = "Check &All"
        '
        'btnUncheckAll
        '
        Me.btnUncheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUncheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUncheckAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUncheckAll.Location = New System.Drawing.Point(163, 402)
        Me.btnUncheckAll.Name = "btnUncheckAll"
        Me.btnUncheckAll.TabIndex = 2
        Me.btnUncheckAll.Text = "&Uncheck All"
        '
        'btnAccept
        '
        Me.btnAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccept.Location = New System.Drawing.Point(19, 474)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "&Accept"
        '
        'cboInsertVertically
        '
        Me.cboInsertVertically.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboInsertVertically.Checked = True
        Me.cboInsertVertically.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboInsertVertically.Location = New System.Drawing.Point(84, 434)
        Me.cboInsertVertically.Name = "cboInsertVertically"
        Me.cboInsertVertically.Size = New System.Drawing.Size(128, 24)
        Me.cboInsertVertically.TabIndex = 3
        Me.cboInsertVertically.Text = "Insert Vertically"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(111, 474)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'frmNonCommandList
        '
        Me.AcceptButton = Me.btnAccept
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(296, 504)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cboInsertVertically)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.btnUncheckAll)
        Me.Controls.Add(Me.btnCheckAll)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lvwCPOD)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmNonCommandList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Assigned Resources"
        Me.ResumeLayout(False)

    End Sub
End Class
