Partial Class frmMainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.btnTestCOMMPort = New System.Windows.Forms.Button()
        Me.btnViewCOMM = New System.Windows.Forms.Button()
        Me.grpProg = New System.Windows.Forms.GroupBox()
        Me.btnSelfTest = New System.Windows.Forms.Button()
        Me.lblPAKVer = New System.Windows.Forms.Label()
        Me.btnSelectProg = New System.Windows.Forms.Button()
        Me.btnUSiteSystCfg = New System.Windows.Forms.Button()
        Me.txtProgrammer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPAKConfig = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRAMSize = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnUniFamICs = New System.Windows.Forms.Button()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.btnSelectDev = New System.Windows.Forms.Button()
        Me.btnLoadDevice = New System.Windows.Forms.Button()
        Me.btnProgDev = New System.Windows.Forms.Button()
        Me.grpStatus = New System.Windows.Forms.GroupBox()
        Me.btnChkSum2 = New System.Windows.Forms.Button()
        Me.lblCmd8 = New System.Windows.Forms.Label()
        Me.lblCmd7 = New System.Windows.Forms.Label()
        Me.txtRAMCS2 = New System.Windows.Forms.TextBox()
        Me.lblCmd1 = New System.Windows.Forms.Label()
        Me.lblCmd2 = New System.Windows.Forms.Label()
        Me.lblCmd6 = New System.Windows.Forms.Label()
        Me.lblCmd3 = New System.Windows.Forms.Label()
        Me.lblCmd4 = New System.Windows.Forms.Label()
        Me.lblCmd5 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnClrIC = New System.Windows.Forms.Button()
        Me.txtIOFormat = New System.Windows.Forms.TextBox()
        Me.numSetSize = New System.Windows.Forms.NumericUpDown()
        Me.btnIOFormat = New System.Windows.Forms.Button()
        Me.txtPackage = New System.Windows.Forms.TextBox()
        Me.lblSetSize = New System.Windows.Forms.Label()
        Me.lblICPkg = New System.Windows.Forms.Label()
        Me.txtAdapter = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkSecFuse = New System.Windows.Forms.CheckBox()
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.txtFam_Pin = New System.Windows.Forms.TextBox()
        Me.chkIDChk = New System.Windows.Forms.CheckBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblAdapter = New System.Windows.Forms.Label()
        Me.lblFamPin = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPgmVer = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtWordSize = New System.Windows.Forms.TextBox()
        Me.txtStartDevAddr = New System.Windows.Forms.TextBox()
        Me.txtStartRAMAddr = New System.Windows.Forms.TextBox()
        Me.txtBlockSize = New System.Windows.Forms.TextBox()
        Me.txtIO_Offset = New System.Windows.Forms.TextBox()
        Me.btnShowExtras = New System.Windows.Forms.Button()
        Me.btnShowMore = New System.Windows.Forms.Button()
        Me.btnCreateFile = New System.Windows.Forms.Button()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnEndian = New System.Windows.Forms.Button()
        Me.btnXlateFile = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnMergeFiles = New System.Windows.Forms.Button()
        Me.btnHandshake = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnCalculator = New System.Windows.Forms.Button()
        Me.btnSendFamPin = New System.Windows.Forms.Button()
        Me.grpComm = New System.Windows.Forms.GroupBox()
        Me.btnTerminal = New System.Windows.Forms.Button()
        Me.btnEditLPT = New System.Windows.Forms.Button()
        Me.txtPollingActive = New System.Windows.Forms.TextBox()
        Me.rbtBaud38400 = New System.Windows.Forms.RadioButton()
        Me.lblSerialConfig = New System.Windows.Forms.Label()
        Me.btnLstPorts = New System.Windows.Forms.Button()
        Me.rbtBaud19200 = New System.Windows.Forms.RadioButton()
        Me.lbxCOMMPort = New System.Windows.Forms.ListBox()
        Me.rbtBaud9600 = New System.Windows.Forms.RadioButton()
        Me.chkQkConnect = New System.Windows.Forms.CheckBox()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.btnRS232Hints = New System.Windows.Forms.Button()
        Me.chkLRead = New System.Windows.Forms.CheckBox()
        Me.chkSRead = New System.Windows.Forms.CheckBox()
        Me.btnSendCmd = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnErrorCodes = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnGetSettings = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowInfo = New System.Windows.Forms.CheckBox()
        Me.chkPrgBar = New System.Windows.Forms.CheckBox()
        Me.btnFindDevice = New System.Windows.Forms.Button()
        Me.btnTip = New System.Windows.Forms.Button()
        Me.btnIOP = New System.Windows.Forms.Button()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.btnViewRAM = New System.Windows.Forms.Button()
        Me.rb256 = New System.Windows.Forms.RadioButton()
        Me.rb512 = New System.Windows.Forms.RadioButton()
        Me.btnVerDev = New System.Windows.Forms.Button()
        Me.txtFileCS = New System.Windows.Forms.TextBox()
        Me.btnBlankCheck = New System.Windows.Forms.Button()
        Me.btnChkSum = New System.Windows.Forms.Button()
        Me.btnDevID = New System.Windows.Forms.Button()
        Me.txtDevID = New System.Windows.Forms.TextBox()
        Me.txtRAMCS = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnIllegalBitTest = New System.Windows.Forms.Button()
        Me.btnClrRAM = New System.Windows.Forms.Button()
        Me.txtVerifyDev = New System.Windows.Forms.TextBox()
        Me.txtBytesFromRam = New System.Windows.Forms.TextBox()
        Me.lblRAMBytes = New System.Windows.Forms.Label()
        Me.txtFileBytes = New System.Windows.Forms.TextBox()
        Me.lblFileBytes = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkOpnHxD = New System.Windows.Forms.CheckBox()
        Me.chkOpnNP = New System.Windows.Forms.CheckBox()
        Me.btnCRC_Chk = New System.Windows.Forms.Button()
        Me.txtCRC32 = New System.Windows.Forms.TextBox()
        Me.txtFlukeSig = New System.Windows.Forms.TextBox()
        Me.btnFluke_Chk = New System.Windows.Forms.Button()
        Me.chkDirectFileDialog = New System.Windows.Forms.CheckBox()
        Me.chkSameFile = New System.Windows.Forms.CheckBox()
        Me.btnFillRAM = New System.Windows.Forms.Button()
        Me.chkNoFile = New System.Windows.Forms.CheckBox()
        Me.chkRepeat = New System.Windows.Forms.CheckBox()
        Me.txtRptCnt = New System.Windows.Forms.TextBox()
        Me.txtDataFile = New System.Windows.Forms.TextBox()
        Me.chkAutoPoll = New System.Windows.Forms.CheckBox()
        Me.txtElapsedTime = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnAboutCRC32 = New System.Windows.Forms.Button()
        Me.lblSmChk = New System.Windows.Forms.Label()
        Me.btnUsiteReboot = New System.Windows.Forms.Button()
        Me.chkTitle = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFillHex = New System.Windows.Forms.TextBox()
        Me.btnSplitShuffle = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtXOR = New System.Windows.Forms.TextBox()
        Me.btnCloseSerial = New System.Windows.Forms.Button()
        Me.txtBytesToRam = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rb1024 = New System.Windows.Forms.RadioButton()
        Me.rbSet1 = New System.Windows.Forms.RadioButton()
        Me.rbSet2 = New System.Windows.Forms.RadioButton()
        Me.grpSettings = New System.Windows.Forms.GroupBox()
        Me.chkHiSpeed = New System.Windows.Forms.CheckBox()
        Me.txtBaudDelay = New System.Windows.Forms.TextBox()
        Me.rb2048 = New System.Windows.Forms.RadioButton()
        Me.chkMute = New System.Windows.Forms.CheckBox()
        Me.btnOpenCalc = New System.Windows.Forms.Button()
        Me.chkNoXfer = New System.Windows.Forms.CheckBox()
        Me.btnCRC32Output = New System.Windows.Forms.Button()
        Me.btnCRC32Input = New System.Windows.Forms.Button()
        Me.chkSameOutFile = New System.Windows.Forms.CheckBox()
        Me.txtCRC16 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnDnLd = New System.Windows.Forms.Button()
        Me.txtBytes2RAM = New System.Windows.Forms.TextBox()
        Me.btnNotepad = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grpExtras = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBlankCheck = New System.Windows.Forms.TextBox()
        Me.txtIllegalBitTest = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.grpMore = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.lblHiSpdDly = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.grpProg.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        CType(Me.numSetSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpComm.SuspendLayout()
        Me.grpSettings.SuspendLayout()
        Me.grpExtras.SuspendLayout()
        Me.grpMore.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTestCOMMPort
        '
        resources.ApplyResources(Me.btnTestCOMMPort, "btnTestCOMMPort")
        Me.btnTestCOMMPort.ForeColor = System.Drawing.Color.Maroon
        Me.btnTestCOMMPort.Name = "btnTestCOMMPort"
        Me.ToolTip1.SetToolTip(Me.btnTestCOMMPort, resources.GetString("btnTestCOMMPort.ToolTip"))
        Me.btnTestCOMMPort.UseVisualStyleBackColor = True
        '
        'btnViewCOMM
        '
        resources.ApplyResources(Me.btnViewCOMM, "btnViewCOMM")
        Me.btnViewCOMM.Name = "btnViewCOMM"
        Me.ToolTip1.SetToolTip(Me.btnViewCOMM, resources.GetString("btnViewCOMM.ToolTip"))
        Me.btnViewCOMM.UseVisualStyleBackColor = True
        '
        'grpProg
        '
        Me.grpProg.Controls.Add(Me.btnSelfTest)
        Me.grpProg.Controls.Add(Me.lblPAKVer)
        Me.grpProg.Controls.Add(Me.btnSelectProg)
        Me.grpProg.Controls.Add(Me.btnUSiteSystCfg)
        Me.grpProg.Controls.Add(Me.txtProgrammer)
        Me.grpProg.Controls.Add(Me.Label1)
        Me.grpProg.Controls.Add(Me.txtPAKConfig)
        Me.grpProg.Controls.Add(Me.Label3)
        Me.grpProg.Controls.Add(Me.txtRAMSize)
        Me.grpProg.Controls.Add(Me.txtVersion)
        Me.grpProg.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.grpProg, "grpProg")
        Me.grpProg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpProg.Name = "grpProg"
        Me.grpProg.TabStop = False
        '
        'btnSelfTest
        '
        resources.ApplyResources(Me.btnSelfTest, "btnSelfTest")
        Me.btnSelfTest.Name = "btnSelfTest"
        Me.ToolTip1.SetToolTip(Me.btnSelfTest, resources.GetString("btnSelfTest.ToolTip"))
        Me.btnSelfTest.UseVisualStyleBackColor = True
        '
        'lblPAKVer
        '
        resources.ApplyResources(Me.lblPAKVer, "lblPAKVer")
        Me.lblPAKVer.Name = "lblPAKVer"
        '
        'btnSelectProg
        '
        resources.ApplyResources(Me.btnSelectProg, "btnSelectProg")
        Me.btnSelectProg.Name = "btnSelectProg"
        Me.ToolTip1.SetToolTip(Me.btnSelectProg, resources.GetString("btnSelectProg.ToolTip"))
        Me.btnSelectProg.UseVisualStyleBackColor = True
        '
        'btnUSiteSystCfg
        '
        resources.ApplyResources(Me.btnUSiteSystCfg, "btnUSiteSystCfg")
        Me.btnUSiteSystCfg.Name = "btnUSiteSystCfg"
        Me.ToolTip1.SetToolTip(Me.btnUSiteSystCfg, resources.GetString("btnUSiteSystCfg.ToolTip"))
        Me.btnUSiteSystCfg.UseVisualStyleBackColor = True
        '
        'txtProgrammer
        '
        Me.txtProgrammer.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtProgrammer, "txtProgrammer")
        Me.txtProgrammer.Name = "txtProgrammer"
        Me.txtProgrammer.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtPAKConfig
        '
        Me.txtPAKConfig.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPAKConfig, "txtPAKConfig")
        Me.txtPAKConfig.Name = "txtPAKConfig"
        Me.txtPAKConfig.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtPAKConfig, resources.GetString("txtPAKConfig.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtRAMSize
        '
        Me.txtRAMSize.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRAMSize, "txtRAMSize")
        Me.txtRAMSize.Name = "txtRAMSize"
        Me.txtRAMSize.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtRAMSize, resources.GetString("txtRAMSize.ToolTip"))
        '
        'txtVersion
        '
        Me.txtVersion.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtVersion, resources.GetString("txtVersion.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnUniFamICs
        '
        resources.ApplyResources(Me.btnUniFamICs, "btnUniFamICs")
        Me.btnUniFamICs.Name = "btnUniFamICs"
        Me.ToolTip1.SetToolTip(Me.btnUniFamICs, resources.GetString("btnUniFamICs.ToolTip"))
        Me.btnUniFamICs.UseVisualStyleBackColor = True
        '
        'btnRestart
        '
        resources.ApplyResources(Me.btnRestart, "btnRestart")
        Me.btnRestart.Name = "btnRestart"
        Me.ToolTip1.SetToolTip(Me.btnRestart, resources.GetString("btnRestart.ToolTip"))
        Me.btnRestart.UseVisualStyleBackColor = True
        '
        'btnSelectDev
        '
        resources.ApplyResources(Me.btnSelectDev, "btnSelectDev")
        Me.btnSelectDev.Name = "btnSelectDev"
        Me.ToolTip1.SetToolTip(Me.btnSelectDev, resources.GetString("btnSelectDev.ToolTip"))
        Me.btnSelectDev.UseVisualStyleBackColor = True
        '
        'btnLoadDevice
        '
        resources.ApplyResources(Me.btnLoadDevice, "btnLoadDevice")
        Me.btnLoadDevice.ForeColor = System.Drawing.Color.Maroon
        Me.btnLoadDevice.Name = "btnLoadDevice"
        Me.ToolTip1.SetToolTip(Me.btnLoadDevice, resources.GetString("btnLoadDevice.ToolTip"))
        Me.btnLoadDevice.UseVisualStyleBackColor = True
        '
        'btnProgDev
        '
        resources.ApplyResources(Me.btnProgDev, "btnProgDev")
        Me.btnProgDev.ForeColor = System.Drawing.Color.Maroon
        Me.btnProgDev.Name = "btnProgDev"
        Me.ToolTip1.SetToolTip(Me.btnProgDev, resources.GetString("btnProgDev.ToolTip"))
        Me.btnProgDev.UseVisualStyleBackColor = True
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.btnUniFamICs)
        Me.grpStatus.Controls.Add(Me.btnChkSum2)
        Me.grpStatus.Controls.Add(Me.lblCmd8)
        Me.grpStatus.Controls.Add(Me.lblCmd7)
        Me.grpStatus.Controls.Add(Me.txtRAMCS2)
        Me.grpStatus.Controls.Add(Me.lblCmd1)
        Me.grpStatus.Controls.Add(Me.lblCmd2)
        Me.grpStatus.Controls.Add(Me.lblCmd6)
        Me.grpStatus.Controls.Add(Me.lblCmd3)
        Me.grpStatus.Controls.Add(Me.lblCmd4)
        Me.grpStatus.Controls.Add(Me.lblCmd5)
        Me.grpStatus.Controls.Add(Me.Label38)
        Me.grpStatus.Controls.Add(Me.Label30)
        Me.grpStatus.Controls.Add(Me.Label25)
        Me.grpStatus.Controls.Add(Me.btnClrIC)
        Me.grpStatus.Controls.Add(Me.txtIOFormat)
        Me.grpStatus.Controls.Add(Me.numSetSize)
        Me.grpStatus.Controls.Add(Me.btnIOFormat)
        Me.grpStatus.Controls.Add(Me.txtPackage)
        Me.grpStatus.Controls.Add(Me.lblSetSize)
        Me.grpStatus.Controls.Add(Me.lblICPkg)
        Me.grpStatus.Controls.Add(Me.txtAdapter)
        Me.grpStatus.Controls.Add(Me.Label21)
        Me.grpStatus.Controls.Add(Me.chkSecFuse)
        Me.grpStatus.Controls.Add(Me.txtVer)
        Me.grpStatus.Controls.Add(Me.txtFam_Pin)
        Me.grpStatus.Controls.Add(Me.chkIDChk)
        Me.grpStatus.Controls.Add(Me.txtPartNumber)
        Me.grpStatus.Controls.Add(Me.txtCompany)
        Me.grpStatus.Controls.Add(Me.Label13)
        Me.grpStatus.Controls.Add(Me.lblAdapter)
        Me.grpStatus.Controls.Add(Me.lblFamPin)
        Me.grpStatus.Controls.Add(Me.Label6)
        Me.grpStatus.Controls.Add(Me.btnSelectDev)
        Me.grpStatus.Controls.Add(Me.lblPgmVer)
        Me.grpStatus.Controls.Add(Me.Label22)
        Me.grpStatus.Controls.Add(Me.Label11)
        Me.grpStatus.Controls.Add(Me.Label12)
        Me.grpStatus.Controls.Add(Me.Label14)
        Me.grpStatus.Controls.Add(Me.Label17)
        Me.grpStatus.Controls.Add(Me.txtWordSize)
        Me.grpStatus.Controls.Add(Me.txtStartDevAddr)
        Me.grpStatus.Controls.Add(Me.txtStartRAMAddr)
        Me.grpStatus.Controls.Add(Me.txtBlockSize)
        Me.grpStatus.Controls.Add(Me.txtIO_Offset)
        resources.ApplyResources(Me.grpStatus, "grpStatus")
        Me.grpStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.TabStop = False
        '
        'btnChkSum2
        '
        resources.ApplyResources(Me.btnChkSum2, "btnChkSum2")
        Me.btnChkSum2.Name = "btnChkSum2"
        Me.ToolTip1.SetToolTip(Me.btnChkSum2, resources.GetString("btnChkSum2.ToolTip"))
        Me.btnChkSum2.UseVisualStyleBackColor = True
        '
        'lblCmd8
        '
        resources.ApplyResources(Me.lblCmd8, "lblCmd8")
        Me.lblCmd8.Name = "lblCmd8"
        '
        'lblCmd7
        '
        resources.ApplyResources(Me.lblCmd7, "lblCmd7")
        Me.lblCmd7.Name = "lblCmd7"
        '
        'txtRAMCS2
        '
        Me.txtRAMCS2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRAMCS2, "txtRAMCS2")
        Me.txtRAMCS2.Name = "txtRAMCS2"
        Me.txtRAMCS2.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtRAMCS2, resources.GetString("txtRAMCS2.ToolTip"))
        '
        'lblCmd1
        '
        resources.ApplyResources(Me.lblCmd1, "lblCmd1")
        Me.lblCmd1.Name = "lblCmd1"
        '
        'lblCmd2
        '
        resources.ApplyResources(Me.lblCmd2, "lblCmd2")
        Me.lblCmd2.Name = "lblCmd2"
        '
        'lblCmd6
        '
        resources.ApplyResources(Me.lblCmd6, "lblCmd6")
        Me.lblCmd6.Name = "lblCmd6"
        '
        'lblCmd3
        '
        resources.ApplyResources(Me.lblCmd3, "lblCmd3")
        Me.lblCmd3.Name = "lblCmd3"
        '
        'lblCmd4
        '
        resources.ApplyResources(Me.lblCmd4, "lblCmd4")
        Me.lblCmd4.Name = "lblCmd4"
        '
        'lblCmd5
        '
        resources.ApplyResources(Me.lblCmd5, "lblCmd5")
        Me.lblCmd5.Name = "lblCmd5"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.ToolTip1.SetToolTip(Me.Label25, resources.GetString("Label25.ToolTip"))
        '
        'btnClrIC
        '
        resources.ApplyResources(Me.btnClrIC, "btnClrIC")
        Me.btnClrIC.Name = "btnClrIC"
        Me.ToolTip1.SetToolTip(Me.btnClrIC, resources.GetString("btnClrIC.ToolTip"))
        Me.btnClrIC.UseVisualStyleBackColor = True
        '
        'txtIOFormat
        '
        Me.txtIOFormat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtIOFormat, "txtIOFormat")
        Me.txtIOFormat.Name = "txtIOFormat"
        Me.txtIOFormat.ReadOnly = True
        '
        'numSetSize
        '
        resources.ApplyResources(Me.numSetSize, "numSetSize")
        Me.numSetSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSetSize.Name = "numSetSize"
        Me.numSetSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnIOFormat
        '
        resources.ApplyResources(Me.btnIOFormat, "btnIOFormat")
        Me.btnIOFormat.Name = "btnIOFormat"
        Me.ToolTip1.SetToolTip(Me.btnIOFormat, resources.GetString("btnIOFormat.ToolTip"))
        Me.btnIOFormat.UseVisualStyleBackColor = True
        '
        'txtPackage
        '
        Me.txtPackage.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPackage, "txtPackage")
        Me.txtPackage.Name = "txtPackage"
        Me.txtPackage.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtPackage, resources.GetString("txtPackage.ToolTip"))
        '
        'lblSetSize
        '
        resources.ApplyResources(Me.lblSetSize, "lblSetSize")
        Me.lblSetSize.Name = "lblSetSize"
        '
        'lblICPkg
        '
        resources.ApplyResources(Me.lblICPkg, "lblICPkg")
        Me.lblICPkg.Name = "lblICPkg"
        Me.ToolTip1.SetToolTip(Me.lblICPkg, resources.GetString("lblICPkg.ToolTip"))
        '
        'txtAdapter
        '
        Me.txtAdapter.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAdapter, "txtAdapter")
        Me.txtAdapter.Name = "txtAdapter"
        Me.txtAdapter.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtAdapter, resources.GetString("txtAdapter.ToolTip"))
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'chkSecFuse
        '
        resources.ApplyResources(Me.chkSecFuse, "chkSecFuse")
        Me.chkSecFuse.Name = "chkSecFuse"
        Me.ToolTip1.SetToolTip(Me.chkSecFuse, resources.GetString("chkSecFuse.ToolTip"))
        Me.chkSecFuse.UseVisualStyleBackColor = True
        '
        'txtVer
        '
        Me.txtVer.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtVer, "txtVer")
        Me.txtVer.Name = "txtVer"
        Me.txtVer.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtVer, resources.GetString("txtVer.ToolTip"))
        '
        'txtFam_Pin
        '
        Me.txtFam_Pin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFam_Pin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtFam_Pin, "txtFam_Pin")
        Me.txtFam_Pin.Name = "txtFam_Pin"
        Me.ToolTip1.SetToolTip(Me.txtFam_Pin, resources.GetString("txtFam_Pin.ToolTip"))
        '
        'chkIDChk
        '
        resources.ApplyResources(Me.chkIDChk, "chkIDChk")
        Me.chkIDChk.Name = "chkIDChk"
        Me.ToolTip1.SetToolTip(Me.chkIDChk, resources.GetString("chkIDChk.ToolTip"))
        Me.chkIDChk.UseVisualStyleBackColor = True
        '
        'txtPartNumber
        '
        Me.txtPartNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtPartNumber, "txtPartNumber")
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtPartNumber, resources.GetString("txtPartNumber.ToolTip"))
        '
        'txtCompany
        '
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtCompany, resources.GetString("txtCompany.ToolTip"))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'lblAdapter
        '
        resources.ApplyResources(Me.lblAdapter, "lblAdapter")
        Me.lblAdapter.Name = "lblAdapter"
        Me.ToolTip1.SetToolTip(Me.lblAdapter, resources.GetString("lblAdapter.ToolTip"))
        '
        'lblFamPin
        '
        resources.ApplyResources(Me.lblFamPin, "lblFamPin")
        Me.lblFamPin.Name = "lblFamPin"
        Me.ToolTip1.SetToolTip(Me.lblFamPin, resources.GetString("lblFamPin.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'lblPgmVer
        '
        resources.ApplyResources(Me.lblPgmVer, "lblPgmVer")
        Me.lblPgmVer.Name = "lblPgmVer"
        Me.ToolTip1.SetToolTip(Me.lblPgmVer, resources.GetString("lblPgmVer.ToolTip"))
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label11
        '
        Me.Label11.AllowDrop = True
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtWordSize
        '
        Me.txtWordSize.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtWordSize, "txtWordSize")
        Me.txtWordSize.Name = "txtWordSize"
        Me.txtWordSize.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtWordSize, resources.GetString("txtWordSize.ToolTip"))
        '
        'txtStartDevAddr
        '
        Me.txtStartDevAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStartDevAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtStartDevAddr, "txtStartDevAddr")
        Me.txtStartDevAddr.Name = "txtStartDevAddr"
        Me.ToolTip1.SetToolTip(Me.txtStartDevAddr, resources.GetString("txtStartDevAddr.ToolTip"))
        '
        'txtStartRAMAddr
        '
        Me.txtStartRAMAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStartRAMAddr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtStartRAMAddr, "txtStartRAMAddr")
        Me.txtStartRAMAddr.Name = "txtStartRAMAddr"
        Me.ToolTip1.SetToolTip(Me.txtStartRAMAddr, resources.GetString("txtStartRAMAddr.ToolTip"))
        '
        'txtBlockSize
        '
        Me.txtBlockSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBlockSize.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtBlockSize, "txtBlockSize")
        Me.txtBlockSize.Name = "txtBlockSize"
        Me.ToolTip1.SetToolTip(Me.txtBlockSize, resources.GetString("txtBlockSize.ToolTip"))
        '
        'txtIO_Offset
        '
        Me.txtIO_Offset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIO_Offset.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtIO_Offset, "txtIO_Offset")
        Me.txtIO_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIO_Offset.Name = "txtIO_Offset"
        Me.ToolTip1.SetToolTip(Me.txtIO_Offset, resources.GetString("txtIO_Offset.ToolTip"))
        '
        'btnShowExtras
        '
        resources.ApplyResources(Me.btnShowExtras, "btnShowExtras")
        Me.btnShowExtras.ForeColor = System.Drawing.Color.Blue
        Me.btnShowExtras.Name = "btnShowExtras"
        Me.btnShowExtras.UseVisualStyleBackColor = True
        '
        'btnShowMore
        '
        resources.ApplyResources(Me.btnShowMore, "btnShowMore")
        Me.btnShowMore.ForeColor = System.Drawing.Color.Blue
        Me.btnShowMore.Name = "btnShowMore"
        Me.btnShowMore.UseVisualStyleBackColor = True
        '
        'btnCreateFile
        '
        resources.ApplyResources(Me.btnCreateFile, "btnCreateFile")
        Me.btnCreateFile.ForeColor = System.Drawing.Color.Maroon
        Me.btnCreateFile.Name = "btnCreateFile"
        Me.ToolTip1.SetToolTip(Me.btnCreateFile, resources.GetString("btnCreateFile.ToolTip"))
        Me.btnCreateFile.UseVisualStyleBackColor = True
        '
        'btnLoadFile
        '
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        Me.btnLoadFile.ForeColor = System.Drawing.Color.Maroon
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.ToolTip1.SetToolTip(Me.btnLoadFile, resources.GetString("btnLoadFile.ToolTip"))
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'btnEndian
        '
        resources.ApplyResources(Me.btnEndian, "btnEndian")
        Me.btnEndian.BackColor = System.Drawing.Color.Silver
        Me.btnEndian.Name = "btnEndian"
        Me.ToolTip1.SetToolTip(Me.btnEndian, resources.GetString("btnEndian.ToolTip"))
        Me.btnEndian.UseVisualStyleBackColor = True
        '
        'btnXlateFile
        '
        resources.ApplyResources(Me.btnXlateFile, "btnXlateFile")
        Me.btnXlateFile.Name = "btnXlateFile"
        Me.ToolTip1.SetToolTip(Me.btnXlateFile, resources.GetString("btnXlateFile.ToolTip"))
        Me.btnXlateFile.UseVisualStyleBackColor = True
        '
        'btnUpload
        '
        Me.btnUpload.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnUpload, "btnUpload")
        Me.btnUpload.Name = "btnUpload"
        Me.ToolTip1.SetToolTip(Me.btnUpload, resources.GetString("btnUpload.ToolTip"))
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'btnMergeFiles
        '
        Me.btnMergeFiles.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnMergeFiles, "btnMergeFiles")
        Me.btnMergeFiles.Name = "btnMergeFiles"
        Me.ToolTip1.SetToolTip(Me.btnMergeFiles, resources.GetString("btnMergeFiles.ToolTip"))
        Me.btnMergeFiles.UseVisualStyleBackColor = True
        '
        'btnHandshake
        '
        Me.btnHandshake.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnHandshake, "btnHandshake")
        Me.btnHandshake.Name = "btnHandshake"
        Me.ToolTip1.SetToolTip(Me.btnHandshake, resources.GetString("btnHandshake.ToolTip"))
        Me.btnHandshake.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnAbout, "btnAbout")
        Me.btnAbout.Name = "btnAbout"
        Me.ToolTip1.SetToolTip(Me.btnAbout, resources.GetString("btnAbout.ToolTip"))
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnCalculator
        '
        resources.ApplyResources(Me.btnCalculator, "btnCalculator")
        Me.btnCalculator.Name = "btnCalculator"
        Me.ToolTip1.SetToolTip(Me.btnCalculator, resources.GetString("btnCalculator.ToolTip"))
        Me.btnCalculator.UseVisualStyleBackColor = True
        '
        'btnSendFamPin
        '
        resources.ApplyResources(Me.btnSendFamPin, "btnSendFamPin")
        Me.btnSendFamPin.Name = "btnSendFamPin"
        Me.ToolTip1.SetToolTip(Me.btnSendFamPin, resources.GetString("btnSendFamPin.ToolTip"))
        Me.btnSendFamPin.UseVisualStyleBackColor = True
        '
        'grpComm
        '
        Me.grpComm.Controls.Add(Me.btnTerminal)
        Me.grpComm.Controls.Add(Me.btnEditLPT)
        Me.grpComm.Controls.Add(Me.txtPollingActive)
        Me.grpComm.Controls.Add(Me.rbtBaud38400)
        Me.grpComm.Controls.Add(Me.lblSerialConfig)
        Me.grpComm.Controls.Add(Me.btnLstPorts)
        Me.grpComm.Controls.Add(Me.rbtBaud19200)
        Me.grpComm.Controls.Add(Me.lbxCOMMPort)
        Me.grpComm.Controls.Add(Me.rbtBaud9600)
        Me.grpComm.Controls.Add(Me.btnTestCOMMPort)
        resources.ApplyResources(Me.grpComm, "grpComm")
        Me.grpComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpComm.Name = "grpComm"
        Me.grpComm.TabStop = False
        '
        'btnTerminal
        '
        resources.ApplyResources(Me.btnTerminal, "btnTerminal")
        Me.btnTerminal.Name = "btnTerminal"
        Me.ToolTip1.SetToolTip(Me.btnTerminal, resources.GetString("btnTerminal.ToolTip"))
        Me.btnTerminal.UseVisualStyleBackColor = True
        '
        'btnEditLPT
        '
        resources.ApplyResources(Me.btnEditLPT, "btnEditLPT")
        Me.btnEditLPT.Name = "btnEditLPT"
        Me.ToolTip1.SetToolTip(Me.btnEditLPT, resources.GetString("btnEditLPT.ToolTip"))
        Me.btnEditLPT.UseVisualStyleBackColor = True
        '
        'txtPollingActive
        '
        resources.ApplyResources(Me.txtPollingActive, "txtPollingActive")
        Me.txtPollingActive.Name = "txtPollingActive"
        Me.ToolTip1.SetToolTip(Me.txtPollingActive, resources.GetString("txtPollingActive.ToolTip"))
        '
        'rbtBaud38400
        '
        resources.ApplyResources(Me.rbtBaud38400, "rbtBaud38400")
        Me.rbtBaud38400.Name = "rbtBaud38400"
        Me.rbtBaud38400.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbtBaud38400, resources.GetString("rbtBaud38400.ToolTip"))
        Me.rbtBaud38400.UseVisualStyleBackColor = True
        '
        'lblSerialConfig
        '
        resources.ApplyResources(Me.lblSerialConfig, "lblSerialConfig")
        Me.lblSerialConfig.Name = "lblSerialConfig"
        Me.ToolTip1.SetToolTip(Me.lblSerialConfig, resources.GetString("lblSerialConfig.ToolTip"))
        '
        'btnLstPorts
        '
        resources.ApplyResources(Me.btnLstPorts, "btnLstPorts")
        Me.btnLstPorts.Name = "btnLstPorts"
        Me.ToolTip1.SetToolTip(Me.btnLstPorts, resources.GetString("btnLstPorts.ToolTip"))
        Me.btnLstPorts.UseVisualStyleBackColor = True
        '
        'rbtBaud19200
        '
        resources.ApplyResources(Me.rbtBaud19200, "rbtBaud19200")
        Me.rbtBaud19200.Name = "rbtBaud19200"
        Me.rbtBaud19200.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbtBaud19200, resources.GetString("rbtBaud19200.ToolTip"))
        Me.rbtBaud19200.UseVisualStyleBackColor = True
        '
        'lbxCOMMPort
        '
        resources.ApplyResources(Me.lbxCOMMPort, "lbxCOMMPort")
        Me.lbxCOMMPort.FormattingEnabled = True
        Me.lbxCOMMPort.Name = "lbxCOMMPort"
        Me.ToolTip1.SetToolTip(Me.lbxCOMMPort, resources.GetString("lbxCOMMPort.ToolTip"))
        '
        'rbtBaud9600
        '
        resources.ApplyResources(Me.rbtBaud9600, "rbtBaud9600")
        Me.rbtBaud9600.Checked = True
        Me.rbtBaud9600.Name = "rbtBaud9600"
        Me.rbtBaud9600.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbtBaud9600, resources.GetString("rbtBaud9600.ToolTip"))
        Me.rbtBaud9600.UseVisualStyleBackColor = True
        '
        'chkQkConnect
        '
        resources.ApplyResources(Me.chkQkConnect, "chkQkConnect")
        Me.chkQkConnect.Name = "chkQkConnect"
        Me.ToolTip1.SetToolTip(Me.chkQkConnect, resources.GetString("chkQkConnect.ToolTip"))
        Me.chkQkConnect.UseVisualStyleBackColor = True
        '
        'chkEnable
        '
        resources.ApplyResources(Me.chkEnable, "chkEnable")
        Me.chkEnable.BackColor = System.Drawing.Color.Silver
        Me.chkEnable.Name = "chkEnable"
        Me.ToolTip1.SetToolTip(Me.chkEnable, resources.GetString("chkEnable.ToolTip"))
        Me.chkEnable.UseVisualStyleBackColor = True
        '
        'btnRS232Hints
        '
        resources.ApplyResources(Me.btnRS232Hints, "btnRS232Hints")
        Me.btnRS232Hints.BackColor = System.Drawing.Color.PowderBlue
        Me.btnRS232Hints.Name = "btnRS232Hints"
        Me.ToolTip1.SetToolTip(Me.btnRS232Hints, resources.GetString("btnRS232Hints.ToolTip"))
        Me.btnRS232Hints.UseVisualStyleBackColor = True
        '
        'chkLRead
        '
        resources.ApplyResources(Me.chkLRead, "chkLRead")
        Me.chkLRead.Name = "chkLRead"
        Me.ToolTip1.SetToolTip(Me.chkLRead, resources.GetString("chkLRead.ToolTip"))
        Me.chkLRead.UseVisualStyleBackColor = True
        '
        'chkSRead
        '
        resources.ApplyResources(Me.chkSRead, "chkSRead")
        Me.chkSRead.Checked = True
        Me.chkSRead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSRead.Name = "chkSRead"
        Me.ToolTip1.SetToolTip(Me.chkSRead, resources.GetString("chkSRead.ToolTip"))
        Me.chkSRead.UseVisualStyleBackColor = True
        '
        'btnSendCmd
        '
        Me.btnSendCmd.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnSendCmd, "btnSendCmd")
        Me.btnSendCmd.Name = "btnSendCmd"
        Me.ToolTip1.SetToolTip(Me.btnSendCmd, resources.GetString("btnSendCmd.ToolTip"))
        Me.btnSendCmd.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        '
        'btnErrorCodes
        '
        resources.ApplyResources(Me.btnErrorCodes, "btnErrorCodes")
        Me.btnErrorCodes.Name = "btnErrorCodes"
        Me.ToolTip1.SetToolTip(Me.btnErrorCodes, resources.GetString("btnErrorCodes.ToolTip"))
        Me.btnErrorCodes.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.ToolTip1.SetToolTip(Me.btnSaveSettings, resources.GetString("btnSaveSettings.ToolTip"))
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnGetSettings
        '
        resources.ApplyResources(Me.btnGetSettings, "btnGetSettings")
        Me.btnGetSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGetSettings.Name = "btnGetSettings"
        Me.ToolTip1.SetToolTip(Me.btnGetSettings, resources.GetString("btnGetSettings.ToolTip"))
        Me.btnGetSettings.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'chkShowInfo
        '
        resources.ApplyResources(Me.chkShowInfo, "chkShowInfo")
        Me.chkShowInfo.BackColor = System.Drawing.Color.PowderBlue
        Me.chkShowInfo.Name = "chkShowInfo"
        Me.ToolTip1.SetToolTip(Me.chkShowInfo, resources.GetString("chkShowInfo.ToolTip"))
        Me.chkShowInfo.UseVisualStyleBackColor = False
        '
        'chkPrgBar
        '
        resources.ApplyResources(Me.chkPrgBar, "chkPrgBar")
        Me.chkPrgBar.Checked = True
        Me.chkPrgBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrgBar.Name = "chkPrgBar"
        Me.ToolTip1.SetToolTip(Me.chkPrgBar, resources.GetString("chkPrgBar.ToolTip"))
        Me.chkPrgBar.UseVisualStyleBackColor = True
        '
        'btnFindDevice
        '
        resources.ApplyResources(Me.btnFindDevice, "btnFindDevice")
        Me.btnFindDevice.Name = "btnFindDevice"
        Me.ToolTip1.SetToolTip(Me.btnFindDevice, resources.GetString("btnFindDevice.ToolTip"))
        Me.btnFindDevice.UseVisualStyleBackColor = True
        '
        'btnTip
        '
        resources.ApplyResources(Me.btnTip, "btnTip")
        Me.btnTip.Name = "btnTip"
        Me.ToolTip1.SetToolTip(Me.btnTip, resources.GetString("btnTip.ToolTip"))
        Me.btnTip.UseVisualStyleBackColor = True
        '
        'btnIOP
        '
        Me.btnIOP.AllowDrop = True
        resources.ApplyResources(Me.btnIOP, "btnIOP")
        Me.btnIOP.Name = "btnIOP"
        Me.ToolTip1.SetToolTip(Me.btnIOP, resources.GetString("btnIOP.ToolTip"))
        Me.btnIOP.UseVisualStyleBackColor = True
        '
        'txtError
        '
        Me.txtError.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtError.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtError, "txtError")
        Me.txtError.Name = "txtError"
        Me.ToolTip1.SetToolTip(Me.txtError, resources.GetString("txtError.ToolTip"))
        '
        'btnViewRAM
        '
        resources.ApplyResources(Me.btnViewRAM, "btnViewRAM")
        Me.btnViewRAM.Name = "btnViewRAM"
        Me.ToolTip1.SetToolTip(Me.btnViewRAM, resources.GetString("btnViewRAM.ToolTip"))
        Me.btnViewRAM.UseVisualStyleBackColor = True
        '
        'rb256
        '
        resources.ApplyResources(Me.rb256, "rb256")
        Me.rb256.Checked = True
        Me.rb256.Name = "rb256"
        Me.rb256.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rb256, resources.GetString("rb256.ToolTip"))
        Me.rb256.UseVisualStyleBackColor = True
        '
        'rb512
        '
        resources.ApplyResources(Me.rb512, "rb512")
        Me.rb512.Name = "rb512"
        Me.ToolTip1.SetToolTip(Me.rb512, resources.GetString("rb512.ToolTip"))
        Me.rb512.UseVisualStyleBackColor = True
        '
        'btnVerDev
        '
        resources.ApplyResources(Me.btnVerDev, "btnVerDev")
        Me.btnVerDev.Name = "btnVerDev"
        Me.ToolTip1.SetToolTip(Me.btnVerDev, resources.GetString("btnVerDev.ToolTip"))
        Me.btnVerDev.UseVisualStyleBackColor = True
        '
        'txtFileCS
        '
        Me.txtFileCS.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFileCS, "txtFileCS")
        Me.txtFileCS.Name = "txtFileCS"
        Me.ToolTip1.SetToolTip(Me.txtFileCS, resources.GetString("txtFileCS.ToolTip"))
        '
        'btnBlankCheck
        '
        resources.ApplyResources(Me.btnBlankCheck, "btnBlankCheck")
        Me.btnBlankCheck.Name = "btnBlankCheck"
        Me.ToolTip1.SetToolTip(Me.btnBlankCheck, resources.GetString("btnBlankCheck.ToolTip"))
        Me.btnBlankCheck.UseVisualStyleBackColor = True
        '
        'btnChkSum
        '
        resources.ApplyResources(Me.btnChkSum, "btnChkSum")
        Me.btnChkSum.Name = "btnChkSum"
        Me.ToolTip1.SetToolTip(Me.btnChkSum, resources.GetString("btnChkSum.ToolTip"))
        Me.btnChkSum.UseVisualStyleBackColor = True
        '
        'btnDevID
        '
        resources.ApplyResources(Me.btnDevID, "btnDevID")
        Me.btnDevID.Name = "btnDevID"
        Me.ToolTip1.SetToolTip(Me.btnDevID, resources.GetString("btnDevID.ToolTip"))
        Me.btnDevID.UseVisualStyleBackColor = True
        '
        'txtDevID
        '
        Me.txtDevID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDevID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtDevID, "txtDevID")
        Me.txtDevID.Name = "txtDevID"
        Me.ToolTip1.SetToolTip(Me.txtDevID, resources.GetString("txtDevID.ToolTip"))
        '
        'txtRAMCS
        '
        Me.txtRAMCS.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRAMCS, "txtRAMCS")
        Me.txtRAMCS.Name = "txtRAMCS"
        Me.txtRAMCS.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtRAMCS, resources.GetString("txtRAMCS.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'btnIllegalBitTest
        '
        resources.ApplyResources(Me.btnIllegalBitTest, "btnIllegalBitTest")
        Me.btnIllegalBitTest.Name = "btnIllegalBitTest"
        Me.ToolTip1.SetToolTip(Me.btnIllegalBitTest, resources.GetString("btnIllegalBitTest.ToolTip"))
        Me.btnIllegalBitTest.UseVisualStyleBackColor = True
        '
        'btnClrRAM
        '
        resources.ApplyResources(Me.btnClrRAM, "btnClrRAM")
        Me.btnClrRAM.ForeColor = System.Drawing.Color.Maroon
        Me.btnClrRAM.Name = "btnClrRAM"
        Me.ToolTip1.SetToolTip(Me.btnClrRAM, resources.GetString("btnClrRAM.ToolTip"))
        Me.btnClrRAM.UseVisualStyleBackColor = True
        '
        'txtVerifyDev
        '
        Me.txtVerifyDev.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtVerifyDev, "txtVerifyDev")
        Me.txtVerifyDev.Name = "txtVerifyDev"
        Me.txtVerifyDev.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtVerifyDev, resources.GetString("txtVerifyDev.ToolTip"))
        '
        'txtBytesFromRam
        '
        Me.txtBytesFromRam.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtBytesFromRam, "txtBytesFromRam")
        Me.txtBytesFromRam.Name = "txtBytesFromRam"
        Me.txtBytesFromRam.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBytesFromRam, resources.GetString("txtBytesFromRam.ToolTip"))
        '
        'lblRAMBytes
        '
        resources.ApplyResources(Me.lblRAMBytes, "lblRAMBytes")
        Me.lblRAMBytes.Name = "lblRAMBytes"
        Me.ToolTip1.SetToolTip(Me.lblRAMBytes, resources.GetString("lblRAMBytes.ToolTip"))
        '
        'txtFileBytes
        '
        Me.txtFileBytes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtFileBytes, "txtFileBytes")
        Me.txtFileBytes.Name = "txtFileBytes"
        Me.txtFileBytes.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtFileBytes, resources.GetString("txtFileBytes.ToolTip"))
        '
        'lblFileBytes
        '
        resources.ApplyResources(Me.lblFileBytes, "lblFileBytes")
        Me.lblFileBytes.Name = "lblFileBytes"
        Me.ToolTip1.SetToolTip(Me.lblFileBytes, resources.GetString("lblFileBytes.ToolTip"))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.ToolTip1.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'chkOpnHxD
        '
        resources.ApplyResources(Me.chkOpnHxD, "chkOpnHxD")
        Me.chkOpnHxD.BackColor = System.Drawing.Color.Moccasin
        Me.chkOpnHxD.Name = "chkOpnHxD"
        Me.ToolTip1.SetToolTip(Me.chkOpnHxD, resources.GetString("chkOpnHxD.ToolTip"))
        Me.chkOpnHxD.UseVisualStyleBackColor = False
        '
        'chkOpnNP
        '
        resources.ApplyResources(Me.chkOpnNP, "chkOpnNP")
        Me.chkOpnNP.BackColor = System.Drawing.Color.Moccasin
        Me.chkOpnNP.Name = "chkOpnNP"
        Me.ToolTip1.SetToolTip(Me.chkOpnNP, resources.GetString("chkOpnNP.ToolTip"))
        Me.chkOpnNP.UseVisualStyleBackColor = False
        '
        'btnCRC_Chk
        '
        resources.ApplyResources(Me.btnCRC_Chk, "btnCRC_Chk")
        Me.btnCRC_Chk.Name = "btnCRC_Chk"
        Me.ToolTip1.SetToolTip(Me.btnCRC_Chk, resources.GetString("btnCRC_Chk.ToolTip"))
        Me.btnCRC_Chk.UseVisualStyleBackColor = True
        '
        'txtCRC32
        '
        Me.txtCRC32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtCRC32, "txtCRC32")
        Me.txtCRC32.Name = "txtCRC32"
        Me.ToolTip1.SetToolTip(Me.txtCRC32, resources.GetString("txtCRC32.ToolTip"))
        '
        'txtFlukeSig
        '
        Me.txtFlukeSig.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlukeSig, "txtFlukeSig")
        Me.txtFlukeSig.Name = "txtFlukeSig"
        Me.ToolTip1.SetToolTip(Me.txtFlukeSig, resources.GetString("txtFlukeSig.ToolTip"))
        '
        'btnFluke_Chk
        '
        resources.ApplyResources(Me.btnFluke_Chk, "btnFluke_Chk")
        Me.btnFluke_Chk.Name = "btnFluke_Chk"
        Me.ToolTip1.SetToolTip(Me.btnFluke_Chk, resources.GetString("btnFluke_Chk.ToolTip"))
        Me.btnFluke_Chk.UseVisualStyleBackColor = True
        '
        'chkDirectFileDialog
        '
        resources.ApplyResources(Me.chkDirectFileDialog, "chkDirectFileDialog")
        Me.chkDirectFileDialog.BackColor = System.Drawing.Color.GreenYellow
        Me.chkDirectFileDialog.Name = "chkDirectFileDialog"
        Me.ToolTip1.SetToolTip(Me.chkDirectFileDialog, resources.GetString("chkDirectFileDialog.ToolTip"))
        Me.chkDirectFileDialog.UseVisualStyleBackColor = False
        '
        'chkSameFile
        '
        resources.ApplyResources(Me.chkSameFile, "chkSameFile")
        Me.chkSameFile.BackColor = System.Drawing.Color.GreenYellow
        Me.chkSameFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSameFile.Name = "chkSameFile"
        Me.ToolTip1.SetToolTip(Me.chkSameFile, resources.GetString("chkSameFile.ToolTip"))
        Me.chkSameFile.UseVisualStyleBackColor = False
        '
        'btnFillRAM
        '
        resources.ApplyResources(Me.btnFillRAM, "btnFillRAM")
        Me.btnFillRAM.ForeColor = System.Drawing.Color.Maroon
        Me.btnFillRAM.Name = "btnFillRAM"
        Me.ToolTip1.SetToolTip(Me.btnFillRAM, resources.GetString("btnFillRAM.ToolTip"))
        Me.btnFillRAM.UseVisualStyleBackColor = True
        '
        'chkNoFile
        '
        resources.ApplyResources(Me.chkNoFile, "chkNoFile")
        Me.chkNoFile.BackColor = System.Drawing.Color.GreenYellow
        Me.chkNoFile.Name = "chkNoFile"
        Me.ToolTip1.SetToolTip(Me.chkNoFile, resources.GetString("chkNoFile.ToolTip"))
        Me.chkNoFile.UseVisualStyleBackColor = False
        '
        'chkRepeat
        '
        resources.ApplyResources(Me.chkRepeat, "chkRepeat")
        Me.chkRepeat.BackColor = System.Drawing.Color.GreenYellow
        Me.chkRepeat.Name = "chkRepeat"
        Me.ToolTip1.SetToolTip(Me.chkRepeat, resources.GetString("chkRepeat.ToolTip"))
        Me.chkRepeat.UseVisualStyleBackColor = False
        '
        'txtRptCnt
        '
        resources.ApplyResources(Me.txtRptCnt, "txtRptCnt")
        Me.txtRptCnt.Name = "txtRptCnt"
        Me.txtRptCnt.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtRptCnt, resources.GetString("txtRptCnt.ToolTip"))
        '
        'txtDataFile
        '
        Me.txtDataFile.AllowDrop = True
        Me.txtDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtDataFile, "txtDataFile")
        Me.txtDataFile.Name = "txtDataFile"
        Me.ToolTip1.SetToolTip(Me.txtDataFile, resources.GetString("txtDataFile.ToolTip"))
        '
        'chkAutoPoll
        '
        resources.ApplyResources(Me.chkAutoPoll, "chkAutoPoll")
        Me.chkAutoPoll.Name = "chkAutoPoll"
        Me.ToolTip1.SetToolTip(Me.chkAutoPoll, resources.GetString("chkAutoPoll.ToolTip"))
        Me.chkAutoPoll.UseVisualStyleBackColor = True
        '
        'txtElapsedTime
        '
        resources.ApplyResources(Me.txtElapsedTime, "txtElapsedTime")
        Me.txtElapsedTime.Name = "txtElapsedTime"
        Me.txtElapsedTime.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtElapsedTime, resources.GetString("txtElapsedTime.ToolTip"))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.ToolTip1.SetToolTip(Me.Label28, resources.GetString("Label28.ToolTip"))
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        Me.ToolTip1.SetToolTip(Me.Label26, resources.GetString("Label26.ToolTip"))
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        Me.ToolTip1.SetToolTip(Me.Label27, resources.GetString("Label27.ToolTip"))
        '
        'btnAboutCRC32
        '
        resources.ApplyResources(Me.btnAboutCRC32, "btnAboutCRC32")
        Me.btnAboutCRC32.BackColor = System.Drawing.Color.Silver
        Me.btnAboutCRC32.Name = "btnAboutCRC32"
        Me.ToolTip1.SetToolTip(Me.btnAboutCRC32, resources.GetString("btnAboutCRC32.ToolTip"))
        Me.btnAboutCRC32.UseVisualStyleBackColor = False
        '
        'lblSmChk
        '
        resources.ApplyResources(Me.lblSmChk, "lblSmChk")
        Me.lblSmChk.Name = "lblSmChk"
        Me.ToolTip1.SetToolTip(Me.lblSmChk, resources.GetString("lblSmChk.ToolTip"))
        '
        'btnUsiteReboot
        '
        resources.ApplyResources(Me.btnUsiteReboot, "btnUsiteReboot")
        Me.btnUsiteReboot.Name = "btnUsiteReboot"
        Me.ToolTip1.SetToolTip(Me.btnUsiteReboot, resources.GetString("btnUsiteReboot.ToolTip"))
        Me.btnUsiteReboot.UseVisualStyleBackColor = True
        '
        'chkTitle
        '
        resources.ApplyResources(Me.chkTitle, "chkTitle")
        Me.chkTitle.Name = "chkTitle"
        Me.ToolTip1.SetToolTip(Me.chkTitle, resources.GetString("chkTitle.ToolTip"))
        Me.chkTitle.UseMnemonic = False
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.ToolTip1.SetToolTip(Me.Label18, resources.GetString("Label18.ToolTip"))
        '
        'txtFillHex
        '
        Me.txtFillHex.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtFillHex, "txtFillHex")
        Me.txtFillHex.Name = "txtFillHex"
        Me.ToolTip1.SetToolTip(Me.txtFillHex, resources.GetString("txtFillHex.ToolTip"))
        '
        'btnSplitShuffle
        '
        resources.ApplyResources(Me.btnSplitShuffle, "btnSplitShuffle")
        Me.btnSplitShuffle.ForeColor = System.Drawing.Color.Maroon
        Me.btnSplitShuffle.Name = "btnSplitShuffle"
        Me.ToolTip1.SetToolTip(Me.btnSplitShuffle, resources.GetString("btnSplitShuffle.ToolTip"))
        Me.btnSplitShuffle.UseVisualStyleBackColor = True
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        Me.ToolTip1.SetToolTip(Me.Label40, resources.GetString("Label40.ToolTip"))
        '
        'txtXOR
        '
        Me.txtXOR.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtXOR, "txtXOR")
        Me.txtXOR.Name = "txtXOR"
        Me.ToolTip1.SetToolTip(Me.txtXOR, resources.GetString("txtXOR.ToolTip"))
        '
        'btnCloseSerial
        '
        resources.ApplyResources(Me.btnCloseSerial, "btnCloseSerial")
        Me.btnCloseSerial.Name = "btnCloseSerial"
        Me.ToolTip1.SetToolTip(Me.btnCloseSerial, resources.GetString("btnCloseSerial.ToolTip"))
        Me.btnCloseSerial.UseVisualStyleBackColor = True
        '
        'txtBytesToRam
        '
        Me.txtBytesToRam.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtBytesToRam, "txtBytesToRam")
        Me.txtBytesToRam.Name = "txtBytesToRam"
        Me.txtBytesToRam.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBytesToRam, resources.GetString("txtBytesToRam.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'rb1024
        '
        resources.ApplyResources(Me.rb1024, "rb1024")
        Me.rb1024.Name = "rb1024"
        Me.ToolTip1.SetToolTip(Me.rb1024, resources.GetString("rb1024.ToolTip"))
        Me.rb1024.UseVisualStyleBackColor = True
        '
        'rbSet1
        '
        resources.ApplyResources(Me.rbSet1, "rbSet1")
        Me.rbSet1.Checked = True
        Me.rbSet1.Name = "rbSet1"
        Me.rbSet1.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbSet1, resources.GetString("rbSet1.ToolTip"))
        Me.rbSet1.UseVisualStyleBackColor = True
        '
        'rbSet2
        '
        resources.ApplyResources(Me.rbSet2, "rbSet2")
        Me.rbSet2.Name = "rbSet2"
        Me.ToolTip1.SetToolTip(Me.rbSet2, resources.GetString("rbSet2.ToolTip"))
        Me.rbSet2.UseVisualStyleBackColor = True
        '
        'grpSettings
        '
        Me.grpSettings.Controls.Add(Me.rbSet2)
        Me.grpSettings.Controls.Add(Me.rbSet1)
        resources.ApplyResources(Me.grpSettings, "grpSettings")
        Me.grpSettings.Name = "grpSettings"
        Me.grpSettings.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpSettings, resources.GetString("grpSettings.ToolTip"))
        '
        'chkHiSpeed
        '
        resources.ApplyResources(Me.chkHiSpeed, "chkHiSpeed")
        Me.chkHiSpeed.Name = "chkHiSpeed"
        Me.ToolTip1.SetToolTip(Me.chkHiSpeed, resources.GetString("chkHiSpeed.ToolTip"))
        Me.chkHiSpeed.UseVisualStyleBackColor = True
        '
        'txtBaudDelay
        '
        resources.ApplyResources(Me.txtBaudDelay, "txtBaudDelay")
        Me.txtBaudDelay.Name = "txtBaudDelay"
        Me.ToolTip1.SetToolTip(Me.txtBaudDelay, resources.GetString("txtBaudDelay.ToolTip"))
        '
        'rb2048
        '
        resources.ApplyResources(Me.rb2048, "rb2048")
        Me.rb2048.Name = "rb2048"
        Me.ToolTip1.SetToolTip(Me.rb2048, resources.GetString("rb2048.ToolTip"))
        Me.rb2048.UseVisualStyleBackColor = True
        '
        'chkMute
        '
        resources.ApplyResources(Me.chkMute, "chkMute")
        Me.chkMute.BackColor = System.Drawing.Color.PowderBlue
        Me.chkMute.Name = "chkMute"
        Me.ToolTip1.SetToolTip(Me.chkMute, resources.GetString("chkMute.ToolTip"))
        Me.chkMute.UseVisualStyleBackColor = False
        '
        'btnOpenCalc
        '
        resources.ApplyResources(Me.btnOpenCalc, "btnOpenCalc")
        Me.btnOpenCalc.BackColor = System.Drawing.Color.Silver
        Me.btnOpenCalc.Name = "btnOpenCalc"
        Me.ToolTip1.SetToolTip(Me.btnOpenCalc, resources.GetString("btnOpenCalc.ToolTip"))
        Me.btnOpenCalc.UseVisualStyleBackColor = True
        '
        'chkNoXfer
        '
        resources.ApplyResources(Me.chkNoXfer, "chkNoXfer")
        Me.chkNoXfer.BackColor = System.Drawing.Color.GreenYellow
        Me.chkNoXfer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoXfer.Name = "chkNoXfer"
        Me.ToolTip1.SetToolTip(Me.chkNoXfer, resources.GetString("chkNoXfer.ToolTip"))
        Me.chkNoXfer.UseVisualStyleBackColor = False
        '
        'btnCRC32Output
        '
        resources.ApplyResources(Me.btnCRC32Output, "btnCRC32Output")
        Me.btnCRC32Output.ForeColor = System.Drawing.Color.Maroon
        Me.btnCRC32Output.Name = "btnCRC32Output"
        Me.ToolTip1.SetToolTip(Me.btnCRC32Output, resources.GetString("btnCRC32Output.ToolTip"))
        Me.btnCRC32Output.UseVisualStyleBackColor = True
        '
        'btnCRC32Input
        '
        resources.ApplyResources(Me.btnCRC32Input, "btnCRC32Input")
        Me.btnCRC32Input.ForeColor = System.Drawing.Color.Maroon
        Me.btnCRC32Input.Name = "btnCRC32Input"
        Me.ToolTip1.SetToolTip(Me.btnCRC32Input, resources.GetString("btnCRC32Input.ToolTip"))
        Me.btnCRC32Input.UseVisualStyleBackColor = True
        '
        'chkSameOutFile
        '
        resources.ApplyResources(Me.chkSameOutFile, "chkSameOutFile")
        Me.chkSameOutFile.BackColor = System.Drawing.Color.GreenYellow
        Me.chkSameOutFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSameOutFile.Name = "chkSameOutFile"
        Me.ToolTip1.SetToolTip(Me.chkSameOutFile, resources.GetString("chkSameOutFile.ToolTip"))
        Me.chkSameOutFile.UseVisualStyleBackColor = False
        '
        'txtCRC16
        '
        Me.txtCRC16.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtCRC16, "txtCRC16")
        Me.txtCRC16.Name = "txtCRC16"
        Me.ToolTip1.SetToolTip(Me.txtCRC16, resources.GetString("txtCRC16.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.ToolTip1.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'btnDnLd
        '
        Me.btnDnLd.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.btnDnLd, "btnDnLd")
        Me.btnDnLd.Name = "btnDnLd"
        Me.ToolTip1.SetToolTip(Me.btnDnLd, resources.GetString("btnDnLd.ToolTip"))
        Me.btnDnLd.UseVisualStyleBackColor = True
        '
        'txtBytes2RAM
        '
        Me.txtBytes2RAM.BackColor = System.Drawing.Color.LightCyan
        resources.ApplyResources(Me.txtBytes2RAM, "txtBytes2RAM")
        Me.txtBytes2RAM.Name = "txtBytes2RAM"
        Me.txtBytes2RAM.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBytes2RAM, resources.GetString("txtBytes2RAM.ToolTip"))
        '
        'btnNotepad
        '
        resources.ApplyResources(Me.btnNotepad, "btnNotepad")
        Me.btnNotepad.BackColor = System.Drawing.Color.Silver
        Me.btnNotepad.Name = "btnNotepad"
        Me.ToolTip1.SetToolTip(Me.btnNotepad, resources.GetString("btnNotepad.ToolTip"))
        Me.btnNotepad.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'grpExtras
        '
        Me.grpExtras.Controls.Add(Me.btnNotepad)
        Me.grpExtras.Controls.Add(Me.btnOpenCalc)
        Me.grpExtras.Controls.Add(Me.chkMute)
        Me.grpExtras.Controls.Add(Me.rb2048)
        Me.grpExtras.Controls.Add(Me.grpSettings)
        Me.grpExtras.Controls.Add(Me.rb1024)
        Me.grpExtras.Controls.Add(Me.btnCloseSerial)
        Me.grpExtras.Controls.Add(Me.Label9)
        Me.grpExtras.Controls.Add(Me.btnSplitShuffle)
        Me.grpExtras.Controls.Add(Me.Label18)
        Me.grpExtras.Controls.Add(Me.txtFillHex)
        Me.grpExtras.Controls.Add(Me.btnUsiteReboot)
        Me.grpExtras.Controls.Add(Me.chkAutoPoll)
        Me.grpExtras.Controls.Add(Me.btnAbout)
        Me.grpExtras.Controls.Add(Me.btnRS232Hints)
        Me.grpExtras.Controls.Add(Me.btnEndian)
        Me.grpExtras.Controls.Add(Me.btnUpload)
        Me.grpExtras.Controls.Add(Me.btnMergeFiles)
        Me.grpExtras.Controls.Add(Me.btnXlateFile)
        Me.grpExtras.Controls.Add(Me.chkLRead)
        Me.grpExtras.Controls.Add(Me.chkSRead)
        Me.grpExtras.Controls.Add(Me.btnHandshake)
        Me.grpExtras.Controls.Add(Me.rb512)
        Me.grpExtras.Controls.Add(Me.rb256)
        Me.grpExtras.Controls.Add(Me.btnSendCmd)
        Me.grpExtras.Controls.Add(Me.btnFillRAM)
        Me.grpExtras.Controls.Add(Me.txtError)
        Me.grpExtras.Controls.Add(Me.btnViewRAM)
        Me.grpExtras.Controls.Add(Me.btnIOP)
        Me.grpExtras.Controls.Add(Me.Label23)
        Me.grpExtras.Controls.Add(Me.btnTip)
        Me.grpExtras.Controls.Add(Me.btnFindDevice)
        Me.grpExtras.Controls.Add(Me.chkShowInfo)
        Me.grpExtras.Controls.Add(Me.btnGetSettings)
        Me.grpExtras.Controls.Add(Me.btnErrorCodes)
        Me.grpExtras.Controls.Add(Me.btnSendFamPin)
        Me.grpExtras.Controls.Add(Me.btnViewCOMM)
        Me.grpExtras.Controls.Add(Me.btnSaveSettings)
        Me.grpExtras.Controls.Add(Me.btnCalculator)
        Me.grpExtras.Controls.Add(Me.btnClrRAM)
        resources.ApplyResources(Me.grpExtras, "grpExtras")
        Me.grpExtras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpExtras.Name = "grpExtras"
        Me.grpExtras.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtBlankCheck
        '
        Me.txtBlankCheck.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtBlankCheck, "txtBlankCheck")
        Me.txtBlankCheck.Name = "txtBlankCheck"
        Me.txtBlankCheck.ReadOnly = True
        '
        'txtIllegalBitTest
        '
        Me.txtIllegalBitTest.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtIllegalBitTest, "txtIllegalBitTest")
        Me.txtIllegalBitTest.Name = "txtIllegalBitTest"
        Me.txtIllegalBitTest.ReadOnly = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'grpMore
        '
        Me.grpMore.Controls.Add(Me.txtBytes2RAM)
        Me.grpMore.Controls.Add(Me.btnDnLd)
        Me.grpMore.Controls.Add(Me.Label15)
        Me.grpMore.Controls.Add(Me.btnRestart)
        Me.grpMore.Controls.Add(Me.Label8)
        Me.grpMore.Controls.Add(Me.txtCRC16)
        Me.grpMore.Controls.Add(Me.chkSameOutFile)
        Me.grpMore.Controls.Add(Me.btnCRC32Input)
        Me.grpMore.Controls.Add(Me.btnCRC32Output)
        Me.grpMore.Controls.Add(Me.chkNoXfer)
        Me.grpMore.Controls.Add(Me.Label10)
        Me.grpMore.Controls.Add(Me.txtBytesToRam)
        Me.grpMore.Controls.Add(Me.txtXOR)
        Me.grpMore.Controls.Add(Me.Label40)
        Me.grpMore.Controls.Add(Me.Label2)
        Me.grpMore.Controls.Add(Me.chkTitle)
        Me.grpMore.Controls.Add(Me.lblSmChk)
        Me.grpMore.Controls.Add(Me.chkEnable)
        Me.grpMore.Controls.Add(Me.btnAboutCRC32)
        Me.grpMore.Controls.Add(Me.Label36)
        Me.grpMore.Controls.Add(Me.Label35)
        Me.grpMore.Controls.Add(Me.Label34)
        Me.grpMore.Controls.Add(Me.chkQkConnect)
        Me.grpMore.Controls.Add(Me.Label29)
        Me.grpMore.Controls.Add(Me.Label28)
        Me.grpMore.Controls.Add(Me.Label27)
        Me.grpMore.Controls.Add(Me.Label26)
        Me.grpMore.Controls.Add(Me.txtDataFile)
        Me.grpMore.Controls.Add(Me.txtElapsedTime)
        Me.grpMore.Controls.Add(Me.txtRptCnt)
        Me.grpMore.Controls.Add(Me.Label7)
        Me.grpMore.Controls.Add(Me.chkRepeat)
        Me.grpMore.Controls.Add(Me.chkNoFile)
        Me.grpMore.Controls.Add(Me.chkSameFile)
        Me.grpMore.Controls.Add(Me.chkDirectFileDialog)
        Me.grpMore.Controls.Add(Me.btnFluke_Chk)
        Me.grpMore.Controls.Add(Me.txtFlukeSig)
        Me.grpMore.Controls.Add(Me.txtCRC32)
        Me.grpMore.Controls.Add(Me.btnCRC_Chk)
        Me.grpMore.Controls.Add(Me.chkOpnNP)
        Me.grpMore.Controls.Add(Me.chkOpnHxD)
        Me.grpMore.Controls.Add(Me.Label16)
        Me.grpMore.Controls.Add(Me.txtVerifyDev)
        Me.grpMore.Controls.Add(Me.txtIllegalBitTest)
        Me.grpMore.Controls.Add(Me.btnIllegalBitTest)
        Me.grpMore.Controls.Add(Me.Label4)
        Me.grpMore.Controls.Add(Me.txtRAMCS)
        Me.grpMore.Controls.Add(Me.txtBlankCheck)
        Me.grpMore.Controls.Add(Me.txtDevID)
        Me.grpMore.Controls.Add(Me.btnDevID)
        Me.grpMore.Controls.Add(Me.btnChkSum)
        Me.grpMore.Controls.Add(Me.btnBlankCheck)
        Me.grpMore.Controls.Add(Me.txtFileCS)
        Me.grpMore.Controls.Add(Me.btnVerDev)
        resources.ApplyResources(Me.grpMore, "grpMore")
        Me.grpMore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpMore.Name = "grpMore"
        Me.grpMore.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'lblHiSpdDly
        '
        resources.ApplyResources(Me.lblHiSpdDly, "lblHiSpdDly")
        Me.lblHiSpdDly.Name = "lblHiSpdDly"
        '
        'frmMainMenu
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.Controls.Add(Me.lblHiSpdDly)
        Me.Controls.Add(Me.txtBaudDelay)
        Me.Controls.Add(Me.chkHiSpeed)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.btnShowExtras)
        Me.Controls.Add(Me.btnShowMore)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.btnLoadDevice)
        Me.Controls.Add(Me.btnCreateFile)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Controls.Add(Me.btnProgDev)
        Me.Controls.Add(Me.grpComm)
        Me.Controls.Add(Me.grpStatus)
        Me.Controls.Add(Me.grpProg)
        Me.Controls.Add(Me.grpMore)
        Me.Controls.Add(Me.grpExtras)
        Me.Controls.Add(Me.chkPrgBar)
        Me.Controls.Add(Me.lblRAMBytes)
        Me.Controls.Add(Me.txtFileBytes)
        Me.Controls.Add(Me.txtBytesFromRam)
        Me.Controls.Add(Me.lblFileBytes)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMainMenu"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.grpProg.ResumeLayout(False)
        Me.grpProg.PerformLayout()
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        CType(Me.numSetSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpComm.ResumeLayout(False)
        Me.grpComm.PerformLayout()
        Me.grpSettings.ResumeLayout(False)
        Me.grpSettings.PerformLayout()
        Me.grpExtras.ResumeLayout(False)
        Me.grpExtras.PerformLayout()
        Me.grpMore.ResumeLayout(False)
        Me.grpMore.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
