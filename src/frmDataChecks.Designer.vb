<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataChecks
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
        Me.txtDataChecks = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtDataChecks
        '
        Me.txtDataChecks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDataChecks.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataChecks.Location = New System.Drawing.Point(0, 0)
        Me.txtDataChecks.Multiline = True
        Me.txtDataChecks.Name = "txtDataChecks"
        Me.txtDataChecks.ReadOnly = True
        Me.txtDataChecks.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDataChecks.Size = New System.Drawing.Size(340, 230)
        Me.txtDataChecks.TabIndex = 0
        Me.txtDataChecks.WordWrap = False
        '
        'frmDataChecks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 230)
        Me.Controls.Add(Me.txtDataChecks)
        Me.Name = "frmDataChecks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Checks"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDataChecks As System.Windows.Forms.TextBox
End Class
