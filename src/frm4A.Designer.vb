<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm4A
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
        Me.grpDevice = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSetDevice = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbD9 = New System.Windows.Forms.RadioButton
        Me.rbD8 = New System.Windows.Forms.RadioButton
        Me.rbD7 = New System.Windows.Forms.RadioButton
        Me.rbD6 = New System.Windows.Forms.RadioButton
        Me.rbD5 = New System.Windows.Forms.RadioButton
        Me.rbD4 = New System.Windows.Forms.RadioButton
        Me.rbD3 = New System.Windows.Forms.RadioButton
        Me.rbD2 = New System.Windows.Forms.RadioButton
        Me.rbD1 = New System.Windows.Forms.RadioButton
        Me.grpBlock = New System.Windows.Forms.GroupBox
        Me.rbBlk8 = New System.Windows.Forms.RadioButton
        Me.rbBlk7 = New System.Windows.Forms.RadioButton
        Me.rbBlk6 = New System.Windows.Forms.RadioButton
        Me.rbBlk5 = New System.Windows.Forms.RadioButton
        Me.rbBlk4 = New System.Windows.Forms.RadioButton
        Me.rbBlk3 = New System.Windows.Forms.RadioButton
        Me.rbBlk2 = New System.Windows.Forms.RadioButton
        Me.rbBlk1 = New System.Windows.Forms.RadioButton
        Me.btnPROG = New System.Windows.Forms.Button
        Me.btnVerMstrtoCopy = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnStep = New System.Windows.Forms.Button
        Me.txtResponse = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRemote = New System.Windows.Forms.Button
        Me.btnRAMcs = New System.Windows.Forms.Button
        Me.btnMSTRcs = New System.Windows.Forms.Button
        Me.btnCOPYcs = New System.Windows.Forms.Button
        Me.btnMoveCopy = New System.Windows.Forms.Button
        Me.txtSend = New System.Windows.Forms.TextBox
        Me.btnSend = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSent = New System.Windows.Forms.TextBox
        Me.btnMoveMASTER = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbList = New System.Windows.Forms.RadioButton
        Me.txtBytesRecd = New System.Windows.Forms.TextBox
        Me.btnMove = New System.Windows.Forms.Button
        Me.BtnDump = New System.Windows.Forms.Button
        Me.txtCOPYCkSm = New System.Windows.Forms.TextBox
        Me.txtMSTRCkSm = New System.Windows.Forms.TextBox
        Me.txtRAMCkSm = New System.Windows.Forms.TextBox
        Me.btnVerRAMtoCopy = New System.Windows.Forms.Button
        Me.rbAbsBin = New System.Windows.Forms.RadioButton
        Me.btnErrorCodes = New System.Windows.Forms.Button
        Me.txtCksums = New System.Windows.Forms.TextBox
        Me.rbIntel = New System.Windows.Forms.RadioButton
        Me.rbASCIIHex = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.grpIOFormat = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCompRAM = New System.Windows.Forms.Button
        Me.txtFrmAddr = New System.Windows.Forms.TextBox
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtToAddr = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.grpMove = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnClrSent = New System.Windows.Forms.Button
        Me.btnClrResponse = New System.Windows.Forms.Button
        Me.btnLocal = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.grpDevice.SuspendLayout()
        Me.grpBlock.SuspendLayout()
        Me.grpIOFormat.SuspendLayout()
        Me.grpMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDevice
        '
        Me.grpDevice.BackColor = System.Drawing.Color.MistyRose
        Me.grpDevice.Controls.Add(Me.Label5)
        Me.grpDevice.Controls.Add(Me.btnSetDevice)
        Me.grpDevice.Controls.Add(Me.Label1)
        Me.grpDevice.Controls.Add(Me.rbD9)
        Me.grpDevice.Controls.Add(Me.rbD8)
        Me.grpDevice.Controls.Add(Me.rbD7)
        Me.grpDevice.Controls.Add(Me.rbD6)
        Me.grpDevice.Controls.Add(Me.rbD5)
        Me.grpDevice.Controls.Add(Me.rbD4)
        Me.grpDevice.Controls.Add(Me.rbD3)
        Me.grpDevice.Controls.Add(Me.rbD2)
        Me.grpDevice.Controls.Add(Me.rbD1)
        Me.grpDevice.Location = New System.Drawing.Point(12, 39)
        Me.grpDevice.Name = "grpDevice"
        Me.grpDevice.Size = New System.Drawing.Size(283, 242)
        Me.grpDevice.TabIndex = 0
        Me.grpDevice.TabStop = False
        Me.grpDevice.Text = "SELECT DEVICE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(222, 51)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Set 4A in Remote Mode from front" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "panel. Enter: D5, then C6 STEP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-Display should show: FFFF"
        '
        'btnSetDevice
        '
        Me.btnSetDevice.Location = New System.Drawing.Point(22, 131)
        Me.btnSetDevice.Name = "btnSetDevice"
        Me.btnSetDevice.Size = New System.Drawing.Size(75, 44)
        Me.btnSetDevice.TabIndex = 10
        Me.btnSetDevice.Text = "Set" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Device"
        Me.ToolTip1.SetToolTip(Me.btnSetDevice, "Sets device type as per selection above.")
        Me.btnSetDevice.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Triple Supply"
        '
        'rbD9
        '
        Me.rbD9.AutoSize = True
        Me.rbD9.Location = New System.Drawing.Point(141, 154)
        Me.rbD9.Name = "rbD9"
        Me.rbD9.Size = New System.Drawing.Size(92, 21)
        Me.rbD9.TabIndex = 8
        Me.rbD9.Text = "D9 - 2764"
        Me.rbD9.UseVisualStyleBackColor = True
        '
        'rbD8
        '
        Me.rbD8.AutoSize = True
        Me.rbD8.Location = New System.Drawing.Point(141, 127)
        Me.rbD8.Name = "rbD8"
        Me.rbD8.Size = New System.Drawing.Size(92, 21)
        Me.rbD8.TabIndex = 7
        Me.rbD8.Text = "D8 - 2564"
        Me.rbD8.UseVisualStyleBackColor = True
        '
        'rbD7
        '
        Me.rbD7.AutoSize = True
        Me.rbD7.Location = New System.Drawing.Point(141, 100)
        Me.rbD7.Name = "rbD7"
        Me.rbD7.Size = New System.Drawing.Size(92, 21)
        Me.rbD7.TabIndex = 6
        Me.rbD7.Text = "D7 - 2732"
        Me.rbD7.UseVisualStyleBackColor = True
        '
        'rbD6
        '
        Me.rbD6.AutoSize = True
        Me.rbD6.Location = New System.Drawing.Point(141, 73)
        Me.rbD6.Name = "rbD6"
        Me.rbD6.Size = New System.Drawing.Size(92, 21)
        Me.rbD6.TabIndex = 5
        Me.rbD6.Text = "D6 - 2532"
        Me.rbD6.UseVisualStyleBackColor = True
        '
        'rbD5
        '
        Me.rbD5.AutoSize = True
        Me.rbD5.Checked = True
        Me.rbD5.Location = New System.Drawing.Point(141, 46)
        Me.rbD5.Name = "rbD5"
        Me.rbD5.Size = New System.Drawing.Size(136, 21)
        Me.rbD5.TabIndex = 4
        Me.rbD5.TabStop = True
        Me.rbD5.Text = "D5 - 2516 / 2716"
        Me.rbD5.UseVisualStyleBackColor = True
        '
        'rbD4
        '
        Me.rbD4.AutoSize = True
        Me.rbD4.Location = New System.Drawing.Point(141, 19)
        Me.rbD4.Name = "rbD4"
        Me.rbD4.Size = New System.Drawing.Size(132, 21)
        Me.rbD4.TabIndex = 3
        Me.rbD4.Text = "D4 - 2508 /2758"
        Me.rbD4.UseVisualStyleBackColor = True
        '
        'rbD3
        '
        Me.rbD3.AutoSize = True
        Me.rbD3.Location = New System.Drawing.Point(12, 104)
        Me.rbD3.Name = "rbD3"
        Me.rbD3.Size = New System.Drawing.Size(121, 21)
        Me.rbD3.TabIndex = 2
        Me.rbD3.Text = "D3 - TMS2716"
        Me.rbD3.UseVisualStyleBackColor = True
        '
        'rbD2
        '
        Me.rbD2.AutoSize = True
        Me.rbD2.Location = New System.Drawing.Point(12, 77)
        Me.rbD2.Name = "rbD2"
        Me.rbD2.Size = New System.Drawing.Size(92, 21)
        Me.rbD2.TabIndex = 1
        Me.rbD2.Text = "D2 - 2708"
        Me.rbD2.UseVisualStyleBackColor = True
        '
        'rbD1
        '
        Me.rbD1.AutoSize = True
        Me.rbD1.Location = New System.Drawing.Point(12, 50)
        Me.rbD1.Name = "rbD1"
        Me.rbD1.Size = New System.Drawing.Size(92, 21)
        Me.rbD1.TabIndex = 0
        Me.rbD1.Text = "D1 - 2704"
        Me.rbD1.UseVisualStyleBackColor = True
        '
        'grpBlock
        '
        Me.grpBlock.BackColor = System.Drawing.Color.LemonChiffon
        Me.grpBlock.Controls.Add(Me.rbBlk8)
        Me.grpBlock.Controls.Add(Me.rbBlk7)
        Me.grpBlock.Controls.Add(Me.rbBlk6)
        Me.grpBlock.Controls.Add(Me.rbBlk5)
        Me.grpBlock.Controls.Add(Me.rbBlk4)
        Me.grpBlock.Controls.Add(Me.rbBlk3)
        Me.grpBlock.Controls.Add(Me.rbBlk2)
        Me.grpBlock.Controls.Add(Me.rbBlk1)
        Me.grpBlock.Location = New System.Drawing.Point(726, 13)
        Me.grpBlock.Name = "grpBlock"
        Me.grpBlock.Size = New System.Drawing.Size(165, 253)
        Me.grpBlock.TabIndex = 11
        Me.grpBlock.TabStop = False
        Me.grpBlock.Text = "BLOCK RANGE"
        '
        'rbBlk8
        '
        Me.rbBlk8.AutoSize = True
        Me.rbBlk8.Enabled = False
        Me.rbBlk8.Location = New System.Drawing.Point(19, 216)
        Me.rbBlk8.Name = "rbBlk8"
        Me.rbBlk8.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk8.TabIndex = 16
        Me.rbBlk8.Text = "3800-3FFF (A13)"
        Me.rbBlk8.UseVisualStyleBackColor = True
        '
        'rbBlk7
        '
        Me.rbBlk7.AutoSize = True
        Me.rbBlk7.Enabled = False
        Me.rbBlk7.Location = New System.Drawing.Point(19, 189)
        Me.rbBlk7.Name = "rbBlk7"
        Me.rbBlk7.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk7.TabIndex = 15
        Me.rbBlk7.Text = "3000-37FF (A13)"
        Me.rbBlk7.UseVisualStyleBackColor = True
        '
        'rbBlk6
        '
        Me.rbBlk6.AutoSize = True
        Me.rbBlk6.Enabled = False
        Me.rbBlk6.Location = New System.Drawing.Point(19, 162)
        Me.rbBlk6.Name = "rbBlk6"
        Me.rbBlk6.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk6.TabIndex = 14
        Me.rbBlk6.Text = "2800-2FFF (A13)"
        Me.rbBlk6.UseVisualStyleBackColor = True
        '
        'rbBlk5
        '
        Me.rbBlk5.AutoSize = True
        Me.rbBlk5.Enabled = False
        Me.rbBlk5.Location = New System.Drawing.Point(19, 135)
        Me.rbBlk5.Name = "rbBlk5"
        Me.rbBlk5.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk5.TabIndex = 13
        Me.rbBlk5.Text = "2000-27FF (A13)"
        Me.rbBlk5.UseVisualStyleBackColor = True
        '
        'rbBlk4
        '
        Me.rbBlk4.AutoSize = True
        Me.rbBlk4.Enabled = False
        Me.rbBlk4.Location = New System.Drawing.Point(19, 108)
        Me.rbBlk4.Name = "rbBlk4"
        Me.rbBlk4.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk4.TabIndex = 12
        Me.rbBlk4.Text = "1800-1FFF (A12)"
        Me.rbBlk4.UseVisualStyleBackColor = True
        '
        'rbBlk3
        '
        Me.rbBlk3.AutoSize = True
        Me.rbBlk3.Enabled = False
        Me.rbBlk3.Location = New System.Drawing.Point(19, 81)
        Me.rbBlk3.Name = "rbBlk3"
        Me.rbBlk3.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk3.TabIndex = 11
        Me.rbBlk3.Text = "1000-17FF (A12)"
        Me.rbBlk3.UseVisualStyleBackColor = True
        '
        'rbBlk2
        '
        Me.rbBlk2.AutoSize = True
        Me.rbBlk2.Enabled = False
        Me.rbBlk2.Location = New System.Drawing.Point(19, 54)
        Me.rbBlk2.Name = "rbBlk2"
        Me.rbBlk2.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk2.TabIndex = 10
        Me.rbBlk2.Text = "0800-0FFF (A11)"
        Me.rbBlk2.UseVisualStyleBackColor = True
        '
        'rbBlk1
        '
        Me.rbBlk1.AutoSize = True
        Me.rbBlk1.Checked = True
        Me.rbBlk1.Location = New System.Drawing.Point(19, 27)
        Me.rbBlk1.Name = "rbBlk1"
        Me.rbBlk1.Size = New System.Drawing.Size(137, 21)
        Me.rbBlk1.TabIndex = 9
        Me.rbBlk1.TabStop = True
        Me.rbBlk1.Text = "0000-07FF (A10)"
        Me.rbBlk1.UseVisualStyleBackColor = True
        '
        'btnPROG
        '
        Me.btnPROG.ForeColor = System.Drawing.Color.Red
        Me.btnPROG.Location = New System.Drawing.Point(530, 485)
        Me.btnPROG.Name = "btnPROG"
        Me.btnPROG.Size = New System.Drawing.Size(75, 44)
        Me.btnPROG.TabIndex = 1
        Me.btnPROG.Text = "* PROG *"
        Me.btnPROG.UseVisualStyleBackColor = True
        '
        'btnVerMstrtoCopy
        '
        Me.btnVerMstrtoCopy.Location = New System.Drawing.Point(154, 300)
        Me.btnVerMstrtoCopy.Name = "btnVerMstrtoCopy"
        Me.btnVerMstrtoCopy.Size = New System.Drawing.Size(75, 44)
        Me.btnVerMstrtoCopy.TabIndex = 2
        Me.btnVerMstrtoCopy.Text = "VERIFY" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mstr>Cpy"
        Me.ToolTip1.SetToolTip(Me.btnVerMstrtoCopy, "Verify entire Master device to Copy device.")
        Me.btnVerMstrtoCopy.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.AutoSize = True
        Me.btnLoad.Location = New System.Drawing.Point(413, 299)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 44)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "LOAD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/ DEC"
        Me.ToolTip1.SetToolTip(Me.btnLoad, "Load data block of Master IC to RAM." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data block as per BLO" & _
                "CK SIZE selected." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Also use as Decrement for certain Step" & _
                " operations." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(530, 260)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 44)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "RESET"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnStep
        '
        Me.btnStep.Location = New System.Drawing.Point(532, 314)
        Me.btnStep.Name = "btnStep"
        Me.btnStep.Size = New System.Drawing.Size(75, 44)
        Me.btnStep.TabIndex = 5
        Me.btnStep.Text = "STEP"
        Me.ToolTip1.SetToolTip(Me.btnStep, "Use as Step command for certain operations.")
        Me.btnStep.UseVisualStyleBackColor = True
        '
        'txtResponse
        '
        Me.txtResponse.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponse.Location = New System.Drawing.Point(332, 374)
        Me.txtResponse.Multiline = True
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResponse.Size = New System.Drawing.Size(273, 99)
        Me.txtResponse.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(338, 354)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Response"
        '
        'btnRemote
        '
        Me.btnRemote.Location = New System.Drawing.Point(27, 300)
        Me.btnRemote.Name = "btnRemote"
        Me.btnRemote.Size = New System.Drawing.Size(75, 44)
        Me.btnRemote.TabIndex = 8
        Me.btnRemote.Text = "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ctrl"
        Me.btnRemote.UseVisualStyleBackColor = True
        '
        'btnRAMcs
        '
        Me.btnRAMcs.Location = New System.Drawing.Point(526, 177)
        Me.btnRAMcs.Name = "btnRAMcs"
        Me.btnRAMcs.Size = New System.Drawing.Size(87, 44)
        Me.btnRAMcs.TabIndex = 9
        Me.btnRAMcs.Text = "RAM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Checksum"
        Me.ToolTip1.SetToolTip(Me.btnRAMcs, "Get Checksum of RAM")
        Me.btnRAMcs.UseVisualStyleBackColor = True
        '
        'btnMSTRcs
        '
        Me.btnMSTRcs.Location = New System.Drawing.Point(526, 95)
        Me.btnMSTRcs.Name = "btnMSTRcs"
        Me.btnMSTRcs.Size = New System.Drawing.Size(87, 44)
        Me.btnMSTRcs.TabIndex = 10
        Me.btnMSTRcs.Text = "MSTR Skt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Checksum"
        Me.ToolTip1.SetToolTip(Me.btnMSTRcs, "Get Checksum of IC in MASTER socket")
        Me.btnMSTRcs.UseVisualStyleBackColor = True
        '
        'btnCOPYcs
        '
        Me.btnCOPYcs.Location = New System.Drawing.Point(526, 17)
        Me.btnCOPYcs.Name = "btnCOPYcs"
        Me.btnCOPYcs.Size = New System.Drawing.Size(87, 44)
        Me.btnCOPYcs.TabIndex = 11
        Me.btnCOPYcs.Text = "COPY Skt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Checksum"
        Me.ToolTip1.SetToolTip(Me.btnCOPYcs, "Get Checksum of IC in COPY socket")
        Me.btnCOPYcs.UseVisualStyleBackColor = True
        '
        'btnMoveCopy
        '
        Me.btnMoveCopy.AutoSize = True
        Me.btnMoveCopy.Location = New System.Drawing.Point(633, 16)
        Me.btnMoveCopy.Name = "btnMoveCopy"
        Me.btnMoveCopy.Size = New System.Drawing.Size(87, 61)
        Me.btnMoveCopy.TabIndex = 12
        Me.btnMoveCopy.Text = "Move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "COPY" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to RAM"
        Me.ToolTip1.SetToolTip(Me.btnMoveCopy, "Moves data from COPY Socket to RAM." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data block a" & _
                "s per BLOCK SIZE selected.")
        Me.btnMoveCopy.UseVisualStyleBackColor = True
        '
        'txtSend
        '
        Me.txtSend.BackColor = System.Drawing.Color.LightGreen
        Me.txtSend.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSend.Location = New System.Drawing.Point(717, 287)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(196, 27)
        Me.txtSend.TabIndex = 13
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(840, 311)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 44)
        Me.btnSend.TabIndex = 14
        Me.btnSend.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.btnSend, "Type command to send")
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Sent"
        '
        'txtSent
        '
        Me.txtSent.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSent.Location = New System.Drawing.Point(42, 372)
        Me.txtSent.Multiline = True
        Me.txtSent.Name = "txtSent"
        Me.txtSent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSent.Size = New System.Drawing.Size(273, 101)
        Me.txtSent.TabIndex = 15
        '
        'btnMoveMASTER
        '
        Me.btnMoveMASTER.AutoSize = True
        Me.btnMoveMASTER.Location = New System.Drawing.Point(633, 86)
        Me.btnMoveMASTER.Name = "btnMoveMASTER"
        Me.btnMoveMASTER.Size = New System.Drawing.Size(87, 61)
        Me.btnMoveMASTER.TabIndex = 17
        Me.btnMoveMASTER.Text = "Move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MASTER" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to RAM"
        Me.ToolTip1.SetToolTip(Me.btnMoveMASTER, "Moves data from MASTER Socket to RAM." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data block as" & _
                " per BLOCK SIZE selected.")
        Me.btnMoveMASTER.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 7000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'rbList
        '
        Me.rbList.CausesValidation = False
        Me.rbList.Location = New System.Drawing.Point(9, 75)
        Me.rbList.Name = "rbList"
        Me.rbList.Size = New System.Drawing.Size(51, 21)
        Me.rbList.TabIndex = 3
        Me.rbList.Text = "List"
        Me.ToolTip1.SetToolTip(Me.rbList, "Opens with NotePad")
        Me.rbList.UseVisualStyleBackColor = True
        '
        'txtBytesRecd
        '
        Me.txtBytesRecd.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBytesRecd.Location = New System.Drawing.Point(85, 131)
        Me.txtBytesRecd.Name = "txtBytesRecd"
        Me.txtBytesRecd.Size = New System.Drawing.Size(75, 27)
        Me.txtBytesRecd.TabIndex = 21
        Me.txtBytesRecd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtBytesRecd, "Shows data being received from programmer")
        '
        'btnMove
        '
        Me.btnMove.Location = New System.Drawing.Point(13, 101)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(75, 44)
        Me.btnMove.TabIndex = 25
        Me.btnMove.Text = "Move"
        Me.ToolTip1.SetToolTip(Me.btnMove, "Type command to send")
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'BtnDump
        '
        Me.BtnDump.Location = New System.Drawing.Point(85, 77)
        Me.BtnDump.Name = "BtnDump"
        Me.BtnDump.Size = New System.Drawing.Size(75, 44)
        Me.BtnDump.TabIndex = 19
        Me.BtnDump.Text = "Save Data"
        Me.ToolTip1.SetToolTip(Me.BtnDump, "Get and save data to file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preselect Block Range.")
        Me.BtnDump.UseVisualStyleBackColor = True
        '
        'txtCOPYCkSm
        '
        Me.txtCOPYCkSm.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOPYCkSm.Location = New System.Drawing.Point(527, 60)
        Me.txtCOPYCkSm.Name = "txtCOPYCkSm"
        Me.txtCOPYCkSm.Size = New System.Drawing.Size(86, 27)
        Me.txtCOPYCkSm.TabIndex = 38
        Me.txtCOPYCkSm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCOPYCkSm, "Last Copy Socket Checksum retrieved.")
        '
        'txtMSTRCkSm
        '
        Me.txtMSTRCkSm.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSTRCkSm.Location = New System.Drawing.Point(527, 135)
        Me.txtMSTRCkSm.Name = "txtMSTRCkSm"
        Me.txtMSTRCkSm.Size = New System.Drawing.Size(86, 27)
        Me.txtMSTRCkSm.TabIndex = 39
        Me.txtMSTRCkSm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMSTRCkSm, "Last Master Socket Checksum retrieved.")
        '
        'txtRAMCkSm
        '
        Me.txtRAMCkSm.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAMCkSm.Location = New System.Drawing.Point(527, 220)
        Me.txtRAMCkSm.Name = "txtRAMCkSm"
        Me.txtRAMCkSm.Size = New System.Drawing.Size(86, 27)
        Me.txtRAMCkSm.TabIndex = 40
        Me.txtRAMCkSm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRAMCkSm, "Last RAM Checksum retrieved.")
        '
        'btnVerRAMtoCopy
        '
        Me.btnVerRAMtoCopy.Location = New System.Drawing.Point(281, 300)
        Me.btnVerRAMtoCopy.Name = "btnVerRAMtoCopy"
        Me.btnVerRAMtoCopy.Size = New System.Drawing.Size(80, 44)
        Me.btnVerRAMtoCopy.TabIndex = 42
        Me.btnVerRAMtoCopy.Text = "VERIFY" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ram>Cpy"
        Me.ToolTip1.SetToolTip(Me.btnVerRAMtoCopy, "Verify block of RAM to COPY device." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "Preselect Block Range.")
        Me.btnVerRAMtoCopy.UseVisualStyleBackColor = True
        '
        'rbAbsBin
        '
        Me.rbAbsBin.AutoSize = True
        Me.rbAbsBin.Checked = True
        Me.rbAbsBin.Location = New System.Drawing.Point(9, 101)
        Me.rbAbsBin.Name = "rbAbsBin"
        Me.rbAbsBin.Size = New System.Drawing.Size(69, 21)
        Me.rbAbsBin.TabIndex = 22
        Me.rbAbsBin.TabStop = True
        Me.rbAbsBin.Text = "Binary"
        Me.ToolTip1.SetToolTip(Me.rbAbsBin, "Absolute Binary converted from Intel MDS")
        Me.rbAbsBin.UseVisualStyleBackColor = True
        '
        'btnErrorCodes
        '
        Me.btnErrorCodes.Location = New System.Drawing.Point(640, 308)
        Me.btnErrorCodes.Name = "btnErrorCodes"
        Me.btnErrorCodes.Size = New System.Drawing.Size(75, 47)
        Me.btnErrorCodes.TabIndex = 44
        Me.btnErrorCodes.Text = "Error" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "codes"
        Me.ToolTip1.SetToolTip(Me.btnErrorCodes, "display Error Code list.")
        Me.btnErrorCodes.UseVisualStyleBackColor = True
        '
        'txtCksums
        '
        Me.txtCksums.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCksums.Location = New System.Drawing.Point(331, 502)
        Me.txtCksums.Name = "txtCksums"
        Me.txtCksums.Size = New System.Drawing.Size(86, 27)
        Me.txtCksums.TabIndex = 45
        Me.txtCksums.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCksums, "Last RAM Checksum retrieved.")
        '
        'rbIntel
        '
        Me.rbIntel.AutoSize = True
        Me.rbIntel.Location = New System.Drawing.Point(9, 23)
        Me.rbIntel.Name = "rbIntel"
        Me.rbIntel.Size = New System.Drawing.Size(89, 21)
        Me.rbIntel.TabIndex = 0
        Me.rbIntel.Text = "Intel MDS"
        Me.rbIntel.UseVisualStyleBackColor = True
        '
        'rbASCIIHex
        '
        Me.rbASCIIHex.AutoSize = True
        Me.rbASCIIHex.Location = New System.Drawing.Point(9, 49)
        Me.rbASCIIHex.Name = "rbASCIIHex"
        Me.rbASCIIHex.Size = New System.Drawing.Size(90, 21)
        Me.rbASCIIHex.TabIndex = 1
        Me.rbASCIIHex.Text = "ASCII Hex"
        Me.rbASCIIHex.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 34)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Bytes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rec'd:"
        '
        'grpIOFormat
        '
        Me.grpIOFormat.BackColor = System.Drawing.Color.Bisque
        Me.grpIOFormat.Controls.Add(Me.rbAbsBin)
        Me.grpIOFormat.Controls.Add(Me.Label9)
        Me.grpIOFormat.Controls.Add(Me.txtBytesRecd)
        Me.grpIOFormat.Controls.Add(Me.Label4)
        Me.grpIOFormat.Controls.Add(Me.rbList)
        Me.grpIOFormat.Controls.Add(Me.BtnDump)
        Me.grpIOFormat.Controls.Add(Me.rbASCIIHex)
        Me.grpIOFormat.Controls.Add(Me.rbIntel)
        Me.grpIOFormat.Location = New System.Drawing.Point(322, 39)
        Me.grpIOFormat.Name = "grpIOFormat"
        Me.grpIOFormat.Size = New System.Drawing.Size(181, 242)
        Me.grpIOFormat.TabIndex = 18
        Me.grpIOFormat.TabStop = False
        Me.grpIOFormat.Text = "IO FORMAT"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 166)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(153, 68)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "- Data is retrieved from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  RAM Block only." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- During download" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   display shows: bb"
        '
        'btnCompRAM
        '
        Me.btnCompRAM.Location = New System.Drawing.Point(633, 177)
        Me.btnCompRAM.Name = "btnCompRAM"
        Me.btnCompRAM.Size = New System.Drawing.Size(87, 44)
        Me.btnCompRAM.TabIndex = 24
        Me.btnCompRAM.Text = "Complemnt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RAM"
        Me.btnCompRAM.UseVisualStyleBackColor = True
        '
        'txtFrmAddr
        '
        Me.txtFrmAddr.BackColor = System.Drawing.Color.LightGreen
        Me.txtFrmAddr.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrmAddr.Location = New System.Drawing.Point(13, 41)
        Me.txtFrmAddr.Name = "txtFrmAddr"
        Me.txtFrmAddr.Size = New System.Drawing.Size(75, 27)
        Me.txtFrmAddr.TabIndex = 26
        '
        'txtQty
        '
        Me.txtQty.BackColor = System.Drawing.Color.LightGreen
        Me.txtQty.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Location = New System.Drawing.Point(106, 41)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(75, 27)
        Me.txtQty.TabIndex = 27
        '
        'txtToAddr
        '
        Me.txtToAddr.BackColor = System.Drawing.Color.LightGreen
        Me.txtToAddr.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToAddr.Location = New System.Drawing.Point(199, 41)
        Me.txtToAddr.Name = "txtToAddr"
        Me.txtToAddr.Size = New System.Drawing.Size(75, 27)
        Me.txtToAddr.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "From Addr"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(102, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 17)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Qty (decimal)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(208, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 17)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "To Addr"
        '
        'grpMove
        '
        Me.grpMove.BackColor = System.Drawing.Color.PaleTurquoise
        Me.grpMove.Controls.Add(Me.Label10)
        Me.grpMove.Controls.Add(Me.Label8)
        Me.grpMove.Controls.Add(Me.Label7)
        Me.grpMove.Controls.Add(Me.Label6)
        Me.grpMove.Controls.Add(Me.txtToAddr)
        Me.grpMove.Controls.Add(Me.txtQty)
        Me.grpMove.Controls.Add(Me.txtFrmAddr)
        Me.grpMove.Controls.Add(Me.btnMove)
        Me.grpMove.Location = New System.Drawing.Point(621, 369)
        Me.grpMove.Name = "grpMove"
        Me.grpMove.Size = New System.Drawing.Size(294, 160)
        Me.grpMove.TabIndex = 32
        Me.grpMove.TabStop = False
        Me.grpMove.Text = "PARTIAL MOVES"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(143, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 68)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Base Address -hex:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0000 = RAM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2000 = MASTER" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4000 = COPY"
        '
        'btnClrSent
        '
        Me.btnClrSent.Location = New System.Drawing.Point(119, 354)
        Me.btnClrSent.Name = "btnClrSent"
        Me.btnClrSent.Size = New System.Drawing.Size(75, 23)
        Me.btnClrSent.TabIndex = 33
        Me.btnClrSent.Text = "Clear"
        Me.btnClrSent.UseVisualStyleBackColor = True
        '
        'btnClrResponse
        '
        Me.btnClrResponse.Location = New System.Drawing.Point(416, 354)
        Me.btnClrResponse.Name = "btnClrResponse"
        Me.btnClrResponse.Size = New System.Drawing.Size(75, 23)
        Me.btnClrResponse.TabIndex = 34
        Me.btnClrResponse.Text = "Clear"
        Me.btnClrResponse.UseVisualStyleBackColor = True
        '
        'btnLocal
        '
        Me.btnLocal.Location = New System.Drawing.Point(637, 247)
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(75, 44)
        Me.btnLocal.TabIndex = 35
        Me.btnLocal.Text = "Local" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ctrl"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(31, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(296, 17)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "1200 Baud, No Parity, 7 Data Bits, 2 Stop Bits"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(718, 274)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(197, 17)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Send entered statement to 4A"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(31, 482)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(273, 51)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Blank ChkSms:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2704 - FE00,   2716 - F800,   2764 - E000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2708 " & _
            "- FC00,   2732 - F000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(329, 482)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 17)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Added CkSms:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(416, 508)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm4A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 538)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtCksums)
        Me.Controls.Add(Me.btnErrorCodes)
        Me.Controls.Add(Me.btnVerRAMtoCopy)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtRAMCkSm)
        Me.Controls.Add(Me.txtMSTRCkSm)
        Me.Controls.Add(Me.txtCOPYCkSm)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnLocal)
        Me.Controls.Add(Me.btnClrResponse)
        Me.Controls.Add(Me.btnClrSent)
        Me.Controls.Add(Me.grpMove)
        Me.Controls.Add(Me.btnCompRAM)
        Me.Controls.Add(Me.grpIOFormat)
        Me.Controls.Add(Me.btnMoveMASTER)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtSend)
        Me.Controls.Add(Me.txtSent)
        Me.Controls.Add(Me.grpBlock)
        Me.Controls.Add(Me.btnMoveCopy)
        Me.Controls.Add(Me.btnCOPYcs)
        Me.Controls.Add(Me.btnMSTRcs)
        Me.Controls.Add(Me.btnRAMcs)
        Me.Controls.Add(Me.btnRemote)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.btnStep)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnVerMstrtoCopy)
        Me.Controls.Add(Me.btnPROG)
        Me.Controls.Add(Me.grpDevice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frm4A"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "E-H Model 4A Control"
        Me.grpDevice.ResumeLayout(False)
        Me.grpDevice.PerformLayout()
        Me.grpBlock.ResumeLayout(False)
        Me.grpBlock.PerformLayout()
        Me.grpIOFormat.ResumeLayout(False)
        Me.grpIOFormat.PerformLayout()
        Me.grpMove.ResumeLayout(False)
        Me.grpMove.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDevice As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbD9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbD1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPROG As System.Windows.Forms.Button
    Friend WithEvents btnVerMstrtoCopy As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnStep As System.Windows.Forms.Button
    Friend WithEvents btnSetDevice As System.Windows.Forms.Button
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRemote As System.Windows.Forms.Button
    Friend WithEvents btnRAMcs As System.Windows.Forms.Button
    Friend WithEvents btnMSTRcs As System.Windows.Forms.Button
    Friend WithEvents btnCOPYcs As System.Windows.Forms.Button
    Friend WithEvents btnMoveCopy As System.Windows.Forms.Button
    Friend WithEvents grpBlock As System.Windows.Forms.GroupBox
    Friend WithEvents rbBlk3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlk8 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSend As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSent As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveMASTER As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbIntel As System.Windows.Forms.RadioButton
    Friend WithEvents rbASCIIHex As System.Windows.Forms.RadioButton
    Friend WithEvents BtnDump As System.Windows.Forms.Button
    Friend WithEvents rbList As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBytesRecd As System.Windows.Forms.TextBox
    Friend WithEvents grpIOFormat As System.Windows.Forms.GroupBox
    Friend WithEvents btnCompRAM As System.Windows.Forms.Button
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents txtFrmAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtToAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grpMove As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnClrSent As System.Windows.Forms.Button
    Friend WithEvents btnClrResponse As System.Windows.Forms.Button
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCOPYCkSm As System.Windows.Forms.TextBox
    Friend WithEvents txtMSTRCkSm As System.Windows.Forms.TextBox
    Friend WithEvents txtRAMCkSm As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnVerRAMtoCopy As System.Windows.Forms.Button
    Friend WithEvents rbAbsBin As System.Windows.Forms.RadioButton
    Friend WithEvents btnErrorCodes As System.Windows.Forms.Button
    Friend WithEvents txtCksums As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
