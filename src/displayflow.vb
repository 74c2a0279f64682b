' Turns the monthly discharge record held by Mainform (values in m3/s, month strings with the year
' in characters 0-3 and the month in 4-5) into four charts and a statistics block. On load, the
' panel-sizing routines set the pixel scales. AnnualTS then sums 12-month blocks into annual
' volumes, Seasonal_Variation derives monthly averages and the months of the wettest and driest
' years, and Statistics and CV give MAR and its variation. FDCcalculate and FDCplotPoints then
' sample a log10 flow duration curve at 17 fixed percentages. The Paint handlers read these public
' fields and pass axis scales to each other through shared fields, so every handler must set
' chartRange, noIntervals and noPixels before it calls GridlinesX or yTextLabels.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging.ImageAttributes
Imports System.Drawing
Imports MapWinGIS
Public Class Displayflow
    ''' <summary>
    ''' noMonths counts every month of the record and noYears only its whole 12-month blocks;
    ''' Displayflow_Load sets both, and FDCcalculate sets them again from the same source.
    ''' </summary>
    Public noMonths, noYears As Integer
    ' The calendar month of the record's first month, 0 for January: position i of the record is
    ' calendar month (i + firstMonth) Mod 12.
    Public firstMonth As Integer

    'PanelTS variables
    Public TSRange As Single
    ''' <summary>
    ''' TSnointervals and TSRange keep the monthly chart's axis values after PanelTS_Paint1, because
    ''' later paints of the other panels overwrite chartRange and noIntervals.
    ''' </summary>
    Public TSnointervals As Integer
    ''' <summary>
    ''' Copy of noPixels from the last PanelTS paint, the pixel height of one gridline step on that
    ''' chart.
    ''' </summary>
    Public TSnopixels As Single
    ''' <summary>
    ''' Pixels per month on the monthly chart; month i is drawn at i * factormonths from the plot
    ''' origin.
    ''' </summary>
    Public factormonths As Single
    ''' <summary>
    ''' Natural width of PanelTS, a 100 px margin plus 48 px per year; the container resize handler
    ''' compares against it.
    ''' </summary>
    Public Paneltswidth As Single
    ''' <summary>
    ''' Pixels per year on the monthly chart, which spaces the year gridlines and year labels; it is
    ''' 12 times factormonths whenever both come from the same width.
    ''' </summary>
    Public factorts As Single
    'End of PanelTS variables

    'PanelAnTS variables
    Public Panelantswidth, factorAn As Single
    ''' <summary>
    ''' Annual volumes, one per whole year, from AnnualTS; a year holding any negative month is
    ''' stored as a negative value and is treated as missing everywhere else.
    ''' </summary>
    Public DisAnnual() As Single
    ''' <summary>
    ''' Largest and smallest non-negative annual volumes; MaxAn stays 0 when no year has a positive
    ''' volume, and Displayflow_Load checks for that case.
    ''' </summary>
    Public MaxAn, MinAn As Single
    ''' <summary>
    ''' Indices into DisAnnual of the MaxAn and MinAn years, which Seasonal_Variation uses to pick
    ''' the months of the wettest and driest year.
    ''' </summary>
    Public CounterMax, CounterMin As Integer
    ''' <summary>
    ''' Number of years marked missing, which Statistics and CV take from noYears to get the count
    ''' of usable years.
    ''' </summary>
    Public nodatacountannual As Integer
    Public mincount As Integer
    'End of PanelAnTS variables

    'panelFDC variables
    Public panelfdcwidth, factorfdc As Single
    'End of panelFDC variables

    'PanelSeasonal variables
    Public monthlyTotalDis(11) As Single
    ''' <summary>
    ''' Average volume of each of the 12 positions of the record's year, in MCM, with missing months
    ''' left out of the average.
    ''' </summary>
    Public monthlyAvgDis(11) As Single
    ''' <summary>
    ''' Monthly volumes of the CounterMax and CounterMin years, in MCM, in record order from
    ''' firstMonth.
    ''' </summary>
    Public maxYear(11), minYear(11) As Single
    ''' <summary>
    ''' maxYearMax, the largest month of the wettest year, sets the seasonal chart's y axis;
    ''' minYearMin is the smallest month seen by Seasonal_Variation's comparison loop.
    ''' </summary>
    Public maxYearMax, minYearMin As Single
    'End of PanelSeasonal variables

    Public noDays() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

    'FormStatistics Variables
    Public TotalDis As Single
    ''' <summary>
    ''' Mean of the non-missing annual volumes, in MCM.
    ''' </summary>
    Public MAR As Single
    ''' <summary>
    ''' Non-missing annual volumes in year order, appended by Statistics and read by index in CV.
    ''' </summary>
    Public annualdata As New ArrayList
    ''' <summary>
    ''' Population standard deviation of the annual volumes divided by MAR.
    ''' </summary>
    Public cVariation As Double
    'End of FormStatistics variables

    'Form_LateralFDC Variables
    Public Rank() As Integer
    ''' <summary>
    ''' Exceedance percentage of each rank in the descending FDCArray.
    ''' </summary>
    Public Plotting_Position() As Single
    ''' <summary>
    ''' Monthly volumes in MCM for every non-missing month, sorted in descending order by
    ''' FDCcalculate.
    ''' </summary>
    Public FDCArray() As Single
    ''' <summary>
    ''' Log10 of the FDCArray values of at least 1 MCM; because FDCArray descends, these values come
    ''' first, so FDClogArray(i) pairs with Plotting_Position(i).
    ''' </summary>
    Public FDClogArray() As Single
    ''' <summary>
    ''' Largest log10 volume; FDCcalculate starts it at 0, which no entry of FDClogArray is below.
    ''' </summary>
    Public FDClogMax As Single
    Public FDClogMin As Single
    ''' <summary>
    ''' Number of monthly volumes of at least 1 MCM, which is the length of FDClogArray.
    ''' </summary>
    Public CounterFDClog As Integer
    ''' <summary>
    ''' Log10 of the largest volume, or 0 when the curve cannot be built; every later FDC step reads
    ''' 0 as having no curve.
    ''' </summary>
    Public FDCMax As Single
    Public FDCMin As Single
    ''' <summary>
    ''' Every month's volume in MCM in record order, missing months included as negative values.
    ''' </summary>
    Public originalFDC() As Single
    ''' <summary>
    ''' Volumes below 1 MCM, including zeros, in descending order, with CounterLT1 as their count.
    ''' </summary>
    Public lessThan1() As Single
    Public CounterLT1 As Integer
    ''' <summary>
    ''' Number of non-negative months, and so the length of FDCArray, Rank and Plotting_Position.
    ''' </summary>
    Public dataFdcCount As Integer
    ''' <summary>
    ''' Raw m3/s values copied from Mainform in record order.
    ''' </summary>
    Public fdcDischarge() As Single

    ''' <summary>
    ''' The 17 exceedance percentages at which the curve is sampled; they are the x-axis labels of
    ''' the FDC panel and the values shown in its tooltip.
    ''' </summary>
    Public seventeenPer() As Single = {0.01, 0.1, 1, 5, 10, 20, 30, 40, 50, 60, 70, 80, 90, 95, 99, 99.9, 99.99}
    ''' <summary>
    ''' Log10 volumes interpolated at the 17 percentages; FDCplotPoints replaces negative results
    ''' with 0, so the plotted curve never goes below 1 MCM.
    ''' </summary>
    Public seventeenDis(16) As Single

    ''' <summary>
    ''' Range of seventeenDis after the clamping, passed to chart_Range_Find_FDC as the y-axis
    ''' limits in log10 units.
    ''' </summary>
    Public sevenMax, sevenMin As Single
    ''' <summary>
    ''' Counts of the 17 sample points that came out at or above zero and below zero.
    ''' </summary>
    Public logcountgt0, logcountlt0 As Integer
    ''' <summary>
    ''' The sampled log values at or above zero and below zero, kept in the order of the 17
    ''' percentages.
    ''' </summary>
    Public seventeenDis_gt0 As New ArrayList
    Public seventeenDis_lt0 As New ArrayList
    ''' <summary>
    ''' When any sample is negative, positions logcountgt0 to 16 hold the negative log values; the
    ''' positions before them stay 0.
    ''' </summary>
    Public below0Array() As Single
    ''' <summary>
    ''' The 17 interpolated log values before the clamping to 0.
    ''' </summary>
    Public seventeenMAR(16) As Single

    'End of Form_LateralFDC Variables
    'chart_range_find function variables
    Public chartRange As Single
    Public chartMin As Single
    Public noIntervals As Integer
    ''' <summary>
    ''' Pixel height of one gridline step; each Paint handler overwrites it for its own panel before
    ''' drawing gridlines and tick labels.
    ''' </summary>
    Public noPixels As Single
    Public roundMax As Single
    Public roundMin As Single
    ''' <summary>
    ''' Top of the y axis from yRangeLT0 or yRangeGT0; the axis starts at zero, so chartRange equals
    ''' it.
    ''' </summary>
    Public chartMax As Single
    'end of chart_range_find variables

    'chart_range_find_FDC function variables

    Public chartRange_FDC As Single
    ''' <summary>
    ''' Number of gridline steps on the FDC axis, from chartRange_FDC divided by the step size.
    ''' </summary>
    Public noIntervals_fdc As Integer
    Public roundMax_fdc As Single
    Public roundMin_fdc As Single
    Public chartMax_fdc As Single
    ''' <summary>
    ''' Bottom of the FDC y axis in log10 units, snapped down to a multiple of the step size.
    ''' </summary>
    Public chartMin_fdc As Single

    'end of chart_range_find variables

    Public P1, P2, P3, P4 As PointF

    ''' <summary>
    ''' Single-letter month labels for the seasonal chart, in record order; PanelSeasonal_Paint
    ''' fills them, and the seasonal tooltip reads them.
    ''' </summary>
    Public month_Year(11) As String


    ''' <summary>
    ''' Row n begins with the initial of calendar month n, so copying the row for the record's first
    ''' month lines the labels up with the seasonal bars.
    ''' </summary>
    Public month_Year1() As Object = {"J", "F", "M", "A", "M", "J", "J", "A", "S", "O", "N", "D"}
    Public month_Year2() As Object = {"F", "M", "A", "M", "J", "J", "A", "S", "O", "N", "D", "J"}
    Public month_Year3() As Object = {"M", "A", "M", "J", "J", "A", "S", "O", "N", "D", "J", "F"}
    Public month_Year4() As Object = {"A", "M", "J", "J", "A", "S", "O", "N", "D", "J", "F", "M"}
    Public month_Year5() As Object = {"M", "J", "J", "A", "S", "O", "N", "D", "J", "F", "M", "A"}
    Public month_Year6() As Object = {"J", "J", "A", "S", "O", "N", "D", "J", "F", "M", "A", "M"}
    Public month_Year7() As Object = {"J", "A", "S", "O", "N", "D", "J", "F", "M", "A", "M", "J"}
    Public month_Year8() As Object = {"A", "S", "O", "N", "D", "J", "F", "M", "A", "M", "J", "J"}
    Public month_Year9() As Object = {"S", "O", "N", "D", "J", "F", "M", "A", "M", "J", "J", "A"}
    Public month_Year10() As Object = {"O", "N", "D", "J", "F", "M", "A", "M", "J", "J", "A", "S"}
    Public month_Year11() As Object = {"N", "D", "J", "F", "M", "A", "M", "J", "J", "A", "S", "O"}
    Public month_Year12() As Object = {"D", "J", "F", "M", "A", "M", "J", "J", "A", "S", "O", "N"}

    ''' <summary>
    ''' Top of the seasonal y axis, saved during paint so that the tooltip can turn a pointer height
    ''' into a volume.
    ''' </summary>
    Public seasonRange As Single
    ''' <summary>
    ''' Copy of chartRange_FDC from the last FDC paint that drew a curve.
    ''' </summary>
    Public fdcclassrange As Single

    ''' <summary>
    ''' Runs the calculations in order of dependency: the panel sizes need noYears and noMonths,
    ''' Seasonal_Variation needs CounterMax and CounterMin from AnnualTS, and CV needs the MAR and
    ''' annualdata that Statistics fills.
    ''' </summary>
    Private Sub Displayflow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In data-source option 2, the Previous menu item has no form to return to, so it is
        ' disabled.
        If Mainform.dboption = 2 Then
            PreviousToolStripMenuItem.Enabled = False
        End If

        Me.CenterToScreen()
        Panel_labely_FDC.Visible = True
        LabelFDCXbase.Visible = True
        Label5.Visible = False
        Label5.Text = ""
        ' ResizeRedraw makes the form repaint on resize, and AllPaintingInWmPaint skips the
        ' separate background erase.
        Me.ResizeRedraw = True
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        StatusLabel_displayflow.Visible = True
        StatusLabel_displayflow.Text = "Display and Examine Characteristics of Selected Flow Time Series"
        noMonths = Mainform.noElements
        ' The record is taken as whole years of 12 months. Integer division drops the months
        ' after the last whole year.
        noYears = Mainform.noElements \ 12
        ' Reads the month from characters 4-5 of the first month string; for "198510" the value is
        ' 10 - 1 = 9, so position 0 of the record is October.
        firstMonth = CInt(Mainform.month(0).Substring(4, 2)) - 1
        ' The panel widths and pixel scales must be set before any Paint handler runs, since each
        ' one reads factormonths, factorts and factorAn.
        PanelTSlength()
        PanelAnTSlength()
        AnnualTS()

        panelFDClength()

        ' For a Single, Nothing equals 0, so this exits when no year had a positive volume and
        ' leaves the seasonal, statistics and FDC fields unset.
        If MaxAn = Nothing Then
            Exit Sub
        Else
            Seasonal_Variation()
            ' Same test on the wettest year: when all of its months are 0 or missing, the
            ' statistics and FDC steps are skipped.
            If maxYearMax = Nothing Then
                Exit Sub
            Else
                Statistics()
                CV()
                FDCcalculate()
                FDCplotPoints()
            End If
        End If
    End Sub

    'BEGINNING OF PANELTS CODE
    Public Sub PanelTSlength()
        ' Example: 10 years needs 100 + 480 = 580 px; a container 800 px wide makes the panel fill
        ' it, with factorts = 700 / 10 = 70 and factormonths = 700 / 120, about 5.83.
        Paneltswidth = 100 + 48 * noYears
        If Paneltswidth < PanelTSContainer.Width Then
            PanelTS.Dock = DockStyle.Fill
            'calculate /variables dependent on size of panel, as they are used for drawing chart
            factorts = (PanelTSContainer.Width - 100) / noYears
            factormonths = (PanelTSContainer.Width - 100) / noMonths
        Else
            ' When the container is narrower, the panel keeps its natural width and scrolls, at 48
            ' px per year and 4 px per month (48 / 12).
            PanelTS.Width = Paneltswidth
            factorts = 48
            factormonths = 4
        End If
    End Sub

    ''' <summary>
    ''' Same sizing rule for the annual bars at 6 px per year; for 20 years the natural width is 100
    ''' + 120 = 220 px.
    ''' </summary>
    Public Sub PanelAnTSlength()
        Panelantswidth = 100 + 6 * noYears
        If Panelantswidth < PanelAnTSContainer.Width Then
            PanelAnTS.Dock = DockStyle.Fill
            factorAn = (PanelAnTSContainer.Width - 100) / noYears
        Else
            PanelAnTS.Width = Panelantswidth
            factorAn = 6
        End If
    End Sub

    ''' <summary>
    ''' Splits the record into 12-month blocks starting at its first month, so a year here is any 12
    ''' consecutive months rather than a calendar year, and records the largest and smallest
    ''' non-missing totals.
    ''' </summary>
    Public Sub AnnualTS()
        MaxAn = 0
        ' MinAn starts far above any annual volume, so the first non-missing year always replaces
        ' it.
        MinAn = 1000000000000000
        CounterMin = 0

        Dim counter As Integer = 0

        nodatacountannual = 0
        ' ReDim Preserve grows DisAnnual by one slot per year while keeping the slots already
        ' filled.
        For i = 0 To noMonths - 1 Step 12
            ReDim Preserve DisAnnual(counter)
            Dim dis_no As Single = 0
            ' One negative month marks the whole year as missing: dis_no becomes -9.9, the year is
            ' counted, and the remaining months are not read.
            For k = i To i + 11
                If Mainform.DischargeSingle(k) < 0 Then
                    dis_no = -9.9
                    nodatacountannual = nodatacountannual + 1
                    Exit For
                Else
                    dis_no = dis_no + Mainform.DischargeSingle(k)
                End If
            Next
            'check if no data (98 etc), MAX, MIN

            DisAnnual(counter) = 2592000 * dis_no / 1000000

            ' The yearly sum of monthly m3/s values is multiplied by 2592000, the seconds in 30
            ' days, then divided by 1e6; twelve months of 10 m3/s give 120 * 2.592 = 311.04 MCM,
            ' and a missing year becomes -9.9 * 2.592 = -25.66, which this test leaves out.
            If DisAnnual(counter) >= 0 Then
                ' The test uses >=, so of two equal years the later one becomes CounterMax, and
                ' likewise for CounterMin.
                If DisAnnual(counter) >= MaxAn Then
                    MaxAn = DisAnnual(counter)
                    CounterMax = counter
                End If
                If DisAnnual(counter) <= MinAn And DisAnnual(counter) >= 0 Then
                    MinAn = DisAnnual(counter)
                    CounterMin = counter
                End If
            End If

            counter = counter + 1

            ' Stops once noYears blocks are done, so the months of a trailing partial year are
            ' never summed.
            If counter = noYears Then
                Exit For
            End If
        Next
    End Sub

    'End of PanelTS Code


    'code for panelFDC

    Public Sub panelFDClength()
        ' 478 = 100 px of margins plus 16 gaps of 23.625 px between the 17 sample points; a wider
        ' container spreads those 16 gaps over its width less 100.
        panelfdcwidth = 478
        If panelfdcwidth < PanelFDCContainer.Width Then
            PanelFDC.Dock = DockStyle.Fill
            'calculate /variables dependent on size of panel, as they are used for drawing chart
            factorfdc = (PanelFDCContainer.Width - 100) / 16
        Else
            PanelFDC.Width = panelfdcwidth
            factorfdc = 23.625

        End If
    End Sub

    'code for seasonal variation
    Public Sub Seasonal_Variation()
        ' Holds every month with missing months set to 0; the averaging loop fills it, and the
        ' wettest- and driest-year loop below reads it afterwards.
        Dim dis_singleyear(noMonths - 1) As Single
        Dim validMonths As Integer
        'initialize arrays
        For l = 0 To 11
            monthlyTotalDis(l) = 0
            ' validMonths is reset for each position, so each average divides only by its own
            ' non-missing months.
            validMonths = 0
            For n = l To noMonths - 1 Step 12
                'check for no data(98)
                If Mainform.DischargeSingle(n) < 0 Then
                    dis_singleyear(n) = 0
                Else
                    dis_singleyear(n) = Mainform.DischargeSingle(n)
                    validMonths = validMonths + 1
                End If
                monthlyTotalDis(l) = monthlyTotalDis(l) + dis_singleyear(n)
            Next
            ' Missing months add 0 to the total, and the divisor counts only the months that are
            ' not missing. Example: a total of 1200 over 10 valid January months gives 1200 * 31 *
            ' 86400 / (10 * 1e6) = 321.408 MCM.
            monthlyAvgDis(l) = monthlyTotalDis(l) * noDays((l + firstMonth) Mod 12) * 3600 * 24 / (validMonths * 1000000)
        Next

        maxYearMax = 0
        ' The day count for position l comes from (l + firstMonth) Mod 12; with firstMonth 9,
        ' position 3 maps to 0, January, which has 31 days.
        For l As Single = 0 To 11
            ' 12 * CounterMax + l is month l of the wettest year, because AnnualTS built year k
            ' from months 12k to 12k + 11.
            maxYear(l) = dis_singleyear(12 * CounterMax + l) * noDays((l + firstMonth) Mod 12) * 3600 * 24 / 1000000
            minYear(l) = dis_singleyear(12 * CounterMin + l) * noDays((l + firstMonth) Mod 12) * 3600 * 24 / 1000000
            ' minYearMin is seeded with the driest year's first month, so it never stays at an
            ' earlier value.
            If l = 0 Then
                minYearMin = minYear(l)
            End If

            ' Both checks share one If, so a month that sets a new maxYearMax is not compared with
            ' minYearMin in the same pass.
            If maxYear(l) > maxYearMax Then
                maxYearMax = maxYear(l)
            ElseIf minYear(l) < minYearMin Then
                minYearMin = minYear(l)
            End If
        Next
    End Sub

    'End of seasonal variation

    'beginning of form Statistics code
    Public Sub Statistics()
        ' Adds up only the non-missing years and lists them in annualdata for CV.
        TotalDis = 0
        For indexAn = 0 To noYears - 1
            If DisAnnual(indexAn) < 0 Then
            Else
                TotalDis = TotalDis + DisAnnual(indexAn)
                annualdata.Add(DisAnnual(indexAn))
            End If
        Next
        ' Divides by the number of usable years; with 10 years, 2 of them missing, and a total of
        ' 2400 MCM, MAR is 2400 / 8 = 300.
        MAR = TotalDis / ((noYears - nodatacountannual))
    End Sub

    ''' <summary>
    ''' Computes the population standard deviation (dividing by n, not n - 1) of the values in
    ''' annualdata and divides it by MAR; for the volumes 200 and 400, MAR is 300, the squared
    ''' differences total 20000, SD = sqrt(20000 / 2) = 100, and CV is 0.333.
    ''' </summary>
    Public Sub CV()
        Dim diffDataMAR As Double
        Dim sqrDifDataMAR As Double
        Dim totalSqrDifDataMAR As Double = 0
        Dim SD As Double

        ' noYears - nodatacountannual equals the number of entries Statistics added to annualdata.
        For index = 0 To noYears - nodatacountannual - 1
            diffDataMAR = annualdata(index) - MAR
            sqrDifDataMAR = diffDataMAR ^ 2
            totalSqrDifDataMAR = totalSqrDifDataMAR + sqrDifDataMAR
        Next
        SD = System.Math.Sqrt(totalSqrDifDataMAR / (noYears - nodatacountannual))
        cVariation = SD / MAR
    End Sub
    'end of form statistics

    'beginning of ForM_LateralFDC
    Public Sub FDCcalculate()

        ' Re-reads the record length so the FDC arrays match Mainform's record.
        noMonths = Mainform.noElements
        noYears = Mainform.noElements \ 12

        'generate data for FDC taking days into account and modifying discharge accordingly and displaying on screen
        Dim index As Integer
        Dim monthDays, modInt As Integer
        dataFdcCount = 0
        For index = 0 To noMonths - 1

            ' Day count of the calendar month of each position, used to turn a mean flow into a
            ' monthly volume.
            modInt = (index + firstMonth) Mod 12
            monthDays = noDays(modInt)

            ReDim Preserve fdcDischarge(index)
            fdcDischarge(index) = Mainform.DischargeSingle(index)
            'create original array first since no modification required – no data drop out
            ReDim Preserve originalFDC(index)
            ' m3/s multiplied by the seconds in the month, divided by 1e6, gives MCM; 10 m3/s in a
            ' 31-day month is 10 * 86400 * 31 / 1e6 = 26.784, and negative missing values stay
            ' negative.
            originalFDC(index) = Mainform.DischargeSingle(index) * (86400 * monthDays / 10 ^ 6)

            ' Zero-volume months are kept; only negative ones are dropped from FDCArray.
            If originalFDC(index) < 0 Then
            Else
                dataFdcCount = dataFdcCount + 1
                ReDim Preserve FDCArray(dataFdcCount - 1)
                FDCArray(dataFdcCount - 1) = originalFDC(index)
            End If
        Next

        'arrange values in descending order
        Array.Sort(FDCArray)
        Array.Reverse(FDCArray)

        ' Rank 1 goes to the largest volume; Rank / (n + 1) * 100 keeps every position strictly
        ' between 0 and 100, so with n = 99, rank 1 is 1% and rank 50 is 50%.
        For i = 0 To dataFdcCount - 1
            'rank assignment to values and plotting position calculation
            ReDim Preserve Rank(i)
            ReDim Preserve Plotting_Position(i)

            Rank(i) = i + 1
            'plotting formula given by mcmahon and murphy 1992
            Plotting_Position(i) = Rank(i) / (dataFdcCount + 1) * 100
        Next

        'calculate maximum of ln of daily flow
        CounterFDClog = 0
        CounterLT1 = 0
        FDClogMax = 0
        For j = 0 To dataFdcCount - 1
            If System.Math.Log10(FDCArray(j)) >= 0 Then
                ReDim Preserve FDClogArray(CounterFDClog)
                FDClogArray(CounterFDClog) = System.Math.Log10(FDCArray(j))
                CounterFDClog = CounterFDClog + 1
            ElseIf System.Math.Log10(FDCArray(j)) < 0 Or FDCArray(j) = 0 Then
                ReDim Preserve lessThan1(CounterLT1)
                lessThan1(CounterLT1) = FDCArray(j)
                CounterLT1 = CounterLT1 + 1
            End If
        Next

        ' Because FDClogArray descends, the loop ends with FDClogMax = FDClogArray(0) and
        ' FDClogMin = its last entry.
        For k = 0 To CounterFDClog - 1
            If k = 0 Then
                ' Seeds the minimum from the first entry so that it never stays at an earlier
                ' value.
                FDClogMin = FDClogArray(k)
            End If

            If FDClogArray(k) > FDClogMax Then
                FDClogMax = FDClogArray(k)
            ElseIf FDClogArray(k) < FDClogMin Then
                FDClogMin = FDClogArray(k)
            End If
        Next

        ' FDCMax stays 0 when fewer than two months reach 1 MCM, as the curve needs two points.
        ' Every later FDC step treats 0 as "no curve", and EFR is then disabled.
        FDCMax = If(CounterFDClog > 1, FDClogMax, 0)
        FDCMin = FDClogMin

    End Sub
    ''' <summary>
    ''' Linearly interpolates log10 volume against plotting position at each of the 17 percentages.
    ''' Percentages outside the first and last positions of FDClogArray are extrapolated along the
    ''' end segment, which is why that array needs at least two points.
    ''' </summary>
    Public Sub FDCplotPoints()

        logcountlt0 = 0
        logcountgt0 = 0
        ' With no curve, every FDC array keeps its earlier contents and the paint handler shows a
        ' message instead.
        If FDCMax <> 0 Then

            For index = 0 To 16
                'calculate interpolated EFDC
                If (seventeenPer(index) < Plotting_Position(0)) Then
                    seventeenDis(index) = ((FDClogArray(0) - FDClogArray(1)) / (Plotting_Position(1) - Plotting_Position(0))) * (Plotting_Position(0) - seventeenPer(index)) + FDClogArray(0)
                ElseIf (seventeenPer(index) > Plotting_Position(CounterFDClog - 1)) Then
                    seventeenDis(index) = -(((FDClogArray(CounterFDClog - 2) - FDClogArray(CounterFDClog - 1)) / (Plotting_Position(CounterFDClog - 1) - Plotting_Position(CounterFDClog - 2))) * (seventeenPer(index) - Plotting_Position(CounterFDClog - 1))) + FDClogArray(CounterFDClog - 1)
                Else
                    ' The percentage lies between two positions, so the loop looks for an exact
                    ' match or for the pair of neighbours around it.
                    For i = 0 To CounterFDClog - 1
                        If (seventeenPer(index) = Plotting_Position(i)) Then
                            seventeenDis(index) = FDClogArray(i)
                        End If
                        ' Stops at the last point before the check below reads Plotting_Position(i
                        ' + 1).
                        If i = CounterFDClog - 1 Then
                            Exit For
                        End If
                        If (seventeenPer(index) > Plotting_Position(i) And seventeenPer(index) < Plotting_Position(i + 1)) Then
                            ' Example: logs 1.2 at 49% and 1.0 at 51% give -(0.2 / 2 * (50 - 49))
                            ' + 1.2 = 1.1 at 50%.
                            seventeenDis(index) = -(((FDClogArray(i) - FDClogArray(i + 1)) / (Plotting_Position(i + 1) - Plotting_Position(i))) * (seventeenPer(index) - Plotting_Position(i))) + FDClogArray(i)
                        End If
                    Next
                End If

                seventeenMAR(index) = seventeenDis(index)

                ' A negative log means less than 1 MCM; the plotted value becomes 0, while
                ' seventeenMAR and seventeenDis_lt0 keep the value before clamping.
                If seventeenDis(index) < 0 Then
                    seventeenDis_lt0.Add(seventeenDis(index))
                    logcountlt0 = logcountlt0 + 1
                    seventeenDis(index) = 0
                Else
                    seventeenDis_gt0.Add(seventeenDis(index))
                    logcountgt0 = logcountgt0 + 1
                End If
            Next


            ' The sampled values never rise, because FDClogArray descends, so any negatives form
            ' the tail, and index i - logcountgt0 walks seventeenDis_lt0 in order.
            If logcountlt0 <> 0 Then
                ReDim Preserve below0Array(16)
                For i = logcountgt0 To 16
                    below0Array(i) = seventeenDis_lt0(i - logcountgt0)
                Next
            End If

            ' sevenMax starts at 0 and every clamped value is at least 0, so the pass finds the
            ' true range, which with falling values is from seventeenDis(16) up to
            ' seventeenDis(0).
            sevenMax = 0
            sevenMin = seventeenDis(0)

            For index = 0 To 16
                If seventeenDis(index) > sevenMax Then
                    sevenMax = seventeenDis(index)
                ElseIf seventeenDis(index) < sevenMin Then
                    sevenMin = seventeenDis(index)
                End If

            Next

        End If
    End Sub

    ''' <summary>
    ''' Chooses the decimals and step size of a y axis from its maximum, with steps of 1 or 5 times
    ''' a power of ten that switch at 6 and 10 times that power. Example: 37 falls in 10 to 60, so
    ''' yRangeGT0(0, 5, 37) gives an axis of 40 in 8 steps. A maximum at or below 6e-9, zero
    ''' included, takes the first branch, and one above 1e10 matches no branch and leaves the
    ''' previous axis fields in place.
    ''' </summary>
    Public Sub chart_Range_Find(ByVal max_Graph As Single)
        'smaller 1000000's
        If max_Graph <= 0.000000006 Then
            yRangeLT0(10, 0.0000000005, max_Graph)

        ElseIf max_Graph > 0.000000006 And max_Graph <= 0.00000001 Then
            yRangeLT0(9, 0.000000001, max_Graph)
        ElseIf max_Graph > 0.00000001 And max_Graph <= 0.00000006 Then
            yRangeLT0(9, 0.000000005, max_Graph)

        ElseIf max_Graph > 0.00000006 And max_Graph <= 0.0000001 Then
            yRangeLT0(8, 0.00000001, max_Graph)
        ElseIf max_Graph > 0.0000001 And max_Graph <= 0.0000006 Then
            yRangeLT0(8, 0.00000005, max_Graph)

        ElseIf max_Graph > 0.0000006 And max_Graph <= 0.000001 Then
            yRangeLT0(7, 0.0000001, max_Graph)
        ElseIf max_Graph > 0.000001 And max_Graph <= 0.000006 Then
            yRangeLT0(7, 0.0000005, max_Graph)

        ElseIf max_Graph > 0.000006 And max_Graph <= 0.00001 Then
            yRangeLT0(6, 0.000001, max_Graph)
        ElseIf max_Graph > 0.00001 And max_Graph <= 0.00006 Then
            yRangeLT0(6, 0.000005, max_Graph)

        ElseIf max_Graph > 0.00006 And max_Graph <= 0.0001 Then
            yRangeLT0(5, 0.00001, max_Graph)
        ElseIf max_Graph > 0.0001 And max_Graph <= 0.0006 Then
            yRangeLT0(5, 0.00005, max_Graph)

        ElseIf max_Graph > 0.0006 And max_Graph <= 0.001 Then
            yRangeLT0(4, 0.0001, max_Graph)
        ElseIf max_Graph > 0.001 And max_Graph <= 0.006 Then
            yRangeLT0(4, 0.0005, max_Graph)

        ElseIf max_Graph > 0.006 And max_Graph <= 0.01 Then
            yRangeLT0(3, 0.001, max_Graph)
        ElseIf max_Graph > 0.01 And max_Graph <= 0.06 Then
            yRangeLT0(3, 0.005, max_Graph)

        ElseIf max_Graph > 0.06 And max_Graph <= 0.1 Then
            yRangeLT0(2, 0.01, max_Graph)
        ElseIf max_Graph > 0.1 And max_Graph <= 0.6 Then
            yRangeLT0(2, 0.05, max_Graph)

        ElseIf max_Graph > 0.6 And max_Graph <= 1 Then
            yRangeLT0(1, 0.1, max_Graph)

        ElseIf max_Graph > 1 And max_Graph <= 6 Then
            yRangeGT0(1, 0.5, max_Graph)
        ElseIf max_Graph > 6 And max_Graph <= 10 Then
            yRangeGT0(0, 1, max_Graph)
        ElseIf max_Graph > 10 And max_Graph <= 60 Then
            yRangeGT0(0, 5, max_Graph)
        ElseIf max_Graph > 60 And max_Graph <= 100 Then
            yRangeGT0(0, 10, max_Graph)
        ElseIf max_Graph > 100 And max_Graph <= 600 Then
            yRangeGT0(0, 50, max_Graph)
        ElseIf max_Graph > 600 And max_Graph <= 1000 Then
            yRangeGT0(0, 100, max_Graph)
        ElseIf max_Graph > 1000 And max_Graph <= 6000 Then
            yRangeGT0(0, 500, max_Graph)
        ElseIf max_Graph > 6000 And max_Graph <= 10000 Then
            yRangeGT0(0, 1000, max_Graph)
        ElseIf max_Graph > 10000 And max_Graph <= 60000 Then
            yRangeGT0(0, 5000, max_Graph)
        ElseIf max_Graph > 60000 And max_Graph <= 100000 Then
            yRangeGT0(0, 10000, max_Graph)
        ElseIf max_Graph > 100000 And max_Graph <= 600000 Then
            yRangeGT0(0, 50000, max_Graph)
        ElseIf max_Graph > 600000 And max_Graph <= 1000000 Then
            yRangeGT0(0, 100000, max_Graph)

        ElseIf max_Graph > 1000000 And max_Graph <= 6000000 Then
            yRangeGT0(0, 500000, max_Graph)
        ElseIf max_Graph > 6000000 And max_Graph <= 10000000 Then
            yRangeGT0(0, 1000000, max_Graph)
        ElseIf max_Graph > 10000000 And max_Graph <= 60000000 Then
            yRangeGT0(0, 5000000, max_Graph)
        ElseIf max_Graph > 60000000 And max_Graph <= 100000000 Then
            yRangeGT0(0, 10000000, max_Graph)
        ElseIf max_Graph > 100000000 And max_Graph <= 600000000 Then
            yRangeGT0(0, 50000000, max_Graph)
        ElseIf max_Graph > 600000000 And max_Graph <= 1000000000 Then
            yRangeGT0(0, 100000000, max_Graph)
        ElseIf max_Graph > 1000000000 And max_Graph <= 6000000000 Then
            yRangeGT0(0, 500000000, max_Graph)
        ElseIf max_Graph > 6000000000 And max_Graph <= 10000000000 Then
            yRangeGT0(0, 1000000000, max_Graph)


        End If
    End Sub

    ''' <summary>
    ''' Rounds the maximum to noDecimal places and then snaps it to a multiple of roundValue: down
    ''' when the remainder is at most a tenth of a step, otherwise up. Example with 0.43 and step
    ''' 0.05: the remainder 0.03 is above 0.005, so chartMax = 0.40 + 0.05 = 0.45 and noIntervals =
    ''' 9.
    ''' </summary>
    Public Sub yRangeLT0(ByVal noDecimal As Integer, ByVal roundValue As Single, ByVal max_Value As Single)
        Dim [rem] As Single

        roundMax = Math.Round(max_Value, noDecimal, MidpointRounding.AwayFromZero)

        [rem] = roundMax Mod roundValue

        If [rem] = 0 Then
            ' When the remainder is zero, subtracting it leaves roundMax as it is.
            chartMax = roundMax - roundMax Mod roundValue
        ElseIf ([rem] <= 0.1 * roundValue) Then
            chartMax = roundMax - roundMax Mod roundValue
        Else
            chartMax = roundMax - roundMax Mod roundValue + roundValue
        End If

        chartRange = chartMax

        ' Storing the quotient in the Integer field rounds it to the nearest whole number, which
        ' absorbs small floating-point error in the division.
        noIntervals = chartRange / roundValue

    End Sub

    ''' <summary>
    ''' Same snapping as yRangeLT0, for maxima above 1. Example with 1034 and step 500: the
    ''' remainder 34 is at most 50, so chartMax snaps down to 1000 with 2 intervals, and the plots
    ''' then clamp any point above the axis top to the top edge.
    ''' </summary>
    Public Sub yRangeGT0(ByVal noDecimal As Integer, ByVal roundValue As Single, ByVal max_Value As Single)
        Dim [rem] As Single

        roundMax = Math.Round(max_Value, noDecimal, MidpointRounding.AwayFromZero)

        [rem] = roundMax Mod roundValue

        If [rem] = 0 Then
            chartMax = roundMax - roundMax Mod roundValue
        ElseIf ([rem] <= 0.1 * roundValue) Then
            chartMax = roundMax - roundMax Mod roundValue
        Else
            chartMax = roundMax - roundMax Mod roundValue + roundValue
        End If

        chartRange = chartMax
        noIntervals = chartRange / roundValue

    End Sub

    ''' <summary>
    ''' Both arguments are log10 volumes, so the step size is a fraction of a decade: a maximum from
    ''' 1 to 12 uses whole decades, and smaller maxima use finer steps. A maximum at or below
    ''' 0.00001 or above 12 matches no branch and leaves the previous FDC axis fields in place.
    ''' </summary>
    Public Sub chart_Range_Find_FDC(ByVal max_Graph As Single, ByVal min_Graph As Single)

        'range with minimum value less than 1 exists
        If max_Graph > 0.00001 And max_Graph <= 0.0001 Then
            Yrange_FDC_LT0(6, 0.00001, max_Graph, min_Graph)

        ElseIf max_Graph > 0.0001 And max_Graph <= 0.001 Then
            Yrange_FDC_LT0(5, 0.0001, max_Graph, min_Graph)

        ElseIf max_Graph > 0.001 And max_Graph <= 0.01 Then
            Yrange_FDC_LT0(4, 0.001, max_Graph, min_Graph)

        ElseIf max_Graph > 0.01 And max_Graph <= 0.1 Then
            Yrange_FDC_LT0(3, 0.01, max_Graph, min_Graph)

        ElseIf max_Graph > 0.1 And max_Graph <= 1 Then
            Yrange_FDC_LT0(2, 0.1, max_Graph, min_Graph)

        ElseIf max_Graph > 1 And max_Graph <= 12 Then
            Yrange_FDC_GT0(2, 1, max_Graph, min_Graph)
        End If
    End Sub

    ''' <summary>
    ''' Snaps the maximum up or down as yRangeLT0 does, and rounds the minimum before snapping it
    ''' down to a step multiple. Example with 0.57 and 0.12 at step 0.1: chartMax 0.6, chartMin 0.1,
    ''' range 0.5, 5 intervals.
    ''' </summary>
    Public Sub Yrange_FDC_LT0(ByVal noDecimal_fdc As Integer, ByVal roundValue_fdc As Single, ByVal max_Value_fdc As Single, ByVal min_Value_fdc As Single)

        Dim remfdc As Single

        'for y-axis maximum value required to draw curve

        roundMax_fdc = Math.Round(max_Value_fdc, noDecimal_fdc, MidpointRounding.AwayFromZero)

        remfdc = roundMax_fdc Mod roundValue_fdc

        If remfdc = 0 Then
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc
        ElseIf (remfdc <= 0.1 * roundValue_fdc) Then
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc
        Else
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc + roundValue_fdc
        End If

        roundMin_fdc = Math.Round(min_Value_fdc, noDecimal_fdc, MidpointRounding.AwayFromZero)

        chartMin_fdc = roundMin_fdc - roundMin_fdc Mod roundValue_fdc

        chartRange_FDC = chartMax_fdc - chartMin_fdc

        ' Both checks come after the range is computed; either one disables the EFR menu item and
        ' leaves noIntervals_fdc as it was.
        If FDCMax = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            Label5.Visible = True
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        If chartRange_FDC = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            Label5.Visible = True
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        noIntervals_fdc = chartRange_FDC / roundValue_fdc

    End Sub
    ''' <summary>
    ''' Same steps as Yrange_FDC_LT0 with whole-decade steps. Example with 3.4 and 0: chartMax 4,
    ''' chartMin 0, range 4, 4 intervals, labelled from 10^0 to 10^4. Unlike the LT0 version, the
    ''' two exits set Label5's text but leave its visibility unchanged.
    ''' </summary>
    Public Sub Yrange_FDC_GT0(ByVal noDecimal_fdc As Integer, ByVal roundValue_fdc As Single, ByVal max_Value_fdc As Single, ByVal min_value_fdc As Single)

        Dim remfdc As Single

        'for y-axis maximum value required to draw curve

        roundMax_fdc = Math.Round(max_Value_fdc, noDecimal_fdc, MidpointRounding.AwayFromZero)

        remfdc = roundMax_fdc Mod roundValue_fdc

        If remfdc = 0 Then
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc
        ElseIf (remfdc <= 0.1 * roundValue_fdc) Then
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc
        Else
            chartMax_fdc = roundMax_fdc - roundMax_fdc Mod roundValue_fdc + roundValue_fdc
        End If

        roundMin_fdc = Math.Round(min_value_fdc, noDecimal_fdc, MidpointRounding.AwayFromZero)

        chartMin_fdc = roundMin_fdc - roundMin_fdc Mod roundValue_fdc

        chartRange_FDC = chartMax_fdc - chartMin_fdc

        If FDCMax = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        If chartRange_FDC = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        noIntervals_fdc = chartRange_FDC / roundValue_fdc


    End Sub

    Private Sub PanelTS_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelTS.MouseHover

    End Sub

    ''' <summary>
    ''' The plot origin sits 75 px from the panel's left edge, the same offset as TranslateTransform
    ''' in PanelTS_Paint1, and the test accepts x values up to the last month's point.
    ''' </summary>
    Private Sub PanelTS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTS.MouseMove

        Dim pt As PointF = PanelTS.PointToClient(MousePosition)

        'Show tooltip with information
        If (pt.X >= 75 And pt.X <= factormonths * noMonths - factormonths + 75 And pt.Y >= 23 And pt.Y <= 138) Then
            ' Rounds to the nearest month point; with 4 px per month, x = 93 gives 18 / 4 = 4.5,
            ' which ToEven rounds to month 4.
            Dim month_index_no As Single = System.Math.Round((pt.X - 75) / factormonths, 0, MidpointRounding.ToEven)
            Dim MonthDischargeInt As Integer = month_index_no
            Dim MonthDischargeSngl As Single = Mainform.DischargeSingle(MonthDischargeInt)
            ' Shows the month as year.month, such as "1985.10", from the month string's two fixed
            ' fields.
            Dim monthTooltip As String = (Mainform.month(MonthDischargeInt)).Substring(0, 4) + "." + (Mainform.month(MonthDischargeInt)).Substring(4, 2)
            Dim DischargeTooltip As String
            ' Smaller flows get more decimals; missing months, which are negative, fall into the
            ' first branch and show six decimals.
            If (MonthDischargeSngl < 0.00001) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f6")
            ElseIf (MonthDischargeSngl < 0.0001 And MonthDischargeSngl >= 0.00001) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f5")
            ElseIf (MonthDischargeSngl < 0.001 And MonthDischargeSngl >= 0.0001) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f4")
            ElseIf (MonthDischargeSngl < 1 And MonthDischargeSngl >= 0.001) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f3")
            ElseIf (MonthDischargeSngl < 10 And MonthDischargeSngl >= 1) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f2")
            ElseIf (MonthDischargeSngl < 100 And MonthDischargeSngl >= 10) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f1")
            ElseIf (MonthDischargeSngl >= 100) Then
                DischargeTooltip = MonthDischargeSngl.ToString("f0")
            End If
            ToolTip_disflow.SetToolTip(PanelTS, monthTooltip + " , " + DischargeTooltip)
        Else
            ToolTip_disflow.Hide(PanelTS)
        End If
    End Sub

    ''' <summary>
    ''' Plots every monthly flow as a polyline over gridlines, with year gridlines and year labels
    ''' under the axis; the y axis comes from chart_Range_Find on Mainform.Max.
    ''' </summary>
    Private Sub PanelTS_Paint1(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelTS.Paint
        e.Graphics.Clear(PanelTS.BackColor)

        Dim paneltsHeight As Single
        Dim paneltsBaseY As Single

        Dim i As Integer

        Dim font_gridline As Font
        Dim pen_grid As Pen
        Dim dispRect_X As Rectangle

        ' A 23 px margin is kept above and below the plot, so the baseline is 23 px above the
        ' panel's bottom edge.
        paneltsHeight = PanelTS.Height - 46
        paneltsBaseY = PanelTS.Height - 23
        Dim points(noMonths - 1) As PointF

        chart_Range_Find(Mainform.Max)


        TSRange = chartRange
        TSnointervals = noIntervals

        ' noPixels has to be set before GridlinesX and yTextLabels run, since both read the shared
        ' field.
        noPixels = paneltsHeight / noIntervals
        TSnopixels = noPixels

        For i = 0 To noMonths - 1
            ' After the translation the baseline is y = 0 and higher flows go up, so y values are
            ' negative; with a range of 40 and a height of 200, a flow of 10 sits at -50.
            points(i).X = i * factormonths
            points(i).Y = Mainform.DischargeSingle(i) * (-paneltsHeight / chartRange)
            ' Missing (negative) months are drawn on the baseline, and flows above the axis top
            ' are held at the top edge.
            If points(i).Y > 0 Then
                points(i).Y = 0
            End If
            If points(i).Y < -paneltsHeight Then
                points(i).Y = -paneltsHeight
            End If
        Next

        Dim pen_curve As New Pen(Color.Teal, 1.5)

        'move origin to make y=0, the point from where the panel plotting begins
        e.Graphics.TranslateTransform(75, paneltsBaseY)

        Call GridlinesX(factorts * noYears, e)
        Call GridlinesY(-paneltsHeight, factorts, e)
        ' A tension of 0 draws straight segments between the monthly points, so the line never
        ' overshoots them.
        e.Graphics.DrawCurve(pen_curve, points, 0)
        ' The four points are the corners (0,0), (0,-h), (w,0) and (w,-h), which Draw_axis joins
        ' into a frame.
        Call Draw_axis(0, 0, factorts * noYears, factorts * noYears, 0, -paneltsHeight, 0, -paneltsHeight, e)
        Call yTextLabels(Mainform.Max, e)

        Dim format_text As New StringFormat


        Dim txt As String
        font_gridline = New Font("tahoma", 7, FontStyle.Regular)
        pen_grid = New Pen(Color.Gray, 0.5)
        format_text.Alignment = StringAlignment.Near
        format_text.LineAlignment = StringAlignment.Center

        ' Each whole year gets the label of its first month, 12 * index, placed 8 px below the
        ' baseline under its gridline.
        For index As Integer = 0 To noYears - 1
            dispRect_X = New Rectangle(index * factorts - 13, 8, 40, 10)
            txt = Mainform.month(12 * index)
            txt = txt.Substring(0, 4) + "." + txt.Substring(4, 2)

            e.Graphics.DrawString(txt, font_gridline, Brushes.Black, dispRect_X, format_text)
            e.Graphics.DrawLine(pen_grid, index * factorts, 0, index * factorts, 2)
        Next
    End Sub

    ''' <summary>
    ''' Stores the four corners in the shared P1..P4 fields and draws the left edge, bottom, right
    ''' edge and top, in that order.
    ''' </summary>
    Public Sub Draw_axis(ByVal x1 As Single, ByVal x2 As Single, ByVal x3 As Single, ByVal x4 As Single, ByVal y1 As Single, ByVal y2 As Single, ByVal y3 As Single, ByVal y4 As Single, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim penAxis As New Pen(Color.Black, 1)

        P1.X = x1
        P1.Y = y1
        P2.X = x2
        P2.Y = y2
        P3.X = x3
        P3.Y = y3
        P4.X = x4
        P4.Y = y4

        'y axis
        e.Graphics.DrawLine(penAxis, P1, P2)

        'x axis
        e.Graphics.DrawLine(penAxis, P1, P3)

        'border

        e.Graphics.DrawLine(penAxis, P3, P4)
        e.Graphics.DrawLine(penAxis, P2, P4)

    End Sub

    ''' <summary>
    ''' Draws dotted horizontal lines at each step above the baseline, reading noIntervals and
    ''' noPixels, so the caller must have set both for its own panel first.
    ''' </summary>
    Public Sub GridlinesX(ByVal endPointX As Single, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim penGrid As New Pen(Color.Silver, 0.1)

        penGrid.DashStyle = DashStyle.Dot
        Dim index As Integer

        For index = 1 To noIntervals
            e.Graphics.DrawLine(penGrid, 0, (-noPixels) * index, endPointX, (-noPixels) * index)
        Next

    End Sub

    ''' <summary>
    ''' Draws one dotted vertical line per whole year, factorx apart, from the baseline up to
    ''' endPointY.
    ''' </summary>
    Public Sub GridlinesY(ByVal endPointY As Single, ByVal factorx As Single, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim penGrid As New Pen(Color.Silver, 0.1)

        penGrid.DashStyle = DashStyle.Dot
        Dim index As Integer

        For index = 0 To noYears - 1
            e.Graphics.DrawLine(penGrid, factorx * index, 0, factorx * index, endPointY)
        Next


    End Sub

    ''' <summary>
    ''' Draws vertical bold text in a fixed rectangle 60 px left of the current origin.
    ''' </summary>
    Public Sub yText(ByVal txt_Y As String, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim font_YText As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim dispRect_Y As New Rectangle(-60, -75, 15, 150)
        Dim ytext_format As New StringFormat
        ytext_format.Alignment = StringAlignment.Near
        ytext_format.LineAlignment = StringAlignment.Center
        ytext_format.FormatFlags = StringFormatFlags.DirectionVertical

        'not to be called for FDC
        e.Graphics.DrawString(txt_Y, font_YText, Brushes.Black, dispRect_Y, ytext_format)
    End Sub

    ''' <summary>
    ''' Labels each step from 0 to chartRange with a small tick at the axis; a chartRange of 40 in 8
    ''' steps gives 0, 5, ... 40 with no decimals, and axes topping out below 1 get eight decimals.
    ''' </summary>
    Public Sub yTextLabels(ByVal maxValue As Single, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim font_ytext As Font = New Font("tahoma", 7, FontStyle.Regular)
        Dim index As Integer

        Dim yValue As Single
        Dim textToDisp As String

        Dim pen_ytext As Pen
        pen_ytext = New Pen(Color.Gray, 0.5)

        Dim dispRect As Rectangle
        Dim ytext_format As New StringFormat

        ytext_format.Alignment = StringAlignment.Far
        ytext_format.LineAlignment = StringAlignment.Near

        For index = 0 To noIntervals
            dispRect = New Rectangle(-55, (0 - index) * noPixels - 6, 45, 10)
            yValue = chartRange / noIntervals * index

            If chartMax < 1 Then
                textToDisp = yValue.ToString("f8")
            ElseIf chartMax >= 1 And chartMax <= 10 Then
                textToDisp = yValue.ToString("f1")
            Else
                textToDisp = yValue.ToString("f0")
            End If


            e.Graphics.DrawString(textToDisp, font_ytext, Brushes.Black, dispRect, ytext_format)
            e.Graphics.DrawLine(pen_ytext, -2, (-noPixels) * index, 0, (-noPixels) * index)

        Next
    End Sub

    'END PANELTS CODE

    Private Sub PanelAnTS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelAnTS.MouseMove

        ' Bars start at j * factorAn and are factorAn wide, so adding half a bar and rounding away
        ' from zero gives the 1-based bar number.
        Dim Year_index_no As Single
        Dim pt As PointF = PanelAnTS.PointToClient(MousePosition)

        'Show tooltip with information
        If (pt.X >= 75 And pt.X <= factorAn * noYears + 75 - 0.5 * factorAn And pt.Y >= 23 And pt.Y <= 138) Then
            ' With factorAn 6, x = 80 gives (5 + 3) / 6 = 1.33, which is bar 1, and x = 81 gives
            ' 1.5, which rounds up to bar 2.
            Year_index_no = System.Math.Round((pt.X - 75 + 0.5 * factorAn) / factorAn, 0, MidpointRounding.AwayFromZero)

            Dim intYear_index_no As Integer = Year_index_no - 1
            Dim discharge As Single = DisAnnual(intYear_index_no)
            ' Any negative annual value, which marks a missing year, is shown as -9.9.
            If discharge < 0 Then
                discharge = -9.9
            End If
            ' The year label is the year of the block's first month, which is not always the
            ' calendar year of all its months.
            Dim yearTooltip As String = (Mainform.month(12 * intYear_index_no)).Substring(0, 4)
            Dim DischargeTooltip As String

            If discharge < 0.00001 Then
                DischargeTooltip = discharge.ToString("f6")
            ElseIf discharge < 0.0001 And discharge >= 0.00001 Then
                DischargeTooltip = discharge.ToString("f5")
            ElseIf discharge < 0.001 And discharge >= 0.0001 Then
                DischargeTooltip = discharge.ToString("f4")
            ElseIf discharge < 1 And discharge >= 0.001 Then
                DischargeTooltip = discharge.ToString("f3")
            ElseIf discharge < 10 And discharge >= 1 Then
                DischargeTooltip = discharge.ToString("f2")
            ElseIf discharge < 100 And discharge >= 10 Then
                DischargeTooltip = discharge.ToString("f1")
            ElseIf discharge >= 100 Then
                DischargeTooltip = discharge.ToString("f0")
            End If

            ToolTip_disflow.SetToolTip(PanelAnTS, yearTooltip + " , " + DischargeTooltip)

        Else
            ToolTip_disflow.Hide(PanelAnTS)
        End If
    End Sub

    ''' <summary>
    ''' Draws one bar per whole year, filled in alternating colours and outlined, over gridlines,
    ''' with the y axis from chart_Range_Find on MaxAn.
    ''' </summary>
    Private Sub PanelAnTS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelAnTS.Paint

        e.Graphics.Clear(PanelAnTS.BackColor)

        Dim index As Integer
        Dim pointsAn(noYears - 1) As PointF
        Dim j As Integer
        Dim sbCadetBlue As SolidBrush

        chart_Range_Find(MaxAn)

        Dim paneltsAnHeight As Single
        Dim paneltsAnBaseY As Single

        paneltsAnHeight = PanelAnTS.Height - 46
        ' Sets the shared noPixels for this panel before GridlinesX and yTextLabels read it.
        noPixels = paneltsAnHeight / noIntervals

        paneltsAnBaseY = PanelAnTS.Height - 23

        For j = 0 To noYears - 1
            pointsAn(j).X = j * factorAn
            pointsAn(j).Y = DisAnnual(j) * (-paneltsAnHeight / chartRange)
            ' Missing years are negative and end up on the baseline as bars of zero height.
            If pointsAn(j).Y > 0 Then
                pointsAn(j).Y = 0
            End If
            If pointsAn(j).Y < -paneltsAnHeight Then
                pointsAn(j).Y = -paneltsAnHeight
            End If
        Next

        Dim penaddAxisAn As New Pen(Color.Black, 1)
        sbCadetBlue = New SolidBrush(Color.CadetBlue)

        e.Graphics.TranslateTransform(75, paneltsAnBaseY)

        Call GridlinesX(factorAn * noYears, e)


        ' Even bars take one fill and odd bars the other, so neighbouring years stay apart even
        ' when they are narrow.
        For index = 0 To noYears - 1 Step 2
            e.Graphics.FillRectangle(Brushes.AliceBlue, pointsAn(index).X, pointsAn(index).Y, factorAn, -pointsAn(index).Y)
        Next

        For index = 1 To noYears - 1 Step 2
            e.Graphics.FillRectangle(sbCadetBlue, pointsAn(index).X, pointsAn(index).Y, factorAn, -pointsAn(index).Y)
        Next

        For index = 0 To noYears - 1
            e.Graphics.DrawRectangle(penaddAxisAn, pointsAn(index).X, pointsAn(index).Y, factorAn, -pointsAn(index).Y)

        Next


        Call Draw_axis(0, 0, factorAn * noYears, factorAn * noYears, 0, -paneltsAnHeight, 0, -paneltsAnHeight, e)
        Call yTextLabels(MaxAn, e)

        Dim format_text As New StringFormat
        Dim font_year As New Font("Tahoma", 7, FontStyle.Regular)

        Dim captionAN As String
        Dim dispRectAn As Rectangle
        Dim pen_grid As Pen

        pen_grid = New Pen(Color.Gray, 0.5)

        format_text.Alignment = StringAlignment.Near
        format_text.LineAlignment = StringAlignment.Center

        ' Labels every second bar up to 15 years and every fourth beyond that, centred under each
        ' labelled bar, so that the labels do not overlap.
        If noYears <= 15 Then
            For index = 0 To noYears - 1 Step 2
                dispRectAn = New Rectangle(index * factorAn + factorAn / 2 - 10, 8, 40, 10)
                captionAN = Mainform.month(12 * index)
                captionAN = captionAN.Substring(0, 4)

                e.Graphics.DrawString(captionAN, font_year, Brushes.Black, dispRectAn, format_text)
                e.Graphics.DrawLine(pen_grid, index * factorAn + factorAn / 2, 0, index * factorAn + factorAn / 2, 2)
            Next
        Else
            For index = 0 To noYears - 1 Step 4
                dispRectAn = New Rectangle(index * factorAn + factorAn / 2 - 10, 8, 40, 10)
                captionAN = Mainform.month(12 * index)
                captionAN = captionAN.Substring(0, 4)

                e.Graphics.DrawString(captionAN, font_year, Brushes.Black, dispRectAn, format_text)
                e.Graphics.DrawLine(pen_grid, index * factorAn + factorAn / 2, 0, index * factorAn + factorAn / 2, 2)
            Next
        End If
    End Sub


    Private Sub PanelSeasonal_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelSeasonal.MouseMove

        Dim pt As PointF = PanelSeasonal.PointToClient(MousePosition)

        'Show tooltip with information
        If (pt.X >= 75 And pt.X <= 259 And pt.Y >= 23 And pt.Y <= 130) Then
            ' The seasonal plot is 12 bars of 16 px from x = 75; adding half a bar and rounding
            ' gives the 1-based bar, so x = 100 gives 33 / 16 = 2.06, which is bar 2, index 1.
            Dim month_index_no As Single = System.Math.Round((pt.X - 75 + 8) / 16, 0, MidpointRounding.AwayFromZero)
            Dim intMonth_index_no As Integer = month_index_no - 1

            ' The value shown is the axis value at the pointer's height, with the baseline at y =
            ' 130 and the plot 107 px high, not the bar's own value; halfway up reads as half of
            ' seasonRange.
            Dim discharge As Single = (130 - pt.Y) / 107 * seasonRange
            ' month_Year is filled only by PanelSeasonal_Paint, so this tooltip depends on a
            ' previous paint.
            Dim monthTooltip As String = month_Year(intMonth_index_no)

            Dim DischargeTooltip As String
            If discharge < 0.00001 Then
                DischargeTooltip = discharge.ToString("f6")
            ElseIf discharge < 0.0001 And discharge >= 0.00001 Then
                DischargeTooltip = discharge.ToString("f5")
            ElseIf discharge < 0.001 And discharge >= 0.0001 Then
                DischargeTooltip = discharge.ToString("f4")
            ElseIf discharge < 1 And discharge >= 0.001 Then
                DischargeTooltip = discharge.ToString("f3")
            ElseIf discharge < 10 And discharge >= 1 Then
                DischargeTooltip = discharge.ToString("f2")
            ElseIf discharge < 100 And discharge >= 10 Then
                DischargeTooltip = discharge.ToString("f1")
            ElseIf discharge >= 100 Then
                DischargeTooltip = discharge.ToString("f0")

            End If
            ToolTip_disflow.SetToolTip(PanelSeasonal, monthTooltip + " , " + DischargeTooltip)
        Else
            ToolTip_disflow.Hide(PanelSeasonal)
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the seasonal figures on every paint, then draws average bars for each month
    ''' with the driest and wettest years as curves over them, on a fixed 12 x 16 px by 107 px plot.
    ''' </summary>
    Private Sub PanelSeasonal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelSeasonal.Paint

        e.Graphics.Clear(PanelSeasonal.BackColor)

        'calculate month annually
        Seasonal_Variation()

        Dim sbBlue As SolidBrush
        Dim count As Integer
        Dim month_txt As String
        Dim dispRect As Rectangle

        Dim pen_maxYear As Pen
        Dim pen_minYear As Pen
        Dim pen_avgBar As Pen

        Dim pointsSeq(11) As PointF
        Dim pointsMaxYear(11) As PointF
        Dim pointsMinYear(11) As PointF

        'calculate chart range
        chart_Range_Find(maxYearMax)
        ' Kept for the seasonal tooltip, because later paints of other panels change chartRange.
        seasonRange = chartRange

        ' The plot is 107 px high, so each step is 107 / noIntervals px.
        noPixels = 107 / noIntervals
        Dim canvasFormat As New StringFormat

        For index = 0 To 11
            ' The year curves pass through the centre of each 16 px bar; only the wettest-year
            ' points are held at the plot top.
            pointsMinYear(index).X = index * 16 + 7.5
            pointsMinYear(index).Y = minYear(index) * (-107 / chartRange)

            pointsMaxYear(index).X = index * 16 + 7.5
            pointsMaxYear(index).Y = maxYear(index) * (-107 / chartRange)
            If pointsMaxYear(index).Y < -107 Then
                pointsMaxYear(index).Y = -107
            End If

            pointsSeq(index).X = index * 16
            pointsSeq(index).Y = monthlyAvgDis(index) * (-107 / chartRange)
        Next
        sbBlue = New SolidBrush(Color.LightSteelBlue)
        pen_maxYear = New Pen(Color.Teal, 1.5)
        pen_minYear = New Pen(Color.Crimson, 1.5)
        pen_avgBar = New Pen(Color.Black, 1)

        ' Moves the origin to the plot's bottom-left corner, 75 px in and 130 px down.
        e.Graphics.TranslateTransform(75, 130)
        ' 12 bars of 16 px.
        Call GridlinesX(12 * 16, e)

        Dim pen_gridString As New Pen(Color.Silver, 0.1)
        pen_gridString.DashStyle = DashStyle.Dot

        ' Dotted lines at the 11 inner bar boundaries.
        For i As Integer = 1 To 11
            e.Graphics.DrawLine(pen_gridString, 16 * i, 0, 16 * i, -107)
        Next

        For count = 0 To 11
            ' Each bar is drawn from its top y down to the baseline, a height of -y.
            e.Graphics.FillRectangle(sbBlue, pointsSeq(count).X, pointsSeq(count).Y, 16, -pointsSeq(count).Y)
            e.Graphics.DrawRectangle(pen_avgBar, pointsSeq(count).X, pointsSeq(count).Y, 16, -pointsSeq(count).Y)

        Next

        ' As in the legend, teal traces the wettest year and crimson the driest.
        e.Graphics.DrawCurve(pen_minYear, pointsMinYear, 0)
        e.Graphics.DrawCurve(pen_maxYear, pointsMaxYear, 0)

        ' Frames the 192 x 107 px plot.
        Call Draw_axis(0, 0, 12 * 16, 12 * 16, 0, -107, 0, -107, e)
        Call yTextLabels(maxYearMax, e)

        Dim format_text2 As New StringFormat
        Dim font_mS As New Font("tahoma", 6, FontStyle.Regular)

        format_text2.Alignment = StringAlignment.Near
        format_text2.LineAlignment = StringAlignment.Center

        ' Copies the label row that starts with the record's first calendar month; if the month
        ' field is not "01" to "12", month_Year keeps its previous contents.
        For index = 0 To 11
            If Mainform.month(0).Substring(4, 2) = "01" Then
                month_Year(index) = month_Year1(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "02" Then
                month_Year(index) = month_Year2(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "03" Then
                month_Year(index) = month_Year3(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "04" Then
                month_Year(index) = month_Year4(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "05" Then
                month_Year(index) = month_Year5(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "06" Then
                month_Year(index) = month_Year6(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "07" Then
                month_Year(index) = month_Year7(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "08" Then
                month_Year(index) = month_Year8(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "09" Then
                month_Year(index) = month_Year9(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "10" Then
                month_Year(index) = month_Year10(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "11" Then
                month_Year(index) = month_Year11(index)
            ElseIf Mainform.month(0).Substring(4, 2) = "12" Then
                month_Year(index) = month_Year12(index)
            End If
        Next


        ' Draws each month's initial 5 px below the baseline, near the left of its bar.
        For count = 0 To 11
            dispRect = New Rectangle(count * 16 + 6, 5, 40, 10)
            month_txt = month_Year(count)

            e.Graphics.DrawString(month_txt, font_mS, Brushes.Black, dispRect, format_text2)
        Next

    End Sub

    ''' <summary>
    ''' Shows the sampled percentage and the volume at the sample point nearest the pointer.
    ''' </summary>
    Private Sub PanelFDC_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelFDC.MouseMove
        Dim pt As PointF

        Dim intDis_index_no As Integer

        'stop if max value =0
        If FDCMax = 0 Or chartRange_FDC = 0 Then
            ' Without a curve, the tooltip shows fixed text instead of values.
            ToolTip_disflow.SetToolTip(PanelFDC, "no data")
            Exit Sub
        End If

        ' The FDC plot also starts 75 px from the panel's left edge, matching its paint.
        pt = PanelFDC.PointToClient(MousePosition)

        'Show tooltip with information
        If (pt.X >= 75 And pt.X <= factorfdc * 16 + 75) Then
            ' Rounds to the nearest of the 17 sample points; with 23.625 px between them, x = 122
            ' gives 47 / 23.625, about 1.99, so point 2, the 1% sample.
            Dim dis_index_no As Single = System.Math.Round((pt.X - 75) / factorfdc, 0, MidpointRounding.ToEven)
            intDis_index_no = dis_index_no
            ' Turns the sampled log10 value back into MCM, so samples clamped to 0 show as 1.
            Dim logscale_discharge As Single = 10 ^ seventeenDis(dis_index_no)
            Dim perctime As String = seventeenPer(dis_index_no)


            Dim DischargeTooltip As String
            If logscale_discharge < 0.00001 Then
                DischargeTooltip = logscale_discharge.ToString("f6")
            ElseIf logscale_discharge < 0.0001 And logscale_discharge >= 0.00001 Then
                DischargeTooltip = logscale_discharge.ToString("f5")
            ElseIf logscale_discharge < 0.001 And logscale_discharge >= 0.0001 Then
                DischargeTooltip = logscale_discharge.ToString("f4")
            ElseIf logscale_discharge < 1 And logscale_discharge >= 0.001 Then
                DischargeTooltip = logscale_discharge.ToString("f3")
            ElseIf logscale_discharge < 10 And logscale_discharge >= 1 Then
                DischargeTooltip = logscale_discharge.ToString("f2")
            ElseIf logscale_discharge < 100 And logscale_discharge >= 10 Then
                DischargeTooltip = logscale_discharge.ToString("f1")
            ElseIf logscale_discharge >= 100 Then
                DischargeTooltip = logscale_discharge.ToString("f0")
            End If
            ToolTip_disflow.SetToolTip(PanelFDC, perctime + " , " + DischargeTooltip)
        Else
            ToolTip_disflow.Hide(PanelFDC)
        End If
    End Sub


    ''' <summary>
    ''' Draws the 17 sampled log10 volumes as a line on evenly spaced x positions, so the x axis is
    ''' by sample order rather than a linear percentage scale; tick labels show 10 raised to each
    ''' step value.
    ''' </summary>
    Private Sub PanelFDC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelFDC.Paint
        Dim i As Integer

        e.Graphics.Clear(PanelFDC.BackColor)
        ' The plot height comes from the container's client height less 62 px, with the baseline
        ' 39 px above the bottom edge.
        Dim panelfdcHeight As Single = PanelFDCContainer.ClientSize.Height - 62
        Dim points(16) As PointF
        Dim pen_curve As Pen
        Dim font_xText As Font
        Dim font_yText As Font

        Dim dispRect_Y As Rectangle
        Dim dispRect_X As Rectangle
        Dim ytextvalue As Single
        Dim ytext, xtext As String
        Dim format_text As StringFormat
        Dim format_text2 As StringFormat
        Dim pen_ytext As Pen
        Dim panelfdcBaseY As Single = PanelFDCContainer.ClientSize.Height - 39


        ' With no curve, the message replaces the chart, the axis labels are hidden and EFR is
        ' disabled before any drawing.
        If FDCMax = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            Label5.Visible = True
            Panel_labely_FDC.Visible = False
            LabelFDCXbase.Visible = False
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        ' Sets chartMin_fdc, chartRange_FDC and noIntervals_fdc in log10 units for the lines
        ' below.
        chart_Range_Find_FDC(sevenMax, sevenMin)

        If chartRange_FDC = 0 Then
            Label5.Text = "Flow Duration Curve cannot be drawn since flow values are very small"
            Label5.Visible = True
            CalculateEFRToolStripMenuItem.Enabled = False
            Exit Sub
        End If
        fdcclassrange = chartRange_FDC


        'adjust pixels
        noPixels = panelfdcHeight / noIntervals_fdc

        ' The y position is measured from chartMin_fdc; with a minimum of 0, a range of 4 and a
        ' height of 200, a log value of 2 sits at -100.
        For i = 0 To 16
            points(i).X = i * factorfdc
            points(i).Y = (seventeenDis(i) - chartMin_fdc) * (-panelfdcHeight / chartRange_FDC)

            If points(i).Y < -panelfdcHeight Then
                points(i).Y = -panelfdcHeight
            End If
        Next

        pen_curve = New Pen(Color.Teal, 1.5)

        e.Graphics.TranslateTransform(75, panelfdcBaseY)

        'define gridlines
        Dim gridlineStyle As Pen = New Pen(Color.Silver, 0.1)
        gridlineStyle.DashStyle = DashStyle.Dot
        Dim k As Integer

        'horizontal gridlines
        For k = 1 To noIntervals_fdc
            ' Horizontal dotted lines, one per log step, across the 16 sample gaps.
            e.Graphics.DrawLine(gridlineStyle, 0, -noPixels * k, factorfdc * 16, -noPixels * k)
        Next

        Dim xpointval As Single
        'vertical gridlines
        For k = 1 To 16
            ' A dotted vertical line at each sample point after the first; the first one lies on
            ' the axis.
            xpointval = k * factorfdc
            e.Graphics.DrawLine(gridlineStyle, xpointval, 0, xpointval, -panelfdcHeight)
        Next

        ' Frames the plot, which is 16 sample gaps wide and panelfdcHeight tall.
        Call Draw_axis(0, 0, factorfdc * 16, factorfdc * 16, 0, -panelfdcHeight, 0, -panelfdcHeight, e)

        ' A tension of 0 draws straight segments between the sample points.
        e.Graphics.DrawCurve(pen_curve, points, 0)

        'y text

        font_yText = New Font("tahoma", 7, FontStyle.Regular)
        format_text2 = New StringFormat
        pen_ytext = New Pen(Color.Gray, 0.5)

        format_text2.Alignment = StringAlignment.Far
        format_text2.LineAlignment = StringAlignment.Near

        For index = 0 To noIntervals_fdc

            dispRect_Y = New Rectangle(-55, (0 - index) * noPixels - 3, 45, 10)
            ' Converts each step back from log10; with a minimum of 0 and 4 steps over a range of
            ' 4, step 2 is labelled 10^2 = 100.
            ytextvalue = 10 ^ (chartRange_FDC / noIntervals_fdc * index + chartMin_fdc)
            ' Axes whose top log value is below 1 show two decimals, and all others whole numbers.
            If chartMax_fdc < 1 Then
                ytext = ytextvalue.ToString("f2")
            ElseIf chartMax_fdc > 1 And chartMax_fdc <= 10 Then
                ytext = ytextvalue.ToString("f0")
            Else
                ytext = ytextvalue.ToString("f0")
            End If

            e.Graphics.DrawString(ytext, font_yText, Brushes.Black, dispRect_Y, format_text2)
            e.Graphics.DrawLine(pen_ytext, -2, (-noPixels) * index, 0, (-noPixels) * index)
        Next

        'x text
        format_text = New StringFormat()
        font_xText = New Font("tahoma", 7, FontStyle.Regular)

        format_text.Alignment = StringAlignment.Near
        format_text.LineAlignment = StringAlignment.Center

        ' Each sample point is labelled with its percentage, beside a short tick under the axis.
        For index = 0 To 16
            dispRect_X = New Rectangle(index * factorfdc - 7, 5, 40, 10)
            xtext = seventeenPer(index)
            e.Graphics.DrawString(xtext, font_xText, Brushes.Black, dispRect_X, format_text)
            e.Graphics.DrawLine(pen_ytext, index * factorfdc, 0, index * factorfdc, 2)
        Next

        ' Keeps the x-axis caption centred and the y-axis caption panel halfway down the container
        ' as it resizes.
        LabelFDCXbase.Location = New Point(PanelFDCContainer.ClientSize.Width / 2 - 5, PanelFDCContainer.ClientSize.Height - 20)

        Panel_labely_FDC.Location = New Point(0, PanelFDCContainer.ClientSize.Height / 2 - 55)
    End Sub

    ''' <summary>
    ''' Draws the statistics as label, colon and value rows at fixed positions; the watershed-area
    ''' row appears only when dboption is not 2.
    ''' </summary>
    Private Sub PanelStatistics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelStatistics.Paint

        e.Graphics.Clear(PanelStatistics.BackColor)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        Dim font_stats As New Font("tahoma", 8, FontStyle.Regular)
        Dim MARRect As New Rectangle(15, 40, 140, 15)
        Dim CVRect As New Rectangle(15, 70, 140, 15)
        Dim RecordRect As New Rectangle(15, 100, 140, 15)
        Dim AreaRect As New Rectangle(15, 130, 140, 15)
        Dim Statisticsformat As New StringFormat
        Dim StatisticsformatRight As New StringFormat
        Statisticsformat.Alignment = StringAlignment.Near
        Statisticsformat.LineAlignment = StringAlignment.Center

        StatisticsformatRight.Alignment = StringAlignment.Far
        StatisticsformatRight.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString("Mean Annual Runoff (MAR)", font_stats, Brushes.Black, MARRect, Statisticsformat)
        e.Graphics.DrawString("Coefficient of Variation (CV)", font_stats, Brushes.Black, CVRect, Statisticsformat)
        e.Graphics.DrawString("Record Period", font_stats, Brushes.Black, RecordRect, Statisticsformat)
        If Mainform.dboption <> 2 Then
            e.Graphics.DrawString("Watershed Area", font_stats, Brushes.Black, AreaRect, Statisticsformat)
        End If

        e.Graphics.DrawString(":", font_stats, Brushes.Black, New Rectangle(165, 40, 5, 15), Statisticsformat)
        e.Graphics.DrawString(":", font_stats, Brushes.Black, New Rectangle(165, 70, 5, 15), Statisticsformat)
        e.Graphics.DrawString(":", font_stats, Brushes.Black, New Rectangle(165, 100, 5, 15), Statisticsformat)
        If Mainform.dboption <> 2 Then
            e.Graphics.DrawString(":", font_stats, Brushes.Black, New Rectangle(165, 130, 5, 15), Statisticsformat)
        End If
        ' MAR and cVariation are formatted through modifiedFlow.numberFormat, with MAR followed by
        ' its unit.
        e.Graphics.DrawString(modifiedFlow.numberFormat(MAR) & " MCM", font_stats, Brushes.Black, New Rectangle(175, 40, 110, 15), StatisticsformatRight)
        e.Graphics.DrawString(modifiedFlow.numberFormat(cVariation), font_stats, Brushes.Black, New Rectangle(175, 70, 110, 15), StatisticsformatRight)
        ' The record period runs from the first to the last month string, each shown as
        ' year.month.
        e.Graphics.DrawString(Mainform.month(0).Substring(0, 4) & "." & Mainform.month(0).Substring(4, 2) & " to " & Mainform.month(noMonths - 1).Substring(0, 4) & "." & Mainform.month(noMonths - 1).Substring(4, 2) & "", font_stats, Brushes.Black, New Rectangle(175, 100, 110, 15), StatisticsformatRight)
        If Mainform.dboption <> 2 Then
            e.Graphics.DrawString(Mainform.watershedArea & " km2", font_stats, Brushes.Black, New Rectangle(175, 130, 110, 15), StatisticsformatRight)
        End If

    End Sub

    Private Sub Panel_ylabel_ts_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_ylabel_ts.Paint
        y_axis_label("Flow (m3/s)", e)
    End Sub


    ''' <summary>
    ''' With Append order, the text is rotated 270 degrees before the translation, so it starts 5 px
    ''' in and 60 px down and reads upward.
    ''' </summary>
    Public Sub y_axis_label(ByVal text As String, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim font_text As Font = New Font("tahoma", 7, FontStyle.Regular)
        e.Graphics.RotateTransform(270, Drawing2D.MatrixOrder.Append)
        e.Graphics.TranslateTransform(5, 60, Drawing2D.MatrixOrder.Append)
        e.Graphics.DrawString(text, font_text, Brushes.Black, 0, 0)
    End Sub

    Private Sub Panel_labely_Ants_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_labely_Ants.Paint
        y_axis_label("Flow (MCM)", e)
    End Sub

    Private Sub Panel_labely_Seasonal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_labely_Seasonal.Paint
        y_axis_label("Flow (MCM)", e)
    End Sub

    ''' <summary>
    ''' Same rotation as y_axis_label, placed 100 px down to suit the taller FDC panel.
    ''' </summary>
    Private Sub Panel_labely_FDC_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_labely_FDC.Paint
        Dim font_text As Font = New Font("tahoma", 7, FontStyle.Regular)
        e.Graphics.RotateTransform(270, Drawing2D.MatrixOrder.Append)
        e.Graphics.TranslateTransform(5, 100, Drawing2D.MatrixOrder.Append)
        e.Graphics.DrawString("Monthly Flow (MCM)", font_text, Brushes.Black, 0, 0)
    End Sub

    ''' <summary>
    ''' With dboption 1, this closes the helper forms and shows ModelSelect. Otherwise it shows
    ''' Mainform and adds the countries, basin and stream shapefiles from under Mainform.path, which
    ''' the following helper calls address as 1, 2 and 3 in the order they are added; it then
    ''' disables the map's mouse events and tool buttons and resets the status text.
    ''' </summary>
    Private Sub DisplayFlow_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Mainform.dboption = 1 Then

            Lateral_FDc.Close()
            modifiedFlow.Close()
            ModelSelect.Show()
            NodataMessage.Close()

        Else
            Mainform.Show()
            Lateral_FDc.Close()
            modifiedFlow.Close()

            NodataMessage.Close()

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\Countries\CtrsDec28.shp")
            Mainform.LayerVisible(1, True)
            Mainform.Shapefile_LineColor(1, 63, 63, 63)
            ' RGB returns an Integer colour value, converted here to the UInt64 that
            ' set_ShapeLayerFillColor takes.
            Dim rgbvalueCtr As UInt64 = Convert.ToUInt64(RGB(192, 192, 192))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(1, rgbvalueCtr)

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaBasin\GangBasin.shp")
            Mainform.LayerVisible(2, True) 'ganga basin
            Mainform.Shapefile_LineColor(2, 0, 0, 0) 'ganga basin line
            Dim rgbvalueGBasin As UInt64 = Convert.ToUInt64(RGB(200, 200, 200))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(2, rgbvalueGBasin)

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaStreams\NewRivProj.shp")
            Mainform.LayerVisible(3, True)
            Mainform.Shapefile_LineColor(3, 77, 94, 119)

            ' After the layers are added, the map zooms to their full extent and the cursor is set
            ' to none, so no map tool is active until the user picks a data source.
            Mainform.AxMap_mainform.ZoomToMaxExtents()
            Mainform.AxMap_mainform.MapCursor = tkCursor.crsrNo
            Mainform.AxMap_mainform.CursorMode = tkCursorMode.cmNone
            Mainform.AxMap_mainform.SendMouseDown = False
            Mainform.AxMap_mainform.SendMouseMove = False
            Mainform.button_pan.Enabled = False
            Mainform.button_select.Enabled = False
            Mainform.button_zoom_full.Enabled = False
            Mainform.button_zoomin.Enabled = False
            Mainform.button_zoomout.Enabled = False

            ' The tooltip is hidden and the status text cleared before the map refresh, then the
            ' prompt for the next step is set.
            Mainform.ToolTip_main.Hide(Mainform.AxMap_mainform)
            Mainform.ToolStripStatusLabelMain.Text = ""
            Mainform.AxMap_mainform.Refresh()
            Mainform.ToolStripStatusLabelMain.Text = "Select a Data Source Option from Data Menu"
        End If

    End Sub


    ''' <summary>
    ''' Applies the same sizing rule as PanelTSlength on each resize, setting Width instead of Dock,
    ''' and recomputes the pixel scales that the next paint uses.
    ''' </summary>
    Private Sub PanelTSContainer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelTSContainer.Resize

        If Paneltswidth < PanelTSContainer.Width Then
            PanelTS.Width = PanelTSContainer.Width
            'calculate /variables dependent on size of panel, as they are used for drawing chart
            factorts = (PanelTSContainer.Width - 100) / noYears
            factormonths = (PanelTSContainer.Width - 100) / noMonths

        Else
            PanelTS.Width = Paneltswidth
            factorts = 48
            factormonths = 4
        End If
    End Sub

    ''' <summary>
    ''' Moves the chart title and the y-axis caption panel in step with the scroll position so that
    ''' they stay in view; a value of 50 on a 0-200 bar over a 1060 px chart moves them to 265 px,
    ''' with the title 3 px further right.
    ''' </summary>
    Private Sub PanelTSContainer_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelTSContainer.Scroll
        Dim labelXTSLoc As Double = PanelTSContainer.HorizontalScroll.Value / (PanelTSContainer.HorizontalScroll.Maximum - PanelTSContainer.HorizontalScroll.Minimum) * (factorts * noYears + 100) + 3
        Dim panel_ylabel_tsXLoc As Double = PanelTSContainer.HorizontalScroll.Value / (PanelTSContainer.HorizontalScroll.Maximum - PanelTSContainer.HorizontalScroll.Minimum) * (factorts * noYears + 100)

        LabelTS.Location = New Point(Convert.ToInt32(labelXTSLoc), 2)
        Panel_ylabel_ts.Location = New Point(Convert.ToInt32(panel_ylabel_tsXLoc), 47)

    End Sub

    ''' <summary>
    ''' Applies the same sizing rule as PanelAnTSlength on each resize.
    ''' </summary>
    Private Sub PanelAnTSContainer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelAnTSContainer.Resize
        If Panelantswidth < PanelAnTSContainer.Width Then
            PanelAnTS.Width = PanelAnTSContainer.Width
            factorAn = (PanelAnTSContainer.Width - 100) / noYears
        Else
            PanelAnTS.Width = Panelantswidth
            factorAn = 6
        End If
    End Sub

    ''' <summary>
    ''' Keeps the annual chart's title and y-axis caption in view while scrolling, with the same
    ''' proportional rule as the monthly chart.
    ''' </summary>
    Private Sub PanelAnTSContainer_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelAnTSContainer.Scroll
        Dim labelXAnTSLoc As Double = PanelAnTSContainer.HorizontalScroll.Value / (PanelAnTSContainer.HorizontalScroll.Maximum - PanelAnTSContainer.HorizontalScroll.Minimum) * (factorAn * noYears + 100) + 3
        Dim panel_ylabel_AnTSXLoc As Double = PanelAnTSContainer.HorizontalScroll.Value / (PanelAnTSContainer.HorizontalScroll.Maximum - PanelAnTSContainer.HorizontalScroll.Minimum) * (factorAn * noYears + 100)

        LabelAnTS.Location = New Point(Convert.ToInt32(labelXAnTSLoc), 2)
        Panel_labely_Ants.Location = New Point(Convert.ToInt32(panel_ylabel_AnTSXLoc), 47)
    End Sub


    ''' <summary>
    ''' Goes on only when a curve exists, then calls Lateral_FDc in a fixed order: seventeen_Points
    ''' before Show, then table_fill and PercentMAR.
    ''' </summary>
    Private Sub CalculateEFRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateEFRToolStripMenuItem.Click
        If FDCMax = 0 Then
            MsgBox("You cannot proceed further.  Select another point", MsgBoxStyle.Critical, "Global Environmental Flow Calculator")
            Exit Sub
        End If
        Lateral_FDc.seventeen_Points()
        Lateral_FDc.Show()
        Lateral_FDc.table_fill()
        Lateral_FDc.PercentMAR()
    End Sub

    ''' <summary>
    ''' These quality settings apply to the form's own surface; each panel's Paint handler gets a
    ''' separate Graphics object without them.
    ''' </summary>
    Private Sub DisplayFlow_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.Clear(Me.BackColor)
        'enhance sharpness of graphics
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
    End Sub


    ''' <summary>
    ''' Compares against the panel's current width, not panelfdcwidth, so once the panel has been
    ''' widened to fit, any later shrink of the container resets it to 478 px and 23.625 px per
    ''' step.
    ''' </summary>
    Private Sub PanelFDCContainer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelFDCContainer.Resize
        If PanelFDC.Width < PanelFDCContainer.Width Then
            PanelFDC.Width = PanelFDCContainer.Width
            'calculate /variables dependent on size of panel, as they are used for drawing chart
            factorfdc = (PanelFDCContainer.Width - 100) / 16
        Else
            PanelFDC.Width = panelfdcwidth
            factorfdc = 23.625
        End If
    End Sub

    Private Sub Displayflow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.ResizeRedraw = True

    End Sub

    ''' <summary>
    ''' Me.Close raises DisplayFlow_FormClosed at once, so its dboption branch runs before the lines
    ''' below.
    ''' </summary>
    Private Sub MainScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainScreenToolStripMenuItem.Click
        Me.Close()
        Mainform.Show()
        Lateral_FDc.Close()
        modifiedFlow.Close()
        ' With dboption 1, the model-selection form is closed and the status bar prompts the user
        ' to pick a point on the map; otherwise the map layers and tool state are set up again.
        If Mainform.dboption = 1 Then
            ModelSelect.Close()
            'statusbar copied
            Mainform.ToolStripStatusLabelMain.Text = "Zoom on the area or click on a point to extract flow data for analysis. Progressive zooming will show rivers, basin boundaries and data stations (red)."
        Else

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\Countries\CtrsDec28.shp")
            Mainform.LayerVisible(1, True)
            Mainform.Shapefile_LineColor(1, 63, 63, 63)
            Dim rgbvalueCtr As UInt64 = Convert.ToUInt64(RGB(192, 192, 192))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(1, rgbvalueCtr)

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaBasin\GangBasin.shp")
            Mainform.LayerVisible(2, True) 'ganga basin
            Mainform.Shapefile_LineColor(2, 0, 0, 0) 'ganga basin line
            Dim rgbvalueGBasin As UInt64 = Convert.ToUInt64(RGB(200, 200, 200))
            Mainform.AxMap_mainform.set_ShapeLayerFillColor(2, rgbvalueGBasin)

            Mainform.Addlayer_shapefile(Mainform.path & "GangaLayers\GangaStreams\NewRivProj.shp")
            Mainform.LayerVisible(3, True)
            Mainform.Shapefile_LineColor(3, 77, 94, 119)


            Mainform.AxMap_mainform.ZoomToMaxExtents()
            Mainform.AxMap_mainform.MapCursor = tkCursor.crsrNo
            Mainform.AxMap_mainform.CursorMode = tkCursorMode.cmNone
            Mainform.AxMap_mainform.SendMouseDown = False
            Mainform.AxMap_mainform.SendMouseMove = False
            Mainform.button_pan.Enabled = False
            Mainform.button_select.Enabled = False
            Mainform.button_zoom_full.Enabled = False
            Mainform.button_zoomin.Enabled = False
            Mainform.button_zoomout.Enabled = False

            Mainform.ToolTip_main.Hide(Mainform.AxMap_mainform)
            Mainform.ToolStripStatusLabelMain.Text = ""
            Mainform.AxMap_mainform.Refresh()
            Mainform.ToolStripStatusLabelMain.Text = "Select a Data Source Option from Data Menu"
        End If

    End Sub
    ''' <summary>
    ''' Only reachable when dboption is not 2, since Load disables this item in that case.
    ''' </summary>
    Private Sub PreviousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousToolStripMenuItem.Click
        Me.Close()
        Lateral_FDc.Close()
        modifiedFlow.Close()
        ModelSelect.Show()
    End Sub

    ''' <summary>
    ''' The Draw event is raised only when the tooltip is owner-drawn; it turns off the tooltip's
    ''' animation and fading.
    ''' </summary>
    Private Sub ToolTip_disflow_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip_disflow.Draw
        ToolTip_disflow.UseAnimation = False
        ToolTip_disflow.UseFading = False
    End Sub

    ''' <summary>
    ''' Keeps the form repainting whenever the annual panel changes size.
    ''' </summary>
    Private Sub PanelAnTS_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelAnTS.Resize
        Me.ResizeRedraw = True
    End Sub



    Private Sub DisclaimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisclaimerToolStripMenuItem.Click
        Disclaimer.Show()
    End Sub

    Private Sub AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Click
        About.Show()
    End Sub

    ''' <summary>
    ''' Opens the help file whose path Mainform.helpPath holds, with this form as its parent.
    ''' </summary>
    Private Sub GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Click
        Help.ShowHelp(Me, Mainform.helpPath)
    End Sub
End Class
