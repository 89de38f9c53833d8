<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversion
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
        Me.btnClrHex = New System.Windows.Forms.Button
        Me.btnNotHex = New System.Windows.Forms.Button
        Me.txtDec2Bin = New System.Windows.Forms.TextBox
        Me.txtHex2Bin = New System.Windows.Forms.TextBox
        Me.txtHex2Dec = New System.Windows.Forms.TextBox
        Me.txtBinary = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBin2Dec = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBin2Hex = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnClrBin = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnClrDec = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDecimal = New System.Windows.Forms.TextBox
        Me.btnNotDec = New System.Windows.Forms.Button
        Me.txtDec2Hex = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNotBin = New System.Windows.Forms.Button
        Me.btnX255 = New System.Windows.Forms.Button
        Me.btnX1024 = New System.Windows.Forms.Button
        Me.btnDiv255 = New System.Windows.Forms.Button
        Me.btnDiv1024 = New System.Windows.Forms.Button
        Me.btnDiv8 = New System.Windows.Forms.Button
        Me.btnX8 = New System.Windows.Forms.Button
        Me.btnDiv2 = New System.Windows.Forms.Button
        Me.btnX2 = New System.Windows.Forms.Button
        Me.btnHx2 = New System.Windows.Forms.Button
        Me.btnHDiv2 = New System.Windows.Forms.Button
        Me.btnHx1024 = New System.Windows.Forms.Button
        Me.btnHDiv1024 = New System.Windows.Forms.Button
        Me.btnHminus1 = New System.Windows.Forms.Button
        Me.btnHplus1 = New System.Windows.Forms.Button
        Me.txtChksm = New System.Windows.Forms.TextBox
        Me.txtHexAHexB = New System.Windows.Forms.TextBox
        Me.cmdHexPlus = New System.Windows.Forms.Button
        Me.cmdHexMinus = New System.Windows.Forms.Button
        Me.txtDec2ASCII = New System.Windows.Forms.TextBox
        Me.txtHex2ASCII = New System.Windows.Forms.TextBox
        Me.btnInvert = New System.Windows.Forms.Button
        Me.BtnReverse = New System.Windows.Forms.Button
        Me.txtBin2ASCII = New System.Windows.Forms.TextBox
        Me.txtASCII = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtASCII2Dec = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtASCII2Hex = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtASCII2Bin = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtHex = New System.Windows.Forms.TextBox
        Me.txtHex2ChkSm = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnClrChksm = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnRotLt = New System.Windows.Forms.Button
        Me.btnRotRt = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnClrHex
        '
        Me.btnClrHex.Location = New System.Drawing.Point(252, 200)
        Me.btnClrHex.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClrHex.Name = "btnClrHex"
        Me.btnClrHex.Size = New System.Drawing.Size(82, 42)
        Me.btnClrHex.TabIndex = 4
        Me.btnClrHex.Text = "Clear Entry"
        Me.btnClrHex.UseVisualStyleBackColor = True
        '
        'btnNotHex
        '
        Me.btnNotHex.Location = New System.Drawing.Point(198, 200)
        Me.btnNotHex.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNotHex.Name = "btnNotHex"
        Me.btnNotHex.Size = New System.Drawing.Size(51, 42)
        Me.btnNotHex.TabIndex = 6
        Me.btnNotHex.Text = "Not"
        Me.ToolTip1.SetToolTip(Me.btnNotHex, "Logical Not (1's Complement) of entered value." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add 1 to result for 2's Complement.")
        Me.btnNotHex.UseVisualStyleBackColor = True
        '
        'txtDec2Bin
        '
        Me.txtDec2Bin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDec2Bin.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDec2Bin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDec2Bin.Location = New System.Drawing.Point(69, 130)
        Me.txtDec2Bin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDec2Bin.Multiline = True
        Me.txtDec2Bin.Name = "txtDec2Bin"
        Me.txtDec2Bin.ReadOnly = True
        Me.txtDec2Bin.Size = New System.Drawing.Size(266, 49)
        Me.txtDec2Bin.TabIndex = 8
        Me.txtDec2Bin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDec2Bin, "Binary equivalent of decimal value")
        '
        'txtHex2Bin
        '
        Me.txtHex2Bin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHex2Bin.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex2Bin.Location = New System.Drawing.Point(69, 322)
        Me.txtHex2Bin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex2Bin.Multiline = True
        Me.txtHex2Bin.Name = "txtHex2Bin"
        Me.txtHex2Bin.ReadOnly = True
        Me.txtHex2Bin.Size = New System.Drawing.Size(266, 49)
        Me.txtHex2Bin.TabIndex = 10
        Me.txtHex2Bin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtHex2Bin, "Binary equivalent of hex value")
        '
        'txtHex2Dec
        '
        Me.txtHex2Dec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHex2Dec.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex2Dec.Location = New System.Drawing.Point(169, 252)
        Me.txtHex2Dec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex2Dec.Name = "txtHex2Dec"
        Me.txtHex2Dec.ReadOnly = True
        Me.txtHex2Dec.Size = New System.Drawing.Size(166, 30)
        Me.txtHex2Dec.TabIndex = 12
        Me.txtHex2Dec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtHex2Dec, "Decimal equivalent of hex value")
        '
        'txtBinary
        '
        Me.txtBinary.CausesValidation = False
        Me.txtBinary.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBinary.Location = New System.Drawing.Point(8, 435)
        Me.txtBinary.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBinary.Multiline = True
        Me.txtBinary.Name = "txtBinary"
        Me.txtBinary.Size = New System.Drawing.Size(326, 49)
        Me.txtBinary.TabIndex = 13
        Me.txtBinary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtBinary, "May use Space separators")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 415)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Enter Binary Value"
        '
        'txtBin2Dec
        '
        Me.txtBin2Dec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBin2Dec.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBin2Dec.Location = New System.Drawing.Point(9, 520)
        Me.txtBin2Dec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBin2Dec.Name = "txtBin2Dec"
        Me.txtBin2Dec.ReadOnly = True
        Me.txtBin2Dec.Size = New System.Drawing.Size(166, 30)
        Me.txtBin2Dec.TabIndex = 15
        Me.txtBin2Dec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtBin2Dec, "Decimal equivalent of binary value")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 501)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Decimal"
        '
        'txtBin2Hex
        '
        Me.txtBin2Hex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBin2Hex.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBin2Hex.Location = New System.Drawing.Point(225, 520)
        Me.txtBin2Hex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBin2Hex.Name = "txtBin2Hex"
        Me.txtBin2Hex.ReadOnly = True
        Me.txtBin2Hex.Size = New System.Drawing.Size(110, 30)
        Me.txtBin2Hex.TabIndex = 17
        Me.txtBin2Hex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtBin2Hex, "Hex equivalent of binary value")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(196, 531)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 17)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Hex"
        '
        'btnClrBin
        '
        Me.btnClrBin.Location = New System.Drawing.Point(252, 390)
        Me.btnClrBin.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClrBin.Name = "btnClrBin"
        Me.btnClrBin.Size = New System.Drawing.Size(82, 42)
        Me.btnClrBin.TabIndex = 19
        Me.btnClrBin.Text = "Clear Entry"
        Me.btnClrBin.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 322)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 17)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Binary"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(141, 235)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 17)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Decimal"
        '
        'btnClrDec
        '
        Me.btnClrDec.Location = New System.Drawing.Point(255, 2)
        Me.btnClrDec.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClrDec.Name = "btnClrDec"
        Me.btnClrDec.Size = New System.Drawing.Size(82, 42)
        Me.btnClrDec.TabIndex = 2
        Me.btnClrDec.Text = "Clear Entry"
        Me.btnClrDec.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter Decimal Value"
        '
        'txtDecimal
        '
        Me.txtDecimal.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecimal.Location = New System.Drawing.Point(8, 20)
        Me.txtDecimal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDecimal.Name = "txtDecimal"
        Me.txtDecimal.Size = New System.Drawing.Size(166, 30)
        Me.txtDecimal.TabIndex = 1
        Me.txtDecimal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDecimal, "May use Comma separators.")
        '
        'btnNotDec
        '
        Me.btnNotDec.Location = New System.Drawing.Point(202, 2)
        Me.btnNotDec.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNotDec.Name = "btnNotDec"
        Me.btnNotDec.Size = New System.Drawing.Size(51, 42)
        Me.btnNotDec.TabIndex = 5
        Me.btnNotDec.Text = "Not"
        Me.ToolTip1.SetToolTip(Me.btnNotDec, "Logical Not (1's Complement) of entered value." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add 1 to result for 2's Complement.")
        Me.btnNotDec.UseVisualStyleBackColor = True
        '
        'txtDec2Hex
        '
        Me.txtDec2Hex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDec2Hex.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDec2Hex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDec2Hex.Location = New System.Drawing.Point(225, 61)
        Me.txtDec2Hex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDec2Hex.Name = "txtDec2Hex"
        Me.txtDec2Hex.ReadOnly = True
        Me.txtDec2Hex.Size = New System.Drawing.Size(110, 30)
        Me.txtDec2Hex.TabIndex = 11
        Me.txtDec2Hex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDec2Hex, "Hex equivalent of decimal value")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 70)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 17)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Hex"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 130)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 17)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Binary"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 184)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(327, 2)
        Me.Label10.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 379)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(327, 2)
        Me.Label11.TabIndex = 25
        '
        'btnNotBin
        '
        Me.btnNotBin.Location = New System.Drawing.Point(201, 390)
        Me.btnNotBin.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNotBin.Name = "btnNotBin"
        Me.btnNotBin.Size = New System.Drawing.Size(51, 42)
        Me.btnNotBin.TabIndex = 34
        Me.btnNotBin.Text = "Not"
        Me.ToolTip1.SetToolTip(Me.btnNotBin, "Logical Not (1's Complement) of entered value." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Add 1 to result for 2's Complement.")
        Me.btnNotBin.UseVisualStyleBackColor = True
        '
        'btnX255
        '
        Me.btnX255.Location = New System.Drawing.Point(78, 52)
        Me.btnX255.Margin = New System.Windows.Forms.Padding(2)
        Me.btnX255.Name = "btnX255"
        Me.btnX255.Size = New System.Drawing.Size(55, 28)
        Me.btnX255.TabIndex = 35
        Me.btnX255.Text = "x255"
        Me.ToolTip1.SetToolTip(Me.btnX255, "Multiply Value by 255")
        Me.btnX255.UseVisualStyleBackColor = True
        '
        'btnX1024
        '
        Me.btnX1024.Location = New System.Drawing.Point(132, 52)
        Me.btnX1024.Margin = New System.Windows.Forms.Padding(2)
        Me.btnX1024.Name = "btnX1024"
        Me.btnX1024.Size = New System.Drawing.Size(59, 28)
        Me.btnX1024.TabIndex = 36
        Me.btnX1024.Text = "x1024"
        Me.ToolTip1.SetToolTip(Me.btnX1024, "Multiply Value by 1024")
        Me.btnX1024.UseVisualStyleBackColor = True
        '
        'btnDiv255
        '
        Me.btnDiv255.Location = New System.Drawing.Point(78, 79)
        Me.btnDiv255.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiv255.Name = "btnDiv255"
        Me.btnDiv255.Size = New System.Drawing.Size(55, 28)
        Me.btnDiv255.TabIndex = 37
        Me.btnDiv255.Text = "/255"
        Me.ToolTip1.SetToolTip(Me.btnDiv255, "Divide Value by 255")
        Me.btnDiv255.UseVisualStyleBackColor = True
        '
        'btnDiv1024
        '
        Me.btnDiv1024.Location = New System.Drawing.Point(132, 79)
        Me.btnDiv1024.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiv1024.Name = "btnDiv1024"
        Me.btnDiv1024.Size = New System.Drawing.Size(59, 28)
        Me.btnDiv1024.TabIndex = 38
        Me.btnDiv1024.Text = "/1024"
        Me.ToolTip1.SetToolTip(Me.btnDiv1024, "Divide Value by 1024")
        Me.btnDiv1024.UseVisualStyleBackColor = True
        '
        'btnDiv8
        '
        Me.btnDiv8.Location = New System.Drawing.Point(41, 79)
        Me.btnDiv8.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiv8.Name = "btnDiv8"
        Me.btnDiv8.Size = New System.Drawing.Size(35, 28)
        Me.btnDiv8.TabIndex = 47
        Me.btnDiv8.Text = "/8"
        Me.ToolTip1.SetToolTip(Me.btnDiv8, "Divide Value by 8")
        Me.btnDiv8.UseVisualStyleBackColor = True
        '
        'btnX8
        '
        Me.btnX8.Location = New System.Drawing.Point(41, 52)
        Me.btnX8.Margin = New System.Windows.Forms.Padding(2)
        Me.btnX8.Name = "btnX8"
        Me.btnX8.Size = New System.Drawing.Size(35, 28)
        Me.btnX8.TabIndex = 46
        Me.btnX8.Text = "x8"
        Me.ToolTip1.SetToolTip(Me.btnX8, "Multiply Value by 8")
        Me.btnX8.UseVisualStyleBackColor = True
        '
        'btnDiv2
        '
        Me.btnDiv2.Location = New System.Drawing.Point(5, 79)
        Me.btnDiv2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDiv2.Name = "btnDiv2"
        Me.btnDiv2.Size = New System.Drawing.Size(35, 28)
        Me.btnDiv2.TabIndex = 49
        Me.btnDiv2.Text = "/2"
        Me.ToolTip1.SetToolTip(Me.btnDiv2, "Divide Value by 8")
        Me.btnDiv2.UseVisualStyleBackColor = True
        '
        'btnX2
        '
        Me.btnX2.Location = New System.Drawing.Point(5, 52)
        Me.btnX2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnX2.Name = "btnX2"
        Me.btnX2.Size = New System.Drawing.Size(35, 28)
        Me.btnX2.TabIndex = 48
        Me.btnX2.Text = "x2"
        Me.ToolTip1.SetToolTip(Me.btnX2, "Multiply Value by 8")
        Me.btnX2.UseVisualStyleBackColor = True
        '
        'btnHx2
        '
        Me.btnHx2.Location = New System.Drawing.Point(44, 250)
        Me.btnHx2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHx2.Name = "btnHx2"
        Me.btnHx2.Size = New System.Drawing.Size(35, 28)
        Me.btnHx2.TabIndex = 50
        Me.btnHx2.Text = "x2"
        Me.ToolTip1.SetToolTip(Me.btnHx2, "Multiply Value by 8")
        Me.btnHx2.UseVisualStyleBackColor = True
        '
        'btnHDiv2
        '
        Me.btnHDiv2.Location = New System.Drawing.Point(42, 282)
        Me.btnHDiv2.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHDiv2.Name = "btnHDiv2"
        Me.btnHDiv2.Size = New System.Drawing.Size(35, 28)
        Me.btnHDiv2.TabIndex = 51
        Me.btnHDiv2.Text = "/2"
        Me.ToolTip1.SetToolTip(Me.btnHDiv2, "Divide Value by 8")
        Me.btnHDiv2.UseVisualStyleBackColor = True
        '
        'btnHx1024
        '
        Me.btnHx1024.Location = New System.Drawing.Point(80, 250)
        Me.btnHx1024.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHx1024.Name = "btnHx1024"
        Me.btnHx1024.Size = New System.Drawing.Size(59, 28)
        Me.btnHx1024.TabIndex = 52
        Me.btnHx1024.Text = "x1024"
        Me.ToolTip1.SetToolTip(Me.btnHx1024, "Multiply Value by 1024")
        Me.btnHx1024.UseVisualStyleBackColor = True
        '
        'btnHDiv1024
        '
        Me.btnHDiv1024.Location = New System.Drawing.Point(79, 282)
        Me.btnHDiv1024.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHDiv1024.Name = "btnHDiv1024"
        Me.btnHDiv1024.Size = New System.Drawing.Size(59, 28)
        Me.btnHDiv1024.TabIndex = 53
        Me.btnHDiv1024.Text = "/1024"
        Me.ToolTip1.SetToolTip(Me.btnHDiv1024, "Divide Value by 1024")
        Me.btnHDiv1024.UseVisualStyleBackColor = True
        '
        'btnHminus1
        '
        Me.btnHminus1.Location = New System.Drawing.Point(8, 282)
        Me.btnHminus1.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHminus1.Name = "btnHminus1"
        Me.btnHminus1.Size = New System.Drawing.Size(35, 28)
        Me.btnHminus1.TabIndex = 55
        Me.btnHminus1.Text = "-1"
        Me.ToolTip1.SetToolTip(Me.btnHminus1, "Divide Value by 8")
        Me.btnHminus1.UseVisualStyleBackColor = True
        '
        'btnHplus1
        '
        Me.btnHplus1.Location = New System.Drawing.Point(8, 250)
        Me.btnHplus1.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHplus1.Name = "btnHplus1"
        Me.btnHplus1.Size = New System.Drawing.Size(36, 28)
        Me.btnHplus1.TabIndex = 54
        Me.btnHplus1.Text = "+1"
        Me.ToolTip1.SetToolTip(Me.btnHplus1, "Multiply Value by 8")
        Me.btnHplus1.UseVisualStyleBackColor = True
        '
        'txtChksm
        '
        Me.txtChksm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtChksm.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChksm.Location = New System.Drawing.Point(163, 705)
        Me.txtChksm.Margin = New System.Windows.Forms.Padding(2)
        Me.txtChksm.Name = "txtChksm"
        Me.txtChksm.ReadOnly = True
        Me.txtChksm.Size = New System.Drawing.Size(172, 30)
        Me.txtChksm.TabIndex = 32
        Me.txtChksm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtChksm, "Sumcheck of Hex Value. Assumes programmed state is low.")
        '
        'txtHexAHexB
        '
        Me.txtHexAHexB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHexAHexB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHexAHexB.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHexAHexB.Location = New System.Drawing.Point(8, 804)
        Me.txtHexAHexB.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHexAHexB.Name = "txtHexAHexB"
        Me.txtHexAHexB.Size = New System.Drawing.Size(132, 30)
        Me.txtHexAHexB.TabIndex = 40
        Me.txtHexAHexB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtHexAHexB, "Result of two hex number operation.")
        '
        'cmdHexPlus
        '
        Me.cmdHexPlus.Location = New System.Drawing.Point(165, 798)
        Me.cmdHexPlus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHexPlus.Name = "cmdHexPlus"
        Me.cmdHexPlus.Size = New System.Drawing.Size(82, 42)
        Me.cmdHexPlus.TabIndex = 41
        Me.cmdHexPlus.Text = "(A) + (B)"
        Me.ToolTip1.SetToolTip(Me.cmdHexPlus, "Performs addition of two Hex Numbers")
        Me.cmdHexPlus.UseVisualStyleBackColor = True
        '
        'cmdHexMinus
        '
        Me.cmdHexMinus.Location = New System.Drawing.Point(252, 798)
        Me.cmdHexMinus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHexMinus.Name = "cmdHexMinus"
        Me.cmdHexMinus.Size = New System.Drawing.Size(82, 42)
        Me.cmdHexMinus.TabIndex = 42
        Me.cmdHexMinus.Text = "(A) - (B)"
        Me.ToolTip1.SetToolTip(Me.cmdHexMinus, "Performs subtraction of two hex numbers")
        Me.cmdHexMinus.UseVisualStyleBackColor = True
        '
        'txtDec2ASCII
        '
        Me.txtDec2ASCII.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDec2ASCII.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDec2ASCII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDec2ASCII.Location = New System.Drawing.Point(225, 96)
        Me.txtDec2ASCII.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDec2ASCII.Name = "txtDec2ASCII"
        Me.txtDec2ASCII.ReadOnly = True
        Me.txtDec2ASCII.Size = New System.Drawing.Size(110, 30)
        Me.txtDec2ASCII.TabIndex = 56
        Me.txtDec2ASCII.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDec2ASCII, "Hex equivalent of decimal value")
        '
        'txtHex2ASCII
        '
        Me.txtHex2ASCII.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHex2ASCII.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex2ASCII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHex2ASCII.Location = New System.Drawing.Point(225, 288)
        Me.txtHex2ASCII.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex2ASCII.Name = "txtHex2ASCII"
        Me.txtHex2ASCII.ReadOnly = True
        Me.txtHex2ASCII.Size = New System.Drawing.Size(110, 30)
        Me.txtHex2ASCII.TabIndex = 58
        Me.txtHex2ASCII.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHex2ASCII, "Hex equivalent of decimal value")
        '
        'btnInvert
        '
        Me.btnInvert.Location = New System.Drawing.Point(8, 389)
        Me.btnInvert.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInvert.Name = "btnInvert"
        Me.btnInvert.Size = New System.Drawing.Size(68, 25)
        Me.btnInvert.TabIndex = 60
        Me.btnInvert.Text = "Invert"
        Me.ToolTip1.SetToolTip(Me.btnInvert, "One's Complement")
        Me.btnInvert.UseVisualStyleBackColor = True
        '
        'BtnReverse
        '
        Me.BtnReverse.Location = New System.Drawing.Point(94, 389)
        Me.BtnReverse.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnReverse.Name = "BtnReverse"
        Me.BtnReverse.Size = New System.Drawing.Size(78, 25)
        Me.BtnReverse.TabIndex = 61
        Me.BtnReverse.Text = "Reverse"
        Me.ToolTip1.SetToolTip(Me.BtnReverse, "One's Complement")
        Me.BtnReverse.UseVisualStyleBackColor = True
        '
        'txtBin2ASCII
        '
        Me.txtBin2ASCII.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBin2ASCII.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBin2ASCII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBin2ASCII.Location = New System.Drawing.Point(225, 486)
        Me.txtBin2ASCII.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBin2ASCII.Name = "txtBin2ASCII"
        Me.txtBin2ASCII.ReadOnly = True
        Me.txtBin2ASCII.Size = New System.Drawing.Size(110, 30)
        Me.txtBin2ASCII.TabIndex = 62
        Me.txtBin2ASCII.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtBin2ASCII, "Hex equivalent of decimal value")
        '
        'txtASCII
        '
        Me.txtASCII.BackColor = System.Drawing.SystemColors.Window
        Me.txtASCII.CausesValidation = False
        Me.txtASCII.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASCII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASCII.Location = New System.Drawing.Point(52, 568)
        Me.txtASCII.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASCII.MaxLength = 2
        Me.txtASCII.Name = "txtASCII"
        Me.txtASCII.Size = New System.Drawing.Size(49, 30)
        Me.txtASCII.TabIndex = 65
        Me.txtASCII.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASCII, "Enter KyBd Character" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bold Font denotes Ctrl+Key")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(112, 574)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 17)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "Dec"
        Me.ToolTip1.SetToolTip(Me.Label24, "Decimal Value of entered ASCII Character")
        '
        'txtASCII2Dec
        '
        Me.txtASCII2Dec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtASCII2Dec.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASCII2Dec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASCII2Dec.Location = New System.Drawing.Point(148, 568)
        Me.txtASCII2Dec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASCII2Dec.Name = "txtASCII2Dec"
        Me.txtASCII2Dec.ReadOnly = True
        Me.txtASCII2Dec.Size = New System.Drawing.Size(72, 30)
        Me.txtASCII2Dec.TabIndex = 67
        Me.txtASCII2Dec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASCII2Dec, "Decimal equivalent of ASCII Character")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(226, 574)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 17)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Hex"
        Me.ToolTip1.SetToolTip(Me.Label25, "Decimal Value of entered ASCII Character")
        '
        'txtASCII2Hex
        '
        Me.txtASCII2Hex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtASCII2Hex.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASCII2Hex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASCII2Hex.Location = New System.Drawing.Point(263, 568)
        Me.txtASCII2Hex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASCII2Hex.Name = "txtASCII2Hex"
        Me.txtASCII2Hex.ReadOnly = True
        Me.txtASCII2Hex.Size = New System.Drawing.Size(72, 30)
        Me.txtASCII2Hex.TabIndex = 69
        Me.txtASCII2Hex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASCII2Hex, "Hex equivalent of ASCII Character")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(114, 606)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 17)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "Bin"
        Me.ToolTip1.SetToolTip(Me.Label26, "Decimal Value of entered ASCII Character")
        '
        'txtASCII2Bin
        '
        Me.txtASCII2Bin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtASCII2Bin.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASCII2Bin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASCII2Bin.Location = New System.Drawing.Point(148, 599)
        Me.txtASCII2Bin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtASCII2Bin.Name = "txtASCII2Bin"
        Me.txtASCII2Bin.ReadOnly = True
        Me.txtASCII2Bin.Size = New System.Drawing.Size(122, 30)
        Me.txtASCII2Bin.TabIndex = 71
        Me.txtASCII2Bin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtASCII2Bin, "Decimal equivalent of ASCII Character")
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 632)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(327, 2)
        Me.Label12.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 638)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(189, 40)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Checksum of a Blank IC" & Global.Microsoft.VisualBasic.ChrW(13) & "with entered Hex Value."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 194)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Enter Hex Value (A)"
        '
        'txtHex
        '
        Me.txtHex.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHex.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex.Location = New System.Drawing.Point(8, 216)
        Me.txtHex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex.Name = "txtHex"
        Me.txtHex.Size = New System.Drawing.Size(110, 30)
        Me.txtHex.TabIndex = 3
        Me.txtHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHex2ChkSm
        '
        Me.txtHex2ChkSm.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHex2ChkSm.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHex2ChkSm.Location = New System.Drawing.Point(8, 705)
        Me.txtHex2ChkSm.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHex2ChkSm.Name = "txtHex2ChkSm"
        Me.txtHex2ChkSm.Size = New System.Drawing.Size(132, 30)
        Me.txtHex2ChkSm.TabIndex = 28
        Me.txtHex2ChkSm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 685)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 20)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Enter Hex Value (B)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(175, 685)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 20)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Sum check"
        '
        'btnClrChksm
        '
        Me.btnClrChksm.Location = New System.Drawing.Point(250, 638)
        Me.btnClrChksm.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClrChksm.Name = "btnClrChksm"
        Me.btnClrChksm.Size = New System.Drawing.Size(82, 42)
        Me.btnClrChksm.TabIndex = 33
        Me.btnClrChksm.Text = "Clear Entry"
        Me.btnClrChksm.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Black
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 768)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(327, 2)
        Me.Label16.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 776)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(253, 20)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Hex(A) +/- Hex(B) Result in Hex"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 741)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(293, 20)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "(Assumes FF is unprogrammed state)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(183, 108)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 17)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "ASCII"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(180, 294)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 17)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "ASCII"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(184, 494)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 17)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "ASCII"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Black
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 561)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(327, 2)
        Me.Label22.TabIndex = 64
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 574)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 17)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "ASCII"
        '
        'btnRotLt
        '
        Me.btnRotLt.AutoSize = True
        Me.btnRotLt.Location = New System.Drawing.Point(70, 492)
        Me.btnRotLt.Name = "btnRotLt"
        Me.btnRotLt.Size = New System.Drawing.Size(34, 27)
        Me.btnRotLt.TabIndex = 73
        Me.btnRotLt.Text = "<<"
        Me.btnRotLt.UseVisualStyleBackColor = True
        '
        'btnRotRt
        '
        Me.btnRotRt.AutoSize = True
        Me.btnRotRt.Location = New System.Drawing.Point(123, 489)
        Me.btnRotRt.Name = "btnRotRt"
        Me.btnRotRt.Size = New System.Drawing.Size(34, 27)
        Me.btnRotRt.TabIndex = 74
        Me.btnRotRt.Text = ">>"
        Me.btnRotRt.UseVisualStyleBackColor = True
        '
        'frmConversion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(346, 846)
        Me.Controls.Add(Me.btnRotRt)
        Me.Controls.Add(Me.btnRotLt)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtASCII2Bin)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtASCII2Hex)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtASCII2Dec)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtASCII)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtBin2ASCII)
        Me.Controls.Add(Me.BtnReverse)
        Me.Controls.Add(Me.btnInvert)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtHex2ASCII)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtDec2ASCII)
        Me.Controls.Add(Me.btnHminus1)
        Me.Controls.Add(Me.btnHplus1)
        Me.Controls.Add(Me.btnHDiv1024)
        Me.Controls.Add(Me.btnHx1024)
        Me.Controls.Add(Me.btnHDiv2)
        Me.Controls.Add(Me.btnHx2)
        Me.Controls.Add(Me.btnDiv2)
        Me.Controls.Add(Me.btnX2)
        Me.Controls.Add(Me.btnDiv8)
        Me.Controls.Add(Me.btnX8)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmdHexMinus)
        Me.Controls.Add(Me.cmdHexPlus)
        Me.Controls.Add(Me.txtHexAHexB)
        Me.Controls.Add(Me.btnDiv1024)
        Me.Controls.Add(Me.btnDiv255)
        Me.Controls.Add(Me.btnX1024)
        Me.Controls.Add(Me.btnX255)
        Me.Controls.Add(Me.btnNotBin)
        Me.Controls.Add(Me.btnClrChksm)
        Me.Controls.Add(Me.txtChksm)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtHex2ChkSm)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnClrBin)
        Me.Controls.Add(Me.txtBin2Hex)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBin2Dec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBinary)
        Me.Controls.Add(Me.txtHex2Dec)
        Me.Controls.Add(Me.txtDec2Hex)
        Me.Controls.Add(Me.txtHex2Bin)
        Me.Controls.Add(Me.txtDec2Bin)
        Me.Controls.Add(Me.btnNotHex)
        Me.Controls.Add(Me.btnNotDec)
        Me.Controls.Add(Me.txtDecimal)
        Me.Controls.Add(Me.txtHex)
        Me.Controls.Add(Me.btnClrHex)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClrDec)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmConversion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClrHex As System.Windows.Forms.Button
    Friend WithEvents btnNotHex As System.Windows.Forms.Button
    Friend WithEvents txtDec2Bin As System.Windows.Forms.TextBox
    Friend WithEvents txtHex2Bin As System.Windows.Forms.TextBox
    Friend WithEvents txtHex2Dec As System.Windows.Forms.TextBox
    Friend WithEvents txtBinary As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBin2Dec As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBin2Hex As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClrBin As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClrDec As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDecimal As System.Windows.Forms.TextBox
    Friend WithEvents btnNotDec As System.Windows.Forms.Button
    Friend WithEvents txtDec2Hex As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Protected Friend WithEvents Label10 As System.Windows.Forms.Label
    Protected Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Protected Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHex As System.Windows.Forms.TextBox
    Friend WithEvents txtHex2ChkSm As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtChksm As System.Windows.Forms.TextBox
    Friend WithEvents btnClrChksm As System.Windows.Forms.Button
    Friend WithEvents btnNotBin As System.Windows.Forms.Button
    Friend WithEvents btnX255 As System.Windows.Forms.Button
    Friend WithEvents btnX1024 As System.Windows.Forms.Button
    Friend WithEvents btnDiv255 As System.Windows.Forms.Button
    Friend WithEvents btnDiv1024 As System.Windows.Forms.Button
    Friend WithEvents txtHexAHexB As System.Windows.Forms.TextBox
    Friend WithEvents cmdHexPlus As System.Windows.Forms.Button
    Friend WithEvents cmdHexMinus As System.Windows.Forms.Button
    Protected Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnDiv8 As System.Windows.Forms.Button
    Friend WithEvents btnX8 As System.Windows.Forms.Button
    Friend WithEvents btnDiv2 As System.Windows.Forms.Button
    Friend WithEvents btnX2 As System.Windows.Forms.Button
    Friend WithEvents btnHx2 As System.Windows.Forms.Button
    Friend WithEvents btnHDiv2 As System.Windows.Forms.Button
    Friend WithEvents btnHx1024 As System.Windows.Forms.Button
    Friend WithEvents btnHDiv1024 As System.Windows.Forms.Button
    Friend WithEvents btnHminus1 As System.Windows.Forms.Button
    Friend WithEvents btnHplus1 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDec2ASCII As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtHex2ASCII As System.Windows.Forms.TextBox
    Friend WithEvents btnInvert As System.Windows.Forms.Button
    Friend WithEvents BtnReverse As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtBin2ASCII As System.Windows.Forms.TextBox
    Protected Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtASCII As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtASCII2Dec As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtASCII2Hex As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtASCII2Bin As System.Windows.Forms.TextBox
    Friend WithEvents btnRotLt As System.Windows.Forms.Button
    Friend WithEvents btnRotRt As System.Windows.Forms.Button
End Class
