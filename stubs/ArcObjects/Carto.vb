' Stand-in for ArcObjects' ESRI.ArcGIS.Carto: the map, its layers and its graphics.
Namespace ESRI.ArcGIS.Carto

    Public Enum esriViewDrawPhase
        esriViewBackground = 1
        esriViewGeography = 2
        esriViewGeoSelection = 4
        esriViewGraphics = 8
        esriViewGraphicSelection = 16
        esriViewForeground = 32
    End Enum

    Public Interface ILayer
        ReadOnly Property Name() As String
    End Interface

    Public Interface IFeatureLayer
        Inherits ILayer
        ReadOnly Property FeatureClass() As ESRI.ArcGIS.Geodatabase.IFeatureClass
    End Interface

    Public Interface IEnumLayer
        Sub Reset()
        Function [Next]() As ILayer
    End Interface

    Public Interface IMap
        ReadOnly Property Layers(ByVal uid As Object, ByVal recursive As Boolean) As IEnumLayer
    End Interface

    Public Interface IActiveView
        Sub PartialRefresh(ByVal phase As esriViewDrawPhase, ByVal data As Object, ByVal envelope As Object)
    End Interface

    Public Interface IElement
        Property Geometry() As ESRI.ArcGIS.Geometry.IGeometry
    End Interface

    Public Interface IElementProperties
        Property Name() As String
    End Interface

    Public Interface IMarkerElement
        Property Symbol() As ESRI.ArcGIS.Display.ISymbol
    End Interface

    Public Interface IGraphicsContainer
        Sub Reset()
        Function [Next]() As IElement
        Sub AddElement(ByVal element As IElement, ByVal zorder As Integer)
        Sub DeleteElement(ByVal element As IElement)
    End Interface

    Public Class MarkerElement
        Implements IElement, IElementProperties, IMarkerElement

        Public Property Geometry() As ESRI.ArcGIS.Geometry.IGeometry Implements IElement.Geometry
        Public Property Name() As String Implements IElementProperties.Name
        Public Property Symbol() As ESRI.ArcGIS.Display.ISymbol Implements IMarkerElement.Symbol
    End Class

    ''' <summary>A layer showing the features of one feature class.</summary>
    Public Class FeatureLayer
        Implements IFeatureLayer

        Private ReadOnly m_name As String
        Private ReadOnly m_featureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass

        Public Sub New(ByVal name As String, ByVal featureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass)
            m_name = name
            m_featureClass = featureClass
        End Sub

        Public ReadOnly Property Name() As String Implements ILayer.Name
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property FeatureClass() As ESRI.ArcGIS.Geodatabase.IFeatureClass Implements IFeatureLayer.FeatureClass
            Get
                Return m_featureClass
            End Get
        End Property
    End Class

    ''' <summary>The map: its layers in order and the graphics drawn on it; it is its own active view.</summary>
    Public Class Map
        Implements IMap, IActiveView, IGraphicsContainer

        Private ReadOnly m_layers As New List(Of ILayer)
        Private ReadOnly m_elements As New List(Of IElement)
        Private ReadOnly m_walk As New Sequence(Of IElement)(m_elements)

        Public Sub AddLayer(ByVal layer As ILayer)
            m_layers.Add(layer)
        End Sub

        ''' <summary>
        ''' This returns every layer in the order it was added, ignoring uid and recursive.
        ''' ArcObjects filters by the interface the uid names and, when recursive, descends into
        ''' group layers.
        ''' </summary>
        Public ReadOnly Property Layers(ByVal uid As Object, ByVal recursive As Boolean) As IEnumLayer Implements IMap.Layers
            Get
                Return New EnumLayer(New Sequence(Of ILayer)(m_layers.ToArray()))
            End Get
        End Property

        ''' <summary>
        ''' The body is empty, so nothing is redrawn, whereas ArcObjects redraws the given draw
        ''' phase of the view.
        ''' </summary>
        Public Sub PartialRefresh(ByVal phase As esriViewDrawPhase, ByVal data As Object, ByVal envelope As Object) Implements IActiveView.PartialRefresh
        End Sub

        Public Sub Reset() Implements IGraphicsContainer.Reset
            m_walk.Reset()
        End Sub

        Public Function [Next]() As IElement Implements IGraphicsContainer.Next
            Return m_walk.NextItem()
        End Function

        Public Sub AddElement(ByVal element As IElement, ByVal zorder As Integer) Implements IGraphicsContainer.AddElement
            m_elements.Add(element)
        End Sub

        Public Sub DeleteElement(ByVal element As IElement) Implements IGraphicsContainer.DeleteElement
            m_elements.Remove(element)
        End Sub

        Private Class EnumLayer
            Implements IEnumLayer

            Private ReadOnly m_walk As Sequence(Of ILayer)

            Public Sub New(ByVal walk As Sequence(Of ILayer))
                m_walk = walk
            End Sub

            Public Sub Reset() Implements IEnumLayer.Reset
                m_walk.Reset()
            End Sub

            Public Function [Next]() As ILayer Implements IEnumLayer.Next
                Return m_walk.NextItem()
            End Function
        End Class
    End Class

End Namespace
