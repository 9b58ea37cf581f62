' Stand-in for ArcMap's part: it loads point layers from CSV files into a map, creates the command,
' calls OnCreate with the application and OnClick as the button does. The status bar stand-in prints
' its messages. A CSV file has a header of field names; columns X and Y are the point, the others
' become fields, integer where every value is. A .prj file beside it holds the name of its
' coordinate system, else it is GCS_North_American_1983.
' Usage: mono ArcMap.exe [layer.csv ...]   (the sample stations.csv by default)
Imports System.Globalization
Imports System.IO
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Module ArcMapHost

    <STAThread>
    Sub Main(ByVal args As String())
        Dim map As New Map
        For Each file As String In If(args.Length > 0, args, {Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "stations.csv")})
            map.AddLayer(LoadLayer(file))
        Next
        Dim application As New ESRI.ArcGIS.Framework.Application(map)
        Dim command As New WeatherDownloader.DLUtility
        command.OnCreate(application)
        command.OnClick()
    End Sub

    Private Function LoadLayer(ByVal file As String) As FeatureLayer
        Dim lines As String()() = System.IO.File.ReadAllLines(file).Where(Function(l) l.Trim() <> "").Select(Function(l) l.Split(","c).Select(Function(c) c.Trim()).ToArray()).ToArray()
        Dim header As String() = lines(0)
        Dim rows As String()() = lines.Skip(1).ToArray()
        Dim x As Integer = Array.FindIndex(header, Function(h) h.ToUpper() = "X")
        Dim y As Integer = Array.FindIndex(header, Function(h) h.ToUpper() = "Y")
        Dim prj As String = Path.ChangeExtension(file, ".prj")
        Dim spatialReference As New SpatialReference(If(System.IO.File.Exists(prj), System.IO.File.ReadAllText(prj).Trim(), "GCS_North_American_1983"))

        Dim columns As New List(Of Integer)
        Dim fields As New List(Of IField) From {New Field("Shape", esriFieldType.esriFieldTypeGeometry)}
        Dim integers As New List(Of Boolean)
        For i As Integer = 0 To header.Length - 1
            If i = x OrElse i = y Then Continue For
            Dim column As Integer = i
            integers.Add(rows.All(Function(r) Integer.TryParse(r(column), NumberStyles.Integer, CultureInfo.InvariantCulture, Nothing)))
            columns.Add(i)
            fields.Add(New Field(header(i), If(integers.Last(), esriFieldType.esriFieldTypeInteger, esriFieldType.esriFieldTypeString)))
        Next

        Dim featureClass As New FeatureClass(esriGeometryType.esriGeometryPoint, New Fields(fields.ToArray()))
        For Each row As String() In rows
            Dim shape As New Point(Double.Parse(row(x), CultureInfo.InvariantCulture), Double.Parse(row(y), CultureInfo.InvariantCulture), spatialReference)
            Dim values As New List(Of Object) From {shape}
            For i As Integer = 0 To columns.Count - 1
                values.Add(If(integers(i), CObj(Integer.Parse(row(columns(i)), CultureInfo.InvariantCulture)), row(columns(i))))
            Next
            featureClass.Features.Add(New Feature(shape, values.ToArray()))
        Next
        Return New FeatureLayer(Path.GetFileNameWithoutExtension(file), featureClass)
    End Function

End Module
