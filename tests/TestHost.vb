' Plays ArcMap's part for the tests: a map of stand-in layers, the command created with it, and a
' user who fills the dialog, presses OK or Cancel and closes each message box.
Imports System.Reflection
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports WeatherDownloader

Friend Module TestHost

    ''' <summary>A point layer; names are its fields after Shape, and each row is x, y and a value for each name.</summary>
    Public Function PointLayer(ByVal name As String, ByVal coordinateSystem As String, ByVal names As String, ByVal ParamArray rows As Object()()) As FeatureLayer
        Dim fields As New List(Of IField) From {New Field("Shape", esriFieldType.esriFieldTypeGeometry)}
        For Each fieldName As String In names.Split(","c)
            fields.Add(New Field(fieldName, esriFieldType.esriFieldTypeString))
        Next
        Dim featureClass As New FeatureClass(esriGeometryType.esriGeometryPoint, New Fields(fields.ToArray()))
        For Each row As Object() In rows
            Dim shape As New Point(CDbl(row(0)), CDbl(row(1)), New SpatialReference(coordinateSystem))
            featureClass.Features.Add(New Feature(shape, New Object() {shape}.Concat(row.Skip(2)).ToArray()))
        Next
        Return New FeatureLayer(name, featureClass)
    End Function

    ''' <summary>The sample stations: two with data in the services stand-in, the third with none.</summary>
    Public Function Stations(Optional ByVal coordinateSystem As String = "GCS_North_American_1983") As FeatureLayer
        Return PointLayer("stations", coordinateSystem, "HydroID,HydroCode,WellCode",
                          New Object() {-113, 45, 101, 10263500, "374132113063601"},
                          New Object() {-97.74, 30.27, 102, 10109000, "301614097444601"},
                          New Object() {-100.5, 35.5, 103, 10000001, "350000100300001"})
    End Function

    Public Function NewApplication(ByVal ParamArray layers As ILayer()) As ESRI.ArcGIS.Framework.Application
        Dim map As New Map
        For Each layer As ILayer In layers
            map.AddLayer(layer)
        Next
        Return New ESRI.ArcGIS.Framework.Application(map)
    End Function

    ''' <summary>A copy of the empty geodatabase with one row (FeatureID 1) already in TimeSeries.</summary>
    Public Function NewGeodatabase() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        Dim data As New DataSet
        data.ReadXml(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "weather_downloader.mdb"), XmlReadMode.ReadSchema)
        data.Tables("TimeSeries").Rows.Add(1, 1, 1, New Date(1980, 1, 1), 1.0)
        data.WriteXml(path, XmlWriteMode.WriteSchema)
        Return path
    End Function

    ''' <summary>The TimeSeries rows of the geodatabase in the order written, each FeatureID, TSTypeID, TSDateTime, TSValue.</summary>
    Public Function Rows(ByVal path As String) As Object()()
        Dim data As New DataSet
        data.ReadXml(path, XmlReadMode.ReadSchema)
        Return data.Tables("TimeSeries").Select("", "OBJECTID").Select(Function(r) New Object() {r("FeatureID"), r("TSTypeID"), r("TSDateTime"), r("TSValue")}).ToArray()
    End Function

    ''' <summary>Presses the command; fill sets the dialog, then OK or Cancel is pressed. Returns the texts of the message boxes closed.</summary>
    Public Function Click(ByVal app As ESRI.ArcGIS.Framework.Application, ByVal fill As Action(Of TimeSeries_Downloader), ByVal ok As Boolean, Optional ByVal sameForm As Boolean = False) As List(Of String)
        If Not sameForm Then g_TSForm = Nothing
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
