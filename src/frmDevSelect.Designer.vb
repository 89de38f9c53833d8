<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevSelect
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
        Me.rbtMemory = New System.Windows.Forms.RadioButton()
        Me.rbtlogic = New System.Windows.Forms.RadioButton()
        Me.rbtMicro = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtLogicAs = New System.Windows.Forms.RadioButton()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblQtySelCosICs = New System.Windows.Forms.Label()
        Me.lblQtyICs = New System.Windows.Forms.Label()
        Me.lblQtyCos = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblICsCompany = New System.Windows.Forms.Label()
        Me.lblNumbCOs = New System.Windows.Forms.Label()
        Me.lblICsTtl = New System.Windows.Forms.Label()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstPartNumber = New System.Windows.Forms.ListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnShowOthers = New System.Windows.Forms.Button()
        Me.lstOthers = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtModule = New System.Windows.Forms.TextBox()
        Me.txtModQty = New System.Windows.Forms.TextBox()
        Me.btnClrTxtModule = New System.Windows.Forms.Button()
        Me.txtURL_ICLogo = New System.Windows.Forms.TextBox()
        Me.txtFPQty = New System.Windows.Forms.TextBox()
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.chkVer = New System.Windows.Forms.CheckBox()
        Me.btnFindDev = New System.Windows.Forms.Button()
        Me.chkUSiteDetail = New System.Windows.Forms.CheckBox()
        Me.btnCopyPNs = New System.Windows.Forms.Button()
        Me.btnCopyBelow = New System.Windows.Forms.Button()
        Me.btnType = New System.Windows.Forms.Button()
        Me.chkAbort = New System.Windows.Forms.CheckBox()
        Me.btnAllICs = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkShowDevNotes = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDevNote = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbtMemory
        '
        Me.rbtMemory.AutoSize = True
        Me.rbtMemory.Location = New System.Drawing.Point(7, 18)
        Me.rbtMemory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtMemory.Name = "rbtMemory"
        Me.rbtMemory.Size = New System.Drawing.Size(76, 21)
        Me.rbtMemory.TabIndex = 0
        Me.rbtMemory.TabStop = True
        Me.rbtMemory.Text = "Memory"
        Me.rbtMemory.UseVisualStyleBackColor = True
        '
        'rbtlogic
        '
        Me.rbtlogic.AutoSize = True
        Me.rbtlogic.Location = New System.Drawing.Point(89, 19)
        Me.rbtlogic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtlogic.Name = "rbtlogic"
        Me.rbtlogic.Size = New System.Drawing.Size(60, 21)
        Me.rbtlogic.TabIndex = 1
        Me.rbtlogic.TabStop = True
        Me.rbtlogic.Text = "Logic"
        Me.rbtlogic.UseVisualStyleBackColor = True
        '
        'rbtMicro
        '
        Me.rbtMicro.AutoSize = True
        Me.rbtMicro.Location = New System.Drawing.Point(7, 41)
        Me.rbtMicro.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtMicro.Name = "rbtMicro"
        Me.rbtMicro.Size = New System.Drawing.Size(60, 21)
        Me.rbtMicro.TabIndex = 2
        Me.rbtMicro.TabStop = True
        Me.rbtMicro.Text = "Micro"
        Me.rbtMicro.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtLogicAs)
        Me.GroupBox1.Controls.Add(Me.lblVersion)
        Me.GroupBox1.Controls.Add(Me.lblQtySelCosICs)
        Me.GroupBox1.Controls.Add(Me.lblQtyICs)
        Me.GroupBox1.Controls.Add(Me.lblQtyCos)
        Me.GroupBox1.Controls.Add(Me.lblFile)
        Me.GroupBox1.Controls.Add(Me.lblICsCompany)
        Me.GroupBox1.Controls.Add(Me.lblNumbCOs)
        Me.GroupBox1.Controls.Add(Me.lblICsTtl)
        Me.GroupBox1.Controls.Add(Me.rbtMicro)
        Me.GroupBox1.Controls.Add(Me.rbtlogic)
        Me.GroupBox1.Controls.Add(Me.rbtMemory)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(388, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Type"
        '
        'rbtLogicAs
        '
        Me.rbtLogicAs.AutoSize = True
        Me.rbtLogicAs.Location = New System.Drawing.Point(89, 44)
        Me.rbtLogicAs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtLogicAs.Name = "rbtLogicAs"
        Me.rbtLogicAs.Size = New System.Drawing.Size(80, 21)
        Me.rbtLogicAs.TabIndex = 11
        Me.rbtLogicAs.TabStop = True
        Me.rbtLogicAs.Text = "Logic As"
        Me.rbtLogicAs.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(198, 64)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(34, 17)
        Me.lblVersion.TabIndex = 10
        Me.lblVersion.Text = "Ver:"
        Me.ToolTip1.SetToolTip(Me.lblVersion, "Device List Version or Source")
        '
        'lblQtySelCosICs
        '
        Me.lblQtySelCosICs.Location = New System.Drawing.Point(336, 65)
        Me.lblQtySelCosICs.Name = "lblQtySelCosICs"
        Me.lblQtySelCosICs.Size = New System.Drawing.Size(40, 17)
        Me.lblQtySelCosICs.TabIndex = 9
        Me.lblQtySelCosICs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQtyICs
        '
        Me.lblQtyICs.Location = New System.Drawing.Point(336, 40)
        Me.lblQtyICs.Name = "lblQtyICs"
        Me.lblQtyICs.Size = New System.Drawing.Size(40, 17)
        Me.lblQtyICs.TabIndex = 8
        Me.lblQtyICs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQtyCos
        '
        Me.lblQtyCos.Location = New System.Drawing.Point(336, 15)
        Me.lblQtyCos.Name = "lblQtyCos"
        Me.lblQtyCos.Size = New System.Drawing.Size(40, 17)
        Me.lblQtyCos.TabIndex = 7
        Me.lblQtyCos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(5, 64)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(38, 17)
        Me.lblFile.TabIndex = 6
        Me.lblFile.Text = "File: "
        '
        'lblICsCompany
        '
        Me.lblICsCompany.AutoSize = True
        Me.lblICsCompany.Location = New System.Drawing.Point(266, 64)
        Me.lblICsCompany.Name = "lblICsCompany"
        Me.lblICsCompany.Size = New System.Drawing.Size(76, 17)
        Me.lblICsCompany.TabIndex = 5
        Me.lblICsCompany.Text = "Sel Co ICs:"
        '
        'lblNumbCOs
        '
        Me.lblNumbCOs.AutoSize = True
        Me.lblNumbCOs.Location = New System.Drawing.Point(257, 14)
        Me.lblNumbCOs.Name = "lblNumbCOs"
        Me.lblNumbCOs.Size = New System.Drawing.Size(82, 17)
        Me.lblNumbCOs.TabIndex = 4
        Me.lblNumbCOs.Text = "Companies:"
        '
        'lblICsTtl
        '
        Me.lblICsTtl.AutoSize = True
        Me.lblICsTtl.Location = New System.Drawing.Point(269, 39)
        Me.lblICsTtl.Name = "lblICsTtl"
        Me.lblICsTtl.Size = New System.Drawing.Size(67, 17)
        Me.lblICsTtl.TabIndex = 3
        Me.lblICsTtl.Text = "Total ICs:"
        '
        'lstCompany
        '
        Me.lstCompany.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lstCompany.Font = New System.Drawing.Font("Courier New", 10.2!)
        Me.lstCompany.FormattingEnabled = True
        Me.lstCompany.ItemHeight = 20
        Me.lstCompany.Location = New System.Drawing.Point(7, 128)
        Me.lstCompany.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.ScrollAlwaysVisible = True
        Me.lstCompany.Size = New System.Drawing.Size(193, 324)
        Me.lstCompany.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(189, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItem1.Text = "Company History"
        '
        'lstPartNumber
        '
        Me.lstPartNumber.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPartNumber.FormattingEnabled = True
        Me.lstPartNumber.HorizontalScrollbar = True
        Me.lstPartNumber.ItemHeight = 20
        Me.lstPartNumber.Location = New System.Drawing.Point(207, 128)
        Me.lstPartNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstPartNumber.Name = "lstPartNumber"
        Me.lstPartNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstPartNumber.Size = New System.Drawing.Size(650, 324)
        Me.lstPartNumber.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.lstPartNumber, "Double-click will select device and close form,")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(742, 1)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(115, 48)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Select Device and Close"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnShowOthers
        '
        Me.btnShowOthers.Location = New System.Drawing.Point(571, 461)
        Me.btnShowOthers.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnShowOthers.Name = "btnShowOthers"
        Me.btnShowOthers.Size = New System.Drawing.Size(133, 56)
        Me.btnShowOthers.TabIndex = 6
        Me.btnShowOthers.Text = "Show all with above Fam/Pin"
        Me.ToolTip1.SetToolTip(Me.btnShowOthers, "Will display all IC Devices with the same Family/Pinout code as selected IC Devic" & _
        "e above.")
        Me.btnShowOthers.UseVisualStyleBackColor = True
        '
        'lstOthers
        '
        Me.lstOthers.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstOthers.FormattingEnabled = True
        Me.lstOthers.HorizontalScrollbar = True
        Me.lstOthers.ItemHeight = 20
        Me.lstOthers.Location = New System.Drawing.Point(7, 522)
        Me.lstOthers.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstOthers.Name = "lstOthers"
        Me.lstOthers.ScrollAlwaysVisible = True
        Me.lstOthers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstOthers.Size = New System.Drawing.Size(850, 144)
        Me.lstOthers.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(209, 649)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Company"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(406, 649)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "P/N,    Pkg,    Adapter,    F/P,    Ver"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 497)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Company,    P/N,    Pkg,   Adapter.  Fam/Pinout,    Ver,     Notes"
        '
        'txtModule
        '
        Me.txtModule.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtModule.Location = New System.Drawing.Point(500, 77)
        Me.txtModule.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtModule.Name = "txtModule"
        Me.txtModule.Size = New System.Drawing.Size(160, 22)
        Me.txtModule.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtModule, "Click - Enters Adapter of selected Device;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dbl Click - Displays " & _
        "all Mfg Devices for that adaptor;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "**NOTE: Use 'Clr' button restore device listing and select device! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txtModQty
        '
        Me.txtModQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtModQty.Location = New System.Drawing.Point(676, 77)
        Me.txtModQty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtModQty.Name = "txtModQty"
        Me.txtModQty.Size = New System.Drawing.Size(35, 22)
        Me.txtModQty.TabIndex = 14
        Me.txtModQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtModQty, "Quantity of ICs found for selected Mfg.")
        '
        'btnClrTxtModule
        '
        Me.btnClrTxtModule.Location = New System.Drawing.Point(460, 76)
        Me.btnClrTxtModule.Name = "btnClrTxtModule"
        Me.btnClrTxtModule.Size = New System.Drawing.Size(37, 23)
        Me.btnClrTxtModule.TabIndex = 15
        Me.btnClrTxtModule.Text = "Clr"
        Me.ToolTip1.SetToolTip(Me.btnClrTxtModule, "Clears Adapter Field and relists previous Mfg's Devices")
        Me.btnClrTxtModule.UseVisualStyleBackColor = True
        '
        'txtURL_ICLogo
        '
        Me.txtURL_ICLogo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtURL_ICLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtURL_ICLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtURL_ICLogo.Location = New System.Drawing.Point(81, 461)
        Me.txtURL_ICLogo.Name = "txtURL_ICLogo"
        Me.txtURL_ICLogo.ReadOnly = True
        Me.txtURL_ICLogo.Size = New System.Drawing.Size(348, 24)
        Me.txtURL_ICLogo.TabIndex = 17
        Me.txtURL_ICLogo.Text = "www.elnec.com/en/support/ic-logos/?method=logo"
        Me.ToolTip1.SetToolTip(Me.txtURL_ICLogo, "URL to site that hosts Logos of IC mfgs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to open with web browser." & _
        "")
        '
        'txtFPQty
        '
        Me.txtFPQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFPQty.Location = New System.Drawing.Point(727, 487)
        Me.txtFPQty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFPQty.Name = "txtFPQty"
        Me.txtFPQty.Size = New System.Drawing.Size(35, 22)
        Me.txtFPQty.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtFPQty, "Quantity of ICs found with same Fam/Pin code." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txtVer
        '
        Me.txtVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVer.Location = New System.Drawing.Point(410, 31)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(37, 27)
        Me.txtVer.TabIndex = 41
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVer, "Lists only ICs at or below version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If P/Ns previously listed" & _
        ", reselect Company.")
        '
        'chkVer
        '
        Me.chkVer.AutoSize = True
        Me.chkVer.Location = New System.Drawing.Point(453, 34)
        Me.chkVer.Name = "chkVer"
        Me.chkVer.Size = New System.Drawing.Size(127, 21)
        Me.chkVer.TabIndex = 42
        Me.chkVer.Text = "Limit by Version"
        Me.ToolTip1.SetToolTip(Me.chkVer, "Do not list parts above entered version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If P/N's already displayed, resele" & _
        "ct Company.")
        Me.chkVer.UseVisualStyleBackColor = True
        '
        'btnFindDev
        '
        Me.btnFindDev.Location = New System.Drawing.Point(742, 58)
        Me.btnFindDev.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnFindDev.Name = "btnFindDev"
        Me.btnFindDev.Size = New System.Drawing.Size(115, 48)
        Me.btnFindDev.TabIndex = 44
        Me.btnFindDev.Text = "Find Device" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or Module"
        Me.ToolTip1.SetToolTip(Me.btnFindDev, "Opens form Find Device or Module")
        Me.btnFindDev.UseVisualStyleBackColor = True
        '
        'chkUSiteDetail
        '
        Me.chkUSiteDetail.AutoSize = True
        Me.chkUSiteDetail.Location = New System.Drawing.Point(289, 649)
        Me.chkUSiteDetail.Name = "chkUSiteDetail"
        Me.chkUSiteDetail.Size = New System.Drawing.Size(104, 21)
        Me.chkUSiteDetail.TabIndex = 45
        Me.chkUSiteDetail.Text = "Base, Adapt"
        Me.chkUSiteDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkUSiteDetail, "List P/N's with 1 Unisite Base/Adapter configuration." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Other configurations may e" & _
        "xist.")
        Me.chkUSiteDetail.UseVisualStyleBackColor = True
        Me.chkUSiteDetail.Visible = False
        '
        'btnCopyPNs
        '
        Me.btnCopyPNs.AutoSize = True
        Me.btnCopyPNs.Location = New System.Drawing.Point(453, 461)
        Me.btnCopyPNs.Name = "btnCopyPNs"
        Me.btnCopyPNs.Size = New System.Drawing.Size(90, 56)
        Me.btnCopyPNs.TabIndex = 46
        Me.btnCopyPNs.Text = "Copy PNs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "above"
        Me.ToolTip1.SetToolTip(Me.btnCopyPNs, "Copies above PN's to clipboard ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad & Excel friendly formatting.")
        Me.btnCopyPNs.UseVisualStyleBackColor = True
        '
        'btnCopyBelow
        '
        Me.btnCopyBelow.Location = New System.Drawing.Point(767, 461)
        Me.btnCopyBelow.Name = "btnCopyBelow"
        Me.btnCopyBelow.Size = New System.Drawing.Size(90, 56)
        Me.btnCopyBelow.TabIndex = 47
        Me.btnCopyBelow.Text = "Copy PNs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "below"
        Me.ToolTip1.SetToolTip(Me.btnCopyBelow, "Copies below PN's to clipboard ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad & Excel friendly formatting.")
        Me.btnCopyBelow.UseVisualStyleBackColor = True
        '
        'btnType
        '
        Me.btnType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnType.Location = New System.Drawing.Point(653, 634)
        Me.btnType.Name = "btnType"
        Me.btnType.Size = New System.Drawing.Size(75, 36)
        Me.btnType.TabIndex = 114
        Me.btnType.Text = "IC Type"
        Me.ToolTip1.SetToolTip(Me.btnType, "For all P/Ns of selected 'Device Type', make" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CSV file with Type as determined by" & _
        " Programmer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*NOTE: Can take hours to complete.")
        Me.btnType.UseVisualStyleBackColor = True
        Me.btnType.Visible = False
        '
        'chkAbort
        '
        Me.chkAbort.AutoSize = True
        Me.chkAbort.Location = New System.Drawing.Point(734, 645)
        Me.chkAbort.Name = "chkAbort"
        Me.chkAbort.Size = New System.Drawing.Size(61, 21)
        Me.chkAbort.TabIndex = 115
        Me.chkAbort.Text = "Abort"
        Me.ToolTip1.SetToolTip(Me.chkAbort, "Aborts 'IC Type' operation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: Click only once.")
        Me.chkAbort.UseVisualStyleBackColor = True
        Me.chkAbort.Visible = False
        '
        'btnAllICs
        '
        Me.btnAllICs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAllICs.Location = New System.Drawing.Point(52, 639)
        Me.btnAllICs.Name = "btnAllICs"
        Me.btnAllICs.Size = New System.Drawing.Size(75, 36)
        Me.btnAllICs.TabIndex = 116
        Me.btnAllICs.Text = "All PNs"
        Me.ToolTip1.SetToolTip(Me.btnAllICs, "Make CSV file of all PNs for this model")
        Me.btnAllICs.UseVisualStyleBackColor = True
        Me.btnAllICs.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(497, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Only w/ Adaptor(All Mfgs):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(679, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Qty:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 463)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 20)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "IC Logos:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(724, 468)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 17)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = " Qty:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkShowDevNotes
        '
        Me.chkShowDevNotes.AutoSize = True
        Me.chkShowDevNotes.Location = New System.Drawing.Point(625, 10)
        Me.chkShowDevNotes.Name = "chkShowDevNotes"
        Me.chkShowDevNotes.Size = New System.Drawing.Size(108, 38)
        Me.chkShowDevNotes.TabIndex = 20
        Me.chkShowDevNotes.Text = "Show Device" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notes"
        Me.chkShowDevNotes.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(406, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(189, 17)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Enter Version Limit if desired"
        '
        'txtDevNote
        '
        Me.txtDevNote.BackColor = System.Drawing.Color.PeachPuff
        Me.txtDevNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDevNote.Font = New System.Drawing.Font("Courier New", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevNote.Location = New System.Drawing.Point(237, 233)
        Me.txtDevNote.Multiline = True
        Me.txtDevNote.Name = "txtDevNote"
        Me.txtDevNote.ReadOnly = True
        Me.txtDevNote.Size = New System.Drawing.Size(439, 118)
        Me.txtDevNote.TabIndex = 48
        Me.txtDevNote.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: P/Ns with asterisk were in V03" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "device list, but omitted i" & _
            "n V5.1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Yet, seem to be supported by V5.1."
        Me.txtDevNote.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(12, 103)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(79, 20)
        Me.lblCompany.TabIndex = 117
        Me.lblCompany.Text = "Company"
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(207, 106)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(129, 20)
        Me.lblHeader.TabIndex = 118
        Me.lblHeader.Text = "Part Numbers"
        '
        'frmDevSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.MistyRose
        Me.ClientSize = New System.Drawing.Size(859, 674)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.btnAllICs)
        Me.Controls.Add(Me.chkAbort)
        Me.Controls.Add(Me.btnType)
        Me.Controls.Add(Me.txtDevNote)
        Me.Controls.Add(Me.btnCopyBelow)
        Me.Controls.Add(Me.btnCopyPNs)
        Me.Controls.Add(Me.chkUSiteDetail)
        Me.Controls.Add(Me.btnFindDev)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkVer)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.chkShowDevNotes)
        Me.Controls.Add(Me.txtFPQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtURL_ICLogo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnClrTxtModule)
        Me.Controls.Add(Me.txtModQty)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtModule)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstOthers)
        Me.Controls.Add(Me.lstPartNumber)
        Me.Controls.Add(Me.btnShowOthers)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Device"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtMemory As System.Windows.Forms.RadioButton
    Friend WithEvents rbtlogic As System.Windows.Forms.RadioButton
    Friend WithEvents rbtMicro As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCompany As System.Windows.Forms.ListBox
    Friend WithEvents lstPartNumber As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnShowOthers As System.Windows.Forms.Button
    Friend WithEvents lstOthers As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblICsTtl As System.Windows.Forms.Label
    Friend WithEvents lblNumbCOs As System.Windows.Forms.Label
    Friend WithEvents lblICsCompany As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblQtySelCosICs As System.Windows.Forms.Label
    Friend WithEvents lblQtyICs As System.Windows.Forms.Label
    Friend WithEvents lblQtyCos As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtModule As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtLogicAs As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtModQty As System.Windows.Forms.TextBox
    Friend WithEvents btnClrTxtModule As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtURL_ICLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFPQty As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkShowDevNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkVer As System.Windows.Forms.CheckBox
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnFindDev As System.Windows.Forms.Button
    Friend WithEvents chkUSiteDetail As System.Windows.Forms.CheckBox
    Friend WithEvents btnCopyBelow As System.Windows.Forms.Button
    Friend WithEvents btnCopyPNs As System.Windows.Forms.Button
    Friend WithEvents txtDevNote As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnType As System.Windows.Forms.Button
    Friend WithEvents chkAbort As System.Windows.Forms.CheckBox
    Friend WithEvents btnAllICs As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
End Class
