<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Displayflow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Displayflow))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CalculateEFRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisclaimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTS = New System.Windows.Forms.Panel()
        Me.Panel_ylabel_ts = New System.Windows.Forms.Panel()
        Me.LabelTS = New System.Windows.Forms.Label()
        Me.PanelTSContainer = New System.Windows.Forms.Panel()
        Me.PanelAnTSContainer = New System.Windows.Forms.Panel()
        Me.PanelAnTS = New System.Windows.Forms.Panel()
        Me.Panel_labely_Ants = New System.Windows.Forms.Panel()
        Me.LabelAnTS = New System.Windows.Forms.Label()
        Me.PanelSeasonal = New System.Windows.Forms.Panel()
        Me.LabelSeasonalX = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelSeasonalLegend3 = New System.Windows.Forms.Label()
        Me.LabelSeasonalLegend4 = New System.Windows.Forms.Label()
        Me.Panel_labely_Seasonal = New System.Windows.Forms.Panel()
        Me.LabelSeasonal = New System.Windows.Forms.Label()
        Me.PanelFDC = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.LabelFDCXbase = New System.Windows.Forms.Label()
        Me.Panel_labely_FDC = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PanelStatistics = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_displayflow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PanelFDCContainer = New System.Windows.Forms.Panel()
        Me.ToolTip_disflow = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.PanelTS.SuspendLayout()
        Me.PanelTSContainer.SuspendLayout()
        Me.PanelAnTSContainer.SuspendLayout()
        Me.PanelAnTS.SuspendLayout()
        Me.PanelSeasonal.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFDC.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelStatistics.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelFDCContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculateEFRToolStripMenuItem, Me.MainScreenToolStripMenuItem, Me.PreviousToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CalculateEFRToolStripMenuItem
        '
        Me.CalculateEFRToolStripMenuItem.Name = "CalculateEFRToolStripMenuItem"
        Me.CalculateEFRToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.CalculateEFRToolStripMenuItem.Text = "Calculate EFR"
        '
        'MainScreenToolStripMenuItem
        '
        Me.MainScreenToolStripMenuItem.Name = "MainScreenToolStripMenuItem"
        Me.MainScreenToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.MainScreenToolStripMenuItem.Text = "Main Screen"
        '
        'PreviousToolStripMenuItem
        '
        Me.PreviousToolStripMenuItem.Name = "PreviousToolStripMenuItem"
        Me.PreviousToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.PreviousToolStripMenuItem.Text = "Previous"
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
        'PanelTS
        '
        Me.PanelTS.AutoScroll = True
        Me.PanelTS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelTS.Controls.Add(Me.Panel_ylabel_ts)
        Me.PanelTS.Controls.Add(Me.LabelTS)
        Me.PanelTS.Location = New System.Drawing.Point(0, -2)
        Me.PanelTS.Name = "PanelTS"
        Me.PanelTS.Size = New System.Drawing.Size(813, 161)
        Me.PanelTS.TabIndex = 1
        '
        'Panel_ylabel_ts
        '
        Me.Panel_ylabel_ts.Location = New System.Drawing.Point(0, 47)
        Me.Panel_ylabel_ts.Name = "Panel_ylabel_ts"
        Me.Panel_ylabel_ts.Size = New System.Drawing.Size(25, 70)
        Me.Panel_ylabel_ts.TabIndex = 1
        '
        'LabelTS
        '
        Me.LabelTS.AutoSize = True
        Me.LabelTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTS.Location = New System.Drawing.Point(3, 2)
        Me.LabelTS.Name = "LabelTS"
        Me.LabelTS.Size = New System.Drawing.Size(133, 13)
        Me.LabelTS.TabIndex = 0
        Me.LabelTS.Text = "MONTHLY TIME SERIES"
        '
        'PanelTSContainer
        '
        Me.PanelTSContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTSContainer.AutoScroll = True
        Me.PanelTSContainer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelTSContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTSContainer.Controls.Add(Me.PanelTS)
        Me.PanelTSContainer.Location = New System.Drawing.Point(35, 39)
        Me.PanelTSContainer.Name = "PanelTSContainer"
        Me.PanelTSContainer.Size = New System.Drawing.Size(817, 181)
        Me.PanelTSContainer.TabIndex = 0
        '
        'PanelAnTSContainer
        '
        Me.PanelAnTSContainer.AutoScroll = True
        Me.PanelAnTSContainer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelAnTSContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelAnTSContainer.Controls.Add(Me.PanelAnTS)
        Me.PanelAnTSContainer.Location = New System.Drawing.Point(35, 236)
        Me.PanelAnTSContainer.Name = "PanelAnTSContainer"
        Me.PanelAnTSContainer.Size = New System.Drawing.Size(476, 181)
        Me.PanelAnTSContainer.TabIndex = 3
        '
        'PanelAnTS
        '
        Me.PanelAnTS.AutoScroll = True
        Me.PanelAnTS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelAnTS.Controls.Add(Me.Panel_labely_Ants)
        Me.PanelAnTS.Controls.Add(Me.LabelAnTS)
        Me.PanelAnTS.Location = New System.Drawing.Point(0, -2)
        Me.PanelAnTS.Name = "PanelAnTS"
        Me.PanelAnTS.Size = New System.Drawing.Size(700, 161)
        Me.PanelAnTS.TabIndex = 1
        '
        'Panel_labely_Ants
        '
        Me.Panel_labely_Ants.Location = New System.Drawing.Point(0, 47)
        Me.Panel_labely_Ants.Name = "Panel_labely_Ants"
        Me.Panel_labely_Ants.Size = New System.Drawing.Size(25, 70)
        Me.Panel_labely_Ants.TabIndex = 1
        '
        'LabelAnTS
        '
        Me.LabelAnTS.AutoSize = True
        Me.LabelAnTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnTS.Location = New System.Drawing.Point(3, 2)
        Me.LabelAnTS.Name = "LabelAnTS"
        Me.LabelAnTS.Size = New System.Drawing.Size(124, 13)
        Me.LabelAnTS.TabIndex = 0
        Me.LabelAnTS.Text = "ANNUAL TIME SERIES"
        '
        'PanelSeasonal
        '
        Me.PanelSeasonal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSeasonal.AutoScroll = True
        Me.PanelSeasonal.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelSeasonal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSeasonal.Controls.Add(Me.LabelSeasonalX)
        Me.PanelSeasonal.Controls.Add(Me.Label4)
        Me.PanelSeasonal.Controls.Add(Me.Label3)
        Me.PanelSeasonal.Controls.Add(Me.PictureBox3)
        Me.PanelSeasonal.Controls.Add(Me.PictureBox2)
        Me.PanelSeasonal.Controls.Add(Me.PictureBox1)
        Me.PanelSeasonal.Controls.Add(Me.Label1)
        Me.PanelSeasonal.Controls.Add(Me.LabelSeasonalLegend3)
        Me.PanelSeasonal.Controls.Add(Me.LabelSeasonalLegend4)
        Me.PanelSeasonal.Controls.Add(Me.Panel_labely_Seasonal)
        Me.PanelSeasonal.Controls.Add(Me.LabelSeasonal)
        Me.PanelSeasonal.Location = New System.Drawing.Point(550, 236)
        Me.PanelSeasonal.Name = "PanelSeasonal"
        Me.PanelSeasonal.Size = New System.Drawing.Size(302, 181)
        Me.PanelSeasonal.TabIndex = 4
        '
        'LabelSeasonalX
        '
        Me.LabelSeasonalX.AutoSize = True
        Me.LabelSeasonalX.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeasonalX.Location = New System.Drawing.Point(141, 148)
        Me.LabelSeasonalX.Name = "LabelSeasonalX"
        Me.LabelSeasonalX.Size = New System.Drawing.Size(31, 11)
        Me.LabelSeasonalX.TabIndex = 10
        Me.LabelSeasonalX.Text = "Month"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Crimson
        Me.Label4.Location = New System.Drawing.Point(203, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 11)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "______"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(82, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 11)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "_____"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(3, 161)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(143, 47)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(-76, 161)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(244, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 11)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Driest Year"
        '
        'LabelSeasonalLegend3
        '
        Me.LabelSeasonalLegend3.AutoSize = True
        Me.LabelSeasonalLegend3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeasonalLegend3.Location = New System.Drawing.Point(128, 161)
        Me.LabelSeasonalLegend3.Name = "LabelSeasonalLegend3"
        Me.LabelSeasonalLegend3.Size = New System.Drawing.Size(58, 11)
        Me.LabelSeasonalLegend3.TabIndex = 3
        Me.LabelSeasonalLegend3.Text = "Wettest Year"
        '
        'LabelSeasonalLegend4
        '
        Me.LabelSeasonalLegend4.AutoSize = True
        Me.LabelSeasonalLegend4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeasonalLegend4.Location = New System.Drawing.Point(21, 161)
        Me.LabelSeasonalLegend4.Name = "LabelSeasonalLegend4"
        Me.LabelSeasonalLegend4.Size = New System.Drawing.Size(41, 11)
        Me.LabelSeasonalLegend4.TabIndex = 2
        Me.LabelSeasonalLegend4.Text = "Average"
        '
        'Panel_labely_Seasonal
        '
        Me.Panel_labely_Seasonal.Location = New System.Drawing.Point(0, 47)
        Me.Panel_labely_Seasonal.Name = "Panel_labely_Seasonal"
        Me.Panel_labely_Seasonal.Size = New System.Drawing.Size(25, 70)
        Me.Panel_labely_Seasonal.TabIndex = 1
        '
        'LabelSeasonal
        '
        Me.LabelSeasonal.AutoSize = True
        Me.LabelSeasonal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeasonal.Location = New System.Drawing.Point(3, 2)
        Me.LabelSeasonal.Name = "LabelSeasonal"
        Me.LabelSeasonal.Size = New System.Drawing.Size(145, 13)
        Me.LabelSeasonal.TabIndex = 0
        Me.LabelSeasonal.Text = "MONTHLY DISTRIBUTION"
        '
        'PanelFDC
        '
        Me.PanelFDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFDC.AutoScroll = True
        Me.PanelFDC.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelFDC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelFDC.Controls.Add(Me.Label5)
        Me.PanelFDC.Controls.Add(Me.PictureBox5)
        Me.PanelFDC.Controls.Add(Me.PictureBox6)
        Me.PanelFDC.Controls.Add(Me.LabelFDCXbase)
        Me.PanelFDC.Controls.Add(Me.Panel_labely_FDC)
        Me.PanelFDC.Controls.Add(Me.Label13)
        Me.PanelFDC.Location = New System.Drawing.Point(0, 0)
        Me.PanelFDC.Name = "PanelFDC"
        Me.PanelFDC.Size = New System.Drawing.Size(476, 179)
        Me.PanelFDC.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(65, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 11)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Label5"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(143, 47)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox5.TabIndex = 6
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(-76, 161)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'LabelFDCXbase
        '
        Me.LabelFDCXbase.AutoSize = True
        Me.LabelFDCXbase.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFDCXbase.Location = New System.Drawing.Point(184, 164)
        Me.LabelFDCXbase.Name = "LabelFDCXbase"
        Me.LabelFDCXbase.Size = New System.Drawing.Size(101, 11)
        Me.LabelFDCXbase.TabIndex = 3
        Me.LabelFDCXbase.Text = "% Time flow exceeded"
        '
        'Panel_labely_FDC
        '
        Me.Panel_labely_FDC.Location = New System.Drawing.Point(0, 30)
        Me.Panel_labely_FDC.Name = "Panel_labely_FDC"
        Me.Panel_labely_FDC.Size = New System.Drawing.Size(25, 125)
        Me.Panel_labely_FDC.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(139, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "FLOW DURATION CURVE"
        '
        'PanelStatistics
        '
        Me.PanelStatistics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelStatistics.AutoScroll = True
        Me.PanelStatistics.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelStatistics.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelStatistics.Controls.Add(Me.PictureBox4)
        Me.PanelStatistics.Controls.Add(Me.PictureBox7)
        Me.PanelStatistics.Controls.Add(Me.Label8)
        Me.PanelStatistics.Location = New System.Drawing.Point(550, 442)
        Me.PanelStatistics.Name = "PanelStatistics"
        Me.PanelStatistics.Size = New System.Drawing.Size(302, 181)
        Me.PanelStatistics.TabIndex = 6
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(143, 47)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox4.TabIndex = 6
        Me.PictureBox4.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(-76, 161)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox7.TabIndex = 5
        Me.PictureBox7.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "STATISTICS"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_displayflow})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 626)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(890, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel_displayflow
        '
        Me.StatusLabel_displayflow.Name = "StatusLabel_displayflow"
        Me.StatusLabel_displayflow.Size = New System.Drawing.Size(121, 17)
        Me.StatusLabel_displayflow.Text = "ToolStripStatusLabel1"
        '
        'PanelFDCContainer
        '
        Me.PanelFDCContainer.Controls.Add(Me.PanelFDC)
        Me.PanelFDCContainer.Location = New System.Drawing.Point(35, 441)
        Me.PanelFDCContainer.Name = "PanelFDCContainer"
        Me.PanelFDCContainer.Size = New System.Drawing.Size(476, 179)
        Me.PanelFDCContainer.TabIndex = 8
        Me.PanelFDCContainer.TabStop = True
        '
        'ToolTip_disflow
        '
        Me.ToolTip_disflow.AutoPopDelay = 1000
        Me.ToolTip_disflow.InitialDelay = 50
        Me.ToolTip_disflow.ReshowDelay = 100
        Me.ToolTip_disflow.ShowAlways = True
        Me.ToolTip_disflow.UseAnimation = False
        Me.ToolTip_disflow.UseFading = False
        '
        'Displayflow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 648)
        Me.Controls.Add(Me.PanelFDCContainer)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PanelStatistics)
        Me.Controls.Add(Me.PanelSeasonal)
        Me.Controls.Add(Me.PanelAnTSContainer)
        Me.Controls.Add(Me.PanelTSContainer)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Displayflow"
        Me.Text = "DISPLAY OF SELECTED FLOW DATA"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelTS.ResumeLayout(False)
        Me.PanelTS.PerformLayout()
        Me.PanelTSContainer.ResumeLayout(False)
        Me.PanelAnTSContainer.ResumeLayout(False)
        Me.PanelAnTS.ResumeLayout(False)
        Me.PanelAnTS.PerformLayout()
        Me.PanelSeasonal.ResumeLayout(False)
        Me.PanelSeasonal.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFDC.ResumeLayout(False)
        Me.PanelFDC.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelStatistics.ResumeLayout(False)
        Me.PanelStatistics.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelFDCContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PanelTS As System.Windows.Forms.Panel
    Friend WithEvents PanelTSContainer As System.Windows.Forms.Panel
    Friend WithEvents Panel_ylabel_ts As System.Windows.Forms.Panel
    Friend WithEvents LabelTS As System.Windows.Forms.Label
    Friend WithEvents PanelAnTSContainer As System.Windows.Forms.Panel
    Friend WithEvents PanelAnTS As System.Windows.Forms.Panel
    Friend WithEvents Panel_labely_Ants As System.Windows.Forms.Panel
    Friend WithEvents LabelAnTS As System.Windows.Forms.Label
    Friend WithEvents PanelSeasonal As System.Windows.Forms.Panel
    Friend WithEvents Panel_labely_Seasonal As System.Windows.Forms.Panel
    Friend WithEvents LabelSeasonal As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelSeasonalLegend3 As System.Windows.Forms.Label
    Friend WithEvents LabelSeasonalLegend4 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelSeasonalX As System.Windows.Forms.Label
    Friend WithEvents PanelFDC As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelFDCXbase As System.Windows.Forms.Label
    Friend WithEvents Panel_labely_FDC As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PanelStatistics As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CalculateEFRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelFDCContainer As System.Windows.Forms.Panel
    Friend WithEvents ToolTip_disflow As System.Windows.Forms.ToolTip
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusLabel_displayflow As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisclaimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
