Imports MapWinGIS
Imports Microsoft.VisualBasic.FileIO
''' <summary>
''' The main window: the basin map and the Data menu's two sources of a monthly flow record. It
''' holds the record that Displayflow charts, and every other window returns here.
''' </summary>
Public Class Mainform
    ''' <summary>The program's folder with a trailing "\".</summary>
    Public path As String = Application.StartupPath & "\"
    Public helpPath As String
    ''' <summary>The Data menu's option: 1 simulated flow at a data station, 2 the user's own file.</summary>
    Public dboption As Integer

    'Data station picked on the map
    Public loadFilename As String
    Public SWAT As Boolean
    Public WEAP As Boolean
    Public watershedArea As Single

    'The monthly flow record: months as yyyymm, flows in m3/s, negative for a missing month
    Public noElements As Integer
    Public month() As String
    Public DischargeSingle() As Single
    Public Max As Single

    Private Sub Mainform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        helpPath = path & "Help\GangaEflowHelp.html"

        ' The data stations stay hidden at handle 0 until option 1. Layers 1, 2 and 3 rest on it,
        ' in the order that the other windows use when they rebuild this map.
        Addlayer_shapefile(path & "GangaLayers\DataStations\DataStations.shp")
        LayerVisible(0, False)

        Addlayer_shapefile(path & "GangaLayers\Countries\CtrsDec28.shp")
        LayerVisible(1, True)
        Shapefile_LineColor(1, 63, 63, 63)
        AxMap_mainform.set_ShapeLayerFillColor(1, Convert.ToUInt32(RGB(192, 192, 192)))

        Addlayer_shapefile(path & "GangaLayers\GangaBasin\GangBasin.shp")
        LayerVisible(2, True)
        Shapefile_LineColor(2, 0, 0, 0)
        AxMap_mainform.set_ShapeLayerFillColor(2, Convert.ToUInt32(RGB(200, 200, 200)))

        Addlayer_shapefile(path & "GangaLayers\GangaStreams\NewRivProj.shp")
        LayerVisible(3, True)
        Shapefile_LineColor(3, 77, 94, 119)

        AxMap_mainform.ZoomToMaxExtents()
        AxMap_mainform.MapCursor = tkCursor.crsrNo
        AxMap_mainform.CursorMode = tkCursorMode.cmNone
        ToolStripStatusLabelMain.Text = "Select a Data Source Option from Data Menu"
    End Sub

    Public Sub Addlayer_shapefile(ByVal filename As String)
        Dim shapefile As New Shapefile
        If shapefile.Open(filename) Then
            AxMap_mainform.AddLayer(shapefile, True)
        End If
    End Sub

    Public Sub LayerVisible(ByVal handle As Integer, ByVal visible As Boolean)
        AxMap_mainform.set_LayerVisible(handle, visible)
    End Sub

    Public Sub Shapefile_LineColor(ByVal handle As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
        AxMap_mainform.set_ShapeLayerLineColor(handle, Convert.ToUInt32(RGB(red, green, blue)))
    End Sub

    Private Sub Option1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1ToolStripMenuItem.Click
        dboption = 1
        ' Removed and added again, the stations keep handle 0 and are drawn on top.
        AxMap_mainform.RemoveLayer(0)
        Addlayer_shapefile(path & "GangaLayers\DataStations\DataStations.shp")
        AxMap_mainform.set_ShapeLayerPointColor(0, Convert.ToUInt32(RGB(255, 0, 0)))
        LayerVisible(0, True)

        button_pan.Enabled = True
        button_select.Enabled = True
        button_zoom_full.Enabled = True
        button_zoomin.Enabled = True
        button_zoomout.Enabled = True
        AxMap_mainform.MapCursor = tkCursor.crsrMapDefault
        AxMap_mainform.CursorMode = tkCursorMode.cmSelection
        AxMap_mainform.SendMouseDown = True
        ToolStripStatusLabelMain.Text = "Zoom on the area or click on a point to extract flow data for analysis. Progressive zooming will show rivers, basin boundaries and data stations (red)."
    End Sub

    Private Sub Option2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2ToolStripMenuItem.Click
        If OpenFileDialog_data.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dboption = 2
            Import_Data(OpenFileDialog_data.FileName)
        End If
    End Sub

    ''' <summary>
    ''' In select mode, a press within 5 pixels of a data station picks it and opens ModelSelect;
    ''' anywhere else NodataMessage shows.
    ''' </summary>
    Private Sub AxMap_mainform_MouseDownEvent(ByVal sender As Object, ByVal e As AxMapWinGIS._DMapEvents_MouseDownEvent) Handles AxMap_mainform.MouseDownEvent
        If AxMap_mainform.CursorMode <> tkCursorMode.cmSelection Then Exit Sub

        Dim x, y, x5, y5 As Double
        AxMap_mainform.PixelToProj(e.x, e.y, x, y)
        AxMap_mainform.PixelToProj(e.x + 5, e.y, x5, y5)
        Dim stations As Shapefile = AxMap_mainform.get_GetObject(0)
        For i As Integer = 0 To stations.NumShapes - 1
            If Math.Abs(stations.Shape(i).Point(0).x - x) <= x5 - x And Math.Abs(stations.Shape(i).Point(0).y - y) <= x5 - x Then
                ' Fields of the stations layer: 0 ID, 1 AREA (km2).
                loadFilename = stations.CellValue(0, i)
                watershedArea = stations.CellValue(1, i)
                dboption = 1
                SWAT = IO.File.Exists(path & "GangaDat\SWAT_" & loadFilename & ".txt")
                WEAP = IO.File.Exists(path & "GangaDat\WEAP_" & loadFilename & ".txt")
                Me.Hide()
                ModelSelect.Show()
                Exit Sub
            End If
        Next
        NodataMessage.Show()
    End Sub

    ''' <summary>
    ''' Reads a monthly flow file, one month a line: yyyymm, a tab or comma, the flow in m3/s
    ''' (negative for a missing month). A file that does not read so, or holds fewer than 12
    ''' months, gives a message and opens nothing; else Displayflow shows the record.
    ''' </summary>
    Public Sub Import_Data(ByVal filepath As String)
        Dim checkedPath As String = New Utilities().CombinePath(IO.Path.GetDirectoryName(filepath), IO.Path.GetFileName(filepath))
        If checkedPath Is Nothing Then Exit Sub

        Dim months As New List(Of String)
        Dim flows As New List(Of Single)
        Using parser As New TextFieldParser(checkedPath)
            parser.SetDelimiters(vbTab, ",")
            While Not parser.EndOfData
                Dim lineNumber As Long = parser.LineNumber
                Dim fields() As String = parser.ReadFields()
                Dim flow As Single
                If fields.Length <> 2 OrElse Not (fields(0) Like "####0[1-9]" Or fields(0) Like "####1[0-2]") OrElse Not Single.TryParse(fields(1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, flow) Then
                    MsgBox("Line " & lineNumber & " of " & checkedPath & " is not a month (yyyymm) and a flow (m3/s), separated by a tab or a comma.", MsgBoxStyle.Critical, "INVALID DATA FILE")
                    Exit Sub
                End If
                months.Add(fields(0))
                flows.Add(flow)
            End While
        End Using
        If flows.Count < 12 Then
            MsgBox("The file holds " & flows.Count & " months: at least 12 are needed.", MsgBoxStyle.Critical, "INVALID DATA FILE")
            Exit Sub
        End If

        noElements = flows.Count
        month = months.ToArray()
        DischargeSingle = flows.ToArray()
        Max = flows.Max()

        If dboption = 1 Then
            ModelSelect.Hide()
        Else
            ' Displayflow and Lateral_FDc add layers 1 to 3 back when they return to this map.
            LayerVisible(0, False)
            For handle As Integer = 1 To 3
                AxMap_mainform.RemoveLayer(handle)
            Next
        End If
        Me.Hide()
        Displayflow.Show()
    End Sub

    Private Sub button_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zoomin.Click
        AxMap_mainform.CursorMode = tkCursorMode.cmZoomIn
    End Sub

    Private Sub button_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zoomout.Click
        AxMap_mainform.CursorMode = tkCursorMode.cmZoomOut
    End Sub

    Private Sub button_pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_pan.Click
        AxMap_mainform.CursorMode = tkCursorMode.cmPan
    End Sub

    Private Sub button_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_select.Click
        AxMap_mainform.CursorMode = tkCursorMode.cmSelection
    End Sub

    Private Sub button_zoom_full_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zoom_full.Click
        AxMap_mainform.ZoomToMaxExtents()
    End Sub

    Private Sub DisclaimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisclaimerToolStripMenuItem.Click
        Disclaimer.Show()
    End Sub

    Private Sub AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGangaEnvironmentalFlowCalculatorToolStripMenuItem.Click
        About.Show()
    End Sub

    Private Sub GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GangaEnvironmentalFlowCalculatorHelpToolStripMenuItem.Click
        Help.ShowHelp(Me, helpPath)
    End Sub
End Class
