<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class modifiedFlow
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
        Me.components = New System.ComponentModel.Container()
        Me.ZedGraph_modified = New ZedGraph.ZedGraphControl()
        Me.SuspendLayout()
        '
        'ZedGraph_modified
        '
        Me.ZedGraph_modified.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZedGraph_modified.IsShowPointValues = True
        Me.ZedGraph_modified.Location = New System.Drawing.Point(0, 0)
        Me.ZedGraph_modified.Name = "ZedGraph_modified"
        Me.ZedGraph_modified.Size = New System.Drawing.Size(890, 480)
        Me.ZedGraph_modified.TabIndex = 0
        '
        'modifiedFlow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 480)
        Me.Controls.Add(Me.ZedGraph_modified)
        Me.Icon = Global.GangaEflowCalculator.My.Resources.Resources.ganga1
        Me.Name = "modifiedFlow"
        Me.Text = "MODIFIED MONTHLY FLOW TIME SERIES"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ZedGraph_modified As ZedGraph.ZedGraphControl
End Class
