<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModel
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
        Me.lstModelsDIO = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstModelsOTHERS = New System.Windows.Forms.ListBox()
        Me.btnErrorCodes = New System.Windows.Forms.Button()
        Me.chk29B = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lstModelsDIO
        '
        Me.lstModelsDIO.ColumnWidth = 160
        Me.lstModelsDIO.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstModelsDIO.FormattingEnabled = True
        Me.lstModelsDIO.ItemHeight = 19
        Me.lstModelsDIO.Items.AddRange(New Object() {"201", "212", "280", "288", "Model 60", "PSX500/1000", "Series 22", "Series 22A+FORD", "Series 1000", "", "System 19/29 with:", "==============", "*1Pak", "GangPak", "LogicPak", "MOSPak", "UniPak", "UniPak2", "UniPak2B", "", "**UniFamily Model:", "==============", "2900", "3900", "AutoSite", "UniSite"})
        Me.lstModelsDIO.Location = New System.Drawing.Point(17, 35)
        Me.lstModelsDIO.Name = "lstModelsDIO"
        Me.lstModelsDIO.Size = New System.Drawing.Size(176, 555)
        Me.lstModelsDIO.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 19)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Data I/O Models:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnOK
        '
        Me.btnOK.AutoSize = True
        Me.btnOK.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.btnOK.Location = New System.Drawing.Point(336, 6)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 70)
        Me.btnOK.TabIndex = 79
        Me.btnOK.Text = "Select" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Model" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(196, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 59)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "* 1Pak refers to single-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  device and single-family" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  Programming Paks."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.Label3.Location = New System.Drawing.Point(196, 426)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 59)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "** UniFamily Model system" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  software must be Ver 6.8" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  or higher."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(225, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 19)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "Others:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstModelsOTHERS
        '
        Me.lstModelsOTHERS.ColumnWidth = 160
        Me.lstModelsOTHERS.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstModelsOTHERS.FormattingEnabled = True
        Me.lstModelsOTHERS.ItemHeight = 19
        Me.lstModelsOTHERS.Items.AddRange(New Object() {"Digelec804-5", "E-H 4A", "Minato1866", "Minato1890A", "Stag3000", "", "Logical Devices:", "XPRO1-GD32", "   (or Shooter LC)", "XPRO1-UM1"})
        Me.lstModelsOTHERS.Location = New System.Drawing.Point(229, 83)
        Me.lstModelsOTHERS.Name = "lstModelsOTHERS"
        Me.lstModelsOTHERS.Size = New System.Drawing.Size(176, 175)
        Me.lstModelsOTHERS.TabIndex = 83
        '
        'btnErrorCodes
        '
        Me.btnErrorCodes.AutoSize = True
        Me.btnErrorCodes.Location = New System.Drawing.Point(199, 520)
        Me.btnErrorCodes.Name = "btnErrorCodes"
        Me.btnErrorCodes.Size = New System.Drawing.Size(87, 48)
        Me.btnErrorCodes.TabIndex = 84
        Me.btnErrorCodes.Text = "Get Error" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Codes"
        Me.btnErrorCodes.UseVisualStyleBackColor = True
        Me.btnErrorCodes.Visible = False
        '
        'chk29B
        '
        Me.chk29B.AutoSize = True
        Me.chk29B.Location = New System.Drawing.Point(301, 520)
        Me.chk29B.Name = "chk29B"
        Me.chk29B.Size = New System.Drawing.Size(57, 23)
        Me.chk29B.TabIndex = 85
        Me.chk29B.Text = "29B"
        Me.chk29B.UseVisualStyleBackColor = True
        Me.chk29B.Visible = False
        '
        'frmModel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(423, 601)
        Me.Controls.Add(Me.chk29B)
        Me.Controls.Add(Me.btnErrorCodes)
        Me.Controls.Add(Me.lstModelsOTHERS)
        Me.Controls.Add(Me.lstModelsDIO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmModel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Programmer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstModelsDIO As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Friend WithEvents lstModelsOTHERS As System.Windows.Forms.ListBox
    Friend WithEvents btnErrorCodes As System.Windows.Forms.Button
    Friend WithEvents chk29B As System.Windows.Forms.CheckBox
End Class
