Imports App = GangaEflowCalculator.My.MyProject
Imports MapWinGIS

''' <summary>
''' Each test opens a fresh Mainform with Ui.StartMainform and drives it on the UI thread through
''' Ui.Run. The expected values come from the sample data in Ui.DataFolder, so the tests follow
''' whatever that data holds.
''' </summary>
Public Class MainformTests
    ''' <summary>
    ''' The colour the basin is painted in. The Start test expects it before any data source is
    ''' chosen, and the Option 2 test expects it again after returning to the main screen.
    ''' </summary>
    Private Shared ReadOnly BasinGrey As Color = Color.FromArgb(200, 200, 200)
    ''' <summary>
    ''' The colour of the station squares, which appear only once Option 1 is chosen.
    ''' </summary>
    Private Shared ReadOnly StationRed As Color = Color.FromArgb(255, 0, 0)

    ''' <summary>
    ''' Gives the centre of each red station square on the map picture, so a click there picks that
    ''' station.
    ''' </summary>
    Private Shared Function StationPixels(ByVal main As Mainform) As List(Of Point)
        ' One point a station: the first red pixel of each 7-pixel square.
        Dim squares As New List(Of Point)
        ' PixelsOf scans column by column, left to right and top to bottom, so the first red pixel
        ' met for a square is its top-left corner.
        For Each p As Point In Ui.PixelsOf(Ui.Picture(main.AxMap_mainform), StationRed)
            ' A pixel less than 8 away on both axes from a kept corner lies in a 7-pixel square
            ' already counted, so it adds nothing. Two stations closer than 8 pixels would count
            ' as one.
            If Not squares.Any(Function(s) Math.Abs(s.X - p.X) < 8 And Math.Abs(s.Y - p.Y) < 8) Then squares.Add(p)
        Next
        ' Adding 3 moves from the corner to the middle of the square: a corner at (40,60) gives a
        ' click at (43,63).
        Return squares.Select(Function(s) New Point(s.X + 3, s.Y + 3)).ToList()
    End Function

    <Fact>
    Public Sub Start_ShowsTheBasinMapWithItsToolsOffAndAsksForADataSource()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   Assert.Equal("Select a Data Source Option from Data Menu", main.ToolStripStatusLabelMain.Text)
                   ' The buttons are joined with Or, so the check fails if any one tool is
                   ' enabled.
                   Assert.False(main.button_zoomin.Enabled Or main.button_zoomout.Enabled Or main.button_pan.Enabled Or main.button_zoom_full.Enabled Or main.button_select.Enabled)
                   Assert.Equal(tkCursorMode.cmNone, main.AxMap_mainform.CursorMode)
                   Dim map As Bitmap = Ui.Picture(main.AxMap_mainform)
                   Assert.NotEmpty(Ui.PixelsOf(map, BasinGrey))
                   Assert.Empty(Ui.PixelsOf(map, StationRed))
               End Sub)
    End Sub

    <Fact>
    Public Sub Option1_ShowsTheStationsAndAPressOnEachOpensModelSelectWithItsModels()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.Option1ToolStripMenuItem.PerformClick()
                   Assert.True(main.button_select.Enabled)
                   Assert.Equal(tkCursorMode.cmSelection, main.AxMap_mainform.CursorMode)
                   Dim stations As List(Of Point) = StationPixels(main)
                   ' The sample data has three stations.
                   Assert.Equal(3, stations.Count)

                   Dim picked As New List(Of String)
                   For Each station As Point In stations
                       ' Picking a station hides the main form and shows ModelSelect.
                       Ui.Click(main.AxMap_mainform, station.X, station.Y)
                       Assert.False(main.Visible)
                       Assert.True(App.Forms.ModelSelect.Visible)
                       ' loadFilename names the picked station. The names are collected to check
                       ' that each station is picked once.
                       picked.Add(main.loadFilename)
                       Assert.True(main.watershedArea > 0)
                       ' Each model's radio button is enabled exactly when that model's file
                       ' exists for the station.
                       Assert.Equal(IO.File.Exists(Ui.DataFolder & "GangaDat/SWAT_" & main.loadFilename & ".txt"), App.Forms.ModelSelect.RadioButtonSWAT.Enabled)
                       Assert.Equal(IO.File.Exists(Ui.DataFolder & "GangaDat/WEAP_" & main.loadFilename & ".txt"), App.Forms.ModelSelect.RadioButtonWEAP.Enabled)
                       App.Forms.ModelSelect.ButtonBack.PerformClick()
                       ' Settle lets the main form show again before its Visible is read.
                       Ui.Settle()
                       Assert.True(main.Visible)
                   Next
                   ' The pixel scan finds stations in screen order, which need not follow their
                   ' names, so the list is sorted first.
                   picked.Sort()
                   Assert.Equal({"P1", "P2", "P3"}, picked)
                   ' The sample data has one station with SWAT alone.
                   Assert.False(IO.File.Exists(Ui.DataFolder & "GangaDat/WEAP_P3.txt"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Option1_APressAwayFromTheStationsShowsNodataMessageWhoseOKOrCloseGivesTheMapBack()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.Option1ToolStripMenuItem.PerformClick()
                   ' Pixel (2,2) is near the map's corner, away from every station square.
                   Ui.Click(main.AxMap_mainform, 2, 2)
                   Assert.True(App.Forms.NodataMessage.Visible)
                   ' The main form stays disabled while the message is up.
                   Assert.False(main.Enabled)
                   Assert.False(App.Forms.ModelSelect.Visible)
                   App.Forms.NodataMessage.ButtonOKNodata.PerformClick()
                   Assert.True(main.Enabled)
                   Assert.True(main.Visible)

                   ' Closed by its title bar instead of OK.
                   Ui.Click(main.AxMap_mainform, 2, 2)
                   Assert.False(main.Enabled)
                   ' Closing the message directly, not through its OK button, must also enable the
                   ' main form again.
                   App.Forms.NodataMessage.Close()
                   Assert.True(main.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Option1_ModelSelectOKReadsTheStationsModelFileIntoDisplayflowEvenAfterARefusedOption2File()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.Option1ToolStripMenuItem.PerformClick()
                   ' Option 2 sets dboption before its file is read; this one is refused.
                   main.dboption = 2
                   ' The semicolon line makes the import refuse the file. ClosingMessages closes
                   ' its message box so the test can go on.
                   Ui.ClosingMessages(Sub() main.Import_Data(Ui.WriteRecord("199501,12.5", "199502;13.1")))
                   Dim station As Point = StationPixels(main)(0)
                   Ui.Click(main.AxMap_mainform, station.X, station.Y)
                   App.Forms.ModelSelect.RadioButtonSWAT.Checked = True
                   App.Forms.ModelSelect.ButtonOK.PerformClick()
                   Ui.Settle()

                   ' The expected values are read from the same SWAT file the form read for this
                   ' station.
                   Dim lines() As String = IO.File.ReadAllLines(Ui.DataFolder & "GangaDat/SWAT_" & main.loadFilename & ".txt")
                   Assert.True(App.Forms.Displayflow.Visible)
                   Assert.False(App.Forms.ModelSelect.Visible)
                   ' Under Option 1 the base map's layers stay loaded. Compare Option 2, where
                   ' asking for them throws.
                   Assert.NotNull(main.AxMap_mainform.get_GetObject(1))
                   Assert.True(App.Forms.Displayflow.PreviousToolStripMenuItem.Enabled)
                   ' One month a line; the first tab-separated field is the month and the second
                   ' the discharge. Row 5 means the sample file needs at least six lines.
                   Assert.Equal(lines.Length, App.Forms.Displayflow.noMonths)
                   Assert.Equal(lines(0).Split(ControlChars.Tab)(0), main.month(0))
                   Assert.Equal(Single.Parse(lines(5).Split(ControlChars.Tab)(1), Globalization.CultureInfo.InvariantCulture), main.DischargeSingle(5))
                   Assert.True(App.Forms.Displayflow.MAR > 0)

                   ' Previous goes back to ModelSelect, whose OK with no model gives its message.
                   App.Forms.Displayflow.PreviousToolStripMenuItem.PerformClick()
                   Ui.Settle()
                   Assert.True(App.Forms.ModelSelect.Visible)
                   App.Forms.ModelSelect.RadioButtonSWAT.Checked = False
                   App.Forms.ModelSelect.RadioButtonWEAP.Checked = False
                   ' OK with neither model checked shows one message box, with the caption SELECT
                   ' MODEL, and opens nothing.
                   Dim captions = Ui.ClosingMessages(Sub() App.Forms.ModelSelect.ButtonOK.PerformClick())
                   Assert.Equal({"SELECT MODEL"}, captions)
                   Assert.False(App.Forms.Displayflow.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Option2_ImportData_ReadsTabOrCommaSeparatedMonthsIntoDisplayflowWithoutPrevious()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   Dim lines As New List(Of String)
                   For i As Integer = 0 To 23
                       ' The month code is 1998 plus i \ 12 for the year and i Mod 12 + 1 for the
                       ' month: i = 13 gives 199902 and i = 23 gives 199912. Even lines use a tab
                       ' and odd lines a comma, so both separators are read. The flow is 10 + i.
                       lines.Add((199801 + (i \ 12) * 100 + i Mod 12).ToString() & If(i Mod 2 = 0, vbTab, ",") & (10 + i).ToString())
                   Next
                   ' A negative flow is accepted and kept as written.
                   lines(3) = "199804,-9.9"
                   main.dboption = 2
                   main.Import_Data(Ui.WriteRecord(lines.ToArray()))
                   Ui.Settle()

                   Assert.False(main.Visible)
                   Assert.True(App.Forms.Displayflow.Visible)
                   ' Under Option 2 the Previous item is disabled, unlike after ModelSelect.
                   Assert.False(App.Forms.Displayflow.PreviousToolStripMenuItem.Enabled)
                   Assert.Equal(24, main.noElements)
                   Assert.Equal("199912", main.month(23))
                   Assert.Equal(-9.9F, main.DischargeSingle(3))
                   ' The largest flow is 10 + 23 = 33, from the last line.
                   Assert.Equal(33.0F, main.Max)
                   ' The base map's layers are removed until Displayflow goes back to it.
                   Assert.ThrowsAny(Of Exception)(Function() main.AxMap_mainform.get_GetObject(1))

                   ' Going back to the main screen resets its status text and draws the basin
                   ' again.
                   App.Forms.Displayflow.MainScreenToolStripMenuItem.PerformClick()
                   Ui.Settle()
                   Assert.True(main.Visible)
                   Assert.Equal("Select a Data Source Option from Data Menu", main.ToolStripStatusLabelMain.Text)
                   Assert.NotEmpty(Ui.PixelsOf(Ui.Picture(main.AxMap_mainform), BasinGrey))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportData_AMissingMalformedOrShortFileGivesAMessageAndOpensNothing()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.dboption = 2
                   ' Twelve valid months, 200101 to 200112, each with a flow of 5. The bad cases
                   ' add one faulty line to these, or drop the last one.
                   Dim twelve = Enumerable.Range(1, 12).Select(Function(m) "2001" & m.ToString("00") & vbTab & "5").ToList()
                   ' The cases are a missing file, month 13, a flow that is not a number, a third
                   ' field, and only eleven months. Only the missing file has the program's name
                   ' as its caption.
                   Dim cases As New Dictionary(Of String, String) From {
                       {IO.Path.Combine(IO.Path.GetTempPath(), "no_such_record.txt"), "Ganga Environmental Flow Calculator"},
                       {Ui.WriteRecord(twelve.Concat({"200113" & vbTab & "5"}).ToArray()), "INVALID DATA FILE"},
                       {Ui.WriteRecord(twelve.Concat({"200201" & vbTab & "five"}).ToArray()), "INVALID DATA FILE"},
                       {Ui.WriteRecord(twelve.Concat({"200201" & vbTab & "5" & vbTab & "6"}).ToArray()), "INVALID DATA FILE"},
                       {Ui.WriteRecord(twelve.Take(11).ToArray()), "INVALID DATA FILE"}}
                   For Each item In cases
                       ' The key is copied to a local so that the lambda reads this item's path.
                       Dim file As String = item.Key
                       Dim captions = Ui.ClosingMessages(Sub() main.Import_Data(file))
                       Assert.Equal({item.Value}, captions)
                       Assert.True(main.Visible)
                       Assert.False(App.Forms.Displayflow.Visible)
                       ' A refused file leaves no months loaded.
                       Assert.Equal(0, main.noElements)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub MapTools_ZoomInZoomOutPanAndFullExtent()
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.Option1ToolStripMenuItem.PerformClick()
                   Dim map = main.AxMap_mainform
                   ' The projected distance across 100 pixels, which zooming in should halve.
                   Dim width = Function()
                                   Dim x0, y0, x1, y1 As Double
                                   map.PixelToProj(0, 0, x0, y0)
                                   map.PixelToProj(100, 0, x1, y1)
                                   Return x1 - x0
                               End Function
                   Dim leftEdge = Function()
                                      Dim x, y As Double
                                      map.PixelToProj(0, 0, x, y)
                                      Return x
                                  End Function
                   Dim full As Double = width()
                   Dim fullLeft As Double = leftEdge()

                   main.button_zoomin.PerformClick()
                   ' In zoom-in mode a click at (100,100) halves the width shown.
                   Ui.Click(map, 100, 100)
                   Assert.Equal(full / 2, width(), 3)
                   ' A zoom click is not taken as a station pick, so no message appears.
                   Assert.False(App.Forms.NodataMessage.Visible)
                   main.button_zoomout.PerformClick()
                   Ui.Click(map, 100, 100)
                   Assert.Equal(full, width(), 3)
                   main.button_pan.PerformClick()
                   Dim before As Double = leftEdge()
                   ' A drag 100 pixels to the right moves the view left by one 100-pixel width. If
                   ' that width is 5 map units, the left edge falls by 5.
                   Ui.Click(map, 100, 100, 200, 100)
                   Assert.Equal(before - full, leftEdge(), 3)
                   main.button_zoom_full.PerformClick()
                   ' Full extent puts the left edge back where Option 1 first drew it.
                   Assert.Equal(fullLeft, leftEdge(), 3)
                   main.button_select.PerformClick()
                   Assert.Equal(tkCursorMode.cmSelection, map.CursorMode)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpMenu_OpensTheHelpFileTheDisclaimerAndAbout()
        Dim viewer As String = IO.Path.Combine(IO.Path.GetTempPath(), "ganga_help_viewer.sh")
        Dim opened As String = IO.Path.Combine(IO.Path.GetTempPath(), "ganga_help_opened.txt")
        ' The script writes its first argument to the opened file. The test expects the help item
        ' to run the program named by MONO_HELP_VIEWER with the help file as that argument.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        ' The script must be executable to be run.
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        ' A file left from an earlier run would otherwise pass as this run's result.
        IO.File.Delete(opened)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Ui.Run(Sub()
                   Dim main As Mainform = Ui.StartMainform()
                   main.GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.PerformClick()
                   main.DisclaimerToolStripMenuItem.PerformClick()
                   main.AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.PerformClick()
                   Ui.Settle()
                   Assert.True(App.Forms.Disclaimer.Visible)
                   Assert.Equal("Ganga Environmental Flow Calculator", App.Forms.About.LabelProductName.Text)
                   App.Forms.Disclaimer.ButtonOKDisclaimer.PerformClick()
                   App.Forms.About.ButtonOKAbout.PerformClick()
                   ' The OK buttons close both forms, so neither is left among the open forms.
                   Assert.Equal(0, Application.OpenForms.OfType(Of Disclaimer).Count + Application.OpenForms.OfType(Of About).Count)
               End Sub)
        ' The viewer runs as a process of its own, so the test waits up to 50 × 100 ms, or five
        ' seconds, for the opened file.
        For i As Integer = 1 To 50
            If IO.File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim helpFile As String = IO.File.ReadAllText(opened).Trim()
        Assert.EndsWith("GangaEflowHelp.html", helpFile)
        ' The path can carry the "\" that ends DataFolder. Turning it into "/" lets the file be
        ' read on a Unix system.
        Assert.Contains("Option 2", IO.File.ReadAllText(helpFile.Replace("\", "/")))
    End Sub
End Class
