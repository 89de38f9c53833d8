' Main menu form state: a serial port object, a fixed reply string, and Boolean flags tracking
' session progress and which prompts the user chose to suppress, plus the constructor and disposal
' logic.
Imports PL2260B_Plus.PL2260Driver
Imports PL2303
Imports System.IO.ports
Imports System.Runtime.Interopservices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.win32

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private strAuthor As String = "Author: John Sample"
    Private mySerialPort As New SerialPort
    ''' <summary>
    ''' Built with vbCrLf, so the text contains carriage return and line feed pairs around "00", not
    ''' bare line feeds.
    ''' </summary>
    Private Stag3000StdResp As String = vbCrLf & "00" & vbCrLf & ">" 'Standard response following ">" prompt on serial port.
    Private bFuseMap As Boolean = False
    Private bClosePL2260 As Boolean = False
    Private intLPTAddr As Integer = 0  'To save current cleared LPT address
    Private bAutoPollinProgress As Boolean = False
    Public bInitialLoad As Boolean = False 'To allow clean startup
    ''' <summary>
    ''' Starts True, unlike the other flags, so the RAM is treated as already cleared at startup.
    ''' </summary>
    Private bRAMcleared As Boolean = True
    ''' <summary>
    ''' These do-not-ask and do-not-inform flags start False, so each prompt stays enabled until its
    ''' flag is set.
    ''' </summary>
    Private bDoNotAskToClrRAM As Boolean = False
    Private bDoNotAskAboutReadingDevID As Boolean = False
    Private bDoNotInformToSetPvolt As Boolean = False
    Private bDoNotInformToRemoveDevice As Boolean = False
    Private bDoNotInformUSB_Serial As Boolean = False
    Private bAbort As Boolean = False
    Public bchkNoFile As Boolean = False
    Private bchkNoXfer As Boolean = False
    Public bHexEditFullBlock As Boolean = False
    Public strUPak2_ICOpt_Notified As String = ""
    Private bInitialAutoPollState As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not from a finalizer, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
