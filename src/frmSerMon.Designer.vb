<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerMon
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClearMsgs = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mtxtSerReadTimeout = New System.Windows.Forms.MaskedTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rtbSend = New System.Windows.Forms.RichTextBox()
        Me.rtbReceive = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "To Programmer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "From Programmer"
        '
        'btnClearMsgs
        '
        Me.btnClearMsgs.Location = New System.Drawing.Point(201, 7)
        Me.btnClearMsgs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnClearMsgs.Name = "btnClearMsgs"
        Me.btnClearMsgs.Size = New System.Drawing.Size(93, 26)
        Me.btnClearMsgs.TabIndex = 0
        Me.btnClearMsgs.Text = "Clr Msgs"
        Me.ToolTip1.SetToolTip(Me.btnClearMsgs, "Clears messages To and From Programmer.")
        Me.btnClearMsgs.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(-3, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 33)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Does not include file data!"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseMnemonic = False
        '
        'lblTimeout
        '
        Me.lblTimeout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTimeout.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeout.Location = New System.Drawing.Point(9, 394)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(247, 47)
        Me.lblTimeout.TabIndex = 37
        Me.lblTimeout.Text = "Use to increase (or reduce) Read Timeout from 45 secs default."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(56, 446)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 36)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Timeout (seconds). Leave blank for PROMLink 2260 default of 45 secs."
        '
        'mtxtSerReadTimeout
        '
        Me.mtxtSerReadTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mtxtSerReadTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtxtSerReadTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mtxtSerReadTimeout.Location = New System.Drawing.Point(12, 451)
        Me.mtxtSerReadTimeout.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mtxtSerReadTimeout.Mask = "000"
        Me.mtxtSerReadTimeout.Name = "mtxtSerReadTimeout"
        Me.mtxtSerReadTimeout.Size = New System.Drawing.Size(41, 29)
        Me.mtxtSerReadTimeout.TabIndex = 1
        Me.mtxtSerReadTimeout.Text = "045"
        Me.ToolTip1.SetToolTip(Me.mtxtSerReadTimeout, "Enter time PROMLink2260 waits to get response from Programmer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use when working with " & _
                "ICs > 1Mbit. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: This entry overrides default. If not needed clear entry - do not" & _
                " set it to 0 (zero).")
        Me.ToolTip1.IsBalloon = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(406, 7)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 46)
        Me.btnSave.TabIndex = 45
        Me.btnSave.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ctrl-C"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Saves Msgs to Windows clipboard for pasting to other apps." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Most useful with Notepad & " & _
                "Excel.")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(295, 390)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 118)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "bs: backSpace" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cr: carriage rtn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "es: escape" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lf: line feed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nl: null" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tb: " & _
            "tab" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'rtbSend
        '
        Me.rtbSend.BackColor = System.Drawing.SystemColors.Window
        Me.rtbSend.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbSend.Location = New System.Drawing.Point(12, 58)
        Me.rtbSend.Name = "rtbSend"
        Me.rtbSend.ReadOnly = True
        Me.rtbSend.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbSend.Size = New System.Drawing.Size(220, 320)
        Me.rtbSend.TabIndex = 46
        Me.rtbSend.Text = ""
        '
        'rtbReceive
        '
        Me.rtbReceive.BackColor = System.Drawing.SystemColors.Window
        Me.rtbReceive.Font = New System.Drawing.Font("Courier New", 10.2!)
        Me.rtbReceive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rtbReceive.Location = New System.Drawing.Point(238, 59)
        Me.rtbReceive.Name = "rtbReceive"
        Me.rtbReceive.ReadOnly = True
        Me.rtbReceive.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbReceive.Size = New System.Drawing.Size(250, 320)
        Me.rtbReceive.TabIndex = 47
        Me.rtbReceive.Text = ""
        '
        'frmSerMon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(499, 524)
        Me.Controls.Add(Me.rtbReceive)
        Me.Controls.Add(Me.rtbSend)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mtxtSerReadTimeout)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClearMsgs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmSerMon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "I/O Port Monitor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClearMsgs As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mtxtSerReadTimeout As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rtbSend As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbReceive As System.Windows.Forms.RichTextBox
End Class
