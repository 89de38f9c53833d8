<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogicAsTip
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
        Me.txtHowto = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtHowto
        '
        Me.txtHowto.Location = New System.Drawing.Point(12, 36)
        Me.txtHowto.Multiline = True
        Me.txtHowto.Name = "txtHowto"
        Me.txtHowto.Size = New System.Drawing.Size(100, 22)
        Me.txtHowto.TabIndex = 0
        Me.txtHowto.Text = "Steps: Used PL2260+ program with Model 60 "
        '
        'frmLogicAsTip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 359)
        Me.Controls.Add(Me.txtHowto)
        Me.Name = "frmLogicAsTip"
        Me.Text = "frmLogicAsTip"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHowto As System.Windows.Forms.TextBox
End Class
