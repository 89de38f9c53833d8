<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPAL_to_GAL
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
        Me.txtHowto.Location = New System.Drawing.Point(3, 3)
        Me.txtHowto.Multiline = True
        Me.txtHowto.Name = "txtHowto"
        Me.txtHowto.ReadOnly = True
        Me.txtHowto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHowto.Size = New System.Drawing.Size(390, 353)
        Me.txtHowto.TabIndex = 0
        Me.txtHowto.Text = "Steps: Used PL2260+ program with Model 60 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "(Logic As is also offered for Stag3000, LogicPak" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "and the UniSite family.)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "1. Select the programmer model and connect." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "2. In Select Device choose 'Logic As' and pick the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "   GAL from the list." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3. Load the PAL's JEDEC file (Load File)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "4. Program and verify the GAL."
        '
        'frmPAL_to_GAL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 359)
        Me.Controls.Add(Me.txtHowto)
        Me.Name = "frmPAL_to_GAL"
        Me.Text = "Tips for PAL to GAL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHowto As System.Windows.Forms.TextBox
End Class
