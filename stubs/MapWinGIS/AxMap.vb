' Stand-in for the MapWinGIS map control (a Windows ActiveX control that can't be had here):
' a plain control that draws shapefile layers, zooms, pans and reports mouse presses.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports MapWinGIS
Imports NetTopologySuite.Geometries

Namespace AxMapWinGIS

    ''' <summary>
    ''' Carries only the pixel x and y, while the MapWinGIS event also carries the mouse button and
    ''' shift state.
    ''' </summary>
    Public Class _DMapEvents_MouseDownEvent
        Public x As Integer
        Public y As Integer

        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Delegate Sub _DMapEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As _DMapEvents_MouseDownEvent)

    Public Class AxMap
        Inherits Control

        Private Class Layer
            Public Shapefile As Shapefile
            Public Visible As Boolean
            Public LineColor As Color = Color.Black
            ''' <summary>Polygons show as outlines until a fill colour is set.</summary>
            Public FillColor As Color = Color.Transparent
            Public PointColor As Color = Color.Black
        End Class

        Private ReadOnly layers As New Dictionary(Of Integer, Layer)
        ''' <summary>Handles in drawing order: the last one added is drawn on top.</summary>
        Private ReadOnly drawOrder As New List(Of Integer)
        ''' <summary>The part of the map asked to be in view, in map units.</summary>
        Private view As New RectangleF(0, 0, 1, 1)
        Private panFrom As System.Drawing.Point
        Private mapCursorValue As tkCursor = tkCursor.crsrMapDefault

        Public Property SendMouseDown As Boolean
        ''' <summary>
        ''' Only stored: this stub raises no mouse-move event, while MapWinGIS raises MouseMoveEvent
        ''' when this is True.
        ''' </summary>
        Public Property SendMouseMove As Boolean
        Public Event MouseDownEvent As _DMapEvents_MouseDownEventHandler

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        ''' <summary>What a left click or drag on the map does.</summary>
        Public Property CursorMode As tkCursorMode = tkCursorMode.cmNone

        Public Property MapCursor As tkCursor
            Get
                Return mapCursorValue
            End Get
            Set(ByVal value As tkCursor)
                mapCursorValue = value
                ' Only crsrNo changes the pointer and every other value gives the default arrow,
                ' whereas in MapWinGIS crsrMapDefault shows the cursor of the current CursorMode.
                Cursor = If(value = tkCursor.crsrNo, Cursors.No, Cursors.Default)
            End Set
        End Property

        ''' <summary>Adds a layer on top and returns its handle: the lowest one not in use.</summary>
        Public Function AddLayer(ByVal Obj As Object, ByVal Visible As Boolean) As Integer
            Dim handle As Integer = 0
            While layers.ContainsKey(handle)
                handle += 1
            End While
            layers(handle) = New Layer With {.Shapefile = CType(Obj, Shapefile), .Visible = Visible}
            drawOrder.Add(handle)
            Invalidate()
            Return handle
        End Function

        Public Sub RemoveLayer(ByVal LayerHandle As Integer)
            layers.Remove(LayerHandle)
            drawOrder.Remove(LayerHandle)
            Invalidate()
        End Sub

        Public Function get_GetObject(ByVal LayerHandle As Integer) As Object
            Return layers(LayerHandle).Shapefile
        End Function

        Public Sub set_LayerVisible(ByVal LayerHandle As Integer, ByVal Visible As Boolean)
            layers(LayerHandle).Visible = Visible
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerLineColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            layers(LayerHandle).LineColor = ToColor(Color)
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerFillColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            layers(LayerHandle).FillColor = ToColor(Color)
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerPointColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            layers(LayerHandle).PointColor = ToColor(Color)
            Invalidate()
        End Sub

        ''' <summary>An RGB() value is red + 256 green + 65536 blue.</summary>
        Private Shared Function ToColor(ByVal rgb As UInteger) As Color
            Return Color.FromArgb(CInt(rgb And 255UI), CInt((rgb >> 8) And 255UI), CInt((rgb >> 16) And 255UI))
        End Function

        ''' <summary>Puts all the layers' shapes in view.</summary>
        Public Sub ZoomToMaxExtents()
            Dim extents As New Envelope()
            For Each layer As Layer In layers.Values
                For Each geometry As Geometry In layer.Shapefile.Geometries
                    extents.ExpandToInclude(geometry.EnvelopeInternal)
                Next
            Next
            If extents.IsNull Then Exit Sub
            ' A little room around the shapes, and some for a single point.
            extents.ExpandBy(Math.Max(extents.Width, extents.Height) * 0.02 + 0.0001)
            view = New RectangleF(CSng(extents.MinX), CSng(extents.MinY), CSng(extents.Width), CSng(extents.Height))
            Invalidate()
        End Sub

        ''' <summary>Map units per pixel when the view is fitted into the control.</summary>
        Private Function UnitsPerPixel() As Double
            Return Math.Max(view.Width / Math.Max(Width, 1), view.Height / Math.Max(Height, 1))
        End Function

        Public Sub PixelToProj(ByVal pixelX As Double, ByVal pixelY As Double, ByRef projX As Double, ByRef projY As Double)
            projX = view.X + view.Width / 2 + (pixelX - Width / 2) * UnitsPerPixel()
            projY = view.Y + view.Height / 2 - (pixelY - Height / 2) * UnitsPerPixel()
        End Sub

        Private Function ProjToPixel(ByVal c As Coordinate) As PointF
            Return New PointF(CSng(Width / 2 + (c.X - view.X - view.Width / 2) / UnitsPerPixel()),
                              CSng(Height / 2 - (c.Y - view.Y - view.Height / 2) / UnitsPerPixel()))
        End Function

        Private Function ToPixels(ByVal line As LineString) As PointF()
            Return Array.ConvertAll(line.Coordinates, AddressOf ProjToPixel)
        End Function

        ''' <summary>Zooms about a map point by a factor: below 1 in, above 1 out.</summary>
        Private Sub ZoomAbout(ByVal pixel As System.Drawing.Point, ByVal factor As Single)
            Dim x, y As Double
            PixelToProj(pixel.X, pixel.Y, x, y)
            view = New RectangleF(CSng(x - view.Width * factor / 2), CSng(y - view.Height * factor / 2), view.Width * factor, view.Height * factor)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            panFrom = e.Location
            If SendMouseDown Then RaiseEvent MouseDownEvent(Me, New _DMapEvents_MouseDownEvent(e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If CursorMode = tkCursorMode.cmPan And e.Button = MouseButtons.Left Then
                view.Offset(CSng(-(e.X - panFrom.X) * UnitsPerPixel()), CSng((e.Y - panFrom.Y) * UnitsPerPixel()))
                panFrom = e.Location
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            ' A click halves the view about the clicked point, and no drag is read, whereas
            ' MapWinGIS also zooms to a rectangle dragged in zoom-in mode.
            If CursorMode = tkCursorMode.cmZoomIn Then
                ZoomAbout(e.Location, 0.5F)
            ElseIf CursorMode = tkCursorMode.cmZoomOut Then
                ZoomAbout(e.Location, 2.0F)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each handle As Integer In drawOrder
                Dim layer As Layer = layers(handle)
                If Not layer.Visible Then Continue For
                Using line As New Pen(layer.LineColor), fill As New SolidBrush(layer.FillColor), point As New SolidBrush(layer.PointColor)
                    For Each shape As Geometry In layer.Shapefile.Geometries
                        For part As Integer = 0 To shape.NumGeometries - 1
                            Dim geometry As Geometry = shape.GetGeometryN(part)
                            If TypeOf geometry Is Polygon Then
                                Dim polygon As Polygon = CType(geometry, Polygon)
                                Using path As New GraphicsPath(FillMode.Alternate)
                                    path.AddPolygon(ToPixels(polygon.ExteriorRing))
                                    For Each hole As LineString In polygon.InteriorRings
                                        path.AddPolygon(ToPixels(hole))
                                    Next
                                    e.Graphics.FillPath(fill, path)
                                    e.Graphics.DrawPath(line, path)
                                End Using
                            ElseIf TypeOf geometry Is LineString Then
                                e.Graphics.DrawLines(line, ToPixels(CType(geometry, LineString)))
                            Else
                                Dim p As PointF = ProjToPixel(geometry.Coordinate)
                                e.Graphics.FillRectangle(point, p.X - 3, p.Y - 3, 7, 7)
                            End If
                        Next
                    Next
                End Using
            Next
        End Sub

    End Class

End Namespace
