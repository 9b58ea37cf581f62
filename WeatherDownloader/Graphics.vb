''' <summary>
''' Highlights a geometry on the map by drawing a blue simple marker as a graphics element tagged
''' with a fixed name. HighlightShape first has DeleteElementWithName remove every element carrying
''' that name, then adds the new marker and redraws only its area, so only the newest highlight
''' remains after each call.
''' </summary>
Module Graphics
    Public Sub DeleteElementWithName(ByVal Name As String, ByVal pGC As ESRI.ArcGIS.Carto.IGraphicsContainer)
        Dim pAV As ESRI.ArcGIS.Carto.IActiveView
        pAV = pGC

        pGC.Reset()

        ' Matches are gathered into a set in a first pass and deleted in a second, so the
        ' container is not altered while its Next cursor is still walking it.
        Dim pID As ESRI.ArcGIS.esriSystem.ISet
        pID = New ESRI.ArcGIS.esriSystem.Set

        Dim pElementProps As ESRI.ArcGIS.Carto.IElementProperties
        pElementProps = pGC.Next

        While (Not pElementProps Is Nothing)
            If pElementProps.Name = "Dana's Very Special Point Shape" Then pID.Add(pElementProps)
            pElementProps = pGC.Next
        End While

        pID.Reset()
        pElementProps = pID.Next
        While (Not pElementProps Is Nothing)
            If pElementProps.Name = "Dana's Very Special Point Shape" Then
                pGC.DeleteElement(pElementProps)
                ' Only the graphics phase around the removed element is redrawn, not the whole
                ' view.
                pAV.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGraphics, pElementProps, Nothing)
            End If
            pElementProps = pID.Next
        End While
    End Sub
    Public Sub HighlightShape(ByVal pAV As ESRI.ArcGIS.Carto.IActiveView, ByVal pShape As ESRI.ArcGIS.Geometry.IGeometry)
        'This routine highlights a shape in the passed in active view
        'A fixed name is put on the marker to allow for methodical removal

        Dim pGC As ESRI.ArcGIS.Carto.IGraphicsContainer

        pGC = pAV

        Call DeleteElementWithName("Dana's Very Special Point Shape", pGC)

        Dim pColor As ESRI.ArcGIS.Display.IRgbColor
        pColor = New ESRI.ArcGIS.Display.RgbColor
        pColor.Red = 50
        pColor.Blue = 175
        pColor.Green = 50

        Dim theMarker As ESRI.ArcGIS.Display.ISimpleMarkerSymbol
        theMarker = New ESRI.ArcGIS.Display.SimpleMarkerSymbol

        Dim theMarkerSymbol As ESRI.ArcGIS.Display.ISymbol

        theMarkerSymbol = theMarker
        theMarkerSymbol.ROP2 = ESRI.ArcGIS.Display.esriRasterOpCode.esriROPCopyPen
        theMarker.Color = pColor
        theMarker.Size = 20

        Dim pElem As ESRI.ArcGIS.Carto.IElement
        Dim pMarkerElem As ESRI.ArcGIS.Carto.IMarkerElement
        Dim pElemProps As ESRI.ArcGIS.Carto.IElementProperties

        pElem = New ESRI.ArcGIS.Carto.MarkerElement
        pElem.Geometry = pShape
        pElemProps = pElem
        pMarkerElem = pElem
        pMarkerElem.Symbol = theMarkerSymbol
        ' The next call's deletion pass searches for this name, so changing it here alone would
        ' leave old markers on the map.
        pElemProps.Name = "Dana's Very Special Point Shape"

        pGC.AddElement(pElem, 0)

        pAV.PartialRefresh(ESRI.ArcGIS.Carto.esriViewDrawPhase.esriViewGraphics, pElem, Nothing)

    End Sub
End Module
