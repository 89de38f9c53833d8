<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCRC32_Add3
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCRC32 = New System.Windows.Forms.TextBox
        Me.txtIC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGame = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMfg = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSaveCRC32 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFileName = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnSaveSelected = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CRC32 Signature:"
        '
        'txtCRC32
        '
        Me.txtCRC32.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRC32.Location = New System.Drawing.Point(146, 92)
        Me.txtCRC32.Name = "txtCRC32"
        Me.txtCRC32.ReadOnly = True
        Me.txtCRC32.Size = New System.Drawing.Size(111, 27)
        Me.txtCRC32.TabIndex = 1
        Me.txtCRC32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIC
        '
        Me.txtIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIC.Location = New System.Drawing.Point(125, 140)
        Me.txtIC.Name = "txtIC"
        Me.txtIC.Size = New System.Drawing.Size(286, 27)
        Me.txtIC.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 40)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "IC Designation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/ PCB Location:"
        '
        'txtGame
        '
        Me.txtGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtGame.Location = New System.Drawing.Point(125, 214)
        Me.txtGame.Name = "txtGame"
        Me.txtGame.Size = New System.Drawing.Size(292, 27)
        Me.txtGame.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Game or Model:"
        '
        'txtMfg
        '
        Me.txtMfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtMfg.Location = New System.Drawing.Point(125, 297)
        Me.txtMfg.Name = "txtMfg"
        Me.txtMfg.Size = New System.Drawing.Size(292, 27)
        Me.txtMfg.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 297)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Manufacturer:"
        '
        'btnSaveCRC32
        '
        Me.btnSaveCRC32.Location = New System.Drawing.Point(336, 32)
        Me.btnSaveCRC32.Name = "btnSaveCRC32"
        Me.btnSaveCRC32.Size = New System.Drawing.Size(77, 41)
        Me.btnSaveCRC32.TabIndex = 8
        Me.btnSaveCRC32.Text = "SAVE"
        Me.btnSaveCRC32.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(128, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(281, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Exs: pacman.6j,  9.ic93,  072-l12.15c"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(122, 249)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(298, 40)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Exs: Pac-Man,  Street Fighter II," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The Simpsons (4" & _
            " Players World, set 2)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(122, 330)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(257, 25)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Exs: Midway,  Capcom,  Konami"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(13, 7)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(110, 20)
        Me.lblFileName.TabIndex = 12
        Me.lblFileName.Text = "Will Save to..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 314)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "(Optional)"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(8, 27)
        Me.txtFileName.Multiline = True
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(313, 46)
        Me.txtFileName.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 405)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Will Save to..."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 492)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(356, 20)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Add new file name ('CRC32_' and '.txt' added):"
        '
        'btnSaveSelected
        '
        Me.btnSaveSelected.Location = New System.Drawing.Point(339, 405)
        Me.btnSaveSelected.Name = "btnSaveSelected"
        Me.btnSaveSelected.Size = New System.Drawing.Size(77, 41)
        Me.btnSaveSelected.TabIndex = 19
        Me.btnSaveSelected.Text = "SAVE"
        Me.btnSaveSelected.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(125, 405)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(209, 64)
        Me.ListBox1.TabIndex = 20
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Location = New System.Drawing.Point(13, 376)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(38, 20)
        Me.lblFilePath.TabIndex = 21
        Me.lblFilePath.Text = "Add"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 359)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 20)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "File path:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 521)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "CRC32_"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(343, 524)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 20)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = ".txt"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(92, 517)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(250, 27)
        Me.TextBox1.TabIndex = 25
        '
        'frmCRC32_Add3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(439, 568)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnSaveSelected)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSaveCRC32)
        Me.Controls.Add(Me.txtMfg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtGame)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtIC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCRC32)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.MaximizeBox = False
        Me.Name = "frmCRC32_Add3"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User CRC32 Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCRC32 As System.Windows.Forms.TextBox
    Friend WithEvents txtIC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGame As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMfg As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCRC32 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSaveSelected As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
