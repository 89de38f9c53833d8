<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfuseMap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMfg = New System.Windows.Forms.Label
        Me.txtMfg = New System.Windows.Forms.TextBox
        Me.lblPN = New System.Windows.Forms.Label
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.chkDummy = New System.Windows.Forms.CheckBox
        Me.txtFusemap = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblMfg
        '
        Me.lblMfg.AutoSize = True
        Me.lblMfg.Location = New System.Drawing.Point(12, 15)
        Me.lblMfg.Name = "lblMfg"
        Me.lblMfg.Size = New System.Drawing.Size(33, 17)
        Me.lblMfg.TabIndex = 0
        Me.lblMfg.Text = "Mfg:"
        '
        'txtMfg
        '
        Me.txtMfg.Location = New System.Drawing.Point(52, 12)
        Me.txtMfg.Name = "txtMfg"
        Me.txtMfg.ReadOnly = True
        Me.txtMfg.Size = New System.Drawing.Size(200, 22)
        Me.txtMfg.TabIndex = 1
        '
        'lblPN
        '
        Me.lblPN.AutoSize = True
        Me.lblPN.Location = New System.Drawing.Point(268, 15)
        Me.lblPN.Name = "lblPN"
        Me.lblPN.Size = New System.Drawing.Size(35, 17)
        Me.lblPN.TabIndex = 2
        Me.lblPN.Text = "P/N:"
        '
        'txtPN
        '
        Me.txtPN.Location = New System.Drawing.Point(308, 12)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.ReadOnly = True
        Me.txtPN.Size = New System.Drawing.Size(200, 22)
        Me.txtPN.TabIndex = 3
        '
        'chkDummy
        '
        Me.chkDummy.Location = New System.Drawing.Point(520, 15)
        Me.chkDummy.Name = "chkDummy"
        Me.chkDummy.Size = New System.Drawing.Size(16, 16)
        Me.chkDummy.TabIndex = 4
        Me.chkDummy.UseVisualStyleBackColor = True
        '
        'txtFusemap
        '
        Me.txtFusemap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFusemap.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFusemap.Location = New System.Drawing.Point(12, 44)
        Me.txtFusemap.Multiline = True
        Me.txtFusemap.Name = "txtFusemap"
        Me.txtFusemap.ReadOnly = True
        Me.txtFusemap.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFusemap.Size = New System.Drawing.Size(736, 460)
        Me.txtFusemap.TabIndex = 5
        Me.txtFusemap.WordWrap = False
        '
        'frmfuseMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 516)
        Me.Controls.Add(Me.txtFusemap)
        Me.Controls.Add(Me.chkDummy)
        Me.Controls.Add(Me.txtPN)
        Me.Controls.Add(Me.lblPN)
        Me.Controls.Add(Me.txtMfg)
        Me.Controls.Add(Me.lblMfg)
        Me.Name = "frmfuseMap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fuse Map"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMfg As System.Windows.Forms.Label
    Friend WithEvents txtMfg As System.Windows.Forms.TextBox
    Friend WithEvents lblPN As System.Windows.Forms.Label
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents chkDummy As System.Windows.Forms.CheckBox
    Friend WithEvents txtFusemap As System.Windows.Forms.TextBox
End Class
