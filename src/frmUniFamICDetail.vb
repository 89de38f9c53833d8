' Declares the designer half of a Windows form: five menu items, two buttons, eighteen grid text
' columns, two labels and a text box, plus three private state fields. The constructor runs the
' base Form constructor and then InitializeComponent, and Dispose releases the components
' container before the base form does its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUniFamICDetail
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' MyBase.New runs first so the base Form is fully constructed before InitializeComponent is
    ''' called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call, where disposing is True,
            ' and only if it was created; on a finalizer pass or with a Nothing container this
            ' step is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ShowFootnotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents FindMatchesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ShowFootnotesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents CopySelectedRowsToClipboardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents btnShow3rdParty As System.Windows.Forms.Button
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CopyCellToClipBdToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtJumpMfg As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents bClr3 As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' Starts at -1, which no zero-based grid column index can equal, so it matches no column until
    ''' it is assigned.
    ''' </summary>
    Private sortColumn As Integer = -1
    ''' <summary>
    ''' Both strings start as Nothing, so code that reads them must allow for that until they are
    ''' set.
    ''' </summary>
    Private strModelDetails As String
    Private strPgmMfg As String

End Class
