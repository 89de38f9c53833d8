<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendCmd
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
        Me.components = New System.ComponentModel.Container
        Me.txt1stLn = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSendOK = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt2ndLn = New System.Windows.Forms.TextBox
        Me.txtDirections = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtResponse = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txt1stLn
        '
        Me.txt1stLn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt1stLn.Location = New System.Drawing.Point(9, 326)
        Me.txt1stLn.Name = "txt1stLn"
        Me.txt1stLn.Size = New System.Drawing.Size(129, 27)
        Me.txt1stLn.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txt1stLn, "Use 'Enter' key to send to Programmer")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "First Line:"
        '
        'btnSendOK
        '
        Me.btnSendOK.AutoSize = True
        Me.btnSendOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSendOK.Location = New System.Drawing.Point(284, 323)
        Me.btnSendOK.Name = "btnSendOK"
        Me.btnSendOK.Size = New System.Drawing.Size(75, 30)
        Me.btnSendOK.TabIndex = 2
        Me.btnSendOK.Text = "OK"
        Me.btnSendOK.UseVisualStyleBackColor = True
        Me.btnSendOK.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(175, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Second Line:"
        '
        'txt2ndLn
        '
        Me.txt2ndLn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt2ndLn.Location = New System.Drawing.Point(175, 326)
        Me.txt2ndLn.Name = "txt2ndLn"
        Me.txt2ndLn.Size = New System.Drawing.Size(129, 27)
        Me.txt2ndLn.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt2ndLn, "Use 'Enter' key to send to Programmer")
        '
        'txtDirections
        '
        Me.txtDirections.Location = New System.Drawing.Point(12, 17)
        Me.txtDirections.Multiline = True
        Me.txtDirections.Name = "txtDirections"
        Me.txtDirections.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDirections.Size = New System.Drawing.Size(569, 286)
        Me.txtDirections.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(340, 306)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Response:"
        '
        'txtResponse
        '
        Me.txtResponse.Location = New System.Drawing.Point(344, 326)
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ReadOnly = True
        Me.txtResponse.Size = New System.Drawing.Size(237, 27)
        Me.txtResponse.TabIndex = 10
        '
        'frmSendCmd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ClientSize = New System.Drawing.Size(593, 362)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDirections)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt2ndLn)
        Me.Controls.Add(Me.btnSendOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt1stLn)
        Me.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.Name = "frmSendCmd"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Command"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt1stLn As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSendOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt2ndLn As System.Windows.Forms.TextBox
    Friend WithEvents txtDirections As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
