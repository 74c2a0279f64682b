<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mainform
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Option1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Option2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisclaimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_tools = New System.Windows.Forms.Panel()
        Me.button_zoomin = New System.Windows.Forms.Button()
        Me.button_zoomout = New System.Windows.Forms.Button()
        Me.button_pan = New System.Windows.Forms.Button()
        Me.button_zoom_full = New System.Windows.Forms.Button()
        Me.button_select = New System.Windows.Forms.Button()
        Me.AxMap_mainform = New AxMapWinGIS.AxMap()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip_main = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog_data = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel_tools.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Option1ToolStripMenuItem, Me.Option2ToolStripMenuItem})
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.DataToolStripMenuItem.Text = "Data"
        '
        'Option1ToolStripMenuItem
        '
        Me.Option1ToolStripMenuItem.Name = "Option1ToolStripMenuItem"
        Me.Option1ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.Option1ToolStripMenuItem.Text = "Option 1: Simulated Monthly Flow at a Data Station"
        '
        'Option2ToolStripMenuItem
        '
        Me.Option2ToolStripMenuItem.Name = "Option2ToolStripMenuItem"
        Me.Option2ToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.Option2ToolStripMenuItem.Text = "Option 2: Your Own Monthly Flow File"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem, Me.DisclaimerToolStripMenuItem, Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem
        '
        Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Name = "GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem"
        Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Text = "Ganga Environmental Flow Calculator Help"
        '
        'DisclaimerToolStripMenuItem
        '
        Me.DisclaimerToolStripMenuItem.Name = "DisclaimerToolStripMenuItem"
        Me.DisclaimerToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.DisclaimerToolStripMenuItem.Text = "Disclaimer"
        '
        'AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem
        '
        Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Name = "AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem"
        Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Text = "About Ganga Environmental Flow Calculator"
        '
        'Panel_tools
        '
        Me.Panel_tools.Controls.Add(Me.button_select)
        Me.Panel_tools.Controls.Add(Me.button_zoom_full)
        Me.Panel_tools.Controls.Add(Me.button_pan)
        Me.Panel_tools.Controls.Add(Me.button_zoomout)
        Me.Panel_tools.Controls.Add(Me.button_zoomin)
        Me.Panel_tools.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_tools.Location = New System.Drawing.Point(0, 24)
        Me.Panel_tools.Name = "Panel_tools"
        Me.Panel_tools.Size = New System.Drawing.Size(890, 36)
        Me.Panel_tools.TabIndex = 1
        '
        'button_zoomin
        '
        Me.button_zoomin.Enabled = False
        Me.button_zoomin.Image = Global.GangaEflowCalculator.My.Resources.Resources.Zoom_in_test
        Me.button_zoomin.Location = New System.Drawing.Point(4, 2)
        Me.button_zoomin.Name = "button_zoomin"
        Me.button_zoomin.Size = New System.Drawing.Size(32, 32)
        Me.button_zoomin.TabIndex = 0
        Me.ToolTip_main.SetToolTip(Me.button_zoomin, "Zoom in")
        Me.button_zoomin.UseVisualStyleBackColor = True
        '
        'button_zoomout
        '
        Me.button_zoomout.Enabled = False
        Me.button_zoomout.Image = Global.GangaEflowCalculator.My.Resources.Resources.Zoom_outtest
        Me.button_zoomout.Location = New System.Drawing.Point(38, 2)
        Me.button_zoomout.Name = "button_zoomout"
        Me.button_zoomout.Size = New System.Drawing.Size(32, 32)
        Me.button_zoomout.TabIndex = 1
        Me.ToolTip_main.SetToolTip(Me.button_zoomout, "Zoom out")
        Me.button_zoomout.UseVisualStyleBackColor = True
        '
        'button_pan
        '
        Me.button_pan.Enabled = False
        Me.button_pan.Image = Global.GangaEflowCalculator.My.Resources.Resources.pan_test
        Me.button_pan.Location = New System.Drawing.Point(72, 2)
        Me.button_pan.Name = "button_pan"
        Me.button_pan.Size = New System.Drawing.Size(32, 32)
        Me.button_pan.TabIndex = 2
        Me.ToolTip_main.SetToolTip(Me.button_pan, "Pan")
        Me.button_pan.UseVisualStyleBackColor = True
        '
        'button_zoom_full
        '
        Me.button_zoom_full.Enabled = False
        Me.button_zoom_full.Image = Global.GangaEflowCalculator.My.Resources.Resources.zoom_full_extent_test
        Me.button_zoom_full.Location = New System.Drawing.Point(106, 2)
        Me.button_zoom_full.Name = "button_zoom_full"
        Me.button_zoom_full.Size = New System.Drawing.Size(32, 32)
        Me.button_zoom_full.TabIndex = 3
        Me.ToolTip_main.SetToolTip(Me.button_zoom_full, "Full extent")
        Me.button_zoom_full.UseVisualStyleBackColor = True
        '
        'button_select
        '
        Me.button_select.Enabled = False
        Me.button_select.Image = Global.GangaEflowCalculator.My.Resources.Resources.select_test
        Me.button_select.Location = New System.Drawing.Point(140, 2)
        Me.button_select.Name = "button_select"
        Me.button_select.Size = New System.Drawing.Size(32, 32)
        Me.button_select.TabIndex = 4
        Me.ToolTip_main.SetToolTip(Me.button_select, "Select a data station")
        Me.button_select.UseVisualStyleBackColor = True
        '
        'AxMap_mainform
        '
        Me.AxMap_mainform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxMap_mainform.Location = New System.Drawing.Point(0, 60)
        Me.AxMap_mainform.Name = "AxMap_mainform"
        Me.AxMap_mainform.Size = New System.Drawing.Size(890, 566)
        Me.AxMap_mainform.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelMain})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 626)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(890, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelMain
        '
        Me.ToolStripStatusLabelMain.Name = "ToolStripStatusLabelMain"
        Me.ToolStripStatusLabelMain.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog_data
        '
        Me.OpenFileDialog_data.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        Me.OpenFileDialog_data.Title = "Open a monthly flow file"
        '
        'Mainform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 648)
        Me.Controls.Add(Me.AxMap_mainform)
        Me.Controls.Add(Me.Panel_tools)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = Global.GangaEflowCalculator.My.Resources.Resources.ganga1
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Mainform"
        Me.Text = "GANGA ENVIRONMENTAL FLOW CALCULATOR"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel_tools.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Option1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Option2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisclaimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_tools As System.Windows.Forms.Panel
    Friend WithEvents button_zoomin As System.Windows.Forms.Button
    Friend WithEvents button_zoomout As System.Windows.Forms.Button
    Friend WithEvents button_pan As System.Windows.Forms.Button
    Friend WithEvents button_zoom_full As System.Windows.Forms.Button
    Friend WithEvents button_select As System.Windows.Forms.Button
    Friend WithEvents AxMap_mainform As AxMapWinGIS.AxMap
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip_main As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog_data As System.Windows.Forms.OpenFileDialog
End Class
