' Builds six derived flow curves, labelled A to F, shows them beside the reference curve, fills a
' table with them, and turns the chosen one back into a monthly series. seventeen_Points extends
' the last two reference log values by a constant step. ChartValues then shifts the reference
' curve one to six columns to the left and fills the freed tail with those extended values; a
' second set of arrays does the same with below0Array when logcountlt0 is not zero. The panel
' paint handler maps all seven curves to pixels, table_fill writes 10 to the power of each value
' into grid columns 1 to 7, and PercentMAR compares trapezoid areas. A checked radio button
' recolours its grid column and thickens its curve, and it picks the column that Modified_Ts
' interpolates and the save menus export.
Imports MapWinGIS
Imports ZedGraph
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.IO
Imports drawing2d = System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO

Public Class Lateral_FDc
    ''' <summary>
    ''' Pixel positions of the 17 points of each curve, relative to the chart origin set in
    ''' PanelFDC_class_Paint. X grows by factorFdcClass per point, and y is zero or negative because
    ''' upward is negative after the translation. Chart_Highlight reuses these arrays, so they hold
    ''' valid positions only after the panel has painted once.
    ''' </summary>
    Public FDCPoints_natural(16) As PointF
    Public FDCPoints_A(16) As PointF
    Public FDCPoints_B(16) As PointF
    Public FDCPoints_C(16) As PointF
    Public FDCPoints_D(16) As PointF
    Public FDCPoints_E(16) As PointF
    Public FDCPoints_F(16) As PointF
    Public fontlabel As New Font("tahoma", 7, FontStyle.Regular)
    ''' <summary>
    ''' Chart height, y of the x-axis, chart width and pixel step between points, all set on every
    ''' panel paint. The mouse tooltip reads them, so it always uses the size from the latest paint.
    ''' </summary>
    Private chartHeightfdc As Single
    Private transformHeightfdc As Single
    Private chartlengthfdc As Single
    Private factorFdcClass As Single
    ''' <summary>
    ''' Log10 values of the six class curves, 17 each, built by ChartValues from the reference
    ''' values. The paint handler always draws these; table_fill and PercentMAR use them only when
    ''' Displayflow.logcountlt0 is 0.
    ''' </summary>
    Public SeventeenDis_A(16) As Single
    Public SeventeenDis_B(16) As Single
    Public SeventeenDis_C(16) As Single
    Public SeventeenDis_D(16) As Single
    Public SeventeenDis_E(16) As Single
    Public SeventeenDis_F(16) As Single
    ''' <summary>
    ''' Same layout as the arrays above, but mixing seventeenDis and below0Array. table_fill and
    ''' PercentMAR use them when logcountlt0 is not 0. Class k (A = 1) is set to -20 throughout when
    ''' logcountgt0 is below k + 1.
    ''' </summary>
    Public SeventeenDis_A_lt0(16) As Single
    Public SeventeenDis_B_lt0(16) As Single
    Public SeventeenDis_C_lt0(16) As Single
    Public SeventeenDis_D_lt0(16) As Single
    Public SeventeenDis_E_lt0(16) As Single
    Public SeventeenDis_F_lt0(16) As Single
    ''' <summary>
    ''' Extended tail values filled by seventeen_Points: A needs one, B two, and so on up to F with
    ''' six (bounds 0 to 5).
    ''' </summary>
    Public Seventeen_A As Single
    Public Seventeen_B(1) As Single
    Public Seventeen_C(2) As Single
    Public Seventeen_D(3) As Single
    Public Seventeen_E(4) As Single
    Public Seventeen_F(5) As Single
    Public Seventeen_A_lt0 As Single
    Public Seventeen_B_lt0(1) As Single
    Public Seventeen_C_lt0(2) As Single
    Public Seventeen_D_lt0(3) As Single
    Public Seventeen_E_lt0(4) As Single
    Public Seventeen_F_lt0(5) As Single
    Private state As drawing2d.GraphicsState
    ''' <summary>
    ''' Modified_Seventeendis holds the 17 grid values of the chosen class. The arrays below are
    ''' sized once, when the form instance is created, from the Displayflow counts at that moment.
    ''' </summary>
    Public Modified_Seventeendis(16) As Single
    Public Modified_Dis(Displayflow.dataFdcCount - 1) As Single
    Public Modified_max As Single
    Public Modified_min As Single
    Public modifiedDisrate(Displayflow.dataFdcCount - 1) As Single
    Public modifiedArranged(Displayflow.noMonths - 1) As Single
    Public modifiedPoints(Displayflow.noMonths - 1) As Integer
    ''' <summary>
    ''' Shared with checkprocedure: OriginalIndex sets it before each Array.Exists call, so the
    ''' predicate knows which index to look for.
    ''' </summary>
    Public position As Integer
    Public savefilename As String
    ''' <summary>
    ''' Each class's curve area as a percentage of the reference area, rounded to one decimal by
    ''' PercentMAR and copied into the text boxes on every form paint.
    ''' </summary>
    Public percentMAR_A As Single
    Public percentMAR_B As Single
    Public percentMAR_C As Single
    Public percentMAR_D As Single
    Public percentMAR_E As Single
    Public percentMAR_F As Single
    Public CurveArea_Natural As Single
    Public CurveArea_A As Single
    Public CurveArea_B As Single
    Public CurveArea_C As Single
    Public CurveArea_D As Single
    Public CurveArea_E As Single
    Public CurveArea_F As Single
    ''' <summary>
    ''' Runs on every close, including Me.Close from the menu handlers, so modifiedFlow is closed
    ''' and Displayflow shown however this form goes away.
    ''' </summary>
    Private Sub Lateral_FDc_FormClosed1(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        modifiedFlow.Close()
        Displayflow.Show()
    End Sub
    Private Sub Lateral_FDc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ResizeRedraw makes any resize repaint the whole form, and AllPaintingInWmPaint keeps
        ' background erasing inside the paint message.
        CenterToScreen()
        Me.ResizeRedraw = True
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        lateral_label.Visible = True
        lateral_label.Text = "Select environmental management class for your data by clicking the radio button. This highlights and selects corresponding environmental flow duration curve."
        'create new rows
        DataGridView_classes.RowCount = 18

        DataGridView_classes.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  'header text center

        DataGridView_classes.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' numbers in datagridview  to right alignment 
        DataGridView_classes.DefaultCellStyle.Font = New Font("tahoma", 7, FontStyle.Regular)

        ' The grid is display only. table_fill writes its cells, and the save menus and
        ' Modified_Ts read them back, so edits or reordered columns would change what they use.
        DataGridView_classes.AllowUserToAddRows = False
        DataGridView_classes.AllowUserToDeleteRows = False
        DataGridView_classes.AllowUserToOrderColumns = False
        DataGridView_classes.ReadOnly = True
        DataGridView_classes.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView_classes.MultiSelect = False

        DataGridView_classes.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells  ' autosize display
        DataGridView_classes.AllowUserToResizeColumns = False
        DataGridView_classes.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView_classes.AllowUserToResizeRows = False
        DataGridView_classes.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' Selection colours equal the normal colours, so a clicked row does not look highlighted;
        ' the chosen class shows instead through the LightBlue column set by the radio handlers.
        DataGridView_classes.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView_classes.DefaultCellStyle.SelectionForeColor = Color.Black
        DataGridView_classes.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
        ' All buttons start unchecked, so the paint handler draws no highlight and DisplayTS
        ' refuses to run until a class is picked.
        RadioButtonA.Checked = False
        RadioButtonB.Checked = False
        RadioButtonC.Checked = False
        RadioButtonD.Checked = False
        RadioButtonE.Checked = False
        RadioButtonF.Checked = False

    End Sub
    Private Sub PanelFDC_class_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelFDC_class.MouseMove
        Dim tooltipmouse As PointF = PanelFDC_class.PointToClient(MousePosition) ' gets mouse position at any time
        ' The bounds match the chart rectangle drawn by the paint handler: 75 pixels from the left
        ' and 24 from the top, with the width and height from the last paint.
        If tooltipmouse.X >= 75 And tooltipmouse.X <= 75 + chartlengthfdc And tooltipmouse.Y >= 24 And tooltipmouse.Y <= 24 + chartHeightfdc Then
            Dim fdcintervals_x As Single
            ' Snaps x to the nearest of the 17 point columns. For example, with factorFdcClass 30,
            ' X = 119 gives 44/30 = 1.47, which rounds to 1, so the tooltip names seventeenPer(1).
            fdcintervals_x = Math.Round((tooltipmouse.X - 75) / factorFdcClass, 0, MidpointRounding.AwayFromZero)

            Dim xperctitle As String
            Dim ydis As String
            Dim indexmouse As Integer
            Dim ydistoshow_fdc As Single
            indexmouse = CInt(fdcintervals_x)
            ' Takes the height above the x-axis as a fraction of the chart, times fdcclassrange,
            ' adds the axis minimum, and raises ten to that power because the y-axis is log10.
            ydistoshow_fdc = 10 ^ ((transformHeightfdc - tooltipmouse.Y) / chartHeightfdc * (Displayflow.fdcclassrange) + Displayflow.chartMin_fdc)
            xperctitle = Displayflow.seventeenPer(indexmouse)
            ydis = modifiedFlow.numberFormat(ydistoshow_fdc)
            ToolTipLateralfdc.SetToolTip(PanelFDC_class, xperctitle + " , " + ydis)
        Else
            ToolTipLateralfdc.Hide(PanelFDC_class)
        End If

    End Sub
    Private Sub PanelFDC_class_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelFDC_class.Paint
        e.Graphics.Clear(PanelFDC_class.BackColor)

        ' After translation the origin is (75, Height-45), so the chart top sits at
        ' Height-45-(Height-69) = 24, and the width leaves 75 pixels on the left and 31 on the
        ' right. Dividing the width by 16 spaces 17 points from 0 to the right edge.
        chartHeightfdc = PanelFDC_class.Height - 69
        transformHeightfdc = PanelFDC_class.Height - 45
        chartlengthfdc = PanelFDC_class.Width - 106

        factorFdcClass = chartlengthfdc / 16
        ' The x-axis title and the rotated y-title panel are re-centred on each paint, so they
        ' follow a resized panel.
        LabelFDCX2.Location = New Point(PanelFDC_class.Width / 2 - 20, PanelFDC_class.Height - 24)
        Panel_labely_FDC2.Location = New Point(4, PanelFDC_class.Height / 2 - 47)
        ' Stops before any curve is drawn. The message is painted on the panel, since a message
        ' box here would return on every repaint while FDCMax is 0.
        If Displayflow.FDCMax = 0 Then
            e.Graphics.DrawString("FDC curve cannot be drawn since flow values are very small", Me.Font, Brushes.Black, 75, 24)
            Exit Sub
        End If

        Dim IntervalsFdc As Single
        ' Pixel spacing of the horizontal gridlines and y labels: the chart height split into
        ' noIntervals_fdc equal bands.
        IntervalsFdc = chartHeightfdc / Displayflow.noIntervals_fdc
        Dim i As Integer
        ' Maps each log10 value to pixels: subtracting chartMin_fdc and scaling by
        ' -chartHeight/chartRange_FDC puts the minimum at 0 and the maximum at -chartHeight. For
        ' example, chartMin -1, range 4, height 300 and value 1 give 2 × -75 = -150, halfway up.
        ' Values outside the range are clamped to the chart edges.
        For i = 0 To 16
            FDCPoints_natural(i).X = factorFdcClass * i
            FDCPoints_natural(i).Y = (Displayflow.seventeenDis(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_natural(i).Y < -chartHeightfdc Then
                FDCPoints_natural(i).Y = -chartHeightfdc
            End If
            If FDCPoints_natural(i).Y > 0 Then FDCPoints_natural(i).Y = 0
        Next i
        ' The six class curves use the same mapping and clamping, so all seven curves share one
        ' scale.
        For i = 0 To 16
            FDCPoints_A(i).X = factorFdcClass * i
            FDCPoints_A(i).Y = (SeventeenDis_A(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_A(i).Y < -chartHeightfdc Then
                FDCPoints_A(i).Y = -chartHeightfdc
            End If
            If FDCPoints_A(i).Y > 0 Then FDCPoints_A(i).Y = 0
        Next i
        For i = 0 To 16
            FDCPoints_B(i).X = factorFdcClass * i
            FDCPoints_B(i).Y = (SeventeenDis_B(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_B(i).Y < -chartHeightfdc Then
                FDCPoints_B(i).Y = -chartHeightfdc
            End If
            If FDCPoints_B(i).Y > 0 Then FDCPoints_B(i).Y = 0
        Next i
        For i = 0 To 16
            FDCPoints_C(i).X = factorFdcClass * i
            FDCPoints_C(i).Y = (SeventeenDis_C(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_C(i).Y < -chartHeightfdc Then
                FDCPoints_C(i).Y = -chartHeightfdc
            End If
            If FDCPoints_C(i).Y > 0 Then FDCPoints_C(i).Y = 0
        Next i
        For i = 0 To 16
            FDCPoints_D(i).X = factorFdcClass * i
            FDCPoints_D(i).Y = (SeventeenDis_D(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / ((Displayflow.chartRange_FDC)))
            If FDCPoints_D(i).Y < -chartHeightfdc Then
                FDCPoints_D(i).Y = -chartHeightfdc
            End If
            If FDCPoints_D(i).Y > 0 Then FDCPoints_D(i).Y = 0
        Next i
        For i = 0 To 16
            FDCPoints_E(i).X = factorFdcClass * i
            FDCPoints_E(i).Y = (SeventeenDis_E(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_E(i).Y < -chartHeightfdc Then
                FDCPoints_E(i).Y = -chartHeightfdc
            End If
            If FDCPoints_E(i).Y > 0 Then FDCPoints_E(i).Y = 0
        Next i
        For i = 0 To 16
            FDCPoints_F(i).X = factorFdcClass * i
            FDCPoints_F(i).Y = (SeventeenDis_F(i) - Displayflow.chartMin_fdc) * (-chartHeightfdc / (Displayflow.chartRange_FDC))
            If FDCPoints_F(i).Y < -chartHeightfdc Then
                FDCPoints_F(i).Y = -chartHeightfdc
            End If
            If FDCPoints_F(i).Y > 0 Then FDCPoints_F(i).Y = 0
        Next i
        Dim teal_pen As New Pen(Color.Teal, 1.5)
        Dim pen_blue As New Pen(Color.Blue, 1.5)
        Dim pen_darkblue As New Pen(Color.DarkBlue, 1.5)
        Dim pen_indigo As New Pen(Color.Indigo, 1.5)
        Dim pen_darkviolet As New Pen(Color.DarkViolet, 1.5)
        Dim pen_magenta As New Pen(Color.Magenta, 1.5)
        Dim pen_crimson As New Pen(Color.Crimson, 1.5)
        ' From here the origin is the bottom-left corner of the chart, and all later drawing,
        ' including Draw_axis, uses these translated coordinates.
        e.Graphics.TranslateTransform(75, transformHeightfdc)
        Dim pen_gridlines As New Pen(Color.Silver, 0.1)
        pen_gridlines.DashStyle = drawing2d.DashStyle.Dot
        For i = 1 To Displayflow.noIntervals_fdc
            e.Graphics.DrawLine(pen_gridlines, 0, -IntervalsFdc * i, chartlengthfdc, -IntervalsFdc * i)
        Next i
        For i = 1 To 16
            e.Graphics.DrawLine(pen_gridlines, factorFdcClass * i, 0, factorFdcClass * i, -chartHeightfdc)
        Next i

        Displayflow.Draw_axis(0, 0, chartlengthfdc, chartlengthfdc, 0, -chartHeightfdc, 0, -chartHeightfdc, e)
        ' DrawCurve with tension 0 joins the 17 points with straight segments. The reference curve
        ' is drawn first, so class curves drawn later cover it where they coincide.
        e.Graphics.DrawCurve(teal_pen, FDCPoints_natural, 0)
        e.Graphics.DrawCurve(pen_blue, FDCPoints_A, 0)
        e.Graphics.DrawCurve(pen_darkblue, FDCPoints_B, 0)
        e.Graphics.DrawCurve(pen_indigo, FDCPoints_C, 0)
        e.Graphics.DrawCurve(pen_darkviolet, FDCPoints_D, 0)
        e.Graphics.DrawCurve(pen_magenta, FDCPoints_E, 0)
        e.Graphics.DrawCurve(pen_crimson, FDCPoints_F, 0)

        ' Each curve is labelled beside its second point, index 1, shifted 5 pixels left and up;
        ' Chart_Highlight writes its label at the same spot.
        e.Graphics.DrawString("REF", fontlabel, Brushes.Teal, FDCPoints_natural(1).X - 5, FDCPoints_natural(1).Y - 5)
        e.Graphics.DrawString("A", fontlabel, Brushes.Blue, FDCPoints_A(1).X - 5, FDCPoints_A(1).Y - 5)
        e.Graphics.DrawString("B", fontlabel, Brushes.DarkBlue, FDCPoints_B(1).X - 5, FDCPoints_B(1).Y - 5)
        e.Graphics.DrawString("C", fontlabel, Brushes.Indigo, FDCPoints_C(1).X - 5, FDCPoints_C(1).Y - 5)
        e.Graphics.DrawString("D", fontlabel, Brushes.DarkViolet, FDCPoints_D(1).X - 5, FDCPoints_D(1).Y - 5)
        e.Graphics.DrawString("E", fontlabel, Brushes.Magenta, FDCPoints_E(1).X - 5, FDCPoints_E(1).Y - 5)
        e.Graphics.DrawString("F", fontlabel, Brushes.Crimson, FDCPoints_F(1).X - 5, FDCPoints_F(1).Y - 5)
        Dim font1 As New Font("tahoma", 7, FontStyle.Regular)
        Dim formatYlabels As New StringFormat
        Dim penShadow_yaxis As New Pen(Color.Gray, 0.5)
        formatYlabels.Alignment = StringAlignment.Far
        formatYlabels.LineAlignment = StringAlignment.Near
        For i = 0 To Displayflow.noIntervals_fdc
            ' Each label sits in a 45-pixel box that ends 10 pixels left of the axis,
            ' right-aligned and 3 pixels above its gridline.
            Dim ylabel1_fdc As Rectangle = New Rectangle(-55, ((0 - i) * IntervalsFdc - 3), 45, 10)
            Dim y_scale1_fdc As Single
            Dim ydatastring1_fdc As String
            ' The label value is 10 to the power of the log at that gridline. For example,
            ' chartMin 0, range 3 and three intervals give 1, 10, 100 and 1000. Two decimals are
            ' used only when chartMax_fdc is below 1; a chartMax_fdc of exactly 1 reaches the last
            ' branch and gets none.
            y_scale1_fdc = 10 ^ (Displayflow.chartRange_FDC / Displayflow.noIntervals_fdc * i + Displayflow.chartMin_fdc)
            If Displayflow.chartMax_fdc < 1 Then
                ydatastring1_fdc = y_scale1_fdc.ToString("f2")

            ElseIf Displayflow.chartMax_fdc > 1 And Displayflow.chartMax_fdc <= 10 Then
                ydatastring1_fdc = y_scale1_fdc.ToString("f0")
            Else
                ydatastring1_fdc = y_scale1_fdc.ToString("f0")
            End If

            e.Graphics.DrawString(ydatastring1_fdc, font1, Brushes.Black, ylabel1_fdc, formatYlabels)
            e.Graphics.DrawLine(penShadow_yaxis, -2, -IntervalsFdc * i, 0, -IntervalsFdc * i)
        Next

        Dim formatXlabels As New StringFormat
        Dim font As New Font("tahoma", 7, FontStyle.Regular)
        formatXlabels.Alignment = StringAlignment.Near
        formatXlabels.LineAlignment = StringAlignment.Center
        For i = 0 To 16
            ' Each x label starts 7 pixels left of its tick and 5 pixels below the axis, in a
            ' 40-pixel box.
            Dim XLabelRec As Rectangle = New Rectangle((i * factorFdcClass - 7), 5, 40, 10)
            Dim Xstring As String
            Xstring = Displayflow.seventeenPer(i)
            e.Graphics.DrawString(Xstring, font, Brushes.Black, XLabelRec, formatXlabels)
            e.Graphics.DrawLine(penShadow_yaxis, factorFdcClass * i, 0, factorFdcClass * i, 2)
        Next i
        ' Re-applies the thick stroke of the checked class after the full redraw, because strokes
        ' drawn earlier by Chart_Highlight were wiped by e.Graphics.Clear.
        If RadioButtonA.Checked = True Then
            Chart_Highlight(Color.Blue, 2.5, FDCPoints_A, "A", Brushes.Black)
        ElseIf RadioButtonB.Checked = True Then
            Chart_Highlight(Color.DarkBlue, 2.5, FDCPoints_B, "B", Brushes.Black)
        ElseIf RadioButtonC.Checked = True Then
            Chart_Highlight(Color.Indigo, 2.5, FDCPoints_C, "C", Brushes.Black)
        ElseIf RadioButtonD.Checked = True Then
            Chart_Highlight(Color.DarkViolet, 2.5, FDCPoints_D, "D", Brushes.Black)
        ElseIf RadioButtonE.Checked = True Then
            Chart_Highlight(Color.Magenta, 2.5, FDCPoints_E, "E", Brushes.Black)
        ElseIf RadioButtonF.Checked = True Then
            Chart_Highlight(Color.Crimson, 2.5, FDCPoints_F, "F", Brushes.Black)
        End If

    End Sub
    ''' <summary>
    ''' Class k (A = 1 to F = 6) takes reference values k to 16 for positions 0 to 16-k and its k
    ''' tail values for the last k positions, so each class is the reference curve moved k columns
    ''' left. For example, B gets seventeenDis(2) to (16) at positions 0 to 14, and Seventeen_B(0)
    ''' and (1) at positions 15 and 16.
    ''' </summary>
    Public Sub ChartValues()
        Dim i As Integer
        For i = 0 To 15
            SeventeenDis_A(i) = Displayflow.seventeenDis(1 + i)
        Next i
        SeventeenDis_A(16) = Seventeen_A

        For i = 0 To 14
            SeventeenDis_B(i) = Displayflow.seventeenDis(2 + i)
        Next i
        For i = 0 To 1
            SeventeenDis_B(15 + i) = Seventeen_B(i)
        Next i

        For i = 0 To 13
            SeventeenDis_C(i) = Displayflow.seventeenDis(3 + i)
        Next i
        For i = 0 To 2
            SeventeenDis_C(14 + i) = Seventeen_C(i)
        Next i

        For i = 0 To 12
            SeventeenDis_D(i) = Displayflow.seventeenDis(4 + i)
        Next i
        For i = 0 To 3
            SeventeenDis_D(13 + i) = Seventeen_D(i)
        Next i

        For i = 0 To 11
            SeventeenDis_E(i) = Displayflow.seventeenDis(5 + i)
        Next i
        For i = 0 To 4
            SeventeenDis_E(12 + i) = Seventeen_E(i)
        Next i

        For i = 0 To 10
            SeventeenDis_F(i) = Displayflow.seventeenDis(6 + i)
        Next i
        For i = 0 To 5
            SeventeenDis_F(11 + i) = Seventeen_F(i)
        Next i

        ' When values below zero are present, reference index j comes from seventeenDis when j is
        ' less than logcountgt0 and from below0Array otherwise, the same split table_fill uses for
        ' column 1. For class A with logcountgt0 = 10, positions 0 to 8 read seventeenDis(1) to
        ' (9), and positions 9 to 15 read below0Array(10) to (16).
        If Displayflow.logcountlt0 <> 0 Then
            If Displayflow.logcountgt0 - 2 >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 2)
                    SeventeenDis_A_lt0(i) = Displayflow.seventeenDis(1 + i)
                Next
                For i = (Displayflow.logcountgt0 - 1) To 15
                    SeventeenDis_A_lt0(i) = Displayflow.below0Array(1 + i)
                Next
                SeventeenDis_A_lt0(16) = Seventeen_A_lt0
            Else
                ' With fewer than two values before the split, the whole class becomes -20;
                ' table_fill shows 10^-20 as 0.000, and it adds almost nothing to Curvearea.
                For i = 0 To 16
                    SeventeenDis_A_lt0(i) = -20.0
                Next i
            End If
            ' Each later class repeats the rule with a shift one larger, so class k needs
            ' logcountgt0 of at least k + 1 and takes k tail values from its Seventeen_*_lt0
            ' array.
            If (Displayflow.logcountgt0 - 3) >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 3)
                    SeventeenDis_B_lt0(i) = Displayflow.seventeenDis(2 + i)
                Next
                For i = (Displayflow.logcountgt0 - 2) To 14
                    SeventeenDis_B_lt0(i) = Displayflow.below0Array(2 + i)
                Next
                For i = 0 To 1
                    SeventeenDis_B_lt0(15 + i) = Seventeen_B_lt0(i)
                Next i
            Else
                For i = 0 To 16
                    SeventeenDis_B_lt0(i) = -20.0
                Next i
            End If
            If (Displayflow.logcountgt0 - 4) >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 4)
                    SeventeenDis_C_lt0(i) = Displayflow.seventeenDis(3 + i)
                Next
                For i = (Displayflow.logcountgt0 - 3) To 13
                    SeventeenDis_C_lt0(i) = Displayflow.below0Array(3 + i)
                Next
                For i = 0 To 2
                    SeventeenDis_C_lt0(14 + i) = Seventeen_C_lt0(i)
                Next i
            Else
                For i = 0 To 16
                    SeventeenDis_C_lt0(i) = -20.0
                Next i
            End If
            If (Displayflow.logcountgt0 - 5) >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 5)
                    SeventeenDis_D_lt0(i) = Displayflow.seventeenDis(4 + i)
                Next
                For i = (Displayflow.logcountgt0 - 4) To 12
                    SeventeenDis_D_lt0(i) = Displayflow.below0Array(4 + i)
                Next
                For i = 0 To 3
                    SeventeenDis_D_lt0(13 + i) = Seventeen_D_lt0(i)
                Next i
            Else
                For i = 0 To 16
                    SeventeenDis_D_lt0(i) = -20.0
                Next i
            End If
            If (Displayflow.logcountgt0 - 6) >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 6)
                    SeventeenDis_E_lt0(i) = Displayflow.seventeenDis(5 + i)
                Next
                For i = (Displayflow.logcountgt0 - 5) To 11
                    SeventeenDis_E_lt0(i) = Displayflow.below0Array(5 + i)
                Next
                For i = 0 To 4
                    SeventeenDis_E_lt0(12 + i) = Seventeen_E_lt0(i)
                Next i
            Else
                For i = 0 To 16
                    SeventeenDis_E_lt0(i) = -20.0
                Next i
            End If
            If (Displayflow.logcountgt0 - 7) >= 0 Then
                For i = 0 To (Displayflow.logcountgt0 - 7)
                    SeventeenDis_F_lt0(i) = Displayflow.seventeenDis(6 + i)
                Next
                For i = (Displayflow.logcountgt0 - 6) To 10
                    SeventeenDis_F_lt0(i) = Displayflow.below0Array(6 + i)
                Next
                For i = 0 To 5
                    SeventeenDis_F_lt0(11 + i) = Seventeen_F_lt0(i)
                Next i
            Else
                For i = 0 To 16
                    SeventeenDis_F_lt0(i) = -20.0
                Next i
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every tail value continues one straight line through the last two reference logs, because
    ''' each new value is yfind of the two before it. The sequence seventeenDis(15), (16), A, B(1),
    ''' C(2), D(3), E(4), F(5) therefore steps by a constant amount. For example, 1.0 and 0.8 give
    ''' 0.6, 0.4, 0.2, 0.0, -0.2 and -0.4. The leading elements of each class array copy those of
    ''' the class before it.
    ''' </summary>
    Public Sub seventeen_Points()
        Seventeen_A = yfind(Displayflow.seventeenDis(15), Displayflow.seventeenDis(16))
        Seventeen_B(0) = Seventeen_A
        Seventeen_B(1) = yfind(Displayflow.seventeenDis(16), Seventeen_A)

        Seventeen_C(0) = Seventeen_B(0)
        Seventeen_C(1) = Seventeen_B(1)
        Seventeen_C(2) = yfind(Seventeen_B(0), Seventeen_B(1))

        Seventeen_D(0) = Seventeen_C(0)
        Seventeen_D(1) = Seventeen_C(1)
        Seventeen_D(2) = Seventeen_C(2)
        Seventeen_D(3) = yfind(Seventeen_C(1), Seventeen_C(2))

        Seventeen_E(0) = Seventeen_D(0)
        Seventeen_E(1) = Seventeen_D(1)
        Seventeen_E(2) = Seventeen_D(2)
        Seventeen_E(3) = Seventeen_D(3)
        Seventeen_E(4) = yfind(Seventeen_D(2), Seventeen_D(3))

        Seventeen_F(0) = Seventeen_E(0)
        Seventeen_F(1) = Seventeen_E(1)
        Seventeen_F(2) = Seventeen_E(2)
        Seventeen_F(3) = Seventeen_E(3)
        Seventeen_F(4) = Seventeen_E(4)
        Seventeen_F(5) = yfind(Seventeen_E(3), Seventeen_E(4))
        'less than 0 array
        If Displayflow.logcountlt0 <> 0 Then
            Seventeen_A_lt0 = yfind(Displayflow.below0Array(15), Displayflow.below0Array(16))
            Seventeen_B_lt0(0) = Seventeen_A_lt0
            Seventeen_B_lt0(1) = yfind(Displayflow.below0Array(16), Seventeen_A_lt0)

            Seventeen_C_lt0(0) = Seventeen_B_lt0(0)
            Seventeen_C_lt0(1) = Seventeen_B_lt0(1)
            Seventeen_C_lt0(2) = yfind(Seventeen_B_lt0(0), Seventeen_B_lt0(1))

            Seventeen_D_lt0(0) = Seventeen_C_lt0(0)
            Seventeen_D_lt0(1) = Seventeen_C_lt0(1)
            Seventeen_D_lt0(2) = Seventeen_C_lt0(2)
            Seventeen_D_lt0(3) = yfind(Seventeen_C_lt0(1), Seventeen_C_lt0(2))

            Seventeen_E_lt0(0) = Seventeen_D_lt0(0)
            Seventeen_E_lt0(1) = Seventeen_D_lt0(1)
            Seventeen_E_lt0(2) = Seventeen_D_lt0(2)
            Seventeen_E_lt0(3) = Seventeen_D_lt0(3)
            Seventeen_E_lt0(4) = yfind(Seventeen_D_lt0(2), Seventeen_D_lt0(3))

            Seventeen_F_lt0(0) = Seventeen_E_lt0(0)
            Seventeen_F_lt0(1) = Seventeen_E_lt0(1)
            Seventeen_F_lt0(2) = Seventeen_E_lt0(2)
            Seventeen_F_lt0(3) = Seventeen_E_lt0(3)
            Seventeen_F_lt0(4) = Seventeen_E_lt0(4)
            Seventeen_F_lt0(5) = yfind(Seventeen_E_lt0(3), Seventeen_E_lt0(4))
        End If
        ' ChartValues runs last because it reads every tail filled above.
        ChartValues()
    End Sub
    ''' <summary>
    ''' Draws on the panel outside its paint event, so the result lasts only until the next repaint,
    ''' when PanelFDC_class_Paint re-applies it for the checked button. It uses the same origin as
    ''' the paint handler, so the points land in place. Invalidating the grid makes the column
    ''' colours just set by the radio handlers appear.
    ''' </summary>
    Public Sub Chart_Highlight(ByVal pen_color As Color, ByVal pen_width As Single, ByVal points() As PointF, ByVal label As String, ByVal brush1 As Brush)
        DataGridView_classes.Invalidate()
        Dim graph As Graphics
        graph = PanelFDC_class.CreateGraphics()
        Dim y_translate As Single = PanelFDC_class.Height - 45
        Dim StringPoint_x As Single = points(1).X - 5
        Dim StringPoint_y As Single = points(1).Y - 5
        graph.TranslateTransform(75, y_translate)
        ' A BackColor stroke of width 2.5 first covers any earlier thick stroke, so a 1.5 call
        ' after a 2.5 highlight leaves a thin curve; the label is then written in brush1, which is
        ' black when the class is selected.
        Using backPen As New Pen(BackColor, 2.5), curvePen As New Pen(pen_color, pen_width)
            graph.DrawCurve(backPen, points, 0)
            graph.DrawCurve(curvePen, points, 0)
        End Using
        graph.DrawString(label, fontlabel, brush1, StringPoint_x, StringPoint_y)
        graph.Dispose()


    End Sub
    ''' <summary>
    ''' Returns endpoint1 minus about 0.1 times (Startpoint - Endpoint): the slope over the 99 to
    ''' 99.9 percent gap, carried over the 99.9 to 99.99 gap. Example: 5, 3 and 1 give about 0.8.
    ''' </summary>
    Public Function Endpoints(ByVal Startpoint As Single, ByVal Endpoint As Single, ByVal endpoint1 As Single) As Single
        Return -(((Startpoint - Endpoint) / (99.9 - 99)) * (99.99 - 99.9)) + endpoint1
    End Function
    ''' <summary>
    ''' Linear extrapolation one step on: y1 plus (y1 - y0). For example, yfind(3, 2) = 1.
    ''' </summary>
    Public Function yfind(ByVal y0 As Single, ByVal y1 As Single) As Single
        Return 2 * y1 - y0
    End Function

    Private Sub Lateral_FDc_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Displayflow.Show()
    End Sub

    Private Sub Panel_labely_FDC2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_labely_FDC2.Paint
        Dim fontdrawing As New Font("tahoma", 7, FontStyle.Regular)
        ' With Append, the text is rotated 270 degrees first and then moved to (5, 100), so it
        ' reads bottom to top, starting 100 pixels down the panel.
        e.Graphics.RotateTransform(270, Drawing2D.MatrixOrder.Append)
        e.Graphics.TranslateTransform(5, 100, Drawing2D.MatrixOrder.Append)
        e.Graphics.DrawString("Monthly Flow (MCM)", fontdrawing, Brushes.Black, 0, 0)
    End Sub
    ''' <summary>
    ''' Writes the reference curve into column 1, classes A to F into columns 2 to 7 and the 17
    ''' seventeenPer labels into column 0, each on rows 0 to 16.
    ''' </summary>
    Public Sub table_fill()
        Dim k As Integer

        For k = 1 To 7
            If Displayflow.logcountlt0 = 0 Then
                If k = 1 Then
                    Tablefill_procedure(0, 16, 1, Displayflow.seventeenDis)
                ElseIf k = 2 Then
                    Tablefill_procedure(0, 16, 2, SeventeenDis_A)
                ElseIf k = 3 Then
                    Tablefill_procedure(0, 16, 3, SeventeenDis_B)
                ElseIf k = 4 Then
                    Tablefill_procedure(0, 16, 4, SeventeenDis_C)
                ElseIf k = 5 Then
                    Tablefill_procedure(0, 16, 5, SeventeenDis_D)
                ElseIf k = 6 Then
                    Tablefill_procedure(0, 16, 6, SeventeenDis_E)
                ElseIf k = 7 Then
                    Tablefill_procedure(0, 16, 7, SeventeenDis_F)
                End If
            Else
                ' The reference column is split at logcountgt0: rows before it come from
                ' seventeenDis and the rest from below0Array, and the class columns use the _lt0
                ' arrays built on the same split.
                If k = 1 Then
                    Tablefill_procedure(0, Displayflow.logcountgt0 - 1, 1, Displayflow.seventeenDis)
                    Tablefill_procedure(Displayflow.logcountgt0, 16, 1, Displayflow.below0Array)
                ElseIf k = 2 Then
                    Tablefill_procedure(0, 16, 2, SeventeenDis_A_lt0)
                ElseIf k = 3 Then
                    Tablefill_procedure(0, 16, 3, SeventeenDis_B_lt0)
                ElseIf k = 4 Then
                    Tablefill_procedure(0, 16, 4, SeventeenDis_C_lt0)
                ElseIf k = 5 Then
                    Tablefill_procedure(0, 16, 5, SeventeenDis_D_lt0)
                ElseIf k = 6 Then
                    Tablefill_procedure(0, 16, 6, SeventeenDis_E_lt0)
                ElseIf k = 7 Then
                    Tablefill_procedure(0, 16, 7, SeventeenDis_F_lt0)
                End If

            End If
        Next k

        For i = 0 To 16
            DataGridView_classes.Rows(i).Cells(0).Value = Displayflow.seventeenPer(i)
        Next i
    End Sub
    ''' <summary>
    ''' Converts each log10 value back with 10^ and picks the decimals by size: three below 1, two
    ''' below 10, one below 100 and none above that. For example, 1.5 gives 31.62…, shown as 31.6.
    ''' Rows are indexed by i itself, so start and n are row numbers.
    ''' </summary>
    Public Sub Tablefill_procedure(ByVal start As Integer, ByVal n As Integer, ByVal colno As Integer, ByVal dischargeArray() As Single)
        For i As Integer = start To n
            If 10 ^ dischargeArray(i) >= 0 And 10 ^ dischargeArray(i) < 1 Then
                DataGridView_classes.Rows(i).Cells(colno).Value = (10 ^ dischargeArray(i)).ToString("f3")
            ElseIf 10 ^ dischargeArray(i) >= 1 And 10 ^ dischargeArray(i) < 10 Then
                DataGridView_classes.Rows(i).Cells(colno).Value = (10 ^ dischargeArray(i)).ToString("f2")
            ElseIf 10 ^ dischargeArray(i) >= 10 And 10 ^ dischargeArray(i) < 100 Then
                DataGridView_classes.Rows(i).Cells(colno).Value = (10 ^ dischargeArray(i)).ToString("f1")
            ElseIf 10 ^ dischargeArray(i) >= 100 Then
                DataGridView_classes.Rows(i).Cells(colno).Value = (10 ^ dischargeArray(i)).ToString("f0")
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reads the 17 displayed values of grid column cellNo, so the result is built from the rounded
    ''' table text. It gives each of the dataFdcCount plotting positions a value by straight-line
    ''' interpolation on seventeenPer, then restores time order and converts the values to rates.
    ''' </summary>
    Public Sub Modified_Ts(ByVal cellNo As Integer)
        Dim day As Integer
        Dim month As Integer
        For i As Integer = 0 To 16
            Modified_Seventeendis(i) = DataGridView_classes.Rows(i).Cells(cellNo).Value
        Next
        For l As Integer = 0 To Displayflow.dataFdcCount - 1

            If Displayflow.Plotting_Position(l) < Displayflow.seventeenPer(0) Then
                ' Left of the first point, the slope of the first interval is extended. For
                ' example, seventeenPer 1 and 5 with values 100 and 80 give 20/4 × 0.5 + 100 =
                ' 102.5 at position 0.5.
                Modified_Dis(l) = (Modified_Seventeendis(0) - Modified_Seventeendis(1)) / (Displayflow.seventeenPer(1) - Displayflow.seventeenPer(0)) * (Displayflow.seventeenPer(0) - Displayflow.Plotting_Position(l)) + Modified_Seventeendis(0)
            ElseIf Displayflow.Plotting_Position(l) > Displayflow.seventeenPer(16) Then
                Modified_Dis(l) = -((Modified_Seventeendis(15) - Modified_Seventeendis(16)) / (Displayflow.seventeenPer(16) - Displayflow.seventeenPer(15)) * (Displayflow.Plotting_Position(l) - Displayflow.seventeenPer(16))) + Modified_Seventeendis(16)
            Else
                ' An exact match takes the point's value; otherwise the interval that strictly
                ' contains the position is interpolated. For example, seventeenPer 10 and 20 with
                ' values 50 and 30 give 50 - 2 × 2.5 = 45 at 12.5. The i = 16 exit stops before
                ' seventeenPer(i + 1) would be read past the end.
                For i As Integer = 0 To 16

                    If Displayflow.Plotting_Position(l) = Displayflow.seventeenPer(i) Then
                        Modified_Dis(l) = Modified_Seventeendis(i)
                    End If
                    If i = 16 Then Exit For
                    If Displayflow.Plotting_Position(l) > Displayflow.seventeenPer(i) And Displayflow.Plotting_Position(l) < Displayflow.seventeenPer(i + 1) Then

                        Modified_Dis(l) = -((Modified_Seventeendis(i) - Modified_Seventeendis(i + 1)) / (Displayflow.seventeenPer(i + 1) - Displayflow.seventeenPer(i)) * (Displayflow.Plotting_Position(l) - Displayflow.seventeenPer(i))) + Modified_Seventeendis(i)

                    End If
                Next

            End If

            ' Extension beyond the ends can go below zero, so such values are clamped to 0.
            If Modified_Dis(l) < 0 Then Modified_Dis(l) = 0
        Next
        ' Max can start at 0 because every value is now at least 0; min starts from the first
        ' value.
        Modified_max = 0

        Modified_min = Modified_Dis(0)
        For i As Integer = 0 To Displayflow.dataFdcCount - 1
            If Modified_Dis(i) > Modified_max Then
                Modified_max = Modified_Dis(i)
            ElseIf Modified_Dis(i) < Modified_min Then
                Modified_min = Modified_Dis(i)
            End If
        Next

        ' OriginalIndex must run here, because the loops below use modifiedPoints to find each
        ' value's month and its place in time order.
        OriginalIndex()
        For i As Integer = 0 To Displayflow.dataFdcCount - 1
            ' modifiedPoints holds the original position of each value in the series. Mod 12 turns
            ' that position into an index into noDays, with position 0 taken as the record's first
            ' month.
            month = (modifiedPoints(i) + Displayflow.firstMonth) Mod 12
            day = Displayflow.noDays(month)
            ' Rate per second is the value × 1,000,000 divided by the seconds in that month. For
            ' example, 2.592 in a 30-day month gives 2,592,000 / 2,592,000 = 1.0.
            modifiedDisrate(i) = Modified_Dis(i) * 1000000 / (day * 24 * 3600)
        Next
        For i As Integer = 0 To Displayflow.dataFdcCount - 1
            ' Each rate goes back to its original place and is capped at Mainform.DischargeSingle
            ' for that place. Where fdcDischarge(i) equals -9.9, that value is copied into
            ' modifiedArranged(i).
            modifiedArranged(modifiedPoints(i)) = modifiedDisrate(i)
            If modifiedArranged(modifiedPoints(i)) > Mainform.DischargeSingle(modifiedPoints(i)) Then modifiedArranged(modifiedPoints(i)) = Mainform.DischargeSingle(modifiedPoints(i))
            If Displayflow.fdcDischarge(i) = -9.9 Then
                modifiedArranged(i) = -9.9
            End If
        Next

    End Sub
    ''' <summary>
    ''' For each value in FDCArray, scans originalFDC for equal values. position is set to each
    ''' candidate j so checkprocedure can test it, and a j already present anywhere in
    ''' modifiedPoints is skipped, so two equal values get different j. Otherwise modifiedPoints(i)
    ''' is set to j, and the scan goes on through the remaining j.
    ''' </summary>
    Public Sub OriginalIndex()
        For i As Integer = 0 To Displayflow.dataFdcCount - 1
            For j As Integer = 0 To Displayflow.noMonths - 1
                position = j
                If Displayflow.FDCArray(i) = Displayflow.originalFDC(j) Then
                    If Array.Exists(modifiedPoints, AddressOf checkprocedure) Then

                        Continue For
                    Else
                        modifiedPoints(i) = j
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Predicate for Array.Exists: true for an element equal to the shared position field.
    ''' </summary>
    Public Function checkprocedure(ByVal element As Integer) As Boolean
        If element = position Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes a tab-separated text file: the two headers, then 17 rows pairing column 0's label
    ''' with column n's displayed value. OpenMode.Output replaces any existing file, and because
    ''' file number 1 is fixed, no other file may be open on number 1 while this runs.
    ''' </summary>
    Public Sub selectedColumn(ByVal n As Integer, ByVal filename As String)


        Dim headers_col(1) As String
        Dim string_column(16) As String
        headers_col(0) = DataGridView_classes.Columns(0).HeaderText
        headers_col(1) = DataGridView_classes.Columns(n).HeaderText
        For i = 0 To 16
            string_column(i) = DataGridView_classes.Rows(i).Cells(n).Value
        Next i
        FileOpen(1, filename, OpenMode.Output)
        PrintLine(1, headers_col(0), TAB, headers_col(1))
        For i = 0 To 16
            PrintLine(1, DataGridView_classes.Rows(i).Cells(0).Value.ToString, TAB, string_column(i))
        Next
        FileClose(1)

    End Sub
    ''' <summary>
    ''' Trapezoid rule over the 16 gaps between the 17 seventeenPer positions, applied to 10^ of
    ''' each log value, then multiplied by 12/100. For example, if all values were 1 (10 after the
    ''' power) and the positions spanned 0 to 100, the sum is 1000 and the result is 120.
    ''' </summary>
    Public Function Curvearea(ByVal dischargeArray() As Single) As Single
        Dim curve_area As Single
        Dim trap_area As Single
        curve_area = 0
        For i = 0 To 15
            trap_area = (((10 ^ (dischargeArray(i)) + 10 ^ (dischargeArray(i + 1))) / (2)) * (Displayflow.seventeenPer(i + 1) - Displayflow.seventeenPer(i)))
            curve_area = curve_area + trap_area
        Next
        Return curve_area * 12 / 100
    End Function
    ''' <summary>
    ''' Divides each class area by the reference area from seventeenMAR and turns it into a
    ''' percentage rounded to one decimal; for example, 60 over 120 gives 50. A zero reference area
    ''' yields Infinity or NaN from the Single division rather than an exception. Needs
    ''' seventeen_Points to have filled the class arrays first.
    ''' </summary>
    Public Sub PercentMAR()
        CurveArea_Natural = Curvearea(Displayflow.seventeenMAR)

        If Displayflow.logcountlt0 = 0 Then
            CurveArea_A = Curvearea(SeventeenDis_A)
            CurveArea_B = Curvearea(SeventeenDis_B)
            CurveArea_C = Curvearea(SeventeenDis_C)
            CurveArea_D = Curvearea(SeventeenDis_D)
            CurveArea_E = Curvearea(SeventeenDis_E)
            CurveArea_F = Curvearea(SeventeenDis_F)

            percentMAR_A = Math.Round(CurveArea_A / CurveArea_Natural * 100, 1)
            percentMAR_B = Math.Round(CurveArea_B / CurveArea_Natural * 100, 1)
            percentMAR_C = Math.Round(CurveArea_C / CurveArea_Natural * 100, 1)
            percentMAR_D = Math.Round(CurveArea_D / CurveArea_Natural * 100, 1)
            percentMAR_E = Math.Round(CurveArea_E / CurveArea_Natural * 100, 1)
            percentMAR_F = Math.Round(CurveArea_F / CurveArea_Natural * 100, 1)
        Else
            CurveArea_A = Curvearea(SeventeenDis_A_lt0)
            CurveArea_B = Curvearea(SeventeenDis_B_lt0)
            CurveArea_C = Curvearea(SeventeenDis_C_lt0)
            CurveArea_D = Curvearea(SeventeenDis_D_lt0)
            CurveArea_E = Curvearea(SeventeenDis_E_lt0)
            CurveArea_F = Curvearea(SeventeenDis_F_lt0)
            percentMAR_A = Math.Round(CurveArea_A / CurveArea_Natural * 100, 1)
            percentMAR_B = Math.Round(CurveArea_B / CurveArea_Natural * 100, 1)
            percentMAR_C = Math.Round(CurveArea_C / CurveArea_Natural * 100, 1)
            percentMAR_D = Math.Round(CurveArea_D / CurveArea_Natural * 100, 1)
            percentMAR_E = Math.Round(CurveArea_E / CurveArea_Natural * 100, 1)
            percentMAR_F = Math.Round(CurveArea_F / CurveArea_Natural * 100, 1)
        End If
    End Sub

    ''' <summary>
    ''' The percentages are copied on every form paint, so the text boxes show the latest PercentMAR
    ''' results once the form repaints.
    ''' </summary>
    Private Sub Lateral_FDc_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        e.Graphics.Clear(BackColor)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
        e.Graphics.TextRenderingHint =
               System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        TextBoxA.Text = Convert.ToString(percentMAR_A)
        TextBoxB.Text = Convert.ToString(percentMAR_B)
        TextBoxC.Text = Convert.ToString(percentMAR_C)
        TextBoxD.Text = Convert.ToString(percentMAR_D)
        TextBoxE.Text = Convert.ToString(percentMAR_E)
        TextBoxF.Text = Convert.ToString(percentMAR_F)
        lateral_label.Visible = True
        lateral_label.Text = "Select environmental management class for your data by clicking the radio button. This highlights and selects corresponding environmental flow duration curve."
    End Sub

    ''' <summary>
    ''' Handles both checking and unchecking. Checked shades grid column 3 and draws curve B thick
    ''' with a black label; unchecked restores white and redraws the curve at 1.5 in its own colour.
    ''' </summary>
    Private Sub RadioButtonB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonB.CheckedChanged
        If RadioButtonB.Checked = True Then
            DataGridView_classes.Columns(3).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(3).HeaderCell.Style.BackColor = Color.LightBlue
            Chart_Highlight(Color.DarkBlue, 2.5, FDCPoints_B, "B", Brushes.Black)
        Else
            DataGridView_classes.Columns(3).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(3).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.DarkBlue, 1.5, FDCPoints_B, "B", Brushes.DarkBlue)
        End If
    End Sub

    ''' <summary>
    ''' Column 2 and curve A; the handlers for B to F follow the same pattern with columns 3 to 7.
    ''' </summary>
    Private Sub RadioButtonA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA.CheckedChanged
        If RadioButtonA.Checked = True Then
            DataGridView_classes.Columns(2).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(2).HeaderCell.Style.BackColor = Color.LightBlue

            Chart_Highlight(Color.Blue, 2.5, FDCPoints_A, "A", Brushes.Black)
        Else
            DataGridView_classes.Columns(2).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(2).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.Blue, 1.5, FDCPoints_A, "A", Brushes.Blue)
        End If
    End Sub

    Private Sub RadioButtonC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonC.CheckedChanged
        If RadioButtonC.Checked = True Then
            DataGridView_classes.Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(4).HeaderCell.Style.BackColor = Color.LightBlue
            Chart_Highlight(Color.Indigo, 2.5, FDCPoints_C, "C", Brushes.Black)
        Else
            DataGridView_classes.Columns(4).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(4).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.Indigo, 1.5, FDCPoints_C, "C", Brushes.Indigo)
        End If
    End Sub

    Private Sub RadioButtonD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonD.CheckedChanged
        If RadioButtonD.Checked = True Then
            DataGridView_classes.Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(5).HeaderCell.Style.BackColor = Color.LightBlue
            Chart_Highlight(Color.DarkViolet, 2.5, FDCPoints_D, "D", Brushes.Black)
        Else
            DataGridView_classes.Columns(5).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(5).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.DarkViolet, 1.5, FDCPoints_D, "D", Brushes.DarkViolet)
        End If
    End Sub

    Private Sub RadioButtonE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonE.CheckedChanged
        If RadioButtonE.Checked = True Then
            DataGridView_classes.Columns(6).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(6).HeaderCell.Style.BackColor = Color.LightBlue
            Chart_Highlight(Color.Magenta, 2.5, FDCPoints_E, "E", Brushes.Black)
        Else
            DataGridView_classes.Columns(6).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(6).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.Magenta, 1.5, FDCPoints_E, "E", Brushes.Magenta)
        End If
    End Sub

    Private Sub RadioButtonF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonF.CheckedChanged
        If RadioButtonF.Checked = True Then
            DataGridView_classes.Columns(7).DefaultCellStyle.BackColor = Color.LightBlue
            DataGridView_classes.Columns(7).HeaderCell.Style.BackColor = Color.LightBlue
            Chart_Highlight(Color.Crimson, 2.5, FDCPoints_F, "F", Brushes.Black)
        Else
            DataGridView_classes.Columns(7).DefaultCellStyle.BackColor = Color.White
            DataGridView_classes.Columns(7).HeaderCell.Style.BackColor = Color.White
            Chart_Highlight(Color.Crimson, 1.5, FDCPoints_F, "F", Brushes.Crimson)
        End If
    End Sub

    ''' <summary>
    ''' Closes this form together with Displayflow and ModelSelect. When dboption is 2, it adds
    ''' three shapefile layers under Mainform.path and styles them through handles 1 to 3. It then
    ''' zooms to full extent and turns off the map cursor, mouse events and navigation buttons.
    ''' Otherwise only the status text changes.
    ''' </summary>
    Private Sub MainScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainScreen_lateralMenu.Click
        Mainform.Show()
        Me.Close()
        Displayflow.Close()
        ModelSelect.Close()
        If Mainform.dboption = 2 Then
            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\Countries\CtrsDec28.shp")
            Mainform.LayerVisible(1, True)
            Mainform.Shapefile_LineColor(1, 63, 63, 63)
            Dim fillcolor_country As UInt64
            ' RGB returns a packed colour integer, converted to UInt64 for
            ' set_ShapeLayerFillColor.
            fillcolor_country = Convert.ToUInt64(RGB(192, 192, 192))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(1, fillcolor_country)

            'add basin
            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaBasin\GangBasin.shp")
            Mainform.LayerVisible(2, True)
            Mainform.Shapefile_LineColor(2, 0, 0, 0)
            Dim gangabasin_color As UInt64 = Convert.ToUInt64(RGB(200, 200, 200))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(2, gangabasin_color)

            'add streams
            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaStreams\NewRivProj.shp")
            Mainform.LayerVisible(3, True)
            Mainform.Shapefile_LineColor(3, 77, 94, 119)
            Mainform.AxMap_mainform.ZoomToMaxExtents()
            Mainform.AxMap_mainform.MapCursor = MapWinGIS.tkCursor.crsrNo
            Mainform.AxMap_mainform.CursorMode = MapWinGIS.tkCursorMode.cmNone
            Mainform.AxMap_mainform.SendMouseDown = False
            Mainform.AxMap_mainform.SendMouseMove = False
            Mainform.button_pan.Enabled = False
            Mainform.button_select.Enabled = False
            Mainform.button_zoom_full.Enabled = False
            Mainform.button_zoomin.Enabled = False
            Mainform.button_zoomout.Enabled = False

            Mainform.ToolTip_main.Hide(Mainform.AxMap_mainform)
            ' The status text is cleared and the map refreshed before the final prompt is set.
            Mainform.ToolStripStatusLabelMain.Text = ""
            Mainform.AxMap_mainform.Refresh()
            Mainform.ToolStripStatusLabelMain.Text = "Select a Data Source Option from Data Menu"
        Else
            Mainform.ToolStripStatusLabelMain.Text = "Zoom on the area or click on a point to extract flow data for analysis. Progressive zooming will show rivers, basin boundaries and data stations (red)."
        End If
    End Sub

    ''' <summary>
    ''' Me.Close also raises the FormClosed handler, which closes modifiedFlow and shows Displayflow
    ''' again; the status label is set after that.
    ''' </summary>
    Private Sub previous_Lateralmenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previous_Lateralmenu.Click
        modifiedFlow.Close()
        Me.Close()
        Displayflow.Show()
        Displayflow.StatusLabel_displayflow.Text = "Display and Examine Characteristics of Selected Flow Time Series"


    End Sub

    ''' <summary>
    ''' Buttons A to F map to grid columns 2 to 7. modifiedFlow is shown only after Modified_Ts has
    ''' filled the arrays, and with no class checked the method returns before either step.
    ''' </summary>
    Private Sub DisplayTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayTSToolStripMenuItem.Click

        If RadioButtonA.Checked = True Then
            Modified_Ts(2)

        ElseIf RadioButtonB.Checked = True Then
            Modified_Ts(3)

        ElseIf RadioButtonC.Checked = True Then
            Modified_Ts(4)

        ElseIf RadioButtonD.Checked = True Then
            Modified_Ts(5)

        ElseIf RadioButtonE.Checked = True Then
            Modified_Ts(6)

        ElseIf RadioButtonF.Checked = True Then
            Modified_Ts(7)

        Else
            MsgBox("Please select an environmental management class", vbCritical, "SELECT ENVIRONMENTAL MANAGEMENT CLASS")
            Exit Sub
        End If


        modifiedFlow.Show()
    End Sub

    ''' <summary>
    ''' Uses the same button-to-column mapping as DisplayTS; with no class checked, nothing is
    ''' written even after OK.
    ''' </summary>
    Private Sub SaveSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSelectionToolStripMenuItem.Click

        SaveallDialog.CreatePrompt = False
        SaveallDialog.OverwritePrompt = True
        SaveallDialog.DefaultExt = "txt"
        SaveallDialog.Filter = "Text files (*.txt)|*.txt"
        Dim saveDialogResult As DialogResult = SaveallDialog.ShowDialog()
        If saveDialogResult = Windows.Forms.DialogResult.OK Then
            Dim filename_1 As String = SaveallDialog.FileName
            If RadioButtonA.Checked = True Then
                selectedColumn(2, filename_1)
            ElseIf RadioButtonB.Checked = True Then
                selectedColumn(3, filename_1)
            ElseIf RadioButtonC.Checked = True Then
                selectedColumn(4, filename_1)
            ElseIf RadioButtonD.Checked = True Then
                selectedColumn(5, filename_1)
            ElseIf RadioButtonE.Checked = True Then
                selectedColumn(6, filename_1)
            ElseIf RadioButtonF.Checked = True Then
                selectedColumn(7, filename_1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies all 17 rows of columns 0 to 7 and the eight headers before opening the file. It then
    ''' writes them tab-separated on file number 1, replacing any existing file.
    ''' </summary>
    Private Sub SaveAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllToolStripMenuItem.Click
        Dim i As Integer
        SaveallDialog.CreatePrompt = False
        SaveallDialog.OverwritePrompt = True
        SaveallDialog.DefaultExt = "txt"
        SaveallDialog.Filter = "Text files (*.txt)|*.txt"
        Dim saveDialogResult As DialogResult = SaveallDialog.ShowDialog()
        If saveDialogResult = Windows.Forms.DialogResult.OK Then
            Dim tosaveString(16, 7) As Object
            Dim stringRef(7) As String
            Dim filename_2 As String = SaveallDialog.FileName
            Dim j As Integer
            For j = 0 To 16
                For i = 0 To 7
                    tosaveString(j, i) = DataGridView_classes.Rows(j).Cells(i).Value
                    stringRef(i) = DataGridView_classes.Columns(i).HeaderText
                Next
            Next

            FileOpen(1, filename_2, OpenMode.Output)
            PrintLine(1, stringRef(0), TAB, stringRef(1), TAB, stringRef(2), TAB, stringRef(3), TAB, stringRef(4), TAB, stringRef(5), TAB, stringRef(6), TAB, stringRef(7))
            For j = 0 To 16
                PrintLine(1, tosaveString(j, 0), TAB, tosaveString(j, 1), TAB, tosaveString(j, 2), TAB, tosaveString(j, 3), TAB, tosaveString(j, 4), TAB, tosaveString(j, 5), TAB, tosaveString(j, 6), TAB, tosaveString(j, 7))
            Next
            FileClose(1)
        End If
    End Sub

    Public Sub saveallstations()

    End Sub
   

    Private Sub DisclaimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisclaimerToolStripMenuItem.Click
        Disclaimer.Show()
    End Sub

    Private Sub AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Click
        About.Show()
    End Sub

    Private Sub GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Click
        ' Opens the help file at Mainform.helpPath with this form as parent.
        Help.ShowHelp(Me, Mainform.helpPath)
    End Sub
End Class
