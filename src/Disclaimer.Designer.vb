<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Disclaimer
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
        Me.LabelDisclaimer = New System.Windows.Forms.Label()
        Me.ButtonOKDisclaimer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelDisclaimer
        '
        Me.LabelDisclaimer.Location = New System.Drawing.Point(20, 20)
        Me.LabelDisclaimer.Name = "LabelDisclaimer"
        Me.LabelDisclaimer.Size = New System.Drawing.Size(400, 110)
        Me.LabelDisclaimer.TabIndex = 0
        Me.LabelDisclaimer.Text = "The environmental flow requirements that this program gives are first estimates fr" & _
            "om simulated or user supplied monthly flows and default management classes. The" & _
            "y are meant for planning and discussion, not for the design or operation of any " & _
            "structure. Check them against field data and expert judgement before use. The au" & _
            "thors accept no liability for decisions made with these results."
        '
        'ButtonOKDisclaimer
        '
        Me.ButtonOKDisclaimer.Location = New System.Drawing.Point(345, 140)
        Me.ButtonOKDisclaimer.Name = "ButtonOKDisclaimer"
        Me.ButtonOKDisclaimer.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOKDisclaimer.TabIndex = 1
        Me.ButtonOKDisclaimer.Text = "OK"
        Me.ButtonOKDisclaimer.UseVisualStyleBackColor = True
        '
        'Disclaimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 180)
        Me.Controls.Add(Me.ButtonOKDisclaimer)
        Me.Controls.Add(Me.LabelDisclaimer)
        Me.Icon = Global.GangaEflowCalculator.My.Resources.Resources.ganga1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Disclaimer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DISCLAIMER"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelDisclaimer As System.Windows.Forms.Label
    Friend WithEvents ButtonOKDisclaimer As System.Windows.Forms.Button
End Class
