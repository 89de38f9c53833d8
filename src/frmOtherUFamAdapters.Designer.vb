<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtherUFamAdapters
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
        Me.lblSource = New System.Windows.Forms.Label
        Me.lstAdapters = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lblSource
        '
        Me.lblSource.Location = New System.Drawing.Point(6, 6)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(408, 40)
        Me.lblSource.TabIndex = 0
        Me.lblSource.Text = "From:"
        '
        'lstAdapters
        '
        Me.lstAdapters.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAdapters.FormattingEnabled = True
        Me.lstAdapters.ItemHeight = 16
        Me.lstAdapters.Location = New System.Drawing.Point(6, 50)
        Me.lstAdapters.Name = "lstAdapters"
        Me.lstAdapters.Size = New System.Drawing.Size(408, 292)
        Me.lstAdapters.TabIndex = 1
        '
        'frmOtherUFamAdapters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 350)
        Me.Controls.Add(Me.lstAdapters)
        Me.Controls.Add(Me.lblSource)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmOtherUFamAdapters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UniFamily Adapter Manufacturers"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents lstAdapters As System.Windows.Forms.ListBox
End Class
