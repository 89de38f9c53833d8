<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXlateFormat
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
        Me.components = New System.ComponentModel.Container
        Me.grpSource = New System.Windows.Forms.GroupBox
        Me.btnInfoSource = New System.Windows.Forms.Button
        Me.rbSRC12 = New System.Windows.Forms.RadioButton
        Me.rbSrc85 = New System.Windows.Forms.RadioButton
        Me.rbSrc11 = New System.Windows.Forms.RadioButton
        Me.grpGaps = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.rb00 = New System.Windows.Forms.RadioButton
        Me.rbFF = New System.Windows.Forms.RadioButton
        Me.rbSRC15 = New System.Windows.Forms.RadioButton
        Me.rbSrc30 = New System.Windows.Forms.RadioButton
        Me.rbSrc90 = New System.Windows.Forms.RadioButton
        Me.rbSrc80 = New System.Windows.Forms.RadioButton
        Me.rbSrc70 = New System.Windows.Forms.RadioButton
        Me.rbSrc89 = New System.Windows.Forms.RadioButton
        Me.rbSrc86 = New System.Windows.Forms.RadioButton
        Me.rbSrc50 = New System.Windows.Forms.RadioButton
        Me.rbSrcA = New System.Windows.Forms.RadioButton
        Me.rbSrc81 = New System.Windows.Forms.RadioButton
        Me.rbSrc83 = New System.Windows.Forms.RadioButton
        Me.rbSrc82 = New System.Windows.Forms.RadioButton
        Me.rbSrc10 = New System.Windows.Forms.RadioButton
        Me.rbSrc16 = New System.Windows.Forms.RadioButton
        Me.grpConvert = New System.Windows.Forms.GroupBox
        Me.rbCopy85 = New System.Windows.Forms.RadioButton
        Me.btnInfoConvert = New System.Windows.Forms.Button
        Me.grpRecord = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtStartAddr = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtRcdSize = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbCopy11 = New System.Windows.Forms.RadioButton
        Me.rbCopy94 = New System.Windows.Forms.RadioButton
        Me.rbCopy86 = New System.Windows.Forms.RadioButton
        Me.rbCopyA = New System.Windows.Forms.RadioButton
        Me.rbCopy81 = New System.Windows.Forms.RadioButton
        Me.rbCopy83 = New System.Windows.Forms.RadioButton
        Me.rbCopy87 = New System.Windows.Forms.RadioButton
        Me.rbCopy10 = New System.Windows.Forms.RadioButton
        Me.rbCopy15 = New System.Windows.Forms.RadioButton
        Me.rbCopy16 = New System.Windows.Forms.RadioButton
        Me.btnSelSrc = New System.Windows.Forms.Button
        Me.btnSaveCopy = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.txtSourceFile = New System.Windows.Forms.TextBox
        Me.txtSaveFile = New System.Windows.Forms.TextBox
        Me.txtCopyFileLength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSrcFileLength = New System.Windows.Forms.TextBox
        Me.btnConvert = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.btnChkSrc = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSumChk = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtFlukeSig = New System.Windows.Forms.TextBox
        Me.txtCRC32 = New System.Windows.Forms.TextBox
        Me.txtXOR = New System.Windows.Forms.TextBox
        Me.btnRevCnvt = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RevConvert = New System.Windows.Forms.ToolStripMenuItem
        Me.txtConvCRC32B = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtInitialCRC32B = New System.Windows.Forms.TextBox
        Me.chkOpnHxD = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.chkOpnNP = New System.Windows.Forms.CheckBox
        Me.chk4Bit = New System.Windows.Forms.CheckBox
        Me.btnDragFromMainMenu = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblSpaceReserved = New System.Windows.Forms.Label
        Me.grpSource.SuspendLayout()
        Me.grpGaps.SuspendLayout()
        Me.grpConvert.SuspendLayout()
        Me.grpRecord.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSource
        '
        Me.grpSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSource.Controls.Add(Me.btnInfoSource)
        Me.grpSource.Controls.Add(Me.rbSRC12)
        Me.grpSource.Controls.Add(Me.rbSrc85)
        Me.grpSource.Controls.Add(Me.rbSrc11)
        Me.grpSource.Controls.Add(Me.grpGaps)
        Me.grpSource.Controls.Add(Me.rbSRC15)
        Me.grpSource.Controls.Add(Me.rbSrc30)
        Me.grpSource.Controls.Add(Me.rbSrc90)
        Me.grpSource.Controls.Add(Me.rbSrc80)
        Me.grpSource.Controls.Add(Me.rbSrc70)
        Me.grpSource.Controls.Add(Me.rbSrc89)
        Me.grpSource.Controls.Add(Me.rbSrc86)
        Me.grpSource.Controls.Add(Me.rbSrc50)
        Me.grpSource.Controls.Add(Me.rbSrcA)
        Me.grpSource.Controls.Add(Me.rbSrc81)
        Me.grpSource.Controls.Add(Me.rbSrc83)
        Me.grpSource.Controls.Add(Me.rbSrc82)
        Me.grpSource.Controls.Add(Me.rbSrc10)
        Me.grpSource.Controls.Add(Me.rbSrc16)
        Me.grpSource.Location = New System.Drawing.Point(7, 126)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(240, 427)
        Me.grpSource.TabIndex = 5
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "SOURCE FILE TYPE:"
        Me.ToolTip1.SetToolTip(Me.grpSource, "Select the format of the source file")
        '
        'btnInfoSource
        '
        Me.btnInfoSource.AutoSize = True
        Me.btnInfoSource.Location = New System.Drawing.Point(164, 12)
        Me.btnInfoSource.Name = "btnInfoSource"
        Me.btnInfoSource.Size = New System.Drawing.Size(65, 27)
        Me.btnInfoSource.TabIndex = 35
        Me.btnInfoSource.Text = "*Notes"
        Me.ToolTip1.SetToolTip(Me.btnInfoSource, "Displays information about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "translations of Source Files")
        Me.btnInfoSource.UseVisualStyleBackColor = True
        '
        'rbSRC12
        '
        Me.rbSRC12.AutoSize = True
        Me.rbSRC12.Location = New System.Drawing.Point(148, 39)
        Me.rbSRC12.Name = "rbSRC12"
        Me.rbSRC12.Size = New System.Drawing.Size(86, 38)
        Me.rbSRC12.TabIndex = 34
        Me.rbSRC12.TabStop = True
        Me.rbSRC12.Text = "12-13, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Spectrum"
        Me.rbSRC12.UseVisualStyleBackColor = True
        '
        'rbSrc85
        '
        Me.rbSrc85.AutoSize = True
        Me.rbSrc85.Location = New System.Drawing.Point(8, 278)
        Me.rbSrc85.Name = "rbSrc85"
        Me.rbSrc85.Size = New System.Drawing.Size(112, 21)
        Me.rbSrc85.TabIndex = 33
        Me.rbSrc85.TabStop = True
        Me.rbSrc85.Text = "85, *Signetics"
        Me.rbSrc85.UseVisualStyleBackColor = True
        '
        'rbSrc11
        '
        Me.rbSrc11.AutoSize = True
        Me.rbSrc11.Location = New System.Drawing.Point(8, 44)
        Me.rbSrc11.Name = "rbSrc11"
        Me.rbSrc11.Size = New System.Drawing.Size(122, 21)
        Me.rbSrc11.TabIndex = 32
        Me.rbSrc11.TabStop = True
        Me.rbSrc11.Text = "11, DEC Binary"
        Me.rbSrc11.UseVisualStyleBackColor = True
        '
        'grpGaps
        '
        Me.grpGaps.Controls.Add(Me.Label16)
        Me.grpGaps.Controls.Add(Me.rb00)
        Me.grpGaps.Controls.Add(Me.rbFF)
        Me.grpGaps.Enabled = False
        Me.grpGaps.Location = New System.Drawing.Point(6, 382)
        Me.grpGaps.Name = "grpGaps"
        Me.grpGaps.Size = New System.Drawing.Size(227, 36)
        Me.grpGaps.TabIndex = 28
        Me.grpGaps.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 17)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "* Fill gaps with:"
        Me.ToolTip1.SetToolTip(Me.Label16, "Will fill data gaps with 0xFF or 0x00.")
        '
        'rb00
        '
        Me.rb00.AutoSize = True
        Me.rb00.Location = New System.Drawing.Point(158, 12)
        Me.rb00.Name = "rb00"
        Me.rb00.Size = New System.Drawing.Size(42, 21)
        Me.rb00.TabIndex = 1
        Me.rb00.Text = "00"
        Me.ToolTip1.SetToolTip(Me.rb00, "Will fill data gaps with 0x00." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gaps refers to data values not" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "explicitly included by record addres" & _
                "ses. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rb00.UseVisualStyleBackColor = True
        '
        'rbFF
        '
        Me.rbFF.AutoSize = True
        Me.rbFF.Checked = True
        Me.rbFF.Location = New System.Drawing.Point(115, 12)
        Me.rbFF.Name = "rbFF"
        Me.rbFF.Size = New System.Drawing.Size(42, 21)
        Me.rbFF.TabIndex = 0
        Me.rbFF.TabStop = True
        Me.rbFF.Text = "FF"
        Me.ToolTip1.SetToolTip(Me.rbFF, "Will fill data gaps with 0xFF." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gaps refers to data values not " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "explicitly included by record addresses.")
        Me.rbFF.UseVisualStyleBackColor = True
        '
        'rbSRC15
        '
        Me.rbSRC15.AutoSize = True
        Me.rbSRC15.Location = New System.Drawing.Point(158, 277)
        Me.rbSRC15.Name = "rbSRC15"
        Me.rbSRC15.Size = New System.Drawing.Size(66, 21)
        Me.rbSRC15.TabIndex = 31
        Me.rbSRC15.TabStop = True
        Me.rbSRC15.Text = "15 Bin"
        Me.rbSRC15.UseVisualStyleBackColor = True
        Me.rbSRC15.Visible = False
        '
        'rbSrc30
        '
        Me.rbSrc30.AutoSize = True
        Me.rbSrc30.Location = New System.Drawing.Point(8, 96)
        Me.rbSrc30.Name = "rbSrc30"
        Me.rbSrc30.Size = New System.Drawing.Size(132, 21)
        Me.rbSrc30.TabIndex = 30
        Me.rbSrc30.TabStop = True
        Me.rbSrc30.Text = "30-38, Octal Hex"
        Me.ToolTip1.SetToolTip(Me.rbSrc30, "This selection OK for any of these Source File Types")
        Me.rbSrc30.UseVisualStyleBackColor = True
        '
        'rbSrc90
        '
        Me.rbSrc90.AutoSize = True
        Me.rbSrc90.Location = New System.Drawing.Point(8, 356)
        Me.rbSrc90.Name = "rbSrc90"
        Me.rbSrc90.Size = New System.Drawing.Size(124, 21)
        Me.rbSrc90.TabIndex = 29
        Me.rbSrc90.Text = "90,*TI SDSMAC"
        Me.rbSrc90.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbSrc90.UseVisualStyleBackColor = True
        '
        'rbSrc80
        '
        Me.rbSrc80.AutoSize = True
        Me.rbSrc80.Location = New System.Drawing.Point(8, 174)
        Me.rbSrc80.Name = "rbSrc80"
        Me.rbSrc80.Size = New System.Drawing.Size(155, 21)
        Me.rbSrc80.TabIndex = 28
        Me.rbSrc80.TabStop = True
        Me.rbSrc80.Text = "80, Fairchild Fairbug"
        Me.rbSrc80.UseVisualStyleBackColor = True
        '
        'rbSrc70
        '
        Me.rbSrc70.AutoSize = True
        Me.rbSrc70.Location = New System.Drawing.Point(8, 148)
        Me.rbSrc70.Name = "rbSrc70"
        Me.rbSrc70.Size = New System.Drawing.Size(132, 21)
        Me.rbSrc70.TabIndex = 27
        Me.rbSrc70.TabStop = True
        Me.rbSrc70.Text = "70, RCA Cosmac"
        Me.rbSrc70.UseVisualStyleBackColor = True
        '
        'rbSrc89
        '
        Me.rbSrc89.AutoSize = True
        Me.rbSrc89.Location = New System.Drawing.Point(8, 330)
        Me.rbSrc89.Name = "rbSrc89"
        Me.rbSrc89.Size = New System.Drawing.Size(209, 21)
        Me.rbSrc89.TabIndex = 26
        Me.rbSrc89.Text = "89, 96 HP64000/UNIX Binary"
        Me.rbSrc89.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbSrc89.UseVisualStyleBackColor = True
        '
        'rbSrc86
        '
        Me.rbSrc86.AutoSize = True
        Me.rbSrc86.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbSrc86.Location = New System.Drawing.Point(8, 304)
        Me.rbSrc86.Name = "rbSrc86"
        Me.rbSrc86.Size = New System.Drawing.Size(216, 21)
        Me.rbSrc86.TabIndex = 25
        Me.rbSrc86.TabStop = True
        Me.rbSrc86.Text = "86, 94 *Tektronix Hex, Ext Hex"
        Me.rbSrc86.UseVisualStyleBackColor = True
        '
        'rbSrc50
        '
        Me.rbSrc50.AutoSize = True
        Me.rbSrc50.Location = New System.Drawing.Point(8, 122)
        Me.rbSrc50.Name = "rbSrc50"
        Me.rbSrc50.Size = New System.Drawing.Size(132, 21)
        Me.rbSrc50.TabIndex = 24
        Me.rbSrc50.TabStop = True
        Me.rbSrc50.Text = "50-58, ASCII Hex"
        Me.ToolTip1.SetToolTip(Me.rbSrc50, "This selection OK for any of these Source File Types")
        Me.rbSrc50.UseVisualStyleBackColor = True
        '
        'rbSrcA
        '
        Me.rbSrcA.AutoSize = True
        Me.rbSrcA.Location = New System.Drawing.Point(138, 356)
        Me.rbSrcA.Name = "rbSrcA"
        Me.rbSrcA.Size = New System.Drawing.Size(96, 21)
        Me.rbSrcA.TabIndex = 23
        Me.rbSrcA.TabStop = True
        Me.rbSrcA.Text = "A, Stag Bin"
        Me.rbSrcA.UseVisualStyleBackColor = True
        '
        'rbSrc81
        '
        Me.rbSrc81.AutoSize = True
        Me.rbSrc81.Location = New System.Drawing.Point(8, 200)
        Me.rbSrc81.Name = "rbSrc81"
        Me.rbSrc81.Size = New System.Drawing.Size(164, 21)
        Me.rbSrc81.TabIndex = 8
        Me.rbSrc81.TabStop = True
        Me.rbSrc81.Text = "81, *MOS Technology"
        Me.rbSrc81.UseVisualStyleBackColor = True
        '
        'rbSrc83
        '
        Me.rbSrc83.AutoSize = True
        Me.rbSrc83.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbSrc83.Location = New System.Drawing.Point(8, 252)
        Me.rbSrc83.Name = "rbSrc83"
        Me.rbSrc83.Size = New System.Drawing.Size(146, 21)
        Me.rbSrc83.TabIndex = 9
        Me.rbSrc83.TabStop = True
        Me.rbSrc83.Text = "83, 88, 99, *Intel(s)"
        Me.ToolTip1.SetToolTip(Me.rbSrc83, "This selection OK for any of these Source File Types")
        Me.rbSrc83.UseVisualStyleBackColor = True
        '
        'rbSrc82
        '
        Me.rbSrc82.AutoSize = True
        Me.rbSrc82.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbSrc82.Location = New System.Drawing.Point(8, 226)
        Me.rbSrc82.Name = "rbSrc82"
        Me.rbSrc82.Size = New System.Drawing.Size(175, 21)
        Me.rbSrc82.TabIndex = 10
        Me.rbSrc82.TabStop = True
        Me.rbSrc82.Text = "82, 87, 95, *Motorola(s)"
        Me.ToolTip1.SetToolTip(Me.rbSrc82, "This selection OK for any of these Source File Types")
        Me.rbSrc82.UseVisualStyleBackColor = True
        '
        'rbSrc10
        '
        Me.rbSrc10.AutoSize = True
        Me.rbSrc10.Location = New System.Drawing.Point(8, 18)
        Me.rbSrc10.Name = "rbSrc10"
        Me.rbSrc10.Size = New System.Drawing.Size(153, 21)
        Me.rbSrc10.TabIndex = 6
        Me.rbSrc10.TabStop = True
        Me.rbSrc10.Text = "10, Fomatted Binary"
        Me.rbSrc10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbSrc10.UseVisualStyleBackColor = True
        '
        'rbSrc16
        '
        Me.rbSrc16.AutoSize = True
        Me.rbSrc16.Location = New System.Drawing.Point(8, 70)
        Me.rbSrc16.Name = "rbSrc16"
        Me.rbSrc16.Size = New System.Drawing.Size(149, 21)
        Me.rbSrc16.TabIndex = 7
        Me.rbSrc16.TabStop = True
        Me.rbSrc16.Text = "16, Absolute Binary"
        Me.rbSrc16.UseVisualStyleBackColor = True
        '
        'grpConvert
        '
        Me.grpConvert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpConvert.Controls.Add(Me.rbCopy85)
        Me.grpConvert.Controls.Add(Me.btnInfoConvert)
        Me.grpConvert.Controls.Add(Me.grpRecord)
        Me.grpConvert.Controls.Add(Me.rbCopy11)
        Me.grpConvert.Controls.Add(Me.rbCopy94)
        Me.grpConvert.Controls.Add(Me.rbCopy86)
        Me.grpConvert.Controls.Add(Me.rbCopyA)
        Me.grpConvert.Controls.Add(Me.rbCopy81)
        Me.grpConvert.Controls.Add(Me.rbCopy83)
        Me.grpConvert.Controls.Add(Me.rbCopy87)
        Me.grpConvert.Controls.Add(Me.rbCopy10)
        Me.grpConvert.Controls.Add(Me.rbCopy15)
        Me.grpConvert.Controls.Add(Me.rbCopy16)
        Me.grpConvert.Location = New System.Drawing.Point(258, 126)
        Me.grpConvert.Name = "grpConvert"
        Me.grpConvert.Size = New System.Drawing.Size(258, 427)
        Me.grpConvert.TabIndex = 11
        Me.grpConvert.TabStop = False
        Me.grpConvert.Text = "CONVERTED FILE TYPE:"
        Me.ToolTip1.SetToolTip(Me.grpConvert, "Select the format for converted file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Source File is not changed.")
        '
        'rbCopy85
        '
        Me.rbCopy85.AutoSize = True
        Me.rbCopy85.Location = New System.Drawing.Point(11, 247)
        Me.rbCopy85.Name = "rbCopy85"
        Me.rbCopy85.Size = New System.Drawing.Size(194, 21)
        Me.rbCopy85.TabIndex = 37
        Me.rbCopy85.TabStop = True
        Me.rbCopy85.Text = "85, †Signetics (Limit FFFF)"
        Me.rbCopy85.UseVisualStyleBackColor = True
        '
        'btnInfoConvert
        '
        Me.btnInfoConvert.AutoSize = True
        Me.btnInfoConvert.Location = New System.Drawing.Point(181, 12)
        Me.btnInfoConvert.Name = "btnInfoConvert"
        Me.btnInfoConvert.Size = New System.Drawing.Size(65, 27)
        Me.btnInfoConvert.TabIndex = 36
        Me.btnInfoConvert.Text = "†Notes"
        Me.ToolTip1.SetToolTip(Me.btnInfoConvert, "Displays information about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "translations to Converted Files")
        Me.btnInfoConvert.UseVisualStyleBackColor = True
        '
        'grpRecord
        '
        Me.grpRecord.Controls.Add(Me.Label11)
        Me.grpRecord.Controls.Add(Me.txtStartAddr)
        Me.grpRecord.Controls.Add(Me.Label12)
        Me.grpRecord.Controls.Add(Me.Label6)
        Me.grpRecord.Controls.Add(Me.txtRcdSize)
        Me.grpRecord.Controls.Add(Me.Label1)
        Me.grpRecord.Enabled = False
        Me.grpRecord.Location = New System.Drawing.Point(6, 354)
        Me.grpRecord.Name = "grpRecord"
        Me.grpRecord.Size = New System.Drawing.Size(241, 64)
        Me.grpRecord.TabIndex = 29
        Me.grpRecord.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(198, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Hex"
        '
        'txtStartAddr
        '
        Me.txtStartAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStartAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartAddr.Location = New System.Drawing.Point(105, 37)
        Me.txtStartAddr.MaxLength = 8
        Me.txtStartAddr.Name = "txtStartAddr"
        Me.txtStartAddr.Size = New System.Drawing.Size(92, 22)
        Me.txtStartAddr.TabIndex = 24
        Me.txtStartAddr.Text = "0"
        Me.txtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtStartAddr, "Desired Start or Load Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Record based file types only)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "†Start Address"
        Me.ToolTip1.SetToolTip(Me.Label12, "Desired Start or Load Address")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(147, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Decimal"
        '
        'txtRcdSize
        '
        Me.txtRcdSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRcdSize.Location = New System.Drawing.Point(105, 12)
        Me.txtRcdSize.Name = "txtRcdSize"
        Me.txtRcdSize.Size = New System.Drawing.Size(40, 22)
        Me.txtRcdSize.TabIndex = 18
        Me.txtRcdSize.Text = "16"
        Me.txtRcdSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRcdSize, "Qty of data bytes per record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Record based file types only)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "†Record Len"
        Me.ToolTip1.SetToolTip(Me.Label1, "Desired record size")
        '
        'rbCopy11
        '
        Me.rbCopy11.AutoSize = True
        Me.rbCopy11.Location = New System.Drawing.Point(11, 46)
        Me.rbCopy11.Name = "rbCopy11"
        Me.rbCopy11.Size = New System.Drawing.Size(122, 21)
        Me.rbCopy11.TabIndex = 28
        Me.rbCopy11.TabStop = True
        Me.rbCopy11.Text = "11, DEC Binary"
        Me.rbCopy11.UseVisualStyleBackColor = True
        '
        'rbCopy94
        '
        Me.rbCopy94.AutoSize = True
        Me.rbCopy94.Location = New System.Drawing.Point(11, 297)
        Me.rbCopy94.Name = "rbCopy94"
        Me.rbCopy94.Size = New System.Drawing.Size(244, 21)
        Me.rbCopy94.TabIndex = 27
        Me.rbCopy94.TabStop = True
        Me.rbCopy94.Text = "94, †Tek Ext Hex (Limit FFFFFFFF)"
        Me.rbCopy94.UseVisualStyleBackColor = True
        '
        'rbCopy86
        '
        Me.rbCopy86.AutoSize = True
        Me.rbCopy86.Location = New System.Drawing.Point(11, 272)
        Me.rbCopy86.Name = "rbCopy86"
        Me.rbCopy86.Size = New System.Drawing.Size(223, 21)
        Me.rbCopy86.TabIndex = 26
        Me.rbCopy86.TabStop = True
        Me.rbCopy86.Text = "86, †Tektronix Hex (Limit FFFF)"
        Me.rbCopy86.UseVisualStyleBackColor = True
        '
        'rbCopyA
        '
        Me.rbCopyA.AutoSize = True
        Me.rbCopyA.Location = New System.Drawing.Point(11, 322)
        Me.rbCopyA.Name = "rbCopyA"
        Me.rbCopyA.Size = New System.Drawing.Size(227, 21)
        Me.rbCopyA.TabIndex = 22
        Me.rbCopyA.Text = "A, Stag Binary (Limit FFFFFFFF)"
        Me.rbCopyA.UseVisualStyleBackColor = True
        '
        'rbCopy81
        '
        Me.rbCopy81.AutoSize = True
        Me.rbCopy81.Location = New System.Drawing.Point(11, 121)
        Me.rbCopy81.Name = "rbCopy81"
        Me.rbCopy81.Size = New System.Drawing.Size(250, 21)
        Me.rbCopy81.TabIndex = 14
        Me.rbCopy81.Text = "81, † MOS Technology (Limit FFFF)"
        Me.rbCopy81.UseVisualStyleBackColor = True
        '
        'rbCopy83
        '
        Me.rbCopy83.AutoSize = True
        Me.rbCopy83.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbCopy83.Location = New System.Drawing.Point(11, 205)
        Me.rbCopy83.Name = "rbCopy83"
        Me.rbCopy83.Size = New System.Drawing.Size(225, 38)
        Me.rbCopy83.TabIndex = 16
        Me.rbCopy83.Text = "83, †Intel Intellec 8/MDS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "88, †Intel MCS-86 (Limit FFFFF)"
        Me.rbCopy83.UseVisualStyleBackColor = True
        '
        'rbCopy87
        '
        Me.rbCopy87.AutoSize = True
        Me.rbCopy87.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbCopy87.Location = New System.Drawing.Point(11, 146)
        Me.rbCopy87.Name = "rbCopy87"
        Me.rbCopy87.Size = New System.Drawing.Size(245, 55)
        Me.rbCopy87.TabIndex = 17
        Me.rbCopy87.Text = "82, †Motorola EXORcisor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "87, †Motorola EXORmacs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "95, †Motor 32 Bit (Limit FFF" & _
            "FFFFF)"
        Me.rbCopy87.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.rbCopy87, "This choice will convert based on Data Block size:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "82 for Size < 0x10000 (65,536 dec), o" & _
                "r if larger," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "87 for Size < 0x1000000 (16,777,216) or if larg" & _
                "er" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "95. ")
        Me.rbCopy87.UseVisualStyleBackColor = True
        '
        'rbCopy10
        '
        Me.rbCopy10.AutoSize = True
        Me.rbCopy10.Location = New System.Drawing.Point(11, 21)
        Me.rbCopy10.Name = "rbCopy10"
        Me.rbCopy10.Size = New System.Drawing.Size(153, 21)
        Me.rbCopy10.TabIndex = 1
        Me.rbCopy10.TabStop = True
        Me.rbCopy10.Text = "10, Fomatted Binary"
        Me.rbCopy10.UseVisualStyleBackColor = True
        '
        'rbCopy15
        '
        Me.rbCopy15.AutoSize = True
        Me.rbCopy15.Location = New System.Drawing.Point(11, 71)
        Me.rbCopy15.Name = "rbCopy15"
        Me.rbCopy15.Size = New System.Drawing.Size(223, 21)
        Me.rbCopy15.TabIndex = 13
        Me.rbCopy15.Text = "15, HiSpeed Binary (UniFamily)"
        Me.ToolTip1.SetToolTip(Me.rbCopy15, "Useful only for UniFamily Models")
        Me.rbCopy15.UseVisualStyleBackColor = True
        '
        'rbCopy16
        '
        Me.rbCopy16.AutoSize = True
        Me.rbCopy16.Checked = True
        Me.rbCopy16.Location = New System.Drawing.Point(11, 96)
        Me.rbCopy16.Name = "rbCopy16"
        Me.rbCopy16.Size = New System.Drawing.Size(149, 21)
        Me.rbCopy16.TabIndex = 13
        Me.rbCopy16.TabStop = True
        Me.rbCopy16.Text = "16, Absolute Binary"
        Me.rbCopy16.UseVisualStyleBackColor = True
        '
        'btnSelSrc
        '
        Me.btnSelSrc.AutoSize = True
        Me.btnSelSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelSrc.Location = New System.Drawing.Point(8, 4)
        Me.btnSelSrc.Name = "btnSelSrc"
        Me.btnSelSrc.Size = New System.Drawing.Size(124, 46)
        Me.btnSelSrc.TabIndex = 1
        Me.btnSelSrc.Text = "Select Source"
        Me.ToolTip1.SetToolTip(Me.btnSelSrc, "Select the file to be converted.")
        Me.btnSelSrc.UseVisualStyleBackColor = True
        '
        'btnSaveCopy
        '
        Me.btnSaveCopy.AutoSize = True
        Me.btnSaveCopy.Enabled = False
        Me.btnSaveCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveCopy.Location = New System.Drawing.Point(6, 669)
        Me.btnSaveCopy.Name = "btnSaveCopy"
        Me.btnSaveCopy.Size = New System.Drawing.Size(79, 46)
        Me.btnSaveCopy.TabIndex = 20
        Me.btnSaveCopy.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSaveCopy, "Use to save the converted file.")
        Me.btnSaveCopy.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtSourceFile
        '
        Me.txtSourceFile.AllowDrop = True
        Me.txtSourceFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSourceFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceFile.Location = New System.Drawing.Point(7, 53)
        Me.txtSourceFile.Multiline = True
        Me.txtSourceFile.Name = "txtSourceFile"
        Me.txtSourceFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSourceFile.Size = New System.Drawing.Size(509, 70)
        Me.txtSourceFile.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtSourceFile, "Location of Source File." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Can drag/drop from Windows Explorer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to open folder.")
        '
        'txtSaveFile
        '
        Me.txtSaveFile.AllowDrop = True
        Me.txtSaveFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveFile.Location = New System.Drawing.Point(7, 717)
        Me.txtSaveFile.Multiline = True
        Me.txtSaveFile.Name = "txtSaveFile"
        Me.txtSaveFile.ReadOnly = True
        Me.txtSaveFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSaveFile.Size = New System.Drawing.Size(509, 70)
        Me.txtSaveFile.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtSaveFile, "Location of Saved  File." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to open folder.")
        '
        'txtCopyFileLength
        '
        Me.txtCopyFileLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyFileLength.Location = New System.Drawing.Point(124, 632)
        Me.txtCopyFileLength.Name = "txtCopyFileLength"
        Me.txtCopyFileLength.ReadOnly = True
        Me.txtCopyFileLength.Size = New System.Drawing.Size(175, 27)
        Me.txtCopyFileLength.TabIndex = 11
        Me.txtCopyFileLength.TabStop = False
        Me.txtCopyFileLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCopyFileLength, "Converted Data Byte Size")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 613)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Converted Size: Dec/Hex"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(140, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(208, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Source File Size: Dec/Hex"
        '
        'txtSrcFileLength
        '
        Me.txtSrcFileLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrcFileLength.Location = New System.Drawing.Point(142, 24)
        Me.txtSrcFileLength.Name = "txtSrcFileLength"
        Me.txtSrcFileLength.ReadOnly = True
        Me.txtSrcFileLength.Size = New System.Drawing.Size(202, 27)
        Me.txtSrcFileLength.TabIndex = 2
        Me.txtSrcFileLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSrcFileLength, "Source File Byte Size")
        '
        'btnConvert
        '
        Me.btnConvert.AutoSize = True
        Me.btnConvert.Enabled = False
        Me.btnConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.Location = New System.Drawing.Point(6, 559)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(79, 46)
        Me.btnConvert.TabIndex = 19
        Me.btnConvert.Text = "Convert"
        Me.ToolTip1.SetToolTip(Me.btnConvert, "Execute the file conversion." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Source File is not changed.")
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(198, 558)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Status"
        '
        'txtStatus
        '
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.Color.Red
        Me.txtStatus.Location = New System.Drawing.Point(151, 580)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(147, 27)
        Me.txtStatus.TabIndex = 16
        Me.txtStatus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtStatus, "Status of ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A. Check on Source Type, or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B. Conversion process.")
        '
        'btnChkSrc
        '
        Me.btnChkSrc.AutoSize = True
        Me.btnChkSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChkSrc.Location = New System.Drawing.Point(392, 4)
        Me.btnChkSrc.Name = "btnChkSrc"
        Me.btnChkSrc.Size = New System.Drawing.Size(124, 46)
        Me.btnChkSrc.TabIndex = 3
        Me.btnChkSrc.Text = "Check Source"
        Me.ToolTip1.SetToolTip(Me.btnChkSrc, "Check / Confirm the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IO Format file type.")
        Me.btnChkSrc.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(310, 583)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(77, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Sumcheck:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSumChk
        '
        Me.txtSumChk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSumChk.Location = New System.Drawing.Point(389, 577)
        Me.txtSumChk.Name = "txtSumChk"
        Me.txtSumChk.ReadOnly = True
        Me.txtSumChk.Size = New System.Drawing.Size(127, 27)
        Me.txtSumChk.TabIndex = 20
        Me.txtSumChk.TabStop = False
        Me.txtSumChk.Text = "SumChk"
        Me.txtSumChk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSumChk, "SumCheck as applicable for either..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A. Source File Type = 16; or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B. Copy File T" & _
                "ype = 16; or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C. if neither Source or Copy are Type 16, then" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for intermediary conversion step" & _
                " to Type 16." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'txtFlukeSig
        '
        Me.txtFlukeSig.BackColor = System.Drawing.SystemColors.Control
        Me.txtFlukeSig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtFlukeSig.Location = New System.Drawing.Point(465, 641)
        Me.txtFlukeSig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFlukeSig.Name = "txtFlukeSig"
        Me.txtFlukeSig.ReadOnly = True
        Me.txtFlukeSig.Size = New System.Drawing.Size(51, 27)
        Me.txtFlukeSig.TabIndex = 64
        Me.txtFlukeSig.Text = "FlkSig"
        Me.txtFlukeSig.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFlukeSig, "Fluke Signature of absolute binary file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to select Look-up File.")
        '
        'txtCRC32
        '
        Me.txtCRC32.BackColor = System.Drawing.SystemColors.Control
        Me.txtCRC32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtCRC32.Location = New System.Drawing.Point(389, 609)
        Me.txtCRC32.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCRC32.Name = "txtCRC32"
        Me.txtCRC32.ReadOnly = True
        Me.txtCRC32.Size = New System.Drawing.Size(127, 27)
        Me.txtCRC32.TabIndex = 63
        Me.txtCRC32.Text = "CRC32B"
        Me.txtCRC32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCRC32, "CRC32B of absolute binary files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to select Look-up File.")
        '
        'txtXOR
        '
        Me.txtXOR.BackColor = System.Drawing.SystemColors.Control
        Me.txtXOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtXOR.Location = New System.Drawing.Point(465, 673)
        Me.txtXOR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtXOR.MaxLength = 3
        Me.txtXOR.Name = "txtXOR"
        Me.txtXOR.ReadOnly = True
        Me.txtXOR.Size = New System.Drawing.Size(51, 27)
        Me.txtXOR.TabIndex = 69
        Me.txtXOR.Text = "XOR"
        Me.txtXOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtXOR, "Hex of XOR operation of absolute binary file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'btnRevCnvt
        '
        Me.btnRevCnvt.AutoSize = True
        Me.btnRevCnvt.ContextMenuStrip = Me.ContextMenuStrip1
        Me.btnRevCnvt.ForeColor = System.Drawing.Color.Maroon
        Me.btnRevCnvt.Location = New System.Drawing.Point(328, 666)
        Me.btnRevCnvt.Name = "btnRevCnvt"
        Me.btnRevCnvt.Size = New System.Drawing.Size(71, 46)
        Me.btnRevCnvt.TabIndex = 70
        Me.btnRevCnvt.Text = "Reverse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Convert"
        Me.ToolTip1.SetToolTip(Me.btnRevCnvt, "Reverses the translation back to original file type." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "At end, Click again to restore to first t" & _
                "ranslation type." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Set Visible for additional testing fields)")
        Me.btnRevCnvt.UseVisualStyleBackColor = True
        Me.btnRevCnvt.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RevConvert})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 26)
        '
        'RevConvert
        '
        Me.RevConvert.Name = "RevConvert"
        Me.RevConvert.Size = New System.Drawing.Size(103, 22)
        Me.RevConvert.Text = "Tips"
        '
        'txtConvCRC32B
        '
        Me.txtConvCRC32B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConvCRC32B.Location = New System.Drawing.Point(106, 684)
        Me.txtConvCRC32B.Name = "txtConvCRC32B"
        Me.txtConvCRC32B.ReadOnly = True
        Me.txtConvCRC32B.Size = New System.Drawing.Size(105, 24)
        Me.txtConvCRC32B.TabIndex = 71
        Me.txtConvCRC32B.TabStop = False
        Me.txtConvCRC32B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtConvCRC32B, "CRC32B of all bytes in converted file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Includes any overhead bytes - no" & _
                "t just actual data.")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(218, 666)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 17)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "Initial CRC32B"
        Me.ToolTip1.SetToolTip(Me.Label14, "CRC32B of initial converted data bytes")
        Me.Label14.Visible = False
        '
        'txtInitialCRC32B
        '
        Me.txtInitialCRC32B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInitialCRC32B.Location = New System.Drawing.Point(217, 685)
        Me.txtInitialCRC32B.Name = "txtInitialCRC32B"
        Me.txtInitialCRC32B.ReadOnly = True
        Me.txtInitialCRC32B.Size = New System.Drawing.Size(105, 24)
        Me.txtInitialCRC32B.TabIndex = 73
        Me.txtInitialCRC32B.TabStop = False
        Me.txtInitialCRC32B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtInitialCRC32B, "CRC32B of all bytes in initial file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Includes any overhead bytes - not just a" & _
                "ctual data.")
        '
        'chkOpnHxD
        '
        Me.chkOpnHxD.AutoSize = True
        Me.chkOpnHxD.BackColor = System.Drawing.Color.Moccasin
        Me.chkOpnHxD.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold)
        Me.chkOpnHxD.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOpnHxD.Location = New System.Drawing.Point(53, 617)
        Me.chkOpnHxD.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOpnHxD.Name = "chkOpnHxD"
        Me.chkOpnHxD.Size = New System.Drawing.Size(54, 20)
        Me.chkOpnHxD.TabIndex = 75
        Me.chkOpnHxD.Text = "Hxd"
        Me.ToolTip1.SetToolTip(Me.chkOpnHxD, "Will open Converted Data with Hxd if present." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Must be checked before conversion) ")
        Me.chkOpnHxD.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(4, 611)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 32)
        Me.Label28.TabIndex = 80
        Me.Label28.Text = "Open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label28, "Check to open the converted data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with the indicated application" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Must be checked before convers" & _
                "ion) ")
        '
        'chkOpnNP
        '
        Me.chkOpnNP.AutoSize = True
        Me.chkOpnNP.BackColor = System.Drawing.Color.Moccasin
        Me.chkOpnNP.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold)
        Me.chkOpnNP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOpnNP.Location = New System.Drawing.Point(19, 645)
        Me.chkOpnNP.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOpnNP.Name = "chkOpnNP"
        Me.chkOpnNP.Size = New System.Drawing.Size(86, 20)
        Me.chkOpnNP.TabIndex = 81
        Me.chkOpnNP.Text = "Notepad"
        Me.ToolTip1.SetToolTip(Me.chkOpnNP, "Will open Converted Data with Notepaf if present" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ("(Must be checked before convers" & _
                "ion) "))
        Me.chkOpnNP.UseVisualStyleBackColor = False
        '
        'chk4Bit
        '
        Me.chk4Bit.AutoSize = True
        Me.chk4Bit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4Bit.Location = New System.Drawing.Point(103, 585)
        Me.chk4Bit.Name = "chk4Bit"
        Me.chk4Bit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk4Bit.Size = New System.Drawing.Size(15, 14)
        Me.chk4Bit.TabIndex = 82
        Me.chk4Bit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chk4Bit, "Check if Source File is of a 4-Bit IC." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Then data 'gap' Hi-Nibbles filled with 0." & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Must be checked before conversion) ")
        Me.chk4Bit.UseVisualStyleBackColor = True
        '
        'btnDragFromMainMenu
        '
        Me.btnDragFromMainMenu.Location = New System.Drawing.Point(352, 10)
        Me.btnDragFromMainMenu.Name = "btnDragFromMainMenu"
        Me.btnDragFromMainMenu.Size = New System.Drawing.Size(34, 36)
        Me.btnDragFromMainMenu.TabIndex = 84
        Me.btnDragFromMainMenu.Text = "<-"
        Me.ToolTip1.SetToolTip(Me.btnDragFromMainMenu, "Copy File Name from Main Menu")
        Me.btnDragFromMainMenu.UseVisualStyleBackColor = True
        Me.btnDragFromMainMenu.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(322, 614)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "CRC32B:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(393, 645)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Fluke Sig:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(297, 556)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(219, 20)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Absolute Binary Parameters"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(421, 678)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "XOR:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(107, 665)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 17)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "Conv'd CRC32B"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(96, 566)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 17)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "4 Bit"
        '
        'lblSpaceReserved
        '
        Me.lblSpaceReserved.AutoSize = True
        Me.lblSpaceReserved.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpaceReserved.Location = New System.Drawing.Point(153, 677)
        Me.lblSpaceReserved.Name = "lblSpaceReserved"
        Me.lblSpaceReserved.Size = New System.Drawing.Size(228, 20)
        Me.lblSpaceReserved.TabIndex = 85
        Me.lblSpaceReserved.Text = "- - - SPACE RESERVED - - -"
        '
        'frmXlateFormat
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(532, 807)
        Me.Controls.Add(Me.lblSpaceReserved)
        Me.Controls.Add(Me.btnDragFromMainMenu)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chk4Bit)
        Me.Controls.Add(Me.chkOpnNP)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.chkOpnHxD)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtInitialCRC32B)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtConvCRC32B)
        Me.Controls.Add(Me.btnRevCnvt)
        Me.Controls.Add(Me.txtXOR)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtFlukeSig)
        Me.Controls.Add(Me.txtCRC32)
        Me.Controls.Add(Me.txtSumChk)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnChkSrc)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSrcFileLength)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCopyFileLength)
        Me.Controls.Add(Me.txtSaveFile)
        Me.Controls.Add(Me.txtSourceFile)
        Me.Controls.Add(Me.btnSaveCopy)
        Me.Controls.Add(Me.btnSelSrc)
        Me.Controls.Add(Me.grpConvert)
        Me.Controls.Add(Me.grpSource)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximumSize = New System.Drawing.Size(542, 842)
        Me.Name = "frmXlateFormat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Translation"
        Me.grpSource.ResumeLayout(False)
        Me.grpSource.PerformLayout()
        Me.grpGaps.ResumeLayout(False)
        Me.grpGaps.PerformLayout()
        Me.grpConvert.ResumeLayout(False)
        Me.grpConvert.PerformLayout()
        Me.grpRecord.ResumeLayout(False)
        Me.grpRecord.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents rbSrc82 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc10 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc16 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc83 As System.Windows.Forms.RadioButton
    Friend WithEvents grpConvert As System.Windows.Forms.GroupBox
    Friend WithEvents txtRcdSize As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbCopy87 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy10 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy16 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSelSrc As System.Windows.Forms.Button
    Friend WithEvents btnSaveCopy As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtSourceFile As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveFile As System.Windows.Forms.TextBox
    Friend WithEvents txtCopyFileLength As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSrcFileLength As System.Windows.Forms.TextBox
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents btnChkSrc As System.Windows.Forms.Button
    Friend WithEvents rbSrc81 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSumChk As System.Windows.Forms.TextBox
    Friend WithEvents rbCopy83 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy81 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFlukeSig As System.Windows.Forms.TextBox
    Friend WithEvents txtCRC32 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rbCopyA As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrcA As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc50 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc86 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtXOR As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rbCopy86 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy15 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc89 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy94 As System.Windows.Forms.RadioButton
    Friend WithEvents btnRevCnvt As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtConvCRC32B As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtInitialCRC32B As System.Windows.Forms.TextBox
    Friend WithEvents chkOpnHxD As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkOpnNP As System.Windows.Forms.CheckBox
    Friend WithEvents rbSrc80 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc70 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc90 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc30 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSRC15 As System.Windows.Forms.RadioButton
    Friend WithEvents chk4Bit As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grpGaps As System.Windows.Forms.GroupBox
    Friend WithEvents rb00 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFF As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rbSrc11 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCopy11 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrc85 As System.Windows.Forms.RadioButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RevConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbSRC12 As System.Windows.Forms.RadioButton
    Friend WithEvents grpRecord As System.Windows.Forms.GroupBox
    Friend WithEvents btnInfoSource As System.Windows.Forms.Button
    Friend WithEvents btnInfoConvert As System.Windows.Forms.Button
    Friend WithEvents btnDragFromMainMenu As System.Windows.Forms.Button
    Friend WithEvents lblSpaceReserved As System.Windows.Forms.Label
    Friend WithEvents rbCopy85 As System.Windows.Forms.RadioButton
End Class
