<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHandshake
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
        Me.grpHandshake = New System.Windows.Forms.GroupBox
        Me.rbDefault = New System.Windows.Forms.RadioButton
        Me.rbNone = New System.Windows.Forms.RadioButton
        Me.rbRtsCts = New System.Windows.Forms.RadioButton
        Me.rbXonXoff = New System.Windows.Forms.RadioButton
        Me.rbRtsCtsDtr = New System.Windows.Forms.RadioButton
        Me.rbXonXoffRTS = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpHandshake.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpHandshake
        '
        Me.grpHandshake.Controls.Add(Me.rbDefault)
        Me.grpHandshake.Controls.Add(Me.rbNone)
        Me.grpHandshake.Controls.Add(Me.rbRtsCts)
        Me.grpHandshake.Controls.Add(Me.rbXonXoff)
        Me.grpHandshake.Controls.Add(Me.rbRtsCtsDtr)
        Me.grpHandshake.Controls.Add(Me.rbXonXoffRTS)
        Me.grpHandshake.Location = New System.Drawing.Point(12, 12)
        Me.grpHandshake.Name = "grpHandshake"
        Me.grpHandshake.Size = New System.Drawing.Size(260, 200)
        Me.grpHandshake.TabIndex = 0
        Me.grpHandshake.TabStop = False
        Me.grpHandshake.Text = "Serial Port Handshake"
        '
        'rbDefault
        '
        Me.rbDefault.AutoSize = True
        Me.rbDefault.Checked = True
        Me.rbDefault.Location = New System.Drawing.Point(16, 26)
        Me.rbDefault.Name = "rbDefault"
        Me.rbDefault.Size = New System.Drawing.Size(200, 21)
        Me.rbDefault.TabIndex = 0
        Me.rbDefault.TabStop = True
        Me.rbDefault.Text = "Default (RTS/CTS, DTR on)"
        Me.rbDefault.UseVisualStyleBackColor = True
        '
        'rbNone
        '
        Me.rbNone.AutoSize = True
        Me.rbNone.Location = New System.Drawing.Point(16, 53)
        Me.rbNone.Name = "rbNone"
        Me.rbNone.Size = New System.Drawing.Size(63, 21)
        Me.rbNone.TabIndex = 1
        Me.rbNone.Text = "None"
        Me.rbNone.UseVisualStyleBackColor = True
        '
        'rbRtsCts
        '
        Me.rbRtsCts.AutoSize = True
        Me.rbRtsCts.Location = New System.Drawing.Point(16, 80)
        Me.rbRtsCts.Name = "rbRtsCts"
        Me.rbRtsCts.Size = New System.Drawing.Size(84, 21)
        Me.rbRtsCts.TabIndex = 2
        Me.rbRtsCts.Text = "RTS/CTS"
        Me.rbRtsCts.UseVisualStyleBackColor = True
        '
        'rbXonXoff
        '
        Me.rbXonXoff.AutoSize = True
        Me.rbXonXoff.Location = New System.Drawing.Point(16, 107)
        Me.rbXonXoff.Name = "rbXonXoff"
        Me.rbXonXoff.Size = New System.Drawing.Size(86, 21)
        Me.rbXonXoff.TabIndex = 3
        Me.rbXonXoff.Text = "Xon/Xoff"
        Me.rbXonXoff.UseVisualStyleBackColor = True
        '
        'rbRtsCtsDtr
        '
        Me.rbRtsCtsDtr.AutoSize = True
        Me.rbRtsCtsDtr.Location = New System.Drawing.Point(16, 134)
        Me.rbRtsCtsDtr.Name = "rbRtsCtsDtr"
        Me.rbRtsCtsDtr.Size = New System.Drawing.Size(160, 21)
        Me.rbRtsCtsDtr.TabIndex = 4
        Me.rbRtsCtsDtr.Text = "RTS/CTS + DTR on"
        Me.rbRtsCtsDtr.UseVisualStyleBackColor = True
        '
        'rbXonXoffRTS
        '
        Me.rbXonXoffRTS.AutoSize = True
        Me.rbXonXoffRTS.Location = New System.Drawing.Point(16, 161)
        Me.rbXonXoffRTS.Name = "rbXonXoffRTS"
        Me.rbXonXoffRTS.Size = New System.Drawing.Size(200, 21)
        Me.rbXonXoffRTS.TabIndex = 5
        Me.rbXonXoffRTS.Text = "Xon/Xoff + RTS, DTR on"
        Me.rbXonXoffRTS.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(172, 222)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmHandshake
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 264)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpHandshake)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHandshake"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Handshake"
        Me.grpHandshake.ResumeLayout(False)
        Me.grpHandshake.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpHandshake As System.Windows.Forms.GroupBox
    Friend WithEvents rbDefault As System.Windows.Forms.RadioButton
    Friend WithEvents rbNone As System.Windows.Forms.RadioButton
    Friend WithEvents rbRtsCts As System.Windows.Forms.RadioButton
    Friend WithEvents rbXonXoff As System.Windows.Forms.RadioButton
    Friend WithEvents rbRtsCtsDtr As System.Windows.Forms.RadioButton
    Friend WithEvents rbXonXoffRTS As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
