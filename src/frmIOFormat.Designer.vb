<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIOFormat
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
        Me.lstIOFormat = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNumbFormats = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtByteLimit = New System.Windows.Forms.TextBox
        Me.lblIONotes = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.mtxtRecLength = New System.Windows.Forms.MaskedTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnChangeFileExtn = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lstIOFormat
        '
        Me.lstIOFormat.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstIOFormat.FormattingEnabled = True
        Me.lstIOFormat.HorizontalScrollbar = True
        Me.lstIOFormat.ItemHeight = 20
        Me.lstIOFormat.Location = New System.Drawing.Point(7, 101)
        Me.lstIOFormat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstIOFormat.Name = "lstIOFormat"
        Me.lstIOFormat.Size = New System.Drawing.Size(395, 304)
        Me.lstIOFormat.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 37)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select File IO Format"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(326, 49)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 48)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Select" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Format"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Code, Description, Addr Limit"
        '
        'txtNumbFormats
        '
        Me.txtNumbFormats.Location = New System.Drawing.Point(12, 50)
        Me.txtNumbFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNumbFormats.Name = "txtNumbFormats"
        Me.txtNumbFormats.Size = New System.Drawing.Size(35, 22)
        Me.txtNumbFormats.TabIndex = 8
        Me.txtNumbFormats.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(48, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Formats"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(106, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 41)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Addr Limit"
        '
        'txtByteLimit
        '
        Me.txtByteLimit.Font = New System.Drawing.Font("Courier New", 10.2!)
        Me.txtByteLimit.Location = New System.Drawing.Point(145, 16)
        Me.txtByteLimit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtByteLimit.Name = "txtByteLimit"
        Me.txtByteLimit.Size = New System.Drawing.Size(257, 27)
        Me.txtByteLimit.TabIndex = 11
        '
        'lblIONotes
        '
        Me.lblIONotes.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIONotes.ForeColor = System.Drawing.Color.Maroon
        Me.lblIONotes.Location = New System.Drawing.Point(7, 433)
        Me.lblIONotes.Name = "lblIONotes"
        Me.lblIONotes.Size = New System.Drawing.Size(404, 76)
        Me.lblIONotes.TabIndex = 12
        Me.lblIONotes.Text = "*NOTE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only UniSite supports Format 16 (Absolute Binary)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PL2260+ converts to" & _
            " Format 10 sightly increasing the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "number of bytes betwen PL2260+ and Programmer."
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 510)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(385, 54)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Enter length for File Output of record based files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Larger decreases file size.  But, must be less than 253." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N/A to " & _
            "certain models where length is not adjustable."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mtxtRecLength
        '
        Me.mtxtRecLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtxtRecLength.Location = New System.Drawing.Point(17, 580)
        Me.mtxtRecLength.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mtxtRecLength.Mask = "000"
        Me.mtxtRecLength.Name = "mtxtRecLength"
        Me.mtxtRecLength.Size = New System.Drawing.Size(39, 27)
        Me.mtxtRecLength.TabIndex = 3
        Me.mtxtRecLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(62, 580)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(270, 32)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Record Length (decimal). Leave blank for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PROMLink2260 default of 128 (80hex)"
        '
        'btnChangeFileExtn
        '
        Me.btnChangeFileExtn.AutoSize = True
        Me.btnChangeFileExtn.Location = New System.Drawing.Point(302, 411)
        Me.btnChangeFileExtn.Name = "btnChangeFileExtn"
        Me.btnChangeFileExtn.Size = New System.Drawing.Size(106, 33)
        Me.btnChangeFileExtn.TabIndex = 48
        Me.btnChangeFileExtn.Text = "Edit File Extns"
        Me.ToolTip1.SetToolTip(Me.btnChangeFileExtn, "List / Edit File Extensions")
        Me.btnChangeFileExtn.UseVisualStyleBackColor = True
        '
        'frmIOFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(413, 643)
        Me.Controls.Add(Me.btnChangeFileExtn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mtxtRecLength)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblIONotes)
        Me.Controls.Add(Me.txtByteLimit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNumbFormats)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstIOFormat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIOFormat"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IOFormat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstIOFormat As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumbFormats As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtByteLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblIONotes As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mtxtRecLength As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnChangeFileExtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
