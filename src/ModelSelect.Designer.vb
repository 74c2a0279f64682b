<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModelSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModelSelect))
        Me.GroupBox_models = New System.Windows.Forms.GroupBox()
        Me.RadioButtonWEAP = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSWAT = New System.Windows.Forms.RadioButton()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.GroupBox_models.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_models
        '
        Me.GroupBox_models.Controls.Add(Me.RadioButtonWEAP)
        Me.GroupBox_models.Controls.Add(Me.RadioButtonSWAT)
        Me.GroupBox_models.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_models.ForeColor = System.Drawing.Color.Teal
        Me.GroupBox_models.Location = New System.Drawing.Point(45, 45)
        Me.GroupBox_models.Name = "GroupBox_models"
        Me.GroupBox_models.Size = New System.Drawing.Size(221, 133)
        Me.GroupBox_models.TabIndex = 0
        Me.GroupBox_models.TabStop = False
        Me.GroupBox_models.Text = "SELECT SIMULATED DATA"
        '
        'RadioButtonWEAP
        '
        Me.RadioButtonWEAP.AutoSize = True
        Me.RadioButtonWEAP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonWEAP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RadioButtonWEAP.Location = New System.Drawing.Point(6, 81)
        Me.RadioButtonWEAP.Name = "RadioButtonWEAP"
        Me.RadioButtonWEAP.Size = New System.Drawing.Size(195, 18)
        Me.RadioButtonWEAP.TabIndex = 4
        Me.RadioButtonWEAP.TabStop = True
        Me.RadioButtonWEAP.Text = "WEAP: Simulated monthly flow"
        Me.RadioButtonWEAP.UseVisualStyleBackColor = True
        '
        'RadioButtonSWAT
        '
        Me.RadioButtonSWAT.AutoSize = True
        Me.RadioButtonSWAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonSWAT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RadioButtonSWAT.Location = New System.Drawing.Point(6, 44)
        Me.RadioButtonSWAT.Name = "RadioButtonSWAT"
        Me.RadioButtonSWAT.Size = New System.Drawing.Size(197, 18)
        Me.RadioButtonSWAT.TabIndex = 3
        Me.RadioButtonSWAT.TabStop = True
        Me.RadioButtonSWAT.Text = "SWAT: Simulated Monthly Flow"
        Me.RadioButtonSWAT.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(191, 206)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonBack
        '
        Me.ButtonBack.Location = New System.Drawing.Point(45, 206)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBack.TabIndex = 2
        Me.ButtonBack.Text = "BACK"
        Me.ButtonBack.UseVisualStyleBackColor = True
        '
        'ModelSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 255)
        Me.Controls.Add(Me.ButtonBack)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox_models)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ModelSelect"
        Me.Text = "Select Model"
        Me.GroupBox_models.ResumeLayout(False)
        Me.GroupBox_models.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_models As GroupBox
    Friend WithEvents RadioButtonWEAP As RadioButton
    Friend WithEvents RadioButtonSWAT As RadioButton
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonBack As Button
End Class
