' Stand-in for ArcObjects' ESRI.ArcGIS.Display: colours and the marker symbol of a highlight.
Namespace ESRI.ArcGIS.Display

    Public Enum esriRasterOpCode
        esriROPBlack = 1
        esriROPNotXOrPen = 10
        esriROPNOP = 11
        esriROPCopyPen = 13
        esriROPWhite = 16
    End Enum

    Public Interface IRgbColor
        Property Red() As Integer
        Property Green() As Integer
        Property Blue() As Integer
    End Interface

    Public Interface ISymbol
        Property ROP2() As esriRasterOpCode
    End Interface

    Public Interface ISimpleMarkerSymbol
        Property Color() As IRgbColor
        Property Size() As Double
    End Interface

    Public Class RgbColor
        Implements IRgbColor

        Public Property Red() As Integer Implements IRgbColor.Red
        Public Property Green() As Integer Implements IRgbColor.Green
        Public Property Blue() As Integer Implements IRgbColor.Blue
    End Class

    Public Class SimpleMarkerSymbol
        Implements ISimpleMarkerSymbol, ISymbol

        Public Property Color() As IRgbColor Implements ISimpleMarkerSymbol.Color
        Public Property Size() As Double Implements ISimpleMarkerSymbol.Size
        ''' <summary>
        ''' A new symbol here has ROP2 0, which is no member of the enum, while ArcObjects starts a
        ''' new symbol at esriROPCopyPen.
        ''' </summary>
        Public Property ROP2() As esriRasterOpCode Implements ISymbol.ROP2
    End Class

End Namespace
