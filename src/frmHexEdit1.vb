<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' lParam is passed ByRef so the rich edit scroll messages can read or fill in a POINT holding
    ''' the scroll position.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageW" (ByVal hWnd As System.IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As System.Drawing.Point) As Integer
    Private Const WM_USER As Int32 = &H400
    ''' <summary>
    ''' &amp;H400 + 221 = &amp;H4DD; the set message follows at &amp;H4DE.
    ''' </summary>
    Private Const EM_GETSCROLLPOS As Int32 = WM_USER + 221
    Private Const EM_SETSCROLLPOS As Int32 = WM_USER + 222
    Private hexString As String

    Private bFormLoaded As Boolean = False

    ' Flash memory start address
    Private intStartAddr As Integer = 0
    ' Block size default
    Private intBlockSizeDefault As Integer = 256
    ''' <summary>
    ''' This is the hex text of intBlockSizeDefault (256 = &amp;H100) and must be kept in step with
    ''' it.
    ''' </summary>
    Private strBlockSizeDefault As String = "100"
    ' Text version
    Private strBlockSize As String = "100"
    ' Numerical version
    Private intBlockSize As Integer = intBlockSizeDefault

    Private bytes As Byte()
    Private bytesOriginal As Byte()

    Private bRestore As Boolean = False

    Private bChangePage As Boolean = False

    ' Source addr 
    Private strStartAddr As String = 0.ToString("X6")

    ' DSP word size
    Private strWordSize As String = Trim(Mid(frmMainMenu.txtWordSize.Text, 1, 2))
    ''' <summary>
    ''' Only the first two characters of the main menu's word size are used, so "16-bit" gives 16;
    ''' text that doesn't start with a number gives 0.
    ''' </summary>
    Private intWordSize As Integer = CInt(Val(strWordSize))

    ' Current NVRAM size (in Bytes)
    Private intDevBlockSize As Integer = Convert.ToInt32(frmMainMenu.txtBlockSize.Text, 16)
    Private strDevBlockSize As String = intDevBlockSize.ToString("X6")

    ' Last block size of the mask.
    Private intLastBlockSize As Integer = 256
    ''' <summary>
    ''' Field initializers run in declaration order, so this takes "100" only because
    ''' strBlockSizeDefault is declared above it; moving that declaration below would leave this
    ''' Nothing.
    ''' </summary>
    Private strlastBlockSize As String = strBlockSizeDefault

    ' Error beep for the Max.Hex-Addr box
    Private bBeep As Boolean = False

    ' [Ctrl] key status
    Private bCtrlFlag As Boolean = False

    Private bFirstEnabled As Boolean
    Private bBackEnabled As Boolean
    Private bNextEnabled As Boolean
    Private bLastEnabled As Boolean

    Private intCopySelLen As Integer
    Private intPasteSelLen As Integer

    Private btn As Button

    Private bExitEnabled As Boolean
    Private bSaveEnabled As Boolean
    Private bCopyHexEnabled As Boolean
    Private bCopyASCIIEnabled As Boolean
    Private bError As Boolean = False
    Private bJumpEnabled As Boolean

    Private bFirstXPRO1dump As Boolean = True
    Private bXPRO1AddrLimit As Boolean = False
    Private strEndRAM As String = ""     ' for XPRO UUT
    Private intAddrHdr As Integer = 9

    Private bSrchNon00FF As Boolean = False

    Private bPaste As Boolean = False
    'Undo operation on Fill
    Private UndoArray As Byte()
    Private intPrevLfCount As Integer = 1 ' previous line feed count

    Private bHexTblCharDeletion As Boolean = False

    Private strbytesOriginal As String
    Private strError As String = ""

    ''' <summary>
    ''' Field initializers, including the reads from frmMainMenu, run before InitializeComponent, so
    ''' no control on this form exists yet when they are evaluated.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' components stays Nothing when the designer added no components, and nothing is
            ' released when called from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
