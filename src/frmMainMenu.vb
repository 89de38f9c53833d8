' Declares the fields of a designer-generated Windows Forms main window. The window holds the
' buttons, text boxes, labels, group boxes and check boxes, a serial port, a tooltip, a font
' dialog and a directory searcher. It also keeps the form's own state: command and read strings, a
' word size, window sizes and three parallel-port register values. Native entry points are
' declared for raw port input and output through inpout32.dll, and for locale and
' Windows-directory queries through kernel32. Every control field is WithEvents, so any method
' with a Handles clause on a field is wired to that field's current object.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches its Handles-bound methods from the old
    ''' object and attaches them to the new one. Setting the field to Nothing leaves those handlers
    ''' unbound.
    ''' </summary>
    Friend WithEvents btnTestCOMMPort As System.Windows.Forms.Button
    Friend WithEvents btnViewCOMM As System.Windows.Forms.Button
    Friend WithEvents grpProg As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectDev As System.Windows.Forms.Button
    Friend WithEvents btnLoadDevice As System.Windows.Forms.Button
    Friend WithEvents btnProgDev As System.Windows.Forms.Button
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents txtProgrammer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPgmVer As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAdapter As System.Windows.Forms.Label
    Friend WithEvents lblFamPin As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents grpComm As System.Windows.Forms.GroupBox
    Friend WithEvents lbxCOMMPort As System.Windows.Forms.ListBox
    ''' <summary>
    ''' The names of rbtBaud19200, rbtBaud9600 and rbtBaud38400 are all the code shows about these
    ''' radio buttons. A radio button clears its siblings only within the same parent container.
    ''' </summary>
    Friend WithEvents rbtBaud19200 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBaud9600 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtAdapter As System.Windows.Forms.TextBox
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents txtFam_Pin As System.Windows.Forms.TextBox
    Friend WithEvents lblICPkg As System.Windows.Forms.Label
    Friend WithEvents txtPackage As System.Windows.Forms.TextBox
    Friend WithEvents txtRAMSize As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents btnLstPorts As System.Windows.Forms.Button
    ''' <summary>
    ''' SerialPort raises DataReceived and ErrorReceived on a thread-pool thread, not the UI thread.
    ''' Handlers bound to these events must use Invoke or BeginInvoke before touching any control on
    ''' this form.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents btnSendFamPin As System.Windows.Forms.Button
    Friend WithEvents btnIOFormat As System.Windows.Forms.Button
    Friend WithEvents txtIOFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialConfig As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtStartDevAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtStartRAMAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtBlockSize As System.Windows.Forms.TextBox
    Friend WithEvents btnCreateFile As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWordSize As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnErrorCodes As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnGetSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' A single ToolTip component serves many controls, with SetToolTip giving each control its own
    ''' text.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCalculator As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSendCmd As System.Windows.Forms.Button
    Friend WithEvents txtIO_Offset As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents chkLRead As System.Windows.Forms.CheckBox
    Friend WithEvents chkSRead As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowInfo As System.Windows.Forms.CheckBox
    Friend WithEvents rbtBaud38400 As System.Windows.Forms.RadioButton
    Friend WithEvents btnMergeFiles As System.Windows.Forms.Button
    Friend WithEvents chkPrgBar As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillRAM As System.Windows.Forms.Button
    Friend WithEvents chkNoFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRptCnt As System.Windows.Forms.TextBox
    Friend WithEvents txtElapsedTime As System.Windows.Forms.TextBox
    Friend WithEvents txtDataFile As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents grpMore As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents chkAutoPoll As System.Windows.Forms.CheckBox
    Friend WithEvents btnAboutCRC32 As System.Windows.Forms.Button
    Friend WithEvents lblSmChk As System.Windows.Forms.Label
    Friend WithEvents btnUsiteReboot As System.Windows.Forms.Button
    ''' <summary>
    ''' DirectorySearcher lives in System.DirectoryServices, so the project must reference that
    ''' assembly for this field to compile.
    ''' </summary>
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents txtPollingActive As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFillHex As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSplitShuffle As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCmd4 As System.Windows.Forms.Label
    Friend WithEvents lblCmd5 As System.Windows.Forms.Label
    Friend WithEvents lblCmd3 As System.Windows.Forms.Label
    Friend WithEvents lblCmd6 As System.Windows.Forms.Label
    Friend WithEvents lblCmd1 As System.Windows.Forms.Label
    Friend WithEvents lblCmd2 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtXOR As System.Windows.Forms.TextBox
    Friend WithEvents btnCloseSerial As System.Windows.Forms.Button
    Friend WithEvents txtBytesToRam As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRAMCS2 As System.Windows.Forms.TextBox
    Friend WithEvents rb1024 As System.Windows.Forms.RadioButton
    Friend WithEvents grpSettings As System.Windows.Forms.GroupBox
    Friend WithEvents rbSet2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSet1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkHiSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents txtBaudDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblHiSpdDly As System.Windows.Forms.Label
    Friend WithEvents rb2048 As System.Windows.Forms.RadioButton
    Friend WithEvents chkMute As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenCalc As System.Windows.Forms.Button
    Friend WithEvents chkNoXfer As System.Windows.Forms.CheckBox
    Friend WithEvents btnCRC32Output As System.Windows.Forms.Button
    Friend WithEvents btnCRC32Input As System.Windows.Forms.Button
    Friend WithEvents chkSameOutFile As System.Windows.Forms.CheckBox
    Friend WithEvents txtCRC16 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCmd8 As System.Windows.Forms.Label
    Friend WithEvents lblCmd7 As System.Windows.Forms.Label
    ''' <summary>
    ''' FontDialog.ShowDialog is modal. The chosen font is read from its Font property only after
    ''' the result is DialogResult.OK.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnChkSum2 As System.Windows.Forms.Button
    Friend WithEvents btnSelfTest As System.Windows.Forms.Button
    Friend WithEvents btnRestart As System.Windows.Forms.Button
    Friend WithEvents btnUniFamICs As System.Windows.Forms.Button
    Friend WithEvents btnDnLd As System.Windows.Forms.Button
    Friend WithEvents btnEditLPT As System.Windows.Forms.Button
    Friend WithEvents txtBytes2RAM As System.Windows.Forms.TextBox
    Friend WithEvents btnNotepad As System.Windows.Forms.Button
    Friend WithEvents btnTerminal As System.Windows.Forms.Button

    ''' <summary>
    ''' strRead and strCmd are Public, so any code holding this form instance can read or overwrite
    ''' them, while strRead1 stays private. All three start as Nothing, not as an empty string.
    ''' </summary>
    Private strRead1 As String
    Public strRead As String
    Public strCmd As String
    Private UserResponse As String
    ''' <summary>
    ''' RAMTest and bFam_Pin_Current both start as False until code sets them.
    ''' </summary>
    Private RAMTest As Boolean
    Private bFam_Pin_Current As Boolean
    ''' <summary>
    ''' intWordSize starts at 0. Any division by it before it is set throws DivideByZeroException
    ''' for integer division.
    ''' </summary>
    Private intWordSize As Integer
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so MainHt and MainWt are both Integer,
    ''' and the same holds for the Extra and More pairs.
    ''' </summary>
    Public MainHt, MainWt As Integer
    Public ExtraHt, ExtraWt As Integer
    Public MoreHt, MoreWt As Integer
    ''' <summary>
    ''' LPTAddress, ControlReg and StatusReg are Integer, the same type as the PortAddress parameter
    ''' of Inp and Out. Each is 0 until assigned.
    ''' </summary>
    Private LPTAddress As Integer
    Private ControlReg As Integer
    Private StatusReg As Integer
    'Inpout32 functions used to handle pin outputs and inputs directly
    Declare Function Inp Lib "inpout32.dll" Alias "Inp32" (ByVal PortAddress As Integer) As Integer
    ''' <summary>
    ''' Out maps to the Out32 export through Alias, passing both arguments as 32-bit integers by
    ''' value.
    ''' </summary>
    Declare Sub Out Lib "inpout32.dll" Alias "Out32" (ByVal PortAddress As Integer, ByVal Value As Integer)
    ''' <summary>
    ''' GetUserDefaultLCID takes no arguments and returns the current user's locale identifier as a
    ''' 32-bit value.
    ''' </summary>
    Private Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    ''' <summary>
    ''' This is the ANSI form of the API. The caller must pass a string already nSize characters
    ''' long, for example Space(260) with nSize 260. The return value is the count of characters
    ''' written, so Left(buffer, result) gives the path. A result larger than nSize is the buffer
    ''' size needed instead, and 0 means failure.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Dim at class level makes Locale Private. It is a 64-bit Long, so storing the Integer from
    ''' GetUserDefaultLCID widens it without loss.
    ''' </summary>
    Dim Locale As Long
    ''' <summary>
    ''' Size is a value type, so intFrmExtrasSize starts as Width 0 and Height 0. Reading it returns
    ''' a copy, and assigning to intFrmExtrasSize.Width through another object's field reference
    ''' does not apply.
    ''' </summary>
    Public intFrmExtrasSize As Size
End Class
