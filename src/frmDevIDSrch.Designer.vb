<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevIDSrch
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtpartNumber = New System.Windows.Forms.TextBox
        Me.grpUniFamily = New System.Windows.Forms.GroupBox
        Me.dgvUniFamily = New System.Windows.Forms.DataGridView
        Me.colUniFamilyFind = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUniFamilyMfg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUniFamilyMfgPN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUniFamilyID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblQtyUniFamily = New System.Windows.Forms.Label
        Me.txtUniFamilyQty = New System.Windows.Forms.TextBox
        Me.grpPSX500 = New System.Windows.Forms.GroupBox
        Me.dgvPSX500 = New System.Windows.Forms.DataGridView
        Me.colPSX500Find = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPSX500Mfg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPSX500MfgPN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPSX500ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblQtyPSX500 = New System.Windows.Forms.Label
        Me.txtPSX500Qty = New System.Windows.Forms.TextBox
        Me.grp212 = New System.Windows.Forms.GroupBox
        Me.dgv212 = New System.Windows.Forms.DataGridView
        Me.col212Find = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col212Mfg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col212MfgPN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col212ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblQty212 = New System.Windows.Forms.Label
        Me.txt212Qty = New System.Windows.Forms.TextBox
        Me.grpGQ4X = New System.Windows.Forms.GroupBox
        Me.dgvGQ4X = New System.Windows.Forms.DataGridView
        Me.colGQ4XFind = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGQ4XMfg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGQ4XMfgPN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGQ4XID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblQtyGQ4X = New System.Windows.Forms.Label
        Me.txtGQ4XQty = New System.Windows.Forms.TextBox
        Me.grpUniFamily.SuspendLayout()
        Me.grpPSX500.SuspendLayout()
        Me.grp212.SuspendLayout()
        Me.grpGQ4X.SuspendLayout()
        CType(Me.dgvUniFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPSX500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv212, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGQ4X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Elect ID's of P/Ns like:"
        '
        'txtpartNumber
        '
        Me.txtpartNumber.Location = New System.Drawing.Point(180, 13)
        Me.txtpartNumber.Name = "txtpartNumber"
        Me.txtpartNumber.ReadOnly = True
        Me.txtpartNumber.Size = New System.Drawing.Size(180, 22)
        Me.txtpartNumber.TabIndex = 1
        '
        'grpUniFamily
        '
        Me.grpUniFamily.Controls.Add(Me.dgvUniFamily)
        Me.grpUniFamily.Controls.Add(Me.lblQtyUniFamily)
        Me.grpUniFamily.Controls.Add(Me.txtUniFamilyQty)
        Me.grpUniFamily.Location = New System.Drawing.Point(12, 56)
        Me.grpUniFamily.Name = "grpUniFamily"
        Me.grpUniFamily.Size = New System.Drawing.Size(444, 232)
        Me.grpUniFamily.TabIndex = 2
        Me.grpUniFamily.TabStop = False
        Me.grpUniFamily.Text = "UniFamily (2900)"
        '
        'dgvUniFamily
        '
        Me.dgvUniFamily.AllowUserToAddRows = False
        Me.dgvUniFamily.AllowUserToDeleteRows = False
        Me.dgvUniFamily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUniFamily.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUniFamilyFind, Me.colUniFamilyMfg, Me.colUniFamilyMfgPN, Me.colUniFamilyID})
        Me.dgvUniFamily.Location = New System.Drawing.Point(8, 22)
        Me.dgvUniFamily.Name = "dgvUniFamily"
        Me.dgvUniFamily.ReadOnly = True
        Me.dgvUniFamily.RowHeadersVisible = False
        Me.dgvUniFamily.Size = New System.Drawing.Size(428, 172)
        Me.dgvUniFamily.TabIndex = 0
        '
        'colUniFamilyFind
        '
        Me.colUniFamilyFind.HeaderText = "Find P/N"
        Me.colUniFamilyFind.Name = "colUniFamilyFind"
        Me.colUniFamilyFind.Width = 90
        '
        'colUniFamilyMfg
        '
        Me.colUniFamilyMfg.HeaderText = "Mfg"
        Me.colUniFamilyMfg.Name = "colUniFamilyMfg"
        Me.colUniFamilyMfg.Width = 110
        '
        'colUniFamilyMfgPN
        '
        Me.colUniFamilyMfgPN.HeaderText = "Mfg P/N"
        Me.colUniFamilyMfgPN.Name = "colUniFamilyMfgPN"
        Me.colUniFamilyMfgPN.Width = 110
        '
        'colUniFamilyID
        '
        Me.colUniFamilyID.HeaderText = "Elect ID"
        Me.colUniFamilyID.Name = "colUniFamilyID"
        Me.colUniFamilyID.Width = 80
        '
        'lblQtyUniFamily
        '
        Me.lblQtyUniFamily.AutoSize = True
        Me.lblQtyUniFamily.Location = New System.Drawing.Point(8, 204)
        Me.lblQtyUniFamily.Name = "lblQtyUniFamily"
        Me.lblQtyUniFamily.Size = New System.Drawing.Size(34, 17)
        Me.lblQtyUniFamily.TabIndex = 1
        Me.lblQtyUniFamily.Text = "Qty:"
        '
        'txtUniFamilyQty
        '
        Me.txtUniFamilyQty.Location = New System.Drawing.Point(48, 201)
        Me.txtUniFamilyQty.Name = "txtUniFamilyQty"
        Me.txtUniFamilyQty.ReadOnly = True
        Me.txtUniFamilyQty.Size = New System.Drawing.Size(60, 22)
        Me.txtUniFamilyQty.TabIndex = 2
        '
        'grpPSX500
        '
        Me.grpPSX500.Controls.Add(Me.dgvPSX500)
        Me.grpPSX500.Controls.Add(Me.lblQtyPSX500)
        Me.grpPSX500.Controls.Add(Me.txtPSX500Qty)
        Me.grpPSX500.Location = New System.Drawing.Point(468, 56)
        Me.grpPSX500.Name = "grpPSX500"
        Me.grpPSX500.Size = New System.Drawing.Size(444, 232)
        Me.grpPSX500.TabIndex = 3
        Me.grpPSX500.TabStop = False
        Me.grpPSX500.Text = "PSX500"
        '
        'dgvPSX500
        '
        Me.dgvPSX500.AllowUserToAddRows = False
        Me.dgvPSX500.AllowUserToDeleteRows = False
        Me.dgvPSX500.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPSX500.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPSX500Find, Me.colPSX500Mfg, Me.colPSX500MfgPN, Me.colPSX500ID})
        Me.dgvPSX500.Location = New System.Drawing.Point(8, 22)
        Me.dgvPSX500.Name = "dgvPSX500"
        Me.dgvPSX500.ReadOnly = True
        Me.dgvPSX500.RowHeadersVisible = False
        Me.dgvPSX500.Size = New System.Drawing.Size(428, 172)
        Me.dgvPSX500.TabIndex = 0
        '
        'colPSX500Find
        '
        Me.colPSX500Find.HeaderText = "Find P/N"
        Me.colPSX500Find.Name = "colPSX500Find"
        Me.colPSX500Find.Width = 90
        '
        'colPSX500Mfg
        '
        Me.colPSX500Mfg.HeaderText = "Mfg"
        Me.colPSX500Mfg.Name = "colPSX500Mfg"
        Me.colPSX500Mfg.Width = 110
        '
        'colPSX500MfgPN
        '
        Me.colPSX500MfgPN.HeaderText = "Mfg P/N"
        Me.colPSX500MfgPN.Name = "colPSX500MfgPN"
        Me.colPSX500MfgPN.Width = 110
        '
        'colPSX500ID
        '
        Me.colPSX500ID.HeaderText = "Elect ID"
        Me.colPSX500ID.Name = "colPSX500ID"
        Me.colPSX500ID.Width = 80
        '
        'lblQtyPSX500
        '
        Me.lblQtyPSX500.AutoSize = True
        Me.lblQtyPSX500.Location = New System.Drawing.Point(8, 204)
        Me.lblQtyPSX500.Name = "lblQtyPSX500"
        Me.lblQtyPSX500.Size = New System.Drawing.Size(34, 17)
        Me.lblQtyPSX500.TabIndex = 1
        Me.lblQtyPSX500.Text = "Qty:"
        '
        'txtPSX500Qty
        '
        Me.txtPSX500Qty.Location = New System.Drawing.Point(48, 201)
        Me.txtPSX500Qty.Name = "txtPSX500Qty"
        Me.txtPSX500Qty.ReadOnly = True
        Me.txtPSX500Qty.Size = New System.Drawing.Size(60, 22)
        Me.txtPSX500Qty.TabIndex = 2
        '
        'grp212
        '
        Me.grp212.Controls.Add(Me.dgv212)
        Me.grp212.Controls.Add(Me.lblQty212)
        Me.grp212.Controls.Add(Me.txt212Qty)
        Me.grp212.Location = New System.Drawing.Point(12, 300)
        Me.grp212.Name = "grp212"
        Me.grp212.Size = New System.Drawing.Size(444, 232)
        Me.grp212.TabIndex = 4
        Me.grp212.TabStop = False
        Me.grp212.Text = "212"
        '
        'dgv212
        '
        Me.dgv212.AllowUserToAddRows = False
        Me.dgv212.AllowUserToDeleteRows = False
        Me.dgv212.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv212.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col212Find, Me.col212Mfg, Me.col212MfgPN, Me.col212ID})
        Me.dgv212.Location = New System.Drawing.Point(8, 22)
        Me.dgv212.Name = "dgv212"
        Me.dgv212.ReadOnly = True
        Me.dgv212.RowHeadersVisible = False
        Me.dgv212.Size = New System.Drawing.Size(428, 172)
        Me.dgv212.TabIndex = 0
        '
        'col212Find
        '
        Me.col212Find.HeaderText = "Find P/N"
        Me.col212Find.Name = "col212Find"
        Me.col212Find.Width = 90
        '
        'col212Mfg
        '
        Me.col212Mfg.HeaderText = "Mfg"
        Me.col212Mfg.Name = "col212Mfg"
        Me.col212Mfg.Width = 110
        '
        'col212MfgPN
        '
        Me.col212MfgPN.HeaderText = "Mfg P/N"
        Me.col212MfgPN.Name = "col212MfgPN"
        Me.col212MfgPN.Width = 110
        '
        'col212ID
        '
        Me.col212ID.HeaderText = "Elect ID"
        Me.col212ID.Name = "col212ID"
        Me.col212ID.Width = 80
        '
        'lblQty212
        '
        Me.lblQty212.AutoSize = True
        Me.lblQty212.Location = New System.Drawing.Point(8, 204)
        Me.lblQty212.Name = "lblQty212"
        Me.lblQty212.Size = New System.Drawing.Size(34, 17)
        Me.lblQty212.TabIndex = 1
        Me.lblQty212.Text = "Qty:"
        '
        'txt212Qty
        '
        Me.txt212Qty.Location = New System.Drawing.Point(48, 201)
        Me.txt212Qty.Name = "txt212Qty"
        Me.txt212Qty.ReadOnly = True
        Me.txt212Qty.Size = New System.Drawing.Size(60, 22)
        Me.txt212Qty.TabIndex = 2
        '
        'grpGQ4X
        '
        Me.grpGQ4X.Controls.Add(Me.dgvGQ4X)
        Me.grpGQ4X.Controls.Add(Me.lblQtyGQ4X)
        Me.grpGQ4X.Controls.Add(Me.txtGQ4XQty)
        Me.grpGQ4X.Location = New System.Drawing.Point(468, 300)
        Me.grpGQ4X.Name = "grpGQ4X"
        Me.grpGQ4X.Size = New System.Drawing.Size(444, 232)
        Me.grpGQ4X.TabIndex = 5
        Me.grpGQ4X.TabStop = False
        Me.grpGQ4X.Text = "GQ-4X"
        '
        'dgvGQ4X
        '
        Me.dgvGQ4X.AllowUserToAddRows = False
        Me.dgvGQ4X.AllowUserToDeleteRows = False
        Me.dgvGQ4X.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGQ4X.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGQ4XFind, Me.colGQ4XMfg, Me.colGQ4XMfgPN, Me.colGQ4XID})
        Me.dgvGQ4X.Location = New System.Drawing.Point(8, 22)
        Me.dgvGQ4X.Name = "dgvGQ4X"
        Me.dgvGQ4X.ReadOnly = True
        Me.dgvGQ4X.RowHeadersVisible = False
        Me.dgvGQ4X.Size = New System.Drawing.Size(428, 172)
        Me.dgvGQ4X.TabIndex = 0
        '
        'colGQ4XFind
        '
        Me.colGQ4XFind.HeaderText = "Find P/N"
        Me.colGQ4XFind.Name = "colGQ4XFind"
        Me.colGQ4XFind.Width = 90
        '
        'colGQ4XMfg
        '
        Me.colGQ4XMfg.HeaderText = "Mfg"
        Me.colGQ4XMfg.Name = "colGQ4XMfg"
        Me.colGQ4XMfg.Width = 110
        '
        'colGQ4XMfgPN
        '
        Me.colGQ4XMfgPN.HeaderText = "Mfg P/N"
        Me.colGQ4XMfgPN.Name = "colGQ4XMfgPN"
        Me.colGQ4XMfgPN.Width = 110
        '
        'colGQ4XID
        '
        Me.colGQ4XID.HeaderText = "Elect ID"
        Me.colGQ4XID.Name = "colGQ4XID"
        Me.colGQ4XID.Width = 80
        '
        'lblQtyGQ4X
        '
        Me.lblQtyGQ4X.AutoSize = True
        Me.lblQtyGQ4X.Location = New System.Drawing.Point(8, 204)
        Me.lblQtyGQ4X.Name = "lblQtyGQ4X"
        Me.lblQtyGQ4X.Size = New System.Drawing.Size(34, 17)
        Me.lblQtyGQ4X.TabIndex = 1
        Me.lblQtyGQ4X.Text = "Qty:"
        '
        'txtGQ4XQty
        '
        Me.txtGQ4XQty.Location = New System.Drawing.Point(48, 201)
        Me.txtGQ4XQty.Name = "txtGQ4XQty"
        Me.txtGQ4XQty.ReadOnly = True
        Me.txtGQ4XQty.Size = New System.Drawing.Size(60, 22)
        Me.txtGQ4XQty.TabIndex = 2
        '
        'frmDevIDSrch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 544)
        Me.Controls.Add(Me.grpGQ4X)
        Me.Controls.Add(Me.grp212)
        Me.Controls.Add(Me.grpPSX500)
        Me.Controls.Add(Me.grpUniFamily)
        Me.Controls.Add(Me.txtpartNumber)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDevIDSrch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Electronic ID Search Details"
        CType(Me.dgvUniFamily, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPSX500, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGQ4X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUniFamily.ResumeLayout(False)
        Me.grpUniFamily.PerformLayout()
        Me.grpPSX500.ResumeLayout(False)
        Me.grpPSX500.PerformLayout()
        Me.grp212.ResumeLayout(False)
        Me.grp212.PerformLayout()
        Me.grpGQ4X.ResumeLayout(False)
        Me.grpGQ4X.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpartNumber As System.Windows.Forms.TextBox
    Friend WithEvents grpUniFamily As System.Windows.Forms.GroupBox
    Friend WithEvents dgvUniFamily As System.Windows.Forms.DataGridView
    Friend WithEvents colUniFamilyFind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUniFamilyMfg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUniFamilyMfgPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUniFamilyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblQtyUniFamily As System.Windows.Forms.Label
    Friend WithEvents txtUniFamilyQty As System.Windows.Forms.TextBox
    Friend WithEvents grpPSX500 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPSX500 As System.Windows.Forms.DataGridView
    Friend WithEvents colPSX500Find As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPSX500Mfg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPSX500MfgPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPSX500ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblQtyPSX500 As System.Windows.Forms.Label
    Friend WithEvents txtPSX500Qty As System.Windows.Forms.TextBox
    Friend WithEvents grp212 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv212 As System.Windows.Forms.DataGridView
    Friend WithEvents col212Find As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col212Mfg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col212MfgPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col212ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblQty212 As System.Windows.Forms.Label
    Friend WithEvents txt212Qty As System.Windows.Forms.TextBox
    Friend WithEvents grpGQ4X As System.Windows.Forms.GroupBox
    Friend WithEvents dgvGQ4X As System.Windows.Forms.DataGridView
    Friend WithEvents colGQ4XFind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGQ4XMfg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGQ4XMfgPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGQ4XID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblQtyGQ4X As System.Windows.Forms.Label
    Friend WithEvents txtGQ4XQty As System.Windows.Forms.TextBox
End Class
