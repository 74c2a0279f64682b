' Stand-in for the MapWinGIS map control (a Windows ActiveX control that can't be had here):
' its Shapefile, Shape and Point classes, reading real shapefiles through NetTopologySuite.
Imports System.Collections.Generic
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries

Namespace MapWinGIS

    Public Enum tkCursor
        crsrMapDefault = 0
        crsrNo = 11
    End Enum

    Public Enum tkCursorMode
        cmZoomIn = 0
        cmZoomOut = 1
        cmPan = 2
        cmSelection = 3
        cmNone = 4
    End Enum

    ''' <summary>The shapes of one shapefile with their .dbf records, in file order.</summary>
    Public Class Shapefile
        Friend ReadOnly Geometries As New List(Of Geometry)
        Private ReadOnly records As New List(Of IAttributesTable)

        ''' <summary>Reads the .shp and its .dbf; False when they can't be read.</summary>
        Public Function Open(ByVal filename As String) As Boolean
            Try
                For Each feature As Feature In NetTopologySuite.IO.Esri.Shapefile.ReadAllFeatures(filename)
                    Geometries.Add(feature.Geometry)
                    records.Add(feature.Attributes)
                Next
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public ReadOnly Property NumShapes As Integer
            Get
                Return Geometries.Count
            End Get
        End Property

        Public ReadOnly Property Shape(ByVal shapeIndex As Integer) As Shape
            Get
                Return New Shape(Geometries(shapeIndex))
            End Get
        End Property

        ''' <summary>The value of field fieldIndex (in .dbf order) of shape shapeIndex.</summary>
        Public ReadOnly Property CellValue(ByVal fieldIndex As Integer, ByVal shapeIndex As Integer) As Object
            Get
                Return records(shapeIndex)(records(shapeIndex).GetNames()(fieldIndex))
            End Get
        End Property
    End Class

    Public Class Shape
        Private ReadOnly geometry As Geometry

        Friend Sub New(ByVal geometry As Geometry)
            Me.geometry = geometry
        End Sub

        Public ReadOnly Property Point(ByVal pointIndex As Integer) As PointClass
            Get
                Return New PointClass With {.x = geometry.Coordinates(pointIndex).X, .y = geometry.Coordinates(pointIndex).Y}
            End Get
        End Property
    End Class

    Public Class PointClass
        Public Property x As Double
        Public Property y As Double
    End Class

End Namespace
