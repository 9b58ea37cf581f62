' Stand-in for the WaterOneFlow web services at the hosts that the code names, which can't be reached
' here. Serves, for each service path in the code, a WSDL whose service bears the code's name, and
' answers GetValuesObject(location, variable, startDate, endDate, authToken) from values.tsv beside
' the program. Clients reach it as their HTTP proxy: http_proxy=http://127.0.0.1:PORT.
' Usage: mono WaterOneFlow.exe [port]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

Module WaterOneFlowServer

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Cuahsi As XNamespace = "http://www.cuahsi.org/his/1.0/ws/"

    ''' <summary>The service name of each path, as the code names them.</summary>
    Private ReadOnly Services As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"/wateroneflow/DAYMET/Service.asmx", "DAYMET"},
        {"/wateroneflow/NAM12k/Service.asmx", "NAM12KM"},
        {"/wateroneflow/NWIS/DailyValues.asmx", "NWISDailyValues"},
        {"/wateroneflow/NWIS/Groundwater.asmx", "NWISGroundWater"},
        {"/wateroneflow/NWIS/Data.asmx", "NWISInstantaneousIrregularData"},
        {"/wateroneflow/NWIS/UnitValues.asmx", "NWISUnitValues"},
        {"/wateroneflow/MODIS/Service.asmx", "MODIS"},
        {"/TexasHIS/ODM_BIO/cuahsi_1_0.asmx", "WaterOneFlow"}}

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "8080")
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("WaterOneFlow stand-in listening on port " & port)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                Reply(context.Response, 500, "text/plain", ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim url As Uri = context.Request.Url
        Dim serviceName As String = Nothing
        If Not Services.TryGetValue(url.AbsolutePath, serviceName) Then
            Reply(context.Response, 404, "text/plain", "No service at " & url.AbsolutePath)
        ElseIf context.Request.HttpMethod = "GET" AndAlso url.Query.Equals("?wsdl", StringComparison.OrdinalIgnoreCase) Then
            Dim wsdl As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "service.wsdl"))
            Reply(context.Response, 200, "text/xml", wsdl.Replace("SERVICE_NAME", serviceName).Replace("SERVICE_URL", "http://" & context.Request.Headers("Host") & url.AbsolutePath))
        ElseIf context.Request.HttpMethod = "POST" Then
            Dim request As XDocument
            Using reader As New StreamReader(context.Request.InputStream)
                request = XDocument.Load(reader)
            End Using
            Dim call_ As XElement = request.Descendants(Soap + "Body").Elements().First()
            ' Only GetValuesObject is answered and any other method gets a SOAP fault, whereas
            ' WaterOneFlow services also offer calls such as GetSites, GetSiteInfo,
            ' GetVariableInfo and GetValues.
            If call_.Name <> Cuahsi + "GetValuesObject" Then
                Reply(context.Response, 500, "text/xml", Envelope(New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"),
                                                                                New XElement("faultstring", "Unknown method " & call_.Name.LocalName))))
                Return
            End If
            Dim parameter = Function(name As String) If(CStr(call_.Element(Cuahsi + name)), "")
            Reply(context.Response, 200, "text/xml", Envelope(GetValuesObject(parameter("location"), parameter("variable"), parameter("startDate"), parameter("endDate"))))
        Else
            Reply(context.Response, 405, "text/plain", "GET ?WSDL or POST a SOAP request")
        End If
    End Sub

    ''' <summary>The values of values.tsv at that location and variable between the dates; an empty date is no bound.</summary>
    Private Function GetValuesObject(ByVal location As String, ByVal variable As String, ByVal startDate As String, ByVal endDate As String) As XElement
        Dim first As Date = If(startDate = "", Date.MinValue, Date.Parse(startDate, CultureInfo.InvariantCulture))
        Dim last As Date = If(endDate = "", Date.MaxValue, Date.Parse(endDate, CultureInfo.InvariantCulture))
        Dim values As New XElement(Cuahsi + "values")
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "values.tsv")).Skip(1)
            Dim columns As String() = line.Split(ControlChars.Tab)
            If columns.Length < 4 OrElse columns(0).Trim() <> location.Trim() OrElse columns(1).Trim() <> variable.Trim() Then Continue For
            Dim time As Date = Date.Parse(columns(2), CultureInfo.InvariantCulture)
            If time.Date >= first.Date AndAlso time.Date <= last.Date Then
                values.Add(New XElement(Cuahsi + "value", New XAttribute("dateTime", time.ToString("s")), columns(3).Trim()))
            End If
        Next
        values.SetAttributeValue("count", values.Elements().Count())
        ' The response holds only the values with their count, without the queryInfo, sourceInfo
        ' and variable elements that a real WaterOneFlow timeSeriesResponse carries.
        Return New XElement(Cuahsi + "GetValuesObjectResponse",
                            New XElement(Cuahsi + "timeSeriesResponse", New XElement(Cuahsi + "timeSeries", values)))
    End Function

    Private Function Envelope(ByVal body As XElement) As String
        Return New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", body))).ToString()
    End Function

    Private Sub Reply(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal contentType As String, ByVal text As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
        response.StatusCode = status
        response.ContentType = contentType & "; charset=utf-8"
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.Close()
    End Sub

End Module
