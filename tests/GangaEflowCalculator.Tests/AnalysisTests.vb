Imports App = GangaEflowCalculator.My.MyProject

''' <summary>Displayflow, Lateral_FDc and modifiedFlow on a record read by Mainform.Import_Data.</summary>
Public Class AnalysisTests

    ''' <summary>
    ''' Opens Displayflow on two years of 10 and then 20 m3/s from January 2000, or from month
    ''' firstMonth: annual runoff 311.04 and 622.08 MCM (30-day months), monthly volumes from 24.192
    ''' to 53.568 MCM (each month's own days); missingMonth, if given, is marked missing.
    ''' </summary>
    Private Shared Function OpenTwoYearRecord(Optional ByVal missingMonth As Integer = -1, Optional ByVal firstMonth As Integer = 1) As Displayflow
        ' A negative flow such as "-9.9" marks a missing month under Import_Data's rule; months 0
        ' to 11 get 10 m3/s and 12 to 23 get 20.
        Return OpenRecord(Enumerable.Range(0, 24).Select(Function(i) If(i = missingMonth, "-9.9", If(i < 12, "10", "20"))), firstMonth)
    End Function

    ''' <summary>Opens Displayflow on a record of the given flows, one a month from month firstMonth of 2000.</summary>
    Private Shared Function OpenRecord(ByVal flows As IEnumerable(Of String), Optional ByVal firstMonth As Integer = 1) As Displayflow
        Dim main As Mainform = Ui.StartMainform()
        ' With option 2, Import_Data hides the stations and removes layers 1 to 3 instead of
        ' hiding ModelSelect.
        main.dboption = 2
        ' The month number k = i + firstMonth - 1 gives year 2000 + k \ 12 and month k Mod 12 + 1.
        ' For example, firstMonth 10 and i 3 give k 12 and "200101".
        main.Import_Data(Ui.WriteRecord(flows.Select(Function(flow, i) ((2000 + (i + firstMonth - 1) \ 12) * 100 + (i + firstMonth - 1) Mod 12 + 1).ToString() & vbTab & flow).ToArray()))
        Ui.Settle()
        ' This is the default instance that Import_Data opened with Displayflow.Show.
        Return App.Forms.Displayflow
    End Function

    Private Shared Function CalculateEFR() As Lateral_FDc
        App.Forms.Displayflow.CalculateEFRToolStripMenuItem.PerformClick()
        Ui.Settle()
        Return App.Forms.Lateral_FDc
    End Function

    <Fact>
    Public Sub Displayflow_GivesMARCVAndTheFlowDurationCurveAndPaintsTheMonthlySeries()
        Ui.Run(Sub()
                   Dim display As Displayflow = OpenTwoYearRecord()
                   ' 10 m3/s over twelve 30-day months is 10 × 30 × 12 × 0.0864 = 311.04 MCM, and
                   ' the second year is twice that, 622.08. Their mean is 466.56.
                   Assert.Equal(466.56, display.MAR, 2)
                   ' Each year lies 155.52 from the mean, and 155.52 / 466.56 = 1/3. That holds
                   ' only when the spread is taken over n = 2 years, not n - 1.
                   Assert.Equal(1 / 3, display.cVariation, 4)
                   ' The two largest and the two smallest exceedances of 0.01 and 10 % lie among
                   ' the 31-day months of 20 m3/s; 50 % lies between 48.384 and 26.784 MCM, on a log scale.
                   Assert.Equal(53.568, 10 ^ display.seventeenDis(0), 2)
                   Assert.Equal(53.568, 10 ^ display.seventeenDis(4), 2)
                   ' The median falls between the smallest 20 m3/s month (February, 48.384) and
                   ' the largest 10 m3/s month (a 31-day month, 26.784). Halfway in log10 gives
                   ' their geometric mean, about 36.0.
                   Assert.Equal(Math.Sqrt(48.384 * 26.784), 10 ^ display.seventeenDis(8), 2)
                   ' The 99.99% point lies below the smallest monthly volume, 10 m3/s × 28 days ×
                   ' 0.0864 = 24.192.
                   Assert.True(10 ^ display.seventeenDis(16) < 24.192)
                   ' The duration curve never rises as exceedance grows.
                   For i As Integer = 1 To 16
                       Assert.True(display.seventeenDis(i) <= display.seventeenDis(i - 1))
                   Next
                   ' 466.56 is at least 100, so numberFormat uses "f0" and rounds it to "467".
                   Assert.Equal("467", App.Forms.modifiedFlow.numberFormat(display.MAR))
                   Assert.NotEmpty(Ui.PixelsOf(Ui.Picture(display.PanelTS), Color.Teal))
               End Sub)
    End Sub

    <Fact>
    Public Sub Displayflow_TakesEachCalendarMonthsDaysAndValidMonthsWhateverTheRecordsStartLengthOrGaps()
        Ui.Run(Sub()
                   ' From October 2000, with November 2000 missing.
                   Dim display As Displayflow = OpenTwoYearRecord(missingMonth:=1, firstMonth:=10)
                   ' The record runs from October 2000 to September 2002 with November 2000
                   ' missing, leaving 23 valid months. Index 22 is the last of them and holds the
                   ' smallest volume.
                   Assert.Equal(24.192, display.FDCArray(22), 3) ' February 2001: 10 m3/s over 28 days
                   ' Monthly averages are indexed from the record's first calendar month, so from
                   ' October index 4 is February. February 2001 at 10 m3/s and February 2002 at 20
                   ' m3/s average 15 m3/s over 28 days.
                   Assert.Equal(15 * 28 * 0.0864, display.monthlyAvgDis(4), 3) ' both Februaries
                   ' October 2000 counts although its year lacks November. It averages with
                   ' October 2001 to 15 m3/s over 31 days.
                   Assert.Equal(15 * 31 * 0.0864, display.monthlyAvgDis(0), 3) ' both Octobers, one in the incomplete year
                   ' maxYear(4) is the February of the 20 m3/s year, the only complete one: 20 ×
                   ' 28 × 0.0864 = 48.384.
                   Assert.Equal(20 * 28 * 0.0864, display.maxYear(4), 3)

                   ' 18 months: one whole year, and six months that count only in the monthly averages.
                   display = OpenRecord(Enumerable.Range(0, 18).Select(Function(i) If(i < 12, "10", "20")))
                   ' Only the year 2000 is whole, so MAR is that single year's 311.04 MCM.
                   Assert.Equal(311.04, display.MAR, 2)
                   ' From January, index 0 is January: 10 m3/s in 2000 and 20 m3/s in 2001.
                   Assert.Equal(15 * 31 * 0.0864, display.monthlyAvgDis(0), 3)

                   ' A single month of at least 1 MCM gives no curve.
                   display = OpenRecord(Enumerable.Range(0, 12).Select(Function(i) If(i = 5, "10", "0.1")))
                   Assert.True(display.Visible)
                   Assert.Equal("Flow Duration Curve cannot be drawn since flow values are very small", display.Label5.Text)
                   Assert.False(display.CalculateEFRToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CalculateEFR_FillsTheClassTableAndPercentMARFromTheDurationCurve()
        Ui.Run(Sub()
                   OpenTwoYearRecord()
                   Dim lateral As Lateral_FDc = CalculateEFR()
                   Dim grid = lateral.DataGridView_classes
                   Assert.True(lateral.Visible)
                   Assert.Equal("0.01", grid.Rows(0).Cells(0).Value.ToString())
                   ' Row 8 is the 50% exceedance and column 1 is REF. Its value matches the 36.0
                   ' MCM median traced above.
                   Assert.Equal("36.0", grid.Rows(8).Cells(1).Value)
                   ' Each class takes the duration curve of the class before it one point further on.
                   For column As Integer = 2 To 7
                       For row As Integer = 0 To 15
                           Assert.Equal(grid.Rows(row + 1).Cells(column - 1).Value, grid.Rows(row).Cells(column).Value)
                       Next
                   Next
                   ' Class A keeps less than the whole MAR, and each class from B to F keeps less
                   ' than the class before it.
                   Dim percents() As Single = {lateral.percentMAR_A, lateral.percentMAR_B, lateral.percentMAR_C, lateral.percentMAR_D, lateral.percentMAR_E, lateral.percentMAR_F}
                   Assert.True(percents(0) < 100)
                   For i As Integer = 1 To 5
                       Assert.True(percents(i) < percents(i - 1))
                   Next
                   Assert.Equal(lateral.percentMAR_C.ToString(), lateral.TextBoxC.Text)
                   Assert.NotEmpty(Ui.PixelsOf(Ui.Picture(lateral.Panel_labely_FDC2), Color.Black))

                   ' The tooltip on the x-axis gives the axis minimum, 10 MCM.
                   Dim chart As Panel = lateral.PanelFDC_class
                   ' The screen cursor and the event arguments name the same pixel, so the check
                   ' holds whichever one the handler reads. OnMouseMove is protected and is
                   ' reached through reflection.
                   Cursor.Position = chart.PointToScreen(New Point(75, chart.Height - 45))
                   GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart, {New MouseEventArgs(MouseButtons.None, 0, 75, chart.Height - 45, 0)})
                   Assert.Equal("0.01 , 10.0", lateral.ToolTipLateralfdc.GetToolTip(chart))

                   ' Column 4 is class C, so checking C tints it light blue.
                   lateral.RadioButtonC.Checked = True
                   Assert.Equal(Color.LightBlue, grid.Columns(4).DefaultCellStyle.BackColor)
                   ' Checking D moves the tint to column 5 and sets column 4 back to white.
                   lateral.RadioButtonD.Checked = True
                   Assert.Equal(Color.White, grid.Columns(4).DefaultCellStyle.BackColor)
                   Assert.Equal(Color.LightBlue, grid.Columns(5).DefaultCellStyle.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAllAndSaveSelection_WriteTheTableInColumns()
        Ui.Run(Sub()
                   OpenTwoYearRecord()
                   Dim lateral As Lateral_FDc = CalculateEFR()
                   Dim grid = lateral.DataGridView_classes
                   Dim save = Sub(form As Form) form.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()

                   Dim allFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ganga_save_all.txt")
                   ' Deleting the file first stops a file left by an earlier run from passing the
                   ' test.
                   IO.File.Delete(allFile)
                   lateral.SaveallDialog.FileName = allFile
                   Ui.WithDialogs(Sub() lateral.SaveAllToolStripMenuItem.PerformClick(), save)
                   Dim all() As String = IO.File.ReadAllLines(allFile)
                   ' The file has one header line and then one line for each of the 17 exceedance
                   ' rows.
                   Assert.Equal(18, all.Length)
                   Assert.Equal({"%", "REF", "A", "B", "C", "D", "E", "F"}, all(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
                   ' The last line holds row 16's eight cells, from the percentage to class F.
                   Assert.Equal(Enumerable.Range(0, 8).Select(Function(c) grid.Rows(16).Cells(c).Value.ToString()), all(17).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))

                   Dim selectionFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ganga_save_selection.txt")
                   IO.File.Delete(selectionFile)
                   lateral.RadioButtonE.Checked = True
                   lateral.SaveallDialog.FileName = selectionFile
                   Ui.WithDialogs(Sub() lateral.SaveSelectionToolStripMenuItem.PerformClick(), save)
                   Dim selection() As String = IO.File.ReadAllLines(selectionFile)
                   Assert.Equal(18, selection.Length)
                   Assert.Equal({"%", "E"}, selection(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
                   Assert.Equal({"50", grid.Rows(8).Cells(6).Value.ToString()}, selection(9).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
               End Sub)
    End Sub

    <Fact>
    Public Sub DisplayTimeSeries_ChartsTheCheckedClassesModifiedFlowBesideTheNaturalFlow()
        Ui.Run(Sub()
                   ' Index 3 from October 2000 is "200101", so January 2001 is missing.
                   OpenTwoYearRecord(missingMonth:=3, firstMonth:=10)
                   Dim main As Mainform = App.Forms.Mainform
                   Dim lateral As Lateral_FDc = CalculateEFR()
                   ' With no class checked, the click gives one message with this caption and does
                   ' not open the chart.
                   Dim captions = Ui.ClosingMessages(Sub() lateral.DisplayTSToolStripMenuItem.PerformClick())
                   Assert.Equal({"SELECT ENVIRONMENTAL MANAGEMENT CLASS"}, captions)
                   Assert.False(App.Forms.modifiedFlow.Visible)

                   For Each radio As RadioButton In {lateral.RadioButtonB, lateral.RadioButtonF}
                       radio.Checked = True
                       lateral.DisplayTSToolStripMenuItem.PerformClick()
                       Ui.Settle()
                       Dim curves = App.Forms.modifiedFlow.ZedGraph_modified.GraphPane.CurveList
                       Assert.True(App.Forms.modifiedFlow.Visible)
                       Assert.Equal(2, curves.Count)
                       Assert.Equal("Class " & radio.Text, curves(1).Label.Text)
                       ' The missing month is still a point, marked missing, so both lines keep 24
                       ' points.
                       Assert.Equal(24, curves(1).Points.Count)
                       ' Each month's modified flow, over that calendar month's days, is the class curve's volume at its rank.
                       For rank As Integer = 0 To 22
                           ' A month such as "200102" gives 2, and noDays(1) is its 28 days. There
                           ' are 23 valid months, so the ranks run from 0 to 22.
                           Dim days As Integer = App.Forms.Displayflow.noDays(CInt(main.month(lateral.modifiedPoints(rank)).Substring(4, 2)) - 1)
                           ' The volume in MCM is the rate in m3/s times the days times 0.0864
                           ' (86,400 seconds a day, divided by 10^6).
                           Assert.Equal(lateral.Modified_Dis(rank), lateral.modifiedDisrate(rank) * days * 0.0864, 3)
                       Next
                       ' The missing month is left out of both lines.
                       Assert.True(curves(0).Points(3).IsMissing And curves(1).Points(3).IsMissing)
                       For Each i As Integer In Enumerable.Range(0, 24).Except({3})
                           ' Every other month plots its natural flow, and its modified flow stays
                           ' above zero and no higher than the natural flow.
                           Assert.Equal(main.DischargeSingle(i), curves(0).Points(i).Y, 3)
                           Assert.Equal(lateral.modifiedArranged(i), curves(1).Points(i).Y, 3)
                           Assert.True(curves(1).Points(i).Y <= curves(0).Points(i).Y)
                           Assert.True(curves(1).Points(i).Y > 0)
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Lateral_FDc_PreviousAndMainScreenGoBack()
        Ui.Run(Sub()
                   OpenTwoYearRecord()
                   CalculateEFR().previous_Lateralmenu.PerformClick()
                   Ui.Settle()
                   Assert.True(App.Forms.Displayflow.Visible)
                   ' Going back to the previous screen closes Lateral_FDc, and going to the main
                   ' screen also closes Displayflow.
                   Assert.Equal(0, Application.OpenForms.OfType(Of Lateral_FDc).Count)

                   CalculateEFR().MainScreen_lateralMenu.PerformClick()
                   Ui.Settle()
                   Assert.True(App.Forms.Mainform.Visible)
                   Assert.Equal(0, Application.OpenForms.OfType(Of Displayflow).Count)
                   ' This is the status text that Mainform_Load sets.
                   Assert.Equal("Select a Data Source Option from Data Menu", App.Forms.Mainform.ToolStripStatusLabelMain.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NumberFormat_GivesMoreDecimalsToSmallerValues()
        Ui.Run(Sub()
                   Dim format As Func(Of Single, String) = AddressOf App.Forms.modifiedFlow.numberFormat
                   ' -9.9 is below 0.00001, so a negative value gets six decimals. 0.00005 is not
                   ' below 0.00001 but is below 0.0001, so it gets five.
                   Assert.Equal({"-9.900000", "0.000005", "0.00005", "0.0005", "0.500", "5.00", "50.0", "500"},
                                {-9.9F, 0.000005F, 0.00005F, 0.0005F, 0.5F, 5.0F, 50.0F, 500.0F}.Select(Function(v) format(v)))
               End Sub)
    End Sub
End Class

''' <summary>
''' CombinePath returns the joined path when the file exists. A missing folder or a missing file
''' gives one message and Nothing.
''' </summary>
Public Class UtilitiesTests
    <Fact>
    Public Sub CombinePath_JoinsAFolderAndAFileOrGivesAMessageAndNothing()
        Ui.Run(Sub()
                   Dim folder As String = IO.Path.GetTempPath()
                   IO.File.WriteAllText(IO.Path.Combine(folder, "ganga_combine.txt"), "")
                   Dim utilities As New Utilities
                   Assert.Equal(IO.Path.Combine(folder, "ganga_combine.txt"), utilities.CombinePath(folder, "ganga_combine.txt"))
                   ' Starting from "not run" lets Assert.Null show that the call returned Nothing,
                   ' not that it never ran.
                   Dim result As String = "not run"
                   Assert.Single(Ui.ClosingMessages(Sub() result = utilities.CombinePath(IO.Path.Combine(folder, "no_such_folder"), "ganga_combine.txt")))
                   Assert.Null(result)
                   result = "not run"
                   Assert.Single(Ui.ClosingMessages(Sub() result = utilities.CombinePath(folder, "no_such_file.txt")))
                   Assert.Null(result)
               End Sub)
    End Sub
End Class
