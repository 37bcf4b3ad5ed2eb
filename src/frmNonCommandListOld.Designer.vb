Partial Class frmNonCommandListOld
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvwCPOD = New ExtListView.ExtListView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lvwCPOD
        '
        Me.lvwCPOD.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.lvwCPOD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwCPOD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCPOD.FullRowSelect = True
        Me.lvwCPOD.GridLines = True
        Me.lvwCPOD.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwCPOD.Location = New System.Drawing.Point(8, 8)
        Me.lvwCPOD.MultiSelect = False
        Me.lvwCPOD.Name = "lvwCPOD"
        Me.lvwCPOD.Size = New System.Drawing.Size(280, 360)
        Me.lvwCPOD.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lvwCPOD, "Double-click on name to select")
        Me.lvwCPOD.View = System.Windows.Forms.View.Details
        '
        'frmNonCommandListOld
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(296, 374)
        Me.Controls.Add(Me.lvwCPOD)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmNonCommandListOld"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Assigned Resources"
        Me.ResumeLayout(False)

    End Sub
End Class
