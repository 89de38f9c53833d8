<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindDevice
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtMicro = New System.Windows.Forms.RadioButton()
        Me.rbtlogic = New System.Windows.Forms.RadioButton()
        Me.rbtMemory = New System.Windows.Forms.RadioButton()
        Me.lblFndDevLabel = New System.Windows.Forms.Label()
        Me.lstDevices = New System.Windows.Forms.ListBox()
        Me.txtICPN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFindPN = New System.Windows.Forms.Button()
        Me.btnFindModule = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtModule = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSaveList = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.grpSource = New System.Windows.Forms.GroupBox()
        Me.rb78WallChart = New System.Windows.Forms.RadioButton()
        Me.rbtDevList = New System.Windows.Forms.RadioButton()
        Me.rbWallChart = New System.Windows.Forms.RadioButton()
        Me.rb80WallChart = New System.Windows.Forms.RadioButton()
        Me.btnshowNotes = New System.Windows.Forms.Button()
        Me.txtArraySize = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAllPrgs = New System.Windows.Forms.CheckBox()
        Me.btnFindArray = New System.Windows.Forms.Button()
        Me.txtSizeArray = New System.Windows.Forms.TextBox()
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbtExact = New System.Windows.Forms.RadioButton()
        Me.rbtMin = New System.Windows.Forms.RadioButton()
        Me.rbtMax = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSwitch = New System.Windows.Forms.Button()
        Me.chkExact = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkOpnNP = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.grpSource.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtMicro)
        Me.GroupBox1.Controls.Add(Me.rbtlogic)
        Me.GroupBox1.Controls.Add(Me.rbtMemory)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(167, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(99, 98)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IC TYPE:"
        '
        'rbtMicro
        '
        Me.rbtMicro.AutoSize = True
        Me.rbtMicro.Location = New System.Drawing.Point(7, 70)
        Me.rbtMicro.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtMicro.Name = "rbtMicro"
        Me.rbtMicro.Size = New System.Drawing.Size(69, 24)
        Me.rbtMicro.TabIndex = 1
        Me.rbtMicro.Text = "Micro"
        Me.rbtMicro.UseVisualStyleBackColor = True
        '
        'rbtlogic
        '
        Me.rbtlogic.AutoSize = True
        Me.rbtlogic.Location = New System.Drawing.Point(7, 46)
        Me.rbtlogic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtlogic.Name = "rbtlogic"
        Me.rbtlogic.Size = New System.Drawing.Size(68, 24)
        Me.rbtlogic.TabIndex = 2
        Me.rbtlogic.Text = "Logic"
        Me.rbtlogic.UseVisualStyleBackColor = True
        '
        'rbtMemory
        '
        Me.rbtMemory.AutoSize = True
        Me.rbtMemory.Checked = True
        Me.rbtMemory.Location = New System.Drawing.Point(7, 22)
        Me.rbtMemory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtMemory.Name = "rbtMemory"
        Me.rbtMemory.Size = New System.Drawing.Size(87, 24)
        Me.rbtMemory.TabIndex = 0
        Me.rbtMemory.TabStop = True
        Me.rbtMemory.Text = "Memory"
        Me.rbtMemory.UseVisualStyleBackColor = True
        '
        'lblFndDevLabel
        '
        Me.lblFndDevLabel.AutoSize = True
        Me.lblFndDevLabel.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFndDevLabel.Location = New System.Drawing.Point(3, 147)
        Me.lblFndDevLabel.Name = "lblFndDevLabel"
        Me.lblFndDevLabel.Size = New System.Drawing.Size(909, 20)
        Me.lblFndDevLabel.TabIndex = 11
        Me.lblFndDevLabel.Text = "Programmer, Company,    P/N,            Type,  Pkg,     Fm/Pinout,Adapter,   " & _
            "  Ver,  Notes"
        '
        'lstDevices
        '
        Me.lstDevices.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDevices.FormattingEnabled = True
        Me.lstDevices.HorizontalExtent = 1000
        Me.lstDevices.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lstDevices.ItemHeight = 20
        Me.lstDevices.Location = New System.Drawing.Point(2, 169)
        Me.lstDevices.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDevices.Size = New System.Drawing.Size(1101, 464)
        Me.lstDevices.TabIndex = 8
        '
        'txtICPN
        '
        Me.txtICPN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtICPN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICPN.Location = New System.Drawing.Point(278, 31)
        Me.txtICPN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtICPN.Name = "txtICPN"
        Me.txtICPN.Size = New System.Drawing.Size(229, 30)
        Me.txtICPN.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtICPN, "Use * as wilcard to list all P/Ns")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(278, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 25)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Enter P/N:"
        '
        'btnFindPN
        '
        Me.btnFindPN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindPN.Location = New System.Drawing.Point(539, 7)
        Me.btnFindPN.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFindPN.Name = "btnFindPN"
        Me.btnFindPN.Size = New System.Drawing.Size(81, 60)
        Me.btnFindPN.TabIndex = 4
        Me.btnFindPN.Text = "Find P/N"
        Me.ToolTip1.SetToolTip(Me.btnFindPN, "Find matching IC Part Numbers.")
        Me.btnFindPN.UseVisualStyleBackColor = True
        '
        'btnFindModule
        '
        Me.btnFindModule.AutoSize = True
        Me.btnFindModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindModule.Location = New System.Drawing.Point(895, 7)
        Me.btnFindModule.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFindModule.Name = "btnFindModule"
        Me.btnFindModule.Size = New System.Drawing.Size(87, 60)
        Me.btnFindModule.TabIndex = 6
        Me.btnFindModule.Text = "Find" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Module"
        Me.ToolTip1.SetToolTip(Me.btnFindModule, "Find matching Modules/Adapters." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Searches all Models & IC Types, or only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Memory Types o" & _
                "f a selected Wall Chart.")
        Me.btnFindModule.UseMnemonic = False
        Me.btnFindModule.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(642, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Enter Module or Adapter:"
        '
        'txtModule
        '
        Me.txtModule.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModule.Location = New System.Drawing.Point(642, 32)
        Me.txtModule.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModule.Name = "txtModule"
        Me.txtModule.Size = New System.Drawing.Size(245, 30)
        Me.txtModule.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtModule, "Searches all Models & IC Types, or only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Memory Types of a selected Wall Chart.")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(627, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(7, 62)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(999, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(7, 62)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "0"
        '
        'btnSaveList
        '
        Me.btnSaveList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveList.Location = New System.Drawing.Point(901, 82)
        Me.btnSaveList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveList.Name = "btnSaveList"
        Me.btnSaveList.Size = New System.Drawing.Size(81, 60)
        Me.btnSaveList.TabIndex = 7
        Me.btnSaveList.Text = "Save List"
        Me.ToolTip1.SetToolTip(Me.btnSaveList, "Prepares list below for saving as a text file.")
        Me.btnSaveList.UseVisualStyleBackColor = True
        Me.btnSaveList.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1012, 104)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 20)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Qty Found:"
        '
        'txtQty
        '
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQty.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Location = New System.Drawing.Point(1016, 124)
        Me.txtQty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.ReadOnly = True
        Me.txtQty.Size = New System.Drawing.Size(80, 27)
        Me.txtQty.TabIndex = 21
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpSource
        '
        Me.grpSource.Controls.Add(Me.rb78WallChart)
        Me.grpSource.Controls.Add(Me.rbtDevList)
        Me.grpSource.Controls.Add(Me.rbWallChart)
        Me.grpSource.Controls.Add(Me.rb80WallChart)
        Me.grpSource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSource.Location = New System.Drawing.Point(4, 2)
        Me.grpSource.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpSource.Size = New System.Drawing.Size(153, 145)
        Me.grpSource.TabIndex = 22
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "SOURCE:"
        '
        'rb78WallChart
        '
        Me.rb78WallChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb78WallChart.Location = New System.Drawing.Point(10, 51)
        Me.rb78WallChart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rb78WallChart.Name = "rb78WallChart"
        Me.rb78WallChart.Size = New System.Drawing.Size(129, 24)
        Me.rb78WallChart.TabIndex = 4
        Me.rb78WallChart.Text = "78 Wall Chart"
        Me.ToolTip1.SetToolTip(Me.rb78WallChart, "Use 1978 Data I/O Wall Chart")
        Me.rb78WallChart.UseVisualStyleBackColor = True
        '
        'rbtDevList
        '
        Me.rbtDevList.Checked = True
        Me.rbtDevList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtDevList.Location = New System.Drawing.Point(10, 22)
        Me.rbtDevList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbtDevList.Name = "rbtDevList"
        Me.rbtDevList.Size = New System.Drawing.Size(129, 24)
        Me.rbtDevList.TabIndex = 0
        Me.rbtDevList.TabStop = True
        Me.rbtDevList.Text = "Prgmr IC List"
        Me.ToolTip1.SetToolTip(Me.rbtDevList, "Use Programmer Model Device List")
        Me.rbtDevList.UseVisualStyleBackColor = True
        '
        'rbWallChart
        '
        Me.rbWallChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWallChart.Location = New System.Drawing.Point(10, 109)
        Me.rbWallChart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbWallChart.Name = "rbWallChart"
        Me.rbWallChart.Size = New System.Drawing.Size(129, 24)
        Me.rbWallChart.TabIndex = 2
        Me.rbWallChart.Text = "86 Wall Chart"
        Me.ToolTip1.SetToolTip(Me.rbWallChart, "Use 1986 Data I/O Wall Chart")
        Me.rbWallChart.UseVisualStyleBackColor = True
        '
        'rb80WallChart
        '
        Me.rb80WallChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb80WallChart.Location = New System.Drawing.Point(10, 80)
        Me.rb80WallChart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rb80WallChart.Name = "rb80WallChart"
        Me.rb80WallChart.Size = New System.Drawing.Size(129, 24)
        Me.rb80WallChart.TabIndex = 3
        Me.rb80WallChart.Text = "80 Wall Chart"
        Me.ToolTip1.SetToolTip(Me.rb80WallChart, "Use 1980 Data I/O Wall Chart")
        Me.rb80WallChart.UseVisualStyleBackColor = True
        '
        'btnshowNotes
        '
        Me.btnshowNotes.AutoSize = True
        Me.btnshowNotes.Location = New System.Drawing.Point(167, 103)
        Me.btnshowNotes.Name = "btnshowNotes"
        Me.btnshowNotes.Size = New System.Drawing.Size(99, 44)
        Me.btnshowNotes.TabIndex = 27
        Me.btnshowNotes.Text = "View Chart" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<< Legend "
        Me.ToolTip1.SetToolTip(Me.btnshowNotes, "Show Wall Chart Legend/Notes")
        Me.btnshowNotes.UseVisualStyleBackColor = True
        Me.btnshowNotes.Visible = False
        '
        'txtArraySize
        '
        Me.txtArraySize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtArraySize.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArraySize.Location = New System.Drawing.Point(278, 118)
        Me.txtArraySize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArraySize.Name = "txtArraySize"
        Me.txtArraySize.ReadOnly = True
        Me.txtArraySize.Size = New System.Drawing.Size(256, 27)
        Me.txtArraySize.TabIndex = 32
        Me.txtArraySize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtArraySize, "Per 1st match from 86 Wall Chart.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(279, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 20)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "86 Wall Chart: Array / Block Size"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAllPrgs
        '
        Me.chkAllPrgs.AutoSize = True
        Me.chkAllPrgs.Location = New System.Drawing.Point(444, 7)
        Me.chkAllPrgs.Name = "chkAllPrgs"
        Me.chkAllPrgs.Size = New System.Drawing.Size(75, 21)
        Me.chkAllPrgs.TabIndex = 33
        Me.chkAllPrgs.Text = "All Prgs"
        Me.ToolTip1.SetToolTip(Me.chkAllPrgs, "Show results for All programmers")
        Me.chkAllPrgs.UseVisualStyleBackColor = True
        '
        'btnFindArray
        '
        Me.btnFindArray.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindArray.Location = New System.Drawing.Point(799, 84)
        Me.btnFindArray.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFindArray.Name = "btnFindArray"
        Me.btnFindArray.Size = New System.Drawing.Size(81, 60)
        Me.btnFindArray.TabIndex = 34
        Me.btnFindArray.Text = "Find Size"
        Me.ToolTip1.SetToolTip(Me.btnFindArray, "Find ICs matching Array Size." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uses only the 1986 Wall Chart")
        Me.btnFindArray.UseVisualStyleBackColor = True
        '
        'txtSizeArray
        '
        Me.txtSizeArray.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSizeArray.Location = New System.Drawing.Point(640, 111)
        Me.txtSizeArray.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSizeArray.Name = "txtSizeArray"
        Me.txtSizeArray.Size = New System.Drawing.Size(153, 30)
        Me.txtSizeArray.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.txtSizeArray, "Uses Wall Chart Mem Tables." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exs: 4096x8, or 4096x, or x8.")
        '
        'txtVer
        '
        Me.txtVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVer.Location = New System.Drawing.Point(278, 66)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(37, 27)
        Me.txtVer.TabIndex = 39
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVer, "Lists only ICs by version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For all such ICs, leave IC P/N field blank.")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(321, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 20)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Ver"
        Me.ToolTip1.SetToolTip(Me.Label9, "Version Number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Leave blank for all Versions.")
        '
        'rbtExact
        '
        Me.rbtExact.AutoSize = True
        Me.rbtExact.Checked = True
        Me.rbtExact.Location = New System.Drawing.Point(-1, 2)
        Me.rbtExact.Name = "rbtExact"
        Me.rbtExact.Size = New System.Drawing.Size(60, 21)
        Me.rbtExact.TabIndex = 0
        Me.rbtExact.TabStop = True
        Me.rbtExact.Text = "Exact"
        Me.ToolTip1.SetToolTip(Me.rbtExact, "Only list exact version matches.")
        Me.rbtExact.UseVisualStyleBackColor = True
        '
        'rbtMin
        '
        Me.rbtMin.AutoSize = True
        Me.rbtMin.Location = New System.Drawing.Point(62, 2)
        Me.rbtMin.Name = "rbtMin"
        Me.rbtMin.Size = New System.Drawing.Size(48, 21)
        Me.rbtMin.TabIndex = 1
        Me.rbtMin.TabStop = True
        Me.rbtMin.Text = "Min"
        Me.ToolTip1.SetToolTip(Me.rbtMin, "Only list at or above version.")
        Me.rbtMin.UseVisualStyleBackColor = True
        '
        'rbtMax
        '
        Me.rbtMax.AutoSize = True
        Me.rbtMax.Location = New System.Drawing.Point(113, 2)
        Me.rbtMax.Name = "rbtMax"
        Me.rbtMax.Size = New System.Drawing.Size(51, 21)
        Me.rbtMax.TabIndex = 42
        Me.rbtMax.TabStop = True
        Me.rbtMax.Text = "Max"
        Me.ToolTip1.SetToolTip(Me.rbtMax, "Only list at or below version.")
        Me.rbtMax.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.btnSave.Location = New System.Drawing.Point(1016, 7)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 60)
        Me.btnSave.TabIndex = 46
        Me.btnSave.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ctrl-C"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Saves List to Windows clipboard for pasting to other apps." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mos" & _
                "t useful with Notepad & Excel.")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnSwitch
        '
        Me.btnSwitch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSwitch.Location = New System.Drawing.Point(540, 88)
        Me.btnSwitch.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSwitch.Name = "btnSwitch"
        Me.btnSwitch.Size = New System.Drawing.Size(81, 54)
        Me.btnSwitch.TabIndex = 47
        Me.btnSwitch.Text = "Detail" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Search"
        Me.ToolTip1.SetToolTip(Me.btnSwitch, "Switch to Alternate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "search feature.")
        Me.btnSwitch.UseVisualStyleBackColor = True
        Me.btnSwitch.Visible = False
        '
        'chkExact
        '
        Me.chkExact.AutoSize = True
        Me.chkExact.Location = New System.Drawing.Point(377, 7)
        Me.chkExact.Name = "chkExact"
        Me.chkExact.Size = New System.Drawing.Size(61, 21)
        Me.chkExact.TabIndex = 48
        Me.chkExact.Text = "Exact"
        Me.ToolTip1.SetToolTip(Me.chkExact, "Show results for exact match of P/N")
        Me.chkExact.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(638, 79)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 25)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Enter Array Size:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(627, 81)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(7, 62)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkOpnNP
        '
        Me.chkOpnNP.AutoSize = True
        Me.chkOpnNP.Location = New System.Drawing.Point(1016, 66)
        Me.chkOpnNP.Name = "chkOpnNP"
        Me.chkOpnNP.Size = New System.Drawing.Size(81, 38)
        Me.chkOpnNP.TabIndex = 38
        Me.chkOpnNP.Text = "Open w/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad"
        Me.chkOpnNP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOpnNP.UseVisualStyleBackColor = True
        Me.chkOpnNP.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtMax)
        Me.GroupBox2.Controls.Add(Me.rbtMin)
        Me.GroupBox2.Controls.Add(Me.rbtExact)
        Me.GroupBox2.Location = New System.Drawing.Point(357, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(171, 20)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        '
        'frmFindDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(1109, 646)
        Me.Controls.Add(Me.chkExact)
        Me.Controls.Add(Me.btnSwitch)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.btnshowNotes)
        Me.Controls.Add(Me.chkOpnNP)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSizeArray)
        Me.Controls.Add(Me.btnFindArray)
        Me.Controls.Add(Me.chkAllPrgs)
        Me.Controls.Add(Me.txtArraySize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpSource)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSaveList)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtModule)
        Me.Controls.Add(Me.btnFindModule)
        Me.Controls.Add(Me.btnFindPN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtICPN)
        Me.Controls.Add(Me.lstDevices)
        Me.Controls.Add(Me.lblFndDevLabel)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(1117, 679)
        Me.Name = "frmFindDevice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find Device / Module"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpSource.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtMicro As System.Windows.Forms.RadioButton
    Friend WithEvents rbtlogic As System.Windows.Forms.RadioButton
    Friend WithEvents rbtMemory As System.Windows.Forms.RadioButton
    Friend WithEvents lblFndDevLabel As System.Windows.Forms.Label
    Friend WithEvents txtICPN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFindPN As System.Windows.Forms.Button
    Friend WithEvents btnFindModule As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtModule As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSaveList As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lstDevices As System.Windows.Forms.ListBox
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents rbWallChart As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDevList As System.Windows.Forms.RadioButton
    Friend WithEvents btnshowNotes As System.Windows.Forms.Button
    Friend WithEvents txtArraySize As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkAllPrgs As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindArray As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSizeArray As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkOpnNP As System.Windows.Forms.CheckBox
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtMin As System.Windows.Forms.RadioButton
    Friend WithEvents rbtExact As System.Windows.Forms.RadioButton
    Friend WithEvents rbtMax As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rb80WallChart As System.Windows.Forms.RadioButton
    Friend WithEvents rb78WallChart As System.Windows.Forms.RadioButton
    Friend WithEvents btnSwitch As System.Windows.Forms.Button
    Friend WithEvents chkExact As System.Windows.Forms.CheckBox
End Class
