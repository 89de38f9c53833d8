<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysConf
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRomVer = New System.Windows.Forms.TextBox()
        Me.txtSysDiskVer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAlgDiskVer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt64kBanks = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPinDrvrs = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPSMMod = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFSMMod = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPPIBase = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrgmType = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkDummy = New System.Windows.Forms.CheckBox()
        Me.txtSystemID = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSocketAdap = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEmpty = New System.Windows.Forms.CheckBox()
        Me.chkSecFuse = New System.Windows.Forms.CheckBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.chkEID = New System.Windows.Forms.CheckBox()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkErase = New System.Windows.Forms.CheckBox()
        Me.chkContinuity = New System.Windows.Forms.CheckBox()
        Me.chkBlank = New System.Windows.Forms.CheckBox()
        Me.chkIllegal = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtSaveMsg = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label1.Location = New System.Drawing.Point(126, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ROM Version"
        '
        'txtRomVer
        '
        Me.txtRomVer.BackColor = System.Drawing.SystemColors.Window
        Me.txtRomVer.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.txtRomVer.Location = New System.Drawing.Point(8, 106)
        Me.txtRomVer.Name = "txtRomVer"
        Me.txtRomVer.ReadOnly = True
        Me.txtRomVer.Size = New System.Drawing.Size(117, 27)
        Me.txtRomVer.TabIndex = 1
        Me.txtRomVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSysDiskVer
        '
        Me.txtSysDiskVer.BackColor = System.Drawing.SystemColors.Window
        Me.txtSysDiskVer.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSysDiskVer.Location = New System.Drawing.Point(8, 146)
        Me.txtSysDiskVer.Name = "txtSysDiskVer"
        Me.txtSysDiskVer.ReadOnly = True
        Me.txtSysDiskVer.Size = New System.Drawing.Size(117, 27)
        Me.txtSysDiskVer.TabIndex = 3
        Me.txtSysDiskVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "System Disk Ver"
        '
        'txtAlgDiskVer
        '
        Me.txtAlgDiskVer.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlgDiskVer.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlgDiskVer.Location = New System.Drawing.Point(8, 186)
        Me.txtAlgDiskVer.Name = "txtAlgDiskVer"
        Me.txtAlgDiskVer.ReadOnly = True
        Me.txtAlgDiskVer.Size = New System.Drawing.Size(117, 27)
        Me.txtAlgDiskVer.TabIndex = 5
        Me.txtAlgDiskVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label3.Location = New System.Drawing.Point(126, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Algorithm Disk Ver"
        '
        'txt64kBanks
        '
        Me.txt64kBanks.BackColor = System.Drawing.SystemColors.Window
        Me.txt64kBanks.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt64kBanks.Location = New System.Drawing.Point(8, 226)
        Me.txt64kBanks.Name = "txt64kBanks"
        Me.txt64kBanks.ReadOnly = True
        Me.txt64kBanks.Size = New System.Drawing.Size(117, 27)
        Me.txt64kBanks.TabIndex = 7
        Me.txt64kBanks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label4.Location = New System.Drawing.Point(126, 231)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "64k Byte Banks"
        '
        'txtPinDrvrs
        '
        Me.txtPinDrvrs.BackColor = System.Drawing.SystemColors.Window
        Me.txtPinDrvrs.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPinDrvrs.Location = New System.Drawing.Point(8, 266)
        Me.txtPinDrvrs.Name = "txtPinDrvrs"
        Me.txtPinDrvrs.ReadOnly = True
        Me.txtPinDrvrs.Size = New System.Drawing.Size(117, 27)
        Me.txtPinDrvrs.TabIndex = 9
        Me.txtPinDrvrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label5.Location = New System.Drawing.Point(127, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 22)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Mainframe Pin Drivers"
        '
        'txtPSMMod
        '
        Me.txtPSMMod.BackColor = System.Drawing.SystemColors.Window
        Me.txtPSMMod.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPSMMod.Location = New System.Drawing.Point(8, 306)
        Me.txtPSMMod.Name = "txtPSMMod"
        Me.txtPSMMod.ReadOnly = True
        Me.txtPSMMod.Size = New System.Drawing.Size(117, 27)
        Me.txtPSMMod.TabIndex = 11
        Me.txtPSMMod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label6.Location = New System.Drawing.Point(126, 311)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 22)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Pkg Specific Module-PSM"
        '
        'txtFSMMod
        '
        Me.txtFSMMod.BackColor = System.Drawing.SystemColors.Window
        Me.txtFSMMod.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFSMMod.Location = New System.Drawing.Point(8, 346)
        Me.txtFSMMod.Name = "txtFSMMod"
        Me.txtFSMMod.ReadOnly = True
        Me.txtFSMMod.Size = New System.Drawing.Size(117, 27)
        Me.txtFSMMod.TabIndex = 13
        Me.txtFSMMod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label7.Location = New System.Drawing.Point(126, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 22)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Func Specific Module-FSM"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(211, 422)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 20)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Code: Descr"
        '
        'txtPPIBase
        '
        Me.txtPPIBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtPPIBase.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPIBase.Location = New System.Drawing.Point(8, 386)
        Me.txtPPIBase.Name = "txtPPIBase"
        Me.txtPPIBase.ReadOnly = True
        Me.txtPPIBase.Size = New System.Drawing.Size(117, 27)
        Me.txtPPIBase.TabIndex = 15
        Me.txtPPIBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label9.Location = New System.Drawing.Point(126, 391)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 22)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Base"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label8.Location = New System.Drawing.Point(131, 284)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 22)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "*PinSite adds 16 more"
        '
        'txtPrgmType
        '
        Me.txtPrgmType.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrgmType.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.txtPrgmType.Location = New System.Drawing.Point(8, 26)
        Me.txtPrgmType.Name = "txtPrgmType"
        Me.txtPrgmType.ReadOnly = True
        Me.txtPrgmType.Size = New System.Drawing.Size(117, 27)
        Me.txtPrgmType.TabIndex = 20
        Me.txtPrgmType.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(126, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 22)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Programmer Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(216, 419)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 17)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "PPI Adapter"
        '
        'chkDummy
        '
        Me.chkDummy.AutoSize = True
        Me.chkDummy.Checked = True
        Me.chkDummy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDummy.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkDummy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDummy.Location = New System.Drawing.Point(209, 386)
        Me.chkDummy.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDummy.Name = "chkDummy"
        Me.chkDummy.Size = New System.Drawing.Size(80, 26)
        Me.chkDummy.TabIndex = 50
        Me.chkDummy.Text = "Dummy"
        Me.chkDummy.UseVisualStyleBackColor = True
        Me.chkDummy.Visible = False
        '
        'txtSystemID
        '
        Me.txtSystemID.BackColor = System.Drawing.SystemColors.Window
        Me.txtSystemID.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.txtSystemID.Location = New System.Drawing.Point(8, 66)
        Me.txtSystemID.Name = "txtSystemID"
        Me.txtSystemID.ReadOnly = True
        Me.txtSystemID.Size = New System.Drawing.Size(117, 27)
        Me.txtSystemID.TabIndex = 52
        Me.txtSystemID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.Label13.Location = New System.Drawing.Point(126, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 22)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "System ID"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtSystemID)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.chkDummy)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtPrgmType)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtSocketAdap)
        Me.GroupBox1.Controls.Add(Me.txtPPIBase)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFSMMod)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtPSMMod)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtPinDrvrs)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt64kBanks)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtAlgDiskVer)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSysDiskVer)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtRomVer)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 462)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "System Configuration"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(214, 439)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 17)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Code: Descr"
        '
        'txtSocketAdap
        '
        Me.txtSocketAdap.BackColor = System.Drawing.SystemColors.Window
        Me.txtSocketAdap.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSocketAdap.Location = New System.Drawing.Point(8, 426)
        Me.txtSocketAdap.Name = "txtSocketAdap"
        Me.txtSocketAdap.ReadOnly = True
        Me.txtSocketAdap.Size = New System.Drawing.Size(205, 27)
        Me.txtSocketAdap.TabIndex = 17
        Me.txtSocketAdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSaveMsg)
        Me.GroupBox2.Controls.Add(Me.chkEmpty)
        Me.GroupBox2.Controls.Add(Me.chkSecFuse)
        Me.GroupBox2.Controls.Add(Me.btnSend)
        Me.GroupBox2.Controls.Add(Me.chkEID)
        Me.GroupBox2.Controls.Add(Me.btnDefaults)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.chkErase)
        Me.GroupBox2.Controls.Add(Me.chkContinuity)
        Me.GroupBox2.Controls.Add(Me.chkBlank)
        Me.GroupBox2.Controls.Add(Me.chkIllegal)
        Me.GroupBox2.Location = New System.Drawing.Point(321, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(206, 462)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device Pre-Checks"
        '
        'chkEmpty
        '
        Me.chkEmpty.AutoSize = True
        Me.chkEmpty.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkEmpty.Location = New System.Drawing.Point(12, 326)
        Me.chkEmpty.Name = "chkEmpty"
        Me.chkEmpty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmpty.Size = New System.Drawing.Size(120, 26)
        Me.chkEmpty.TabIndex = 10
        Me.chkEmpty.Text = "*Empty Socket"
        Me.ToolTip1.SetToolTip(Me.chkEmpty, "Abort on Empty Socket" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only for testing")
        Me.chkEmpty.UseVisualStyleBackColor = True
        Me.chkEmpty.Visible = False
        '
        'chkSecFuse
        '
        Me.chkSecFuse.AutoSize = True
        Me.chkSecFuse.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkSecFuse.Location = New System.Drawing.Point(12, 305)
        Me.chkSecFuse.Name = "chkSecFuse"
        Me.chkSecFuse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSecFuse.Size = New System.Drawing.Size(175, 26)
        Me.chkSecFuse.TabIndex = 9
        Me.chkSecFuse.Text = "Program Security Fuse"
        Me.ToolTip1.SetToolTip(Me.chkSecFuse, "Program Security Fuse")
        Me.chkSecFuse.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.AutoSize = True
        Me.btnSend.Location = New System.Drawing.Point(114, 363)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(82, 52)
        Me.btnSend.TabIndex = 8
        Me.btnSend.Text = "Set" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "States"
        Me.ToolTip1.SetToolTip(Me.btnSend, "Sends states to Programmer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*Only for current IC devic" & _
                "e.")
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'chkEID
        '
        Me.chkEID.AutoSize = True
        Me.chkEID.Checked = True
        Me.chkEID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEID.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkEID.Location = New System.Drawing.Point(12, 266)
        Me.chkEID.Name = "chkEID"
        Me.chkEID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEID.Size = New System.Drawing.Size(151, 26)
        Me.chkEID.TabIndex = 7
        Me.chkEID.Text = "Electronic ID Check"
        Me.ToolTip1.SetToolTip(Me.chkEID, "Ensure EID of socketed IC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "matches selected IC.")
        Me.chkEID.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.AutoSize = True
        Me.btnDefaults.Location = New System.Drawing.Point(11, 363)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(82, 52)
        Me.btnDefaults.TabIndex = 6
        Me.btnDefaults.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Defaults"
        Me.ToolTip1.SetToolTip(Me.btnDefaults, "Restores above to Data I/O default states." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*Click 'Send States' to send" & _
                " to programmer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Arial Narrow", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(162, 68)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Check to enable" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selected item(s)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then" & _
            " click 'Set States'."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkErase
        '
        Me.chkErase.AutoSize = True
        Me.chkErase.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkErase.Location = New System.Drawing.Point(12, 227)
        Me.chkErase.Name = "chkErase"
        Me.chkErase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErase.Size = New System.Drawing.Size(173, 26)
        Me.chkErase.TabIndex = 4
        Me.chkErase.Text = "Bulk Erase EE Devices"
        Me.ToolTip1.SetToolTip(Me.chkErase, "Causes EE devices to be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erased before programming.")
        Me.chkErase.UseVisualStyleBackColor = True
        '
        'chkContinuity
        '
        Me.chkContinuity.AutoSize = True
        Me.chkContinuity.Checked = True
        Me.chkContinuity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContinuity.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkContinuity.Location = New System.Drawing.Point(12, 188)
        Me.chkContinuity.Name = "chkContinuity"
        Me.chkContinuity.Size = New System.Drawing.Size(134, 26)
        Me.chkContinuity.TabIndex = 2
        Me.chkContinuity.Text = "Continuity Check"
        Me.ToolTip1.SetToolTip(Me.chkContinuity, "Checks device socket ensuring" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "there are no open pins to Device.")
        Me.chkContinuity.UseVisualStyleBackColor = True
        '
        'chkBlank
        '
        Me.chkBlank.AutoSize = True
        Me.chkBlank.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkBlank.Location = New System.Drawing.Point(12, 149)
        Me.chkBlank.Name = "chkBlank"
        Me.chkBlank.Size = New System.Drawing.Size(108, 26)
        Me.chkBlank.TabIndex = 1
        Me.chkBlank.Text = "Blank Check"
        Me.ToolTip1.SetToolTip(Me.chkBlank, "Check to ensure socketed IC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has no bits that are already" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "program" & _
                "med.")
        Me.chkBlank.UseVisualStyleBackColor = True
        '
        'chkIllegal
        '
        Me.chkIllegal.AutoSize = True
        Me.chkIllegal.Font = New System.Drawing.Font("Arial Narrow", 10.2!)
        Me.chkIllegal.Location = New System.Drawing.Point(12, 110)
        Me.chkIllegal.Name = "chkIllegal"
        Me.chkIllegal.Size = New System.Drawing.Size(128, 26)
        Me.chkIllegal.TabIndex = 0
        Me.chkIllegal.Text = "Illegal Bit Check"
        Me.ToolTip1.SetToolTip(Me.chkIllegal, "Checks if socketed IC already" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has programmed addresses" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of incorrect polarity")
        Me.chkIllegal.UseVisualStyleBackColor = True
        '
        'txtSaveMsg
        '
        Me.txtSaveMsg.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveMsg.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveMsg.Location = New System.Drawing.Point(12, 426)
        Me.txtSaveMsg.Name = "txtSaveMsg"
        Me.txtSaveMsg.ReadOnly = True
        Me.txtSaveMsg.Size = New System.Drawing.Size(184, 27)
        Me.txtSaveMsg.TabIndex = 14
        Me.txtSaveMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmSysConf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(533, 475)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "frmSysConf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Configuration"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRomVer As System.Windows.Forms.TextBox
    Friend WithEvents txtSysDiskVer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAlgDiskVer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt64kBanks As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPinDrvrs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPSMMod As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFSMMod As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPPIBase As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPrgmType As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkDummy As System.Windows.Forms.CheckBox
    Friend WithEvents txtSystemID As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkContinuity As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlank As System.Windows.Forms.CheckBox
    Friend WithEvents chkIllegal As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkErase As System.Windows.Forms.CheckBox
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents chkEID As System.Windows.Forms.CheckBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents chkSecFuse As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents txtSocketAdap As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveMsg As System.Windows.Forms.TextBox
End Class
