<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRAMSplitShuffle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRAMSplitShuffle))
        Me.rbSplit = New System.Windows.Forms.RadioButton
        Me.rbShuffle = New System.Windows.Forms.RadioButton
        Me.txtMidPoint = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnExecute = New System.Windows.Forms.Button
        Me.rbSwapNybbles = New System.Windows.Forms.RadioButton
        Me.rbBlockCopy = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFromAddr = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtToAddr = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBlockSize = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.rbSwapBytes = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.rbInvertRAM = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbReverse = New System.Windows.Forms.RadioButton
        Me.rbTestPattern = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rbSplit
        '
        Me.rbSplit.AutoSize = True
        Me.rbSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSplit.Location = New System.Drawing.Point(24, 160)
        Me.rbSplit.Name = "rbSplit"
        Me.rbSplit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSplit.Size = New System.Drawing.Size(98, 21)
        Me.rbSplit.TabIndex = 4
        Me.rbSplit.TabStop = True
        Me.rbSplit.Text = "SPLIT RAM"
        Me.ToolTip1.SetToolTip(Me.rbSplit, "Enter midpoint hex address below.")
        Me.rbSplit.UseVisualStyleBackColor = True
        '
        'rbShuffle
        '
        Me.rbShuffle.AutoSize = True
        Me.rbShuffle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbShuffle.Location = New System.Drawing.Point(24, 194)
        Me.rbShuffle.Name = "rbShuffle"
        Me.rbShuffle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbShuffle.Size = New System.Drawing.Size(122, 21)
        Me.rbShuffle.TabIndex = 5
        Me.rbShuffle.TabStop = True
        Me.rbShuffle.Text = "SHUFFLE RAM"
        Me.ToolTip1.SetToolTip(Me.rbShuffle, "Enter midpoint hex address below.")
        Me.rbShuffle.UseVisualStyleBackColor = True
        '
        'txtMidPoint
        '
        Me.txtMidPoint.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.txtMidPoint.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMidPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMidPoint.Location = New System.Drawing.Point(24, 252)
        Me.txtMidPoint.Name = "txtMidPoint"
        Me.txtMidPoint.Size = New System.Drawing.Size(94, 27)
        Me.txtMidPoint.TabIndex = 7
        Me.txtMidPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtMidPoint, "Enter desired Midpoint address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Split / Shuffle operations.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(116, 255)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "hex"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 233)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Midpont Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Beige
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(160, 46)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(437, 391)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'btnExecute
        '
        Me.btnExecute.AutoSize = True
        Me.btnExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecute.ForeColor = System.Drawing.Color.Red
        Me.btnExecute.Location = New System.Drawing.Point(500, 443)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(97, 59)
        Me.btnExecute.TabIndex = 20
        Me.btnExecute.Text = "Execute"
        Me.ToolTip1.SetToolTip(Me.btnExecute, "Run the selected operation.")
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'rbSwapNybbles
        '
        Me.rbSwapNybbles.AutoSize = True
        Me.rbSwapNybbles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSwapNybbles.Location = New System.Drawing.Point(24, 84)
        Me.rbSwapNybbles.Name = "rbSwapNybbles"
        Me.rbSwapNybbles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSwapNybbles.Size = New System.Drawing.Size(127, 21)
        Me.rbSwapNybbles.TabIndex = 2
        Me.rbSwapNybbles.TabStop = True
        Me.rbSwapNybbles.Text = "SWAP NIBBLES"
        Me.ToolTip1.SetToolTip(Me.rbSwapNybbles, "Ex: 7A --> A7")
        Me.rbSwapNybbles.UseVisualStyleBackColor = True
        '
        'rbBlockCopy
        '
        Me.rbBlockCopy.AutoSize = True
        Me.rbBlockCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBlockCopy.Location = New System.Drawing.Point(24, 391)
        Me.rbBlockCopy.Name = "rbBlockCopy"
        Me.rbBlockCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbBlockCopy.Size = New System.Drawing.Size(114, 21)
        Me.rbBlockCopy.TabIndex = 10
        Me.rbBlockCopy.TabStop = True
        Me.rbBlockCopy.Text = "BLOCK COPY"
        Me.ToolTip1.SetToolTip(Me.rbBlockCopy, "Enter the 3 fields below.")
        Me.rbBlockCopy.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(171, 446)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "From RAM Addr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(274, 468)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 20)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "hex"
        '
        'txtFromAddr
        '
        Me.txtFromAddr.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.txtFromAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFromAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFromAddr.Location = New System.Drawing.Point(174, 465)
        Me.txtFromAddr.Name = "txtFromAddr"
        Me.txtFromAddr.Size = New System.Drawing.Size(94, 27)
        Me.txtFromAddr.TabIndex = 15
        Me.txtFromAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtFromAddr, "Enter starting address to copy from")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(328, 446)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "To RAM Addr"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(424, 468)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 20)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "hex"
        '
        'txtToAddr
        '
        Me.txtToAddr.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.txtToAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtToAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToAddr.Location = New System.Drawing.Point(327, 465)
        Me.txtToAddr.Name = "txtToAddr"
        Me.txtToAddr.Size = New System.Drawing.Size(94, 27)
        Me.txtToAddr.TabIndex = 18
        Me.txtToAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtToAddr, "Enter destination address for block copy")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 446)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Block Size to copy"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(124, 470)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 20)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "hex"
        '
        'txtBlockSize
        '
        Me.txtBlockSize.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.txtBlockSize.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBlockSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlockSize.Location = New System.Drawing.Point(27, 465)
        Me.txtBlockSize.Name = "txtBlockSize"
        Me.txtBlockSize.Size = New System.Drawing.Size(94, 27)
        Me.txtBlockSize.TabIndex = 12
        Me.txtBlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtBlockSize, "Enter desired block size ti copy")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(448, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Select Operation; When ready, use 'Execute' button."
        '
        'rbSwapBytes
        '
        Me.rbSwapBytes.AutoSize = True
        Me.rbSwapBytes.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSwapBytes.Location = New System.Drawing.Point(24, 120)
        Me.rbSwapBytes.Name = "rbSwapBytes"
        Me.rbSwapBytes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSwapBytes.Size = New System.Drawing.Size(115, 21)
        Me.rbSwapBytes.TabIndex = 3
        Me.rbSwapBytes.TabStop = True
        Me.rbSwapBytes.Text = "SWAP BYTES"
        Me.ToolTip1.SetToolTip(Me.rbSwapBytes, "Ex: 7A E3 --> E3 7A")
        Me.rbSwapBytes.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "--------------------------"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 280)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "--------------------------"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 136)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 374)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 17)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "--------------------------"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 382)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 119)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "|"
        '
        'rbInvertRAM
        '
        Me.rbInvertRAM.AutoSize = True
        Me.rbInvertRAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbInvertRAM.Location = New System.Drawing.Point(24, 47)
        Me.rbInvertRAM.Name = "rbInvertRAM"
        Me.rbInvertRAM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbInvertRAM.Size = New System.Drawing.Size(110, 21)
        Me.rbInvertRAM.TabIndex = 1
        Me.rbInvertRAM.TabStop = True
        Me.rbInvertRAM.Text = "INVERT RAM"
        Me.ToolTip1.SetToolTip(Me.rbInvertRAM, "Ex: 7A --> 85")
        Me.rbInvertRAM.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 505)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(587, 91)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = resources.GetString("Label15.Text")
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbReverse
        '
        Me.rbReverse.AutoSize = True
        Me.rbReverse.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbReverse.Location = New System.Drawing.Point(24, 299)
        Me.rbReverse.Name = "rbReverse"
        Me.rbReverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbReverse.Size = New System.Drawing.Size(125, 21)
        Me.rbReverse.TabIndex = 9
        Me.rbReverse.TabStop = True
        Me.rbReverse.Text = "REVERSE RAM"
        Me.ToolTip1.SetToolTip(Me.rbReverse, "Ex: 7A 3E C9 --> C9 3E 7A")
        Me.rbReverse.UseVisualStyleBackColor = True
        '
        'rbTestPattern
        '
        Me.rbTestPattern.AutoSize = True
        Me.rbTestPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTestPattern.Location = New System.Drawing.Point(24, 336)
        Me.rbTestPattern.Name = "rbTestPattern"
        Me.rbTestPattern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbTestPattern.Size = New System.Drawing.Size(131, 21)
        Me.rbTestPattern.TabIndex = 25
        Me.rbTestPattern.TabStop = True
        Me.rbTestPattern.Text = "TEST PATTERN"
        Me.ToolTip1.SetToolTip(Me.rbTestPattern, "Ex: 7A 3E C9 --> C9 3E 7A")
        Me.rbTestPattern.UseVisualStyleBackColor = True
        '
        'frmRAMSplitShuffle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(607, 604)
        Me.Controls.Add(Me.rbTestPattern)
        Me.Controls.Add(Me.rbReverse)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.rbInvertRAM)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.rbSwapBytes)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtBlockSize)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtToAddr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFromAddr)
        Me.Controls.Add(Me.rbBlockCopy)
        Me.Controls.Add(Me.rbSwapNybbles)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMidPoint)
        Me.Controls.Add(Me.rbShuffle)
        Me.Controls.Add(Me.rbSplit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmRAMSplitShuffle"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "RAM Manipulation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbSplit As System.Windows.Forms.RadioButton
    Friend WithEvents rbShuffle As System.Windows.Forms.RadioButton
    Friend WithEvents txtMidPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents rbSwapNybbles As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlockCopy As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFromAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtToAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBlockSize As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rbSwapBytes As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents rbInvertRAM As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbReverse As System.Windows.Forms.RadioButton
    Friend WithEvents rbTestPattern As System.Windows.Forms.RadioButton
End Class
