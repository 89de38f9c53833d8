Partial Class frmUniFamICDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkExact1 = New System.Windows.Forms.CheckBox
        Me.btnShowNotes = New System.Windows.Forms.Button
        Me.chkExact2 = New System.Windows.Forms.CheckBox
        Me.txtCol2 = New System.Windows.Forms.TextBox
        Me.txtCol1 = New System.Windows.Forms.TextBox
        Me.btnClr2 = New System.Windows.Forms.Button
        Me.btnClr1 = New System.Windows.Forms.Button
        Me.rbOr = New System.Windows.Forms.RadioButton
        Me.rbAnd = New System.Windows.Forms.RadioButton
        Me.btnFindMfgPN = New System.Windows.Forms.Button
        Me.txtSrchPN = New System.Windows.Forms.TextBox
        Me.txtSrchMfg = New System.Windows.Forms.TextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtMatches = New System.Windows.Forms.TextBox
        Me.txtCompleteQty = New System.Windows.Forms.TextBox
        Me.btnShow3rdParty = New System.Windows.Forms.Button
        Me.txtJumpMfg = New System.Windows.Forms.TextBox
        Me.txtColScale = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyCellToCriteria1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyCellToCriteria2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindMatchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowFootnotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyCellToClipBdToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.bClr3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.grpModel = New System.Windows.Forms.GroupBox
        Me.rbtUniSite = New System.Windows.Forms.RadioButton
        Me.rbtAutoSite = New System.Windows.Forms.RadioButton
        Me.rbt3900 = New System.Windows.Forms.RadioButton
        Me.rbt2900 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnScaleGrids = New System.Windows.Forms.Button
        Me.lblFileName = New System.Windows.Forms.Label
        Me.chkShowDevNotes = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtDesignColWidth = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtColHeights = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtVScrollBarWidth = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtGridColHeights = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtGridWidth = New System.Windows.Forms.TextBox
        Me.txtTotalColWidths = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyCellToCriteria1ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyCellToCriteria2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FindMatchesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowFootnotesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopySelectedRowsToClipboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.txtPleaseWait2 = New System.Windows.Forms.TextBox
        Me.txtPleaseWait1 = New System.Windows.Forms.TextBox
        Me.lblModel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpModel.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkExact1
        '
        Me.chkExact1.AutoSize = True
        Me.chkExact1.Location = New System.Drawing.Point(108, 59)
        Me.chkExact1.Name = "chkExact1"
        Me.chkExact1.Size = New System.Drawing.Size(70, 21)
        Me.chkExact1.TabIndex = 4
        Me.chkExact1.Text = "Exact1"
        Me.ToolTip1.SetToolTip(Me.chkExact1, "Criteria1: Only Exact matches  are included" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with no additional prefix or suffix cha" & _
                "racters.")
        Me.chkExact1.UseVisualStyleBackColor = True
        '
        'btnShowNotes
        '
        Me.btnShowNotes.Location = New System.Drawing.Point(713, 96)
        Me.btnShowNotes.Name = "btnShowNotes"
        Me.btnShowNotes.Size = New System.Drawing.Size(80, 43)
        Me.btnShowNotes.TabIndex = 13
        Me.btnShowNotes.Text = "Show" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Footnotes"
        Me.ToolTip1.SetToolTip(Me.btnShowNotes, "Show Device Footnotes")
        Me.btnShowNotes.UseVisualStyleBackColor = True
        '
        'chkExact2
        '
        Me.chkExact2.AutoSize = True
        Me.chkExact2.Location = New System.Drawing.Point(196, 59)
        Me.chkExact2.Name = "chkExact2"
        Me.chkExact2.Size = New System.Drawing.Size(70, 21)
        Me.chkExact2.TabIndex = 5
        Me.chkExact2.Text = "Exact2"
        Me.ToolTip1.SetToolTip(Me.chkExact2, "Criteria2: Only exact matches are included" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with no additional prefix or suffix char" & _
                "acters.")
        Me.chkExact2.UseVisualStyleBackColor = True
        '
        'txtCol2
        '
        Me.txtCol2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCol2.Location = New System.Drawing.Point(285, 88)
        Me.txtCol2.Name = "txtCol2"
        Me.txtCol2.Size = New System.Drawing.Size(26, 26)
        Me.txtCol2.TabIndex = 7
        Me.txtCol2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCol2, "Optional: Refine search by entering" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "column number associated with Criteria 2")
        '
        'txtCol1
        '
        Me.txtCol1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCol1.Location = New System.Drawing.Point(285, 25)
        Me.txtCol1.Name = "txtCol1"
        Me.txtCol1.Size = New System.Drawing.Size(26, 26)
        Me.txtCol1.TabIndex = 2
        Me.txtCol1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCol1, "Optional: Refine search by entering" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "column number associated with Criteria 1")
        '
        'btnClr2
        '
        Me.btnClr2.AutoSize = True
        Me.btnClr2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClr2.Location = New System.Drawing.Point(315, 87)
        Me.btnClr2.Name = "btnClr2"
        Me.btnClr2.Size = New System.Drawing.Size(37, 29)
        Me.btnClr2.TabIndex = 10
        Me.btnClr2.Text = "Clr"
        Me.ToolTip1.SetToolTip(Me.btnClr2, "Clear Criteria 2 entries")
        Me.btnClr2.UseVisualStyleBackColor = True
        '
        'btnClr1
        '
        Me.btnClr1.AutoSize = True
        Me.btnClr1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClr1.Location = New System.Drawing.Point(315, 24)
        Me.btnClr1.Name = "btnClr1"
        Me.btnClr1.Size = New System.Drawing.Size(37, 29)
        Me.btnClr1.TabIndex = 8
        Me.btnClr1.Text = "Clr"
        Me.ToolTip1.SetToolTip(Me.btnClr1, "Clear Criteria 1 entries")
        Me.btnClr1.UseVisualStyleBackColor = True
        '
        'rbOr
        '
        Me.rbOr.AutoSize = True
        Me.rbOr.Location = New System.Drawing.Point(33, 69)
        Me.rbOr.Name = "rbOr"
        Me.rbOr.Size = New System.Drawing.Size(41, 21)
        Me.rbOr.TabIndex = 4
        Me.rbOr.TabStop = True
        Me.rbOr.Text = "Or"
        Me.ToolTip1.SetToolTip(Me.rbOr, "When both criteria are entered," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "matches may satisfy either criteria.")
        Me.rbOr.UseVisualStyleBackColor = True
        '
        'rbAnd
        '
        Me.rbAnd.AutoSize = True
        Me.rbAnd.Checked = True
        Me.rbAnd.Location = New System.Drawing.Point(33, 47)
        Me.rbAnd.Name = "rbAnd"
        Me.rbAnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbAnd.Size = New System.Drawing.Size(50, 21)
        Me.rbAnd.TabIndex = 3
        Me.rbAnd.TabStop = True
        Me.rbAnd.Text = "And"
        Me.rbAnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rbAnd, "When both criteria are entered," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "matches must satisfy both.")
        Me.rbAnd.UseVisualStyleBackColor = True
        '
        'btnFindMfgPN
        '
        Me.btnFindMfgPN.AutoSize = True
        Me.btnFindMfgPN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFindMfgPN.Location = New System.Drawing.Point(357, 22)
        Me.btnFindMfgPN.Name = "btnFindMfgPN"
        Me.btnFindMfgPN.Size = New System.Drawing.Size(73, 46)
        Me.btnFindMfgPN.TabIndex = 9
        Me.btnFindMfgPN.Text = "Find " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Matches"
        Me.ToolTip1.SetToolTip(Me.btnFindMfgPN, "Populate upper List with rows from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lower List that match the criteria.")
        Me.btnFindMfgPN.UseVisualStyleBackColor = True
        '
        'txtSrchPN
        '
        Me.txtSrchPN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSrchPN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrchPN.Location = New System.Drawing.Point(91, 88)
        Me.txtSrchPN.Name = "txtSrchPN"
        Me.txtSrchPN.Size = New System.Drawing.Size(190, 26)
        Me.txtSrchPN.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtSrchPN, "Optional: Enter Criteria 2 for Search")
        '
        'txtSrchMfg
        '
        Me.txtSrchMfg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSrchMfg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrchMfg.Location = New System.Drawing.Point(91, 25)
        Me.txtSrchMfg.Name = "txtSrchMfg"
        Me.txtSrchMfg.Size = New System.Drawing.Size(190, 26)
        Me.txtSrchMfg.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSrchMfg, "Enter Criteria 1 for Search")
        '
        'btnClear
        '
        Me.btnClear.AutoSize = True
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Location = New System.Drawing.Point(357, 86)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(73, 46)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Matches"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Clear the Matching Device List")
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtMatches
        '
        Me.txtMatches.BackColor = System.Drawing.Color.PaleGreen
        Me.txtMatches.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMatches.Location = New System.Drawing.Point(621, 109)
        Me.txtMatches.Name = "txtMatches"
        Me.txtMatches.ReadOnly = True
        Me.txtMatches.Size = New System.Drawing.Size(62, 28)
        Me.txtMatches.TabIndex = 73
        Me.txtMatches.TabStop = False
        Me.txtMatches.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMatches, "Number of matches found")
        '
        'txtCompleteQty
        '
        Me.txtCompleteQty.BackColor = System.Drawing.Color.PeachPuff
        Me.txtCompleteQty.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompleteQty.Location = New System.Drawing.Point(848, 364)
        Me.txtCompleteQty.Name = "txtCompleteQty"
        Me.txtCompleteQty.ReadOnly = True
        Me.txtCompleteQty.Size = New System.Drawing.Size(62, 28)
        Me.txtCompleteQty.TabIndex = 88
        Me.txtCompleteQty.TabStop = False
        Me.txtCompleteQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCompleteQty, "Number of Devices listed below")
        '
        'btnShow3rdParty
        '
        Me.btnShow3rdParty.Location = New System.Drawing.Point(821, 96)
        Me.btnShow3rdParty.Name = "btnShow3rdParty"
        Me.btnShow3rdParty.Size = New System.Drawing.Size(111, 43)
        Me.btnShow3rdParty.TabIndex = 114
        Me.btnShow3rdParty.Text = "List Adapter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Manufactuers"
        Me.ToolTip1.SetToolTip(Me.btnShow3rdParty, "Show list of non-Data I/O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Adapter Manufacturers")
        Me.btnShow3rdParty.UseVisualStyleBackColor = True
        '
        'txtJumpMfg
        '
        Me.txtJumpMfg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtJumpMfg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJumpMfg.Location = New System.Drawing.Point(395, 364)
        Me.txtJumpMfg.Name = "txtJumpMfg"
        Me.txtJumpMfg.Size = New System.Drawing.Size(190, 26)
        Me.txtJumpMfg.TabIndex = 117
        Me.ToolTip1.SetToolTip(Me.txtJumpMfg, "Enter start of Mfg Name, then <Enter> key")
        '
        'txtColScale
        '
        Me.txtColScale.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColScale.Location = New System.Drawing.Point(951, 111)
        Me.txtColScale.MaxLength = 3
        Me.txtColScale.Name = "txtColScale"
        Me.txtColScale.Size = New System.Drawing.Size(36, 28)
        Me.txtColScale.TabIndex = 14
        Me.txtColScale.Text = "100"
        Me.txtColScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtColScale, "Use to change width of tables." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type percent width and <Enter>. ")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.PeachPuff
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.GridColor = System.Drawing.Color.Cyan
        Me.DataGridView1.Location = New System.Drawing.Point(25, 398)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(993, 409)
        Me.DataGridView1.TabIndex = 3
        Me.DataGridView1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "Mouse right-click for context menu.")
        '
        'Column0
        '
        Me.Column0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column0.HeaderText = "Index"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Width = 55
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = "MFG (2)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 115
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column2.HeaderText = "P/N (3)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 140
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column3.HeaderText = "Pins"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 40
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.HeaderText = "Pkg (5)"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle53
        Me.Column5.HeaderText = "Notes"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 68
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle54
        Me.Column6.HeaderText = "Base/Module (7)"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 200
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle60
        Me.Column7.HeaderText = "Adapter (8)"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 200
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column8.HeaderText = "Ver"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 45
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyCellToCriteria1ToolStripMenuItem, Me.CopyCellToCriteria2ToolStripMenuItem, Me.FindMatchesToolStripMenuItem, Me.ShowFootnotesToolStripMenuItem, Me.CopyCellToClipBdToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(330, 114)
        '
        'CopyCellToCriteria1ToolStripMenuItem
        '
        Me.CopyCellToCriteria1ToolStripMenuItem.Name = "CopyCellToCriteria1ToolStripMenuItem"
        Me.CopyCellToCriteria1ToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.CopyCellToCriteria1ToolStripMenuItem.Text = "Copy Cell to Criteria 1"
        Me.CopyCellToCriteria1ToolStripMenuItem.ToolTipText = "Copies Selected Cell and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column number to Criteria 1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Also co" & _
            "pies Cell to Clipboard."
        '
        'CopyCellToCriteria2ToolStripMenuItem
        '
        Me.CopyCellToCriteria2ToolStripMenuItem.Name = "CopyCellToCriteria2ToolStripMenuItem"
        Me.CopyCellToCriteria2ToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.CopyCellToCriteria2ToolStripMenuItem.Text = "Copy Cell to Criteria 2"
        Me.CopyCellToCriteria2ToolStripMenuItem.ToolTipText = "Copies Selected Cell and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column Number to Criteria 2." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Als" & _
            "o copies cell to Clipboard."
        '
        'FindMatchesToolStripMenuItem
        '
        Me.FindMatchesToolStripMenuItem.Name = "FindMatchesToolStripMenuItem"
        Me.FindMatchesToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.FindMatchesToolStripMenuItem.Text = "Find Matches"
        Me.FindMatchesToolStripMenuItem.ToolTipText = "Executes search for Matches"
        '
        'ShowFootnotesToolStripMenuItem
        '
        Me.ShowFootnotesToolStripMenuItem.Name = "ShowFootnotesToolStripMenuItem"
        Me.ShowFootnotesToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.ShowFootnotesToolStripMenuItem.Text = "Show Footnotes"
        Me.ShowFootnotesToolStripMenuItem.ToolTipText = "Show Footnotes from selected Row"
        '
        'CopyCellToClipBdToolStripMenuItem1
        '
        Me.CopyCellToClipBdToolStripMenuItem1.Name = "CopyCellToClipBdToolStripMenuItem1"
        Me.CopyCellToClipBdToolStripMenuItem1.Size = New System.Drawing.Size(329, 22)
        Me.CopyCellToClipBdToolStripMenuItem1.Text = "Copy Selected Row(s) to Win Clipboard"
        '
        'bClr3
        '
        Me.bClr3.AutoSize = True
        Me.bClr3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bClr3.Location = New System.Drawing.Point(594, 362)
        Me.bClr3.Name = "bClr3"
        Me.bClr3.Size = New System.Drawing.Size(37, 29)
        Me.bClr3.TabIndex = 118
        Me.bClr3.Text = "Clr"
        Me.ToolTip1.SetToolTip(Me.bClr3, "Clear Mfg Jump")
        Me.bClr3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 17)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Criteria 2:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 17)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Criteria 1:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(988, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 17)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "%"
        '
        'grpModel
        '
        Me.grpModel.Controls.Add(Me.rbtUniSite)
        Me.grpModel.Controls.Add(Me.rbtAutoSite)
        Me.grpModel.Controls.Add(Me.rbt3900)
        Me.grpModel.Controls.Add(Me.rbt2900)
        Me.grpModel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpModel.Location = New System.Drawing.Point(440, 16)
        Me.grpModel.Name = "grpModel"
        Me.grpModel.Size = New System.Drawing.Size(100, 120)
        Me.grpModel.TabIndex = 12
        Me.grpModel.TabStop = False
        Me.grpModel.Text = "Select Model"
        '
        'rbtUniSite
        '
        Me.rbtUniSite.AutoSize = True
        Me.rbtUniSite.Location = New System.Drawing.Point(14, 91)
        Me.rbtUniSite.Name = "rbtUniSite"
        Me.rbtUniSite.Size = New System.Drawing.Size(67, 21)
        Me.rbtUniSite.TabIndex = 15
        Me.rbtUniSite.TabStop = True
        Me.rbtUniSite.Text = "UniSite"
        Me.rbtUniSite.UseVisualStyleBackColor = True
        '
        'rbtAutoSite
        '
        Me.rbtAutoSite.AutoSize = True
        Me.rbtAutoSite.Location = New System.Drawing.Point(14, 67)
        Me.rbtAutoSite.Name = "rbtAutoSite"
        Me.rbtAutoSite.Size = New System.Drawing.Size(77, 21)
        Me.rbtAutoSite.TabIndex = 14
        Me.rbtAutoSite.TabStop = True
        Me.rbtAutoSite.Text = "AutoSite"
        Me.rbtAutoSite.UseVisualStyleBackColor = True
        '
        'rbt3900
        '
        Me.rbt3900.AutoSize = True
        Me.rbt3900.Location = New System.Drawing.Point(14, 43)
        Me.rbt3900.Name = "rbt3900"
        Me.rbt3900.Size = New System.Drawing.Size(58, 21)
        Me.rbt3900.TabIndex = 13
        Me.rbt3900.TabStop = True
        Me.rbt3900.Text = "3900"
        Me.rbt3900.UseVisualStyleBackColor = True
        '
        'rbt2900
        '
        Me.rbt2900.AutoSize = True
        Me.rbt2900.Location = New System.Drawing.Point(14, 19)
        Me.rbt2900.Name = "rbt2900"
        Me.rbt2900.Size = New System.Drawing.Size(58, 21)
        Me.rbt2900.TabIndex = 12
        Me.rbt2900.TabStop = True
        Me.rbt2900.Text = "2900"
        Me.rbt2900.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(948, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 17)
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "Width"
        '
        'btnScaleGrids
        '
        Me.btnScaleGrids.Location = New System.Drawing.Point(929, 349)
        Me.btnScaleGrids.Name = "btnScaleGrids"
        Me.btnScaleGrids.Size = New System.Drawing.Size(40, 34)
        Me.btnScaleGrids.TabIndex = 81
        Me.btnScaleGrids.TabStop = False
        Me.btnScaleGrids.Text = "Go"
        Me.btnScaleGrids.UseVisualStyleBackColor = True
        Me.btnScaleGrids.Visible = False
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(545, 87)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(51, 17)
        Me.lblFileName.TabIndex = 78
        Me.lblFileName.Text = "Source"
        '
        'chkShowDevNotes
        '
        Me.chkShowDevNotes.AutoSize = True
        Me.chkShowDevNotes.Location = New System.Drawing.Point(929, 30)
        Me.chkShowDevNotes.Name = "chkShowDevNotes"
        Me.chkShowDevNotes.Size = New System.Drawing.Size(89, 38)
        Me.chkShowDevNotes.TabIndex = 76
        Me.chkShowDevNotes.Text = "Show IC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Footnotes"
        Me.chkShowDevNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkShowDevNotes.UseVisualStyleBackColor = True
        Me.chkShowDevNotes.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(560, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(430, 17)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Double-click row on either list to populate MFG and P/N on Main Menu"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(560, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(396, 34)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "* Note: In some cases, Mfg name will be changed on Main Menu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to match name requjire" & _
            "d by programmer."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(545, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Match Qty:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(347, 358)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 17)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "Width:"
        Me.Label20.UseMnemonic = False
        Me.Label20.Visible = False
        '
        'txtDesignColWidth
        '
        Me.txtDesignColWidth.Location = New System.Drawing.Point(398, 354)
        Me.txtDesignColWidth.Name = "txtDesignColWidth"
        Me.txtDesignColWidth.Size = New System.Drawing.Size(40, 23)
        Me.txtDesignColWidth.TabIndex = 102
        Me.txtDesignColWidth.TabStop = False
        Me.txtDesignColWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDesignColWidth.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(545, 332)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 17)
        Me.Label21.TabIndex = 104
        Me.Label21.Text = "ACTUAL"
        Me.Label21.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(376, 332)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 17)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "DESIGN COLUMN"
        Me.Label19.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(545, 358)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 17)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Height:"
        Me.Label14.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(226, 332)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(130, 17)
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "ENTIRE GRID FORM"
        Me.Label18.Visible = False
        '
        'txtColHeights
        '
        Me.txtColHeights.Location = New System.Drawing.Point(597, 354)
        Me.txtColHeights.Name = "txtColHeights"
        Me.txtColHeights.Size = New System.Drawing.Size(28, 23)
        Me.txtColHeights.TabIndex = 96
        Me.txtColHeights.TabStop = False
        Me.txtColHeights.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtColHeights.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(628, 334)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 17)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "VScrollWidth:"
        Me.Label17.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(629, 358)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 17)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Cols Width:"
        Me.Label13.UseMnemonic = False
        Me.Label13.Visible = False
        '
        'txtVScrollBarWidth
        '
        Me.txtVScrollBarWidth.Location = New System.Drawing.Point(724, 331)
        Me.txtVScrollBarWidth.Name = "txtVScrollBarWidth"
        Me.txtVScrollBarWidth.Size = New System.Drawing.Size(25, 23)
        Me.txtVScrollBarWidth.TabIndex = 98
        Me.txtVScrollBarWidth.TabStop = False
        Me.txtVScrollBarWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVScrollBarWidth.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(438, 358)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 17)
        Me.Label12.TabIndex = 94
        Me.Label12.Text = "Height:"
        Me.Label12.Visible = False
        '
        'txtGridColHeights
        '
        Me.txtGridColHeights.Location = New System.Drawing.Point(489, 354)
        Me.txtGridColHeights.Name = "txtGridColHeights"
        Me.txtGridColHeights.Size = New System.Drawing.Size(28, 23)
        Me.txtGridColHeights.TabIndex = 93
        Me.txtGridColHeights.TabStop = False
        Me.txtGridColHeights.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtGridColHeights.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(229, 358)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 17)
        Me.Label11.TabIndex = 92
        Me.Label11.Text = "Width:"
        Me.Label11.UseMnemonic = False
        Me.Label11.Visible = False
        '
        'txtGridWidth
        '
        Me.txtGridWidth.Location = New System.Drawing.Point(279, 354)
        Me.txtGridWidth.Name = "txtGridWidth"
        Me.txtGridWidth.Size = New System.Drawing.Size(40, 23)
        Me.txtGridWidth.TabIndex = 91
        Me.txtGridWidth.TabStop = False
        Me.txtGridWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGridWidth.Visible = False
        '
        'txtTotalColWidths
        '
        Me.txtTotalColWidths.Location = New System.Drawing.Point(709, 354)
        Me.txtTotalColWidths.Name = "txtTotalColWidths"
        Me.txtTotalColWidths.Size = New System.Drawing.Size(40, 23)
        Me.txtTotalColWidths.TabIndex = 90
        Me.txtTotalColWidths.TabStop = False
        Me.txtTotalColWidths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalColWidths.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 336)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 34)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Data from Tasklink CD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " for UniFamily v9.50"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 375)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 21)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Complete Device List"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.PaleGreen
        Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.PaleGreen
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.DataGridView2.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView2.GridColor = System.Drawing.Color.Cyan
        Me.DataGridView2.Location = New System.Drawing.Point(25, 146)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(993, 172)
        Me.DataGridView2.TabIndex = 105
        Me.DataGridView2.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.HeaderText = "Index"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 55
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.HeaderText = "MFG (2)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 115
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "P/N (3)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 140
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn4.HeaderText = "Pins"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 40
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn5.HeaderText = "Pkg (5)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "Notes"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 68
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn7.HeaderText = "Base/Module (7)"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn8.HeaderText = "Adapter (8)"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 200
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.HeaderText = "Ver"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 45
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyCellToCriteria1ToolStripMenuItem1, Me.CopyCellToCriteria2ToolStripMenuItem1, Me.FindMatchesToolStripMenuItem1, Me.ShowFootnotesToolStripMenuItem1, Me.CopySelectedRowsToClipboardToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(289, 114)
        '
        'CopyCellToCriteria1ToolStripMenuItem1
        '
        Me.CopyCellToCriteria1ToolStripMenuItem1.Name = "CopyCellToCriteria1ToolStripMenuItem1"
        Me.CopyCellToCriteria1ToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.CopyCellToCriteria1ToolStripMenuItem1.Text = "Copy Cell to Criteria 1"
        Me.CopyCellToCriteria1ToolStripMenuItem1.ToolTipText = "Copy Selected Cell and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column Number to Criteria 1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Als" & _
            "o copies Cell to Clipboard."
        '
        'CopyCellToCriteria2ToolStripMenuItem1
        '
        Me.CopyCellToCriteria2ToolStripMenuItem1.Name = "CopyCellToCriteria2ToolStripMenuItem1"
        Me.CopyCellToCriteria2ToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.CopyCellToCriteria2ToolStripMenuItem1.Text = "Copy Cell to Criteria 2"
        Me.CopyCellToCriteria2ToolStripMenuItem1.ToolTipText = "Copy Selected Cell and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column Number to Criteria 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Als" & _
            "o copies Cell to Clipboard."
        '
        'FindMatchesToolStripMenuItem1
        '
        Me.FindMatchesToolStripMenuItem1.Name = "FindMatchesToolStripMenuItem1"
        Me.FindMatchesToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.FindMatchesToolStripMenuItem1.Text = "Find Matches"
        Me.FindMatchesToolStripMenuItem1.ToolTipText = "Execute Search for Matches"
        '
        'ShowFootnotesToolStripMenuItem1
        '
        Me.ShowFootnotesToolStripMenuItem1.Name = "ShowFootnotesToolStripMenuItem1"
        Me.ShowFootnotesToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.ShowFootnotesToolStripMenuItem1.Text = "Show Footnotes"
        Me.ShowFootnotesToolStripMenuItem1.ToolTipText = "Display Footnotes from Selected Row"
        '
        'CopySelectedRowsToClipboardToolStripMenuItem1
        '
        Me.CopySelectedRowsToClipboardToolStripMenuItem1.Name = "CopySelectedRowsToClipboardToolStripMenuItem1"
        Me.CopySelectedRowsToClipboardToolStripMenuItem1.Size = New System.Drawing.Size(288, 22)
        Me.CopySelectedRowsToClipboardToolStripMenuItem1.Text = "Copy Selected Rows to Clipboard"
        Me.CopySelectedRowsToClipboardToolStripMenuItem1.ToolTipText = "Copy Selected Row(s) to Clibboard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Excel friendly"
        '
        'txtPleaseWait2
        '
        Me.txtPleaseWait2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPleaseWait2.ForeColor = System.Drawing.Color.Red
        Me.txtPleaseWait2.Location = New System.Drawing.Point(368, 213)
        Me.txtPleaseWait2.Name = "txtPleaseWait2"
        Me.txtPleaseWait2.Size = New System.Drawing.Size(381, 32)
        Me.txtPleaseWait2.TabIndex = 106
        Me.txtPleaseWait2.TabStop = False
        Me.txtPleaseWait2.Text = "PLEASE WAIT"
        Me.txtPleaseWait2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPleaseWait2.Visible = False
        '
        'txtPleaseWait1
        '
        Me.txtPleaseWait1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPleaseWait1.ForeColor = System.Drawing.Color.Red
        Me.txtPleaseWait1.Location = New System.Drawing.Point(368, 500)
        Me.txtPleaseWait1.Name = "txtPleaseWait1"
        Me.txtPleaseWait1.Size = New System.Drawing.Size(381, 32)
        Me.txtPleaseWait1.TabIndex = 107
        Me.txtPleaseWait1.TabStop = False
        Me.txtPleaseWait1.Text = "PLEASE WAIT"
        Me.txtPleaseWait1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPleaseWait1.Visible = False
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModel.Location = New System.Drawing.Point(219, 125)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(60, 21)
        Me.lblModel.TabIndex = 109
        Me.lblModel.Text = "Model:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 21)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "Matching Device List"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(287, 366)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(107, 21)
        Me.Label22.TabIndex = 116
        Me.Label22.Text = "Jump to Mfg:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(788, 371)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 89
        Me.Label10.Text = "List Qty:"
        '
        'frmUniFamICDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(1042, 865)
        Me.Controls.Add(Me.bClr3)
        Me.Controls.Add(Me.txtJumpMfg)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnShow3rdParty)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.chkExact2)
        Me.Controls.Add(Me.txtPleaseWait1)
        Me.Controls.Add(Me.txtPleaseWait2)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtCompleteQty)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtDesignColWidth)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnShowNotes)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.chkExact1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.grpModel)
        Me.Controls.Add(Me.txtColHeights)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtVScrollBarWidth)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtGridColHeights)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtGridWidth)
        Me.Controls.Add(Me.txtTotalColWidths)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtColScale)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMatches)
        Me.Controls.Add(Me.txtCol2)
        Me.Controls.Add(Me.txtCol1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClr2)
        Me.Controls.Add(Me.btnClr1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.rbOr)
        Me.Controls.Add(Me.rbAnd)
        Me.Controls.Add(Me.chkShowDevNotes)
        Me.Controls.Add(Me.btnFindMfgPN)
        Me.Controls.Add(Me.txtSrchPN)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSrchMfg)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnScaleGrids)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(1052, 900)
        Me.Name = "frmUniFamICDetail"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UniFamily IC Detail"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpModel.ResumeLayout(False)
        Me.grpModel.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
