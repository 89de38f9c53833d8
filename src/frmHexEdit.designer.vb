Partial Class frmHexEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHexEdit))
        Me.lblHexLocation = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.rtbHexTbl = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterASCIIStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SumcheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.rtbTextTbl = New System.Windows.Forms.RichTextBox
        Me.rtbAddr = New System.Windows.Forms.RichTextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.lblAddr = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.txtSelAddr = New System.Windows.Forms.TextBox
        Me.txtSelValue = New System.Windows.Forms.TextBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.txtSmChk = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtASC = New System.Windows.Forms.TextBox
        Me.txtHex = New System.Windows.Forms.TextBox
        Me.btnCopyHex = New System.Windows.Forms.Button
        Me.btnCopyASCII = New System.Windows.Forms.Button
        Me.btnExecute = New System.Windows.Forms.Button
        Me.rbReverse = New System.Windows.Forms.RadioButton
        Me.rbSWNibbles = New System.Windows.Forms.RadioButton
        Me.rbSWBytes = New System.Windows.Forms.RadioButton
        Me.btnGOTO = New System.Windows.Forms.Button
        Me.txtJumpAddr = New System.Windows.Forms.TextBox
        Me.txtLastAddr = New System.Windows.Forms.TextBox
        Me.rbIncrease = New System.Windows.Forms.RadioButton
        Me.txtIncDec = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbDel = New System.Windows.Forms.RadioButton
        Me.rbIns = New System.Windows.Forms.RadioButton
        Me.chkSeries = New System.Windows.Forms.CheckBox
        Me.rbFillLo = New System.Windows.Forms.RadioButton
        Me.chkUndoFill = New System.Windows.Forms.CheckBox
        Me.rbFillHi = New System.Windows.Forms.RadioButton
        Me.rbFillByte = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFill = New System.Windows.Forms.TextBox
        Me.rbDecrease = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.rbInvert = New System.Windows.Forms.RadioButton
        Me.chkRawH = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHexTblWidth = New System.Windows.Forms.TextBox
        Me.chkRawV = New System.Windows.Forms.CheckBox
        Me.txtHex2 = New System.Windows.Forms.TextBox
        Me.txtASCII2 = New System.Windows.Forms.TextBox
        Me.chkNon00 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtByteSel = New System.Windows.Forms.TextBox
        Me.txtCRC32 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbl4BitWarning = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtStartAddr = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHexLocation
        '
        Me.lblHexLocation.AutoSize = True
        Me.lblHexLocation.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHexLocation.Location = New System.Drawing.Point(94, 72)
        Me.lblHexLocation.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHexLocation.Name = "lblHexLocation"
        Me.lblHexLocation.Size = New System.Drawing.Size(574, 23)
        Me.lblHexLocation.TabIndex = 0
        Me.lblHexLocation.Text = " 0  1  2  3  4  5  6  7  8  9  A  B  C  D  E  F"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(792, 72)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ASCII"
        '
        'rtbHexTbl
        '
        Me.rtbHexTbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rtbHexTbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbHexTbl.ContextMenuStrip = Me.ContextMenuStrip1
        Me.rtbHexTbl.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbHexTbl.HideSelection = False
        Me.rtbHexTbl.Location = New System.Drawing.Point(98, 99)
        Me.rtbHexTbl.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbHexTbl.Name = "rtbHexTbl"
        Me.rtbHexTbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtbHexTbl.Size = New System.Drawing.Size(626, 368)
        Me.rtbHexTbl.TabIndex = 3
        Me.rtbHexTbl.Text = "0" & Global.Microsoft.VisualBasic.ChrW(10) & "1" & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(10) & "a" & Global.Microsoft.VisualBasic.ChrW(10) & "b" & Global.Microsoft.VisualBasic.ChrW(10) & "c" & Global.Microsoft.VisualBasic.ChrW(10) & "d" & Global.Microsoft.VisualBasic.ChrW(10) & "e" & Global.Microsoft.VisualBasic.ChrW(10) & "f"
        Me.ToolTip1.SetToolTip(Me.rtbHexTbl, "Edit values or highlight block to copy/paste/manipulate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click byte to display ADDRESS & VALUE a" & _
                "bove." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mouse right-click for context menu.")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.EnterASCIIStringToolStripMenuItem, Me.SumcheckToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(245, 136)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        Me.SelectAllToolStripMenuItem.ToolTipText = "Select all Hex values"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        Me.CopyToolStripMenuItem.ToolTipText = "Copy to cliboard selected hex values"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        Me.PasteToolStripMenuItem.ToolTipText = "Paste hex values from Clipboard"
        '
        'EnterASCIIStringToolStripMenuItem
        '
        Me.EnterASCIIStringToolStripMenuItem.Name = "EnterASCIIStringToolStripMenuItem"
        Me.EnterASCIIStringToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EnterASCIIStringToolStripMenuItem.Text = "Enter ASCII string as Hex"
        Me.EnterASCIIStringToolStripMenuItem.ToolTipText = "Pastes ASCII string converted to hex values"
        '
        'SumcheckToolStripMenuItem
        '
        Me.SumcheckToolStripMenuItem.Name = "SumcheckToolStripMenuItem"
        Me.SumcheckToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SumcheckToolStripMenuItem.Text = "Data Check Calculations"
        Me.SumcheckToolStripMenuItem.ToolTipText = "Displays numerous types of Checksums for selected hex values"
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoSize = True
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(10, 12)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(85, 50)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Reload hex data from programmer RAM." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Useful if data was changed from outside this screen.")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'rtbTextTbl
        '
        Me.rtbTextTbl.BackColor = System.Drawing.Color.Bisque
        Me.rtbTextTbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbTextTbl.Font = New System.Drawing.Font("Courier New", 12.0!)
        Me.rtbTextTbl.HideSelection = False
        Me.rtbTextTbl.Location = New System.Drawing.Point(732, 99)
        Me.rtbTextTbl.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbTextTbl.Name = "rtbTextTbl"
        Me.rtbTextTbl.ReadOnly = True
        Me.rtbTextTbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbTextTbl.Size = New System.Drawing.Size(210, 368)
        Me.rtbTextTbl.TabIndex = 6
        Me.rtbTextTbl.Text = "0123456789ABCDEF"
        Me.rtbTextTbl.WordWrap = False
        Me.ToolTip1.SetToolTip(Me.rtbTextTbl, "ASCII representation of Hex Bytes")
        '
        'rtbAddr
        '
        Me.rtbAddr.BackColor = System.Drawing.Color.Bisque
        Me.rtbAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbAddr.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbAddr.Location = New System.Drawing.Point(2, 99)
        Me.rtbAddr.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbAddr.Name = "rtbAddr"
        Me.rtbAddr.ReadOnly = True
        Me.rtbAddr.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbAddr.Size = New System.Drawing.Size(90, 368)
        Me.rtbAddr.TabIndex = 7
        Me.rtbAddr.Text = "012345"
        Me.ToolTip1.SetToolTip(Me.rtbAddr, "Address of Hex Bytes")
        '
        'btnSave
        '
        Me.btnSave.AutoSize = True
        Me.btnSave.Enabled = False
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(10, 488)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 55)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Block"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save this Block with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "changes to Pgrm RAM")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "ADDR x="
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.Enabled = False
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(274, 488)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 34)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Text = "&Next >"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Load NEXT block from Pgrm RAM")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.AutoSize = True
        Me.btnBack.Enabled = False
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(394, 488)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(76, 34)
        Me.btnBack.TabIndex = 12
        Me.btnBack.Text = "< &Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Load PREVIOUS block from Pgrm RAM")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.AutoSize = True
        Me.btnFirst.Enabled = False
        Me.btnFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirst.Location = New System.Drawing.Point(144, 488)
        Me.btnFirst.Margin = New System.Windows.Forms.Padding(2)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(81, 34)
        Me.btnFirst.TabIndex = 13
        Me.btnFirst.Text = "<< &First"
        Me.ToolTip1.SetToolTip(Me.btnFirst, "Load FIRST block from Pgrm RAM")
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.AutoSize = True
        Me.btnLast.Enabled = False
        Me.btnLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLast.Location = New System.Drawing.Point(512, 488)
        Me.btnLast.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(81, 34)
        Me.btnLast.TabIndex = 14
        Me.btnLast.Text = "&Last >>"
        Me.ToolTip1.SetToolTip(Me.btnLast, "Load LAST block from Pgrm RAM")
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'lblAddr
        '
        Me.lblAddr.AutoSize = True
        Me.lblAddr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAddr.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddr.Location = New System.Drawing.Point(109, 10)
        Me.lblAddr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(211, 22)
        Me.lblAddr.TabIndex = 16
        Me.lblAddr.Text = "ADDRESS (Hex / Dec):"
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue.Location = New System.Drawing.Point(348, 9)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(331, 22)
        Me.lblValue.TabIndex = 17
        Me.lblValue.Text = "VALUE (Hex / Dec / Bin / ASCII):"
        '
        'txtSelAddr
        '
        Me.txtSelAddr.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSelAddr.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelAddr.Location = New System.Drawing.Point(109, 38)
        Me.txtSelAddr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSelAddr.Name = "txtSelAddr"
        Me.txtSelAddr.ReadOnly = True
        Me.txtSelAddr.Size = New System.Drawing.Size(222, 30)
        Me.txtSelAddr.TabIndex = 18
        Me.txtSelAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSelAddr, "Double-click byte in table below to display ADDRESS..")
        '
        'txtSelValue
        '
        Me.txtSelValue.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSelValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelValue.Location = New System.Drawing.Point(348, 38)
        Me.txtSelValue.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSelValue.Name = "txtSelValue"
        Me.txtSelValue.ReadOnly = True
        Me.txtSelValue.Size = New System.Drawing.Size(332, 30)
        Me.txtSelValue.TabIndex = 19
        Me.txtSelValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSelValue, "Double-click byte in Table below to display VALUEs.")
        '
        'btnRestore
        '
        Me.btnRestore.AutoSize = True
        Me.btnRestore.Enabled = False
        Me.btnRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestore.Location = New System.Drawing.Point(735, 488)
        Me.btnRestore.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(85, 55)
        Me.btnRestore.TabIndex = 20
        Me.btnRestore.Text = "&Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Block"
        Me.ToolTip1.SetToolTip(Me.btnRestore, "Restores block data as before edits.")
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'txtSmChk
        '
        Me.txtSmChk.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSmChk.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmChk.Location = New System.Drawing.Point(828, 496)
        Me.txtSmChk.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSmChk.Name = "txtSmChk"
        Me.txtSmChk.ReadOnly = True
        Me.txtSmChk.Size = New System.Drawing.Size(123, 27)
        Me.txtSmChk.TabIndex = 21
        Me.txtSmChk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSmChk, "Sumcheck of current Block")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(833, 474)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 20)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "SmChk/CRC32"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'txtASC
        '
        Me.txtASC.BackColor = System.Drawing.SystemColors.Window
        Me.txtASC.Font = New System.Drawing.Font("Courier New", 10.2!)
        Me.txtASC.Location = New System.Drawing.Point(724, 8)
        Me.txtASC.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASC.MaxLength = 2
        Me.txtASC.Name = "txtASC"
        Me.txtASC.Size = New System.Drawing.Size(35, 27)
        Me.txtASC.TabIndex = 24
        Me.txtASC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASC, "Enter ASCII Character")
        '
        'txtHex
        '
        Me.txtHex.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtHex.Font = New System.Drawing.Font("Courier New", 10.2!)
        Me.txtHex.Location = New System.Drawing.Point(724, 41)
        Me.txtHex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex.Name = "txtHex"
        Me.txtHex.ReadOnly = True
        Me.txtHex.Size = New System.Drawing.Size(35, 27)
        Me.txtHex.TabIndex = 25
        Me.txtHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHex, "Hex Value of ASCII Character")
        '
        'btnCopyHex
        '
        Me.btnCopyHex.AutoSize = True
        Me.btnCopyHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyHex.Location = New System.Drawing.Point(10, 561)
        Me.btnCopyHex.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCopyHex.Name = "btnCopyHex"
        Me.btnCopyHex.Size = New System.Drawing.Size(92, 40)
        Me.btnCopyHex.TabIndex = 26
        Me.btnCopyHex.Text = "Copy Hex"
        Me.ToolTip1.SetToolTip(Me.btnCopyHex, "Copies Hex data to Win Clipboard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad, Excel friendly.")
        Me.btnCopyHex.UseVisualStyleBackColor = True
        '
        'btnCopyASCII
        '
        Me.btnCopyASCII.AutoSize = True
        Me.btnCopyASCII.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyASCII.Location = New System.Drawing.Point(838, 561)
        Me.btnCopyASCII.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCopyASCII.Name = "btnCopyASCII"
        Me.btnCopyASCII.Size = New System.Drawing.Size(109, 40)
        Me.btnCopyASCII.TabIndex = 27
        Me.btnCopyASCII.Text = "Copy ASCII"
        Me.ToolTip1.SetToolTip(Me.btnCopyASCII, "Copies ASCII data to Win Clipboard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad, Excel friendly.")
        Me.btnCopyASCII.UseVisualStyleBackColor = True
        '
        'btnExecute
        '
        Me.btnExecute.AutoSize = True
        Me.btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecute.ForeColor = System.Drawing.Color.Red
        Me.btnExecute.Location = New System.Drawing.Point(309, 10)
        Me.btnExecute.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(84, 36)
        Me.btnExecute.TabIndex = 29
        Me.btnExecute.Text = "Execute"
        Me.ToolTip1.SetToolTip(Me.btnExecute, "Execute checked operation.")
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'rbReverse
        '
        Me.rbReverse.AutoSize = True
        Me.rbReverse.Location = New System.Drawing.Point(9, 42)
        Me.rbReverse.Margin = New System.Windows.Forms.Padding(2)
        Me.rbReverse.Name = "rbReverse"
        Me.rbReverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbReverse.Size = New System.Drawing.Size(117, 21)
        Me.rbReverse.TabIndex = 35
        Me.rbReverse.TabStop = True
        Me.rbReverse.Text = "Reverse order"
        Me.rbReverse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbReverse, "Reverse order of selected Bytes")
        Me.rbReverse.UseVisualStyleBackColor = True
        '
        'rbSWNibbles
        '
        Me.rbSWNibbles.AutoSize = True
        Me.rbSWNibbles.Location = New System.Drawing.Point(129, 19)
        Me.rbSWNibbles.Margin = New System.Windows.Forms.Padding(2)
        Me.rbSWNibbles.Name = "rbSWNibbles"
        Me.rbSWNibbles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSWNibbles.Size = New System.Drawing.Size(111, 21)
        Me.rbSWNibbles.TabIndex = 36
        Me.rbSWNibbles.TabStop = True
        Me.rbSWNibbles.Text = "Swap Nibbles"
        Me.rbSWNibbles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbSWNibbles, "Swap Nibbles of selected Byte(s)")
        Me.rbSWNibbles.UseVisualStyleBackColor = True
        '
        'rbSWBytes
        '
        Me.rbSWBytes.AutoSize = True
        Me.rbSWBytes.Location = New System.Drawing.Point(129, 42)
        Me.rbSWBytes.Margin = New System.Windows.Forms.Padding(2)
        Me.rbSWBytes.Name = "rbSWBytes"
        Me.rbSWBytes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSWBytes.Size = New System.Drawing.Size(99, 21)
        Me.rbSWBytes.TabIndex = 37
        Me.rbSWBytes.TabStop = True
        Me.rbSWBytes.Text = "Swap Bytes"
        Me.rbSWBytes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbSWBytes, "Swap order of selected Bytes")
        Me.rbSWBytes.UseVisualStyleBackColor = True
        '
        'btnGOTO
        '
        Me.btnGOTO.AutoSize = True
        Me.btnGOTO.Enabled = False
        Me.btnGOTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGOTO.Location = New System.Drawing.Point(628, 488)
        Me.btnGOTO.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGOTO.Name = "btnGOTO"
        Me.btnGOTO.Size = New System.Drawing.Size(86, 34)
        Me.btnGOTO.TabIndex = 35
        Me.btnGOTO.Text = "&Goto >>"
        Me.ToolTip1.SetToolTip(Me.btnGOTO, "Jump to hex address entered below")
        Me.btnGOTO.UseVisualStyleBackColor = True
        '
        'txtJumpAddr
        '
        Me.txtJumpAddr.BackColor = System.Drawing.SystemColors.Window
        Me.txtJumpAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJumpAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtJumpAddr.Font = New System.Drawing.Font("Courier New", 12.0!)
        Me.txtJumpAddr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtJumpAddr.Location = New System.Drawing.Point(629, 521)
        Me.txtJumpAddr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJumpAddr.Name = "txtJumpAddr"
        Me.txtJumpAddr.Size = New System.Drawing.Size(84, 30)
        Me.txtJumpAddr.TabIndex = 36
        Me.txtJumpAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtJumpAddr, "Addres to Jump (hex)")
        '
        'txtLastAddr
        '
        Me.txtLastAddr.BackColor = System.Drawing.Color.Bisque
        Me.txtLastAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLastAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLastAddr.Font = New System.Drawing.Font("Courier New", 12.0!)
        Me.txtLastAddr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastAddr.Location = New System.Drawing.Point(510, 521)
        Me.txtLastAddr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLastAddr.Name = "txtLastAddr"
        Me.txtLastAddr.ReadOnly = True
        Me.txtLastAddr.Size = New System.Drawing.Size(84, 30)
        Me.txtLastAddr.TabIndex = 38
        Me.txtLastAddr.TabStop = False
        Me.txtLastAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtLastAddr, "Last Address of Selected IC")
        '
        'rbIncrease
        '
        Me.rbIncrease.AutoSize = True
        Me.rbIncrease.Location = New System.Drawing.Point(9, 65)
        Me.rbIncrease.Margin = New System.Windows.Forms.Padding(2)
        Me.rbIncrease.Name = "rbIncrease"
        Me.rbIncrease.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbIncrease.Size = New System.Drawing.Size(145, 21)
        Me.rbIncrease.TabIndex = 38
        Me.rbIncrease.TabStop = True
        Me.rbIncrease.Text = "Increase by  ► . . . ."
        Me.rbIncrease.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbIncrease, "Increment selected bytes by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hex value entered in box to right.")
        Me.rbIncrease.UseVisualStyleBackColor = True
        '
        'txtIncDec
        '
        Me.txtIncDec.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncDec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncDec.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIncDec.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncDec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncDec.Location = New System.Drawing.Point(279, 63)
        Me.txtIncDec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIncDec.MaxLength = 2
        Me.txtIncDec.Name = "txtIncDec"
        Me.txtIncDec.Size = New System.Drawing.Size(34, 24)
        Me.txtIncDec.TabIndex = 39
        Me.txtIncDec.TabStop = False
        Me.txtIncDec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtIncDec, "Hex value to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Increase or Decrease.")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PeachPuff
        Me.GroupBox1.Controls.Add(Me.rbDel)
        Me.GroupBox1.Controls.Add(Me.rbIns)
        Me.GroupBox1.Controls.Add(Me.chkSeries)
        Me.GroupBox1.Controls.Add(Me.rbFillLo)
        Me.GroupBox1.Controls.Add(Me.chkUndoFill)
        Me.GroupBox1.Controls.Add(Me.rbFillHi)
        Me.GroupBox1.Controls.Add(Me.rbFillByte)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFill)
        Me.GroupBox1.Controls.Add(Me.rbSWNibbles)
        Me.GroupBox1.Controls.Add(Me.rbDecrease)
        Me.GroupBox1.Controls.Add(Me.rbSWBytes)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.rbReverse)
        Me.GroupBox1.Controls.Add(Me.txtIncDec)
        Me.GroupBox1.Controls.Add(Me.btnExecute)
        Me.GroupBox1.Controls.Add(Me.rbInvert)
        Me.GroupBox1.Controls.Add(Me.rbIncrease)
        Me.GroupBox1.Location = New System.Drawing.Point(108, 537)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(398, 125)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "EDIT SELECTED DATA"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Select Data to be manipulated.")
        '
        'rbDel
        '
        Me.rbDel.AutoSize = True
        Me.rbDel.Location = New System.Drawing.Point(240, 19)
        Me.rbDel.Margin = New System.Windows.Forms.Padding(2)
        Me.rbDel.Name = "rbDel"
        Me.rbDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbDel.Size = New System.Drawing.Size(67, 21)
        Me.rbDel.TabIndex = 51
        Me.rbDel.TabStop = True
        Me.rbDel.Text = "Delete"
        Me.rbDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbDel, "Deletes selected byte(s) and shifts remaining" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bytes to first location of selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vacated data at end of block are filled with 'FF" & _
                "'.")
        Me.rbDel.UseVisualStyleBackColor = True
        '
        'rbIns
        '
        Me.rbIns.AutoSize = True
        Me.rbIns.Location = New System.Drawing.Point(240, 42)
        Me.rbIns.Margin = New System.Windows.Forms.Padding(2)
        Me.rbIns.Name = "rbIns"
        Me.rbIns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbIns.Size = New System.Drawing.Size(61, 21)
        Me.rbIns.TabIndex = 52
        Me.rbIns.TabStop = True
        Me.rbIns.Text = "Insert"
        Me.rbIns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbIns, resources.GetString("rbIns.ToolTip"))
        Me.rbIns.UseVisualStyleBackColor = True
        '
        'chkSeries
        '
        Me.chkSeries.AutoSize = True
        Me.chkSeries.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkSeries.Location = New System.Drawing.Point(343, 48)
        Me.chkSeries.Name = "chkSeries"
        Me.chkSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSeries.Size = New System.Drawing.Size(52, 35)
        Me.chkSeries.TabIndex = 50
        Me.chkSeries.Text = "Series"
        Me.chkSeries.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkSeries, "To Decrease or Increase subsequent selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "byte(s) sequentially by hex value.")
        Me.chkSeries.UseVisualStyleBackColor = True
        '
        'rbFillLo
        '
        Me.rbFillLo.AutoSize = True
        Me.rbFillLo.Location = New System.Drawing.Point(98, 92)
        Me.rbFillLo.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFillLo.Name = "rbFillLo"
        Me.rbFillLo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbFillLo.Size = New System.Drawing.Size(91, 21)
        Me.rbFillLo.TabIndex = 45
        Me.rbFillLo.TabStop = True
        Me.rbFillLo.Text = "Fill Lo-Ni ►"
        Me.rbFillLo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbFillLo, "Fill Low Nibble of selected byte(s) with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hex value entered in field to the right." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbFillLo.UseVisualStyleBackColor = True
        '
        'chkUndoFill
        '
        Me.chkUndoFill.AutoSize = True
        Me.chkUndoFill.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkUndoFill.Enabled = False
        Me.chkUndoFill.Location = New System.Drawing.Point(347, 82)
        Me.chkUndoFill.Name = "chkUndoFill"
        Me.chkUndoFill.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUndoFill.Size = New System.Drawing.Size(46, 35)
        Me.chkUndoFill.TabIndex = 49
        Me.chkUndoFill.Text = "Undo"
        Me.chkUndoFill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkUndoFill, "To UnDo most recent Decrease. Increase, or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fill operation. Check box and click 'Execute'.")
        Me.chkUndoFill.UseVisualStyleBackColor = True
        '
        'rbFillHi
        '
        Me.rbFillHi.AutoSize = True
        Me.rbFillHi.Location = New System.Drawing.Point(9, 92)
        Me.rbFillHi.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFillHi.Name = "rbFillHi"
        Me.rbFillHi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbFillHi.Size = New System.Drawing.Size(88, 21)
        Me.rbFillHi.TabIndex = 49
        Me.rbFillHi.TabStop = True
        Me.rbFillHi.Text = "Fill Hi-Ni ►"
        Me.rbFillHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbFillHi, "Fill High Nibble of selected byte(s) with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hex value entered in field to the right." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbFillHi.UseVisualStyleBackColor = True
        '
        'rbFillByte
        '
        Me.rbFillByte.AutoSize = True
        Me.rbFillByte.Location = New System.Drawing.Point(190, 92)
        Me.rbFillByte.Margin = New System.Windows.Forms.Padding(2)
        Me.rbFillByte.Name = "rbFillByte"
        Me.rbFillByte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbFillByte.Size = New System.Drawing.Size(89, 21)
        Me.rbFillByte.TabIndex = 44
        Me.rbFillByte.TabStop = True
        Me.rbFillByte.Text = "Fill Byte  ►"
        Me.rbFillByte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbFillByte, "Fill selected byte(s) with hex" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "value entered in field to the right.")
        Me.rbFillByte.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(315, 94)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 17)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Hex "
        '
        'txtFill
        '
        Me.txtFill.BackColor = System.Drawing.SystemColors.Window
        Me.txtFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFill.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFill.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFill.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFill.Location = New System.Drawing.Point(279, 90)
        Me.txtFill.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFill.MaxLength = 2
        Me.txtFill.Name = "txtFill"
        Me.txtFill.Size = New System.Drawing.Size(34, 24)
        Me.txtFill.TabIndex = 42
        Me.txtFill.TabStop = False
        Me.txtFill.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFill, "Fill Hex value")
        '
        'rbDecrease
        '
        Me.rbDecrease.AutoSize = True
        Me.rbDecrease.Location = New System.Drawing.Point(158, 65)
        Me.rbDecrease.Margin = New System.Windows.Forms.Padding(2)
        Me.rbDecrease.Name = "rbDecrease"
        Me.rbDecrease.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbDecrease.Size = New System.Drawing.Size(120, 21)
        Me.rbDecrease.TabIndex = 41
        Me.rbDecrease.TabStop = True
        Me.rbDecrease.Text = "Decrease by  ►"
        Me.rbDecrease.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbDecrease, "Decrease selected bytes by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hex value entered in box to right.")
        Me.rbDecrease.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(315, 66)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 17)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Hex "
        '
        'rbInvert
        '
        Me.rbInvert.AutoSize = True
        Me.rbInvert.Location = New System.Drawing.Point(9, 19)
        Me.rbInvert.Margin = New System.Windows.Forms.Padding(2)
        Me.rbInvert.Name = "rbInvert"
        Me.rbInvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbInvert.Size = New System.Drawing.Size(100, 21)
        Me.rbInvert.TabIndex = 34
        Me.rbInvert.TabStop = True
        Me.rbInvert.Text = "Invert Bytes"
        Me.rbInvert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.rbInvert, "1's complement of Selected Byte(s)")
        Me.rbInvert.UseVisualStyleBackColor = True
        '
        'chkRawH
        '
        Me.chkRawH.AutoSize = True
        Me.chkRawH.Location = New System.Drawing.Point(10, 603)
        Me.chkRawH.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRawH.Name = "chkRawH"
        Me.chkRawH.Size = New System.Drawing.Size(77, 21)
        Me.chkRawH.TabIndex = 39
        Me.chkRawH.Text = "Raw - H"
        Me.ToolTip1.SetToolTip(Me.chkRawH, "Data copied as single Horizontal line w/o addresses.")
        Me.chkRawH.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(575, 630)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 34)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Width of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hex Table"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label7, "Change Width of Hex Table." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default 627 pixels." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WINE closer to 510?")
        '
        'txtHexTblWidth
        '
        Me.txtHexTblWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHexTblWidth.Location = New System.Drawing.Point(515, 632)
        Me.txtHexTblWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHexTblWidth.MaxLength = 4
        Me.txtHexTblWidth.Name = "txtHexTblWidth"
        Me.txtHexTblWidth.Size = New System.Drawing.Size(59, 27)
        Me.txtHexTblWidth.TabIndex = 41
        Me.txtHexTblWidth.Text = "620"
        Me.txtHexTblWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHexTblWidth, "Change Pixel width of Hex Table if needed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for 16 bytes across. Screen resolution dependent.")
        '
        'chkRawV
        '
        Me.chkRawV.AutoSize = True
        Me.chkRawV.Location = New System.Drawing.Point(10, 625)
        Me.chkRawV.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRawV.Name = "chkRawV"
        Me.chkRawV.Size = New System.Drawing.Size(76, 21)
        Me.chkRawV.TabIndex = 42
        Me.chkRawV.Text = "Raw - V"
        Me.ToolTip1.SetToolTip(Me.chkRawV, "Data copied as single Vertical column w/o addresses.")
        Me.chkRawV.UseVisualStyleBackColor = True
        '
        'txtHex2
        '
        Me.txtHex2.BackColor = System.Drawing.SystemColors.Window
        Me.txtHex2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHex2.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex2.Location = New System.Drawing.Point(844, 8)
        Me.txtHex2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex2.MaxLength = 2
        Me.txtHex2.Name = "txtHex2"
        Me.txtHex2.Size = New System.Drawing.Size(35, 27)
        Me.txtHex2.TabIndex = 43
        Me.txtHex2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHex2, "Enter Hex Value")
        '
        'txtASCII2
        '
        Me.txtASCII2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtASCII2.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASCII2.Location = New System.Drawing.Point(844, 41)
        Me.txtASCII2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASCII2.Name = "txtASCII2"
        Me.txtASCII2.ReadOnly = True
        Me.txtASCII2.Size = New System.Drawing.Size(35, 27)
        Me.txtASCII2.TabIndex = 44
        Me.txtASCII2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASCII2, "ASCII Character of Hex Value")
        '
        'chkNon00
        '
        Me.chkNon00.AutoSize = True
        Me.chkNon00.Location = New System.Drawing.Point(730, 628)
        Me.chkNon00.Name = "chkNon00"
        Me.chkNon00.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNon00.Size = New System.Drawing.Size(91, 38)
        Me.chkNon00.TabIndex = 46
        Me.chkNon00.Text = "Skip 00 && " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FF Blks"
        Me.chkNon00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkNon00, "Use with Next or Back to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "skip blocks of all 00 or FF bytes.")
        Me.chkNon00.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(513, 557)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 34)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Bytes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Change Width of Hex Table." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default 627 pixels." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WINE closer to 510?")
        '
        'txtByteSel
        '
        Me.txtByteSel.BackColor = System.Drawing.SystemColors.Window
        Me.txtByteSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByteSel.Location = New System.Drawing.Point(515, 590)
        Me.txtByteSel.Margin = New System.Windows.Forms.Padding(2)
        Me.txtByteSel.MaxLength = 4
        Me.txtByteSel.Name = "txtByteSel"
        Me.txtByteSel.ReadOnly = True
        Me.txtByteSel.Size = New System.Drawing.Size(59, 27)
        Me.txtByteSel.TabIndex = 50
        Me.txtByteSel.Text = "0"
        Me.txtByteSel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtByteSel, "Decimal number of bytes selected")
        '
        'txtCRC32
        '
        Me.txtCRC32.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtCRC32.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRC32.Location = New System.Drawing.Point(828, 527)
        Me.txtCRC32.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCRC32.Name = "txtCRC32"
        Me.txtCRC32.ReadOnly = True
        Me.txtCRC32.Size = New System.Drawing.Size(123, 27)
        Me.txtCRC32.TabIndex = 51
        Me.txtCRC32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCRC32, "Sumcheck of current Block")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(765, 8)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 62)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "ASCII" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hex"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4BitWarning
        '
        Me.lbl4BitWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4BitWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4BitWarning.ForeColor = System.Drawing.Color.Red
        Me.lbl4BitWarning.Location = New System.Drawing.Point(592, 561)
        Me.lbl4BitWarning.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl4BitWarning.Name = "lbl4BitWarning"
        Me.lbl4BitWarning.Size = New System.Drawing.Size(228, 56)
        Me.lbl4BitWarning.TabIndex = 28
        Me.lbl4BitWarning.Text = "NOTE: High nibble edits of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4-Bit ICs are not saved!"
        Me.lbl4BitWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl4BitWarning.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(595, 528)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 17)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Hex"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(886, 8)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 62)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Hex" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ASCII"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStartAddr
        '
        Me.txtStartAddr.BackColor = System.Drawing.Color.Bisque
        Me.txtStartAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartAddr.Location = New System.Drawing.Point(821, 633)
        Me.txtStartAddr.Name = "txtStartAddr"
        Me.txtStartAddr.ReadOnly = True
        Me.txtStartAddr.Size = New System.Drawing.Size(128, 27)
        Me.txtStartAddr.TabIndex = 47
        Me.txtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(822, 619)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 20)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "Search Blk: Hex/Dec"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'frmHexEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(962, 681)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.txtCRC32)
        Me.Controls.Add(Me.txtByteSel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtStartAddr)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkNon00)
        Me.Controls.Add(Me.txtASCII2)
        Me.Controls.Add(Me.txtHex2)
        Me.Controls.Add(Me.chkRawV)
        Me.Controls.Add(Me.chkRawH)
        Me.Controls.Add(Me.txtLastAddr)
        Me.Controls.Add(Me.txtHexTblWidth)
        Me.Controls.Add(Me.txtJumpAddr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGOTO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCopyASCII)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCopyHex)
        Me.Controls.Add(Me.txtHex)
        Me.Controls.Add(Me.lbl4BitWarning)
        Me.Controls.Add(Me.txtASC)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSmChk)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.txtSelValue)
        Me.Controls.Add(Me.txtSelAddr)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.lblAddr)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.rtbAddr)
        Me.Controls.Add(Me.rtbTextTbl)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.rtbHexTbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHexLocation)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(970, 714)
        Me.Name = "frmHexEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View / Edit RAM"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
