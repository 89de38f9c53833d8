<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterface_Hints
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterface_Hints))
        Me.rtfIntfHints = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtfIntfHints
        '
        Me.rtfIntfHints.BackColor = System.Drawing.SystemColors.Info
        Me.rtfIntfHints.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfIntfHints.Location = New System.Drawing.Point(3, 1)
        Me.rtfIntfHints.Margin = New System.Windows.Forms.Padding(4)
        Me.rtfIntfHints.Name = "rtfIntfHints"
        Me.rtfIntfHints.Size = New System.Drawing.Size(596, 629)
        Me.rtfIntfHints.TabIndex = 1
        Me.rtfIntfHints.Text = resources.GetString("rtfIntfHints.Text")
        '
        'frmInterface_Hints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(601, 643)
        Me.Controls.Add(Me.rtfIntfHints)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmInterface_Hints"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RS-232 Interface_Hints"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtfIntfHints As System.Windows.Forms.RichTextBox

End Class
