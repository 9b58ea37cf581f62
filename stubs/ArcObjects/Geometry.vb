' Stand-in for ArcObjects' ESRI.ArcGIS.Geometry: points and their coordinate systems.
Namespace ESRI.ArcGIS.Geometry

    Public Enum esriGeometryType
        esriGeometryNull = 0
        esriGeometryPoint = 1
        esriGeometryMultipoint = 2
        esriGeometryPolyline = 3
        esriGeometryPolygon = 4
    End Enum

    Public Interface ISpatialReference
        ReadOnly Property Name() As String
    End Interface

    Public Interface IGeometry
        ReadOnly Property SpatialReference() As ISpatialReference
    End Interface

    Public Interface IPoint
        Inherits IGeometry
        ''' <summary>
        ''' X and Y are read-only and are set only through the constructor, while ArcObjects' IPoint
        ''' lets both be set after the point is made.
        ''' </summary>
        ReadOnly Property X() As Double
        ReadOnly Property Y() As Double
    End Interface

    Public Class SpatialReference
        Implements ISpatialReference

        Private ReadOnly m_name As String

        Public Sub New(ByVal name As String)
            m_name = name
        End Sub

        Public ReadOnly Property Name() As String Implements ISpatialReference.Name
            Get
                Return m_name
            End Get
        End Property
    End Class

    Public Class Point
        Implements IPoint

        Private ReadOnly m_x As Double
        Private ReadOnly m_y As Double
        Private ReadOnly m_spatialReference As ISpatialReference

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal spatialReference As ISpatialReference)
            m_x = x
            m_y = y
            m_spatialReference = spatialReference
        End Sub

        Public ReadOnly Property X() As Double Implements IPoint.X
            Get
                Return m_x
            End Get
        End Property

        Public ReadOnly Property Y() As Double Implements IPoint.Y
            Get
                Return m_y
            End Get
        End Property

        Public ReadOnly Property SpatialReference() As ISpatialReference Implements IGeometry.SpatialReference
            Get
                Return m_spatialReference
            End Get
        End Property
    End Class

End Namespace
