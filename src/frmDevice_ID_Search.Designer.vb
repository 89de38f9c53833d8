<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevice_ID_Search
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
        Me.lstChipID = New System.Windows.Forms.ListBox
        Me.btnDetails = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstChipID
        '
        Me.lstChipID.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstChipID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstChipID.HorizontalScrollbar = True
        Me.lstChipID.IntegralHeight = False
        Me.lstChipID.Location = New System.Drawing.Point(12, 12)
        Me.lstChipID.Name = "lstChipID"
        Me.lstChipID.Size = New System.Drawing.Size(656, 380)
        Me.lstChipID.TabIndex = 0
        '
        'btnDetails
        '
        Me.btnDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetails.Location = New System.Drawing.Point(548, 402)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(120, 30)
        Me.btnDetails.TabIndex = 1
        Me.btnDetails.Text = "Details..."
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'frmDevice_ID_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 444)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.lstChipID)
        Me.Name = "frmDevice_ID_Search"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Electronic ID Search"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstChipID As System.Windows.Forms.ListBox
    Friend WithEvents btnDetails As System.Windows.Forms.Button
End Class
