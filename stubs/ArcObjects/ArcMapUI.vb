' Stand-in for ArcObjects' ESRI.ArcGIS.ArcMapUI: the ArcMap application and its map document.
Namespace ESRI.ArcGIS.ArcMapUI

    Public Interface IMxApplication
    End Interface

    Public Interface IMxDocument
        ReadOnly Property FocusMap() As ESRI.ArcGIS.Carto.IMap
        ReadOnly Property ActiveView() As ESRI.ArcGIS.Carto.IActiveView
    End Interface

    ''' <summary>A map document showing one map, which is also its active view.</summary>
    Public Class MxDocument
        Implements IMxDocument

        Private ReadOnly m_map As ESRI.ArcGIS.Carto.Map

        Public Sub New(ByVal map As ESRI.ArcGIS.Carto.Map)
            m_map = map
        End Sub

        Public ReadOnly Property FocusMap() As ESRI.ArcGIS.Carto.IMap Implements IMxDocument.FocusMap
            Get
                Return m_map
            End Get
        End Property

        Public ReadOnly Property ActiveView() As ESRI.ArcGIS.Carto.IActiveView Implements IMxDocument.ActiveView
            Get
                Return m_map
            End Get
        End Property
    End Class

End Namespace
