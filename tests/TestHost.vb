' Plays ArcMap's part for the tests: a map of stand-in layers, the command created with it, and a
' user who fills the dialog, presses OK or Cancel and closes each message box.
Imports System.Reflection
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports WeatherDownloader

Friend Module TestHost

    ''' <summary>A layer with fields HydroID, HydroCode and WellCode; each row is x, y, HydroID, HydroCode, WellCode.</summary>
    Public Function PointLayer(ByVal name As String, ByVal coordinateSystem As String, ByVal ParamArray rows As Object()()) As FeatureLayer
        Dim fields As New Fields(New Field("Shape", esriFieldType.esriFieldTypeGeometry), New Field("HydroID", esriFieldType.esriFieldTypeInteger),
                                 New Field("HydroCode", esriFieldType.esriFieldTypeString), New Field("WellCode", esriFieldType.esriFieldTypeString))
        Dim featureClass As New FeatureClass(esriGeometryType.esriGeometryPoint, fields)
        For Each row As Object() In rows
            Dim shape As New Point(CDbl(row(0)), CDbl(row(1)), New SpatialReference(coordinateSystem))
            featureClass.Features.Add(New Feature(shape, New Object() {shape, row(2), row(3), row(4)}))
        Next
        Return New FeatureLayer(name, featureClass)
    End Function

    Public Function NewApplication(ByVal ParamArray layers As ILayer()) As ESRI.ArcGIS.Framework.Application
        Dim map As New Map
        For Each layer As ILayer In layers
            map.AddLayer(layer)
        Next
        Return New ESRI.ArcGIS.Framework.Application(map)
    End Function

    ''' <summary>Presses the command; fill sets the dialog, then OK or Cancel is pressed. Returns the texts of the message boxes closed.</summary>
    Public Function Click(ByVal app As ESRI.ArcGIS.Framework.Application, ByVal fill As Action(Of TimeSeries_Downloader), ByVal ok As Boolean) As List(Of String)
        Dim command As New DLUtility
        command.OnCreate(app)
        Dim messages As New List(Of String)
        Dim answered As Boolean = False
        Dim textField As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim user As New Timer With {.Interval = 50}
        AddHandler user.Tick, Sub()
                                  For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If textField.DeclaringType.IsInstanceOfType(open) Then
                                          messages.Add(CStr(textField.GetValue(open)))
                                          open.Close()
                                      ElseIf open Is g_TSForm AndAlso open.Visible AndAlso Not answered Then
                                          answered = True
                                          fill(g_TSForm)
                                          If ok Then g_TSForm.OK_Button1.PerformClick() Else g_TSForm.cancel_button.PerformClick()
                                      End If
                                  Next
                              End Sub
        user.Start()
        Try
            command.OnClick()
        Finally
            user.Stop()
        End Try
        Return messages
    End Function

End Module
