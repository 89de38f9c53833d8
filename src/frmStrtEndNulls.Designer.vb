<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStrtEndNulls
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
        Me.txtStartNulls = New System.Windows.Forms.TextBox
        Me.txtTerm = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtStartNulls
        '
        Me.txtStartNulls.Location = New System.Drawing.Point(12, 12)
        Me.txtStartNulls.Name = "txtStartNulls"
        Me.txtStartNulls.ReadOnly = True
        Me.txtStartNulls.Size = New System.Drawing.Size(260, 22)
        Me.txtStartNulls.TabIndex = 0
        Me.txtStartNulls.Text = "Start Nulls"
        '
        'txtTerm
        '
        Me.txtTerm.Location = New System.Drawing.Point(12, 44)
        Me.txtTerm.Name = "txtTerm"
        Me.txtTerm.ReadOnly = True
        Me.txtTerm.Size = New System.Drawing.Size(260, 22)
        Me.txtTerm.TabIndex = 1
        Me.txtTerm.Text = "End Term"
        '
        'frmStrtEndNulls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 78)
        Me.Controls.Add(Me.txtTerm)
        Me.Controls.Add(Me.txtStartNulls)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmStrtEndNulls"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start/End Nulls"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStartNulls As System.Windows.Forms.TextBox
    Friend WithEvents txtTerm As System.Windows.Forms.TextBox
End Class
