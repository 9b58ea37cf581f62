Imports HydroObjects
Imports WeatherDownloader

' Needs the WaterOneFlow stand-in as the HTTP proxy (tests/run.sh starts it).
<TestFixture>
Public Class WebServiceTests

    Private Const Daymet As String = "http://water.sdsc.edu/wateroneflow/DAYMET/Service.asmx?WSDL"

    <Test>
    Public Sub InvokeCallReturnsTheValuesOfTheLocationAndVariable()
        ' InvokeCall takes the WSDL, service name, method and an argument array in the method's
        ' order. The response is an Object, so members such as timeSeries are resolved late, at
        ' run time.
        Dim response As Object = New WebServiceWrapper().InvokeCall(Daymet, "DAYMET", "GetValuesObject", New Object() {"GEOM:POINT(-113 45)", "DAYMET:1", "1990-01-01", "1990-01-31", 0})
        Dim values As Object = response.timeSeries.values.Value
        Assert.That(values.Length, Iz.EqualTo(2))
        ' The location has two values, and the second one is dated 1990-01-02 with a value of
        ' -2.1.
        Assert.That(CDate(values(1).DateTime), Iz.EqualTo(New Date(1990, 1, 2)))
        Assert.That(CDbl(values(1).Value), Iz.EqualTo(-2.1))
    End Sub

    <Test>
    Public Sub InvokeCallReturnsNoValuesForALocationWithoutData()
        ' A location without data gives Nothing for the values array rather than an empty array.
        Dim response As Object = New WebServiceWrapper().InvokeCall(Daymet, "DAYMET", "GetValuesObject", New Object() {"GEOM:POINT(0 0)", "DAYMET:1", "1990-01-01", "1990-01-31", ""})
        Assert.That(response.timeSeries.values.Value, Iz.Null)
    End Sub

    <Test>
    Public Sub AFailingCallComesBackAsAnExceptionWithItsMessage()
        ' An unknown method comes back as a plain Exception whose message names that method.
        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() Call New WebServiceWrapper().InvokeCall(Daymet, "DAYMET", "GetValuesByMagic", New Object() {"GEOM:POINT(-113 45)"}))
        Assert.That(ex.Message, Does.Contain("GetValuesByMagic"))
    End Sub

    <Test>
    Public Sub ClearAssemblyCachesMakesTheNextCallBuildTheProxyAgain()
        Dim wrapper As New WebServiceWrapper
        ' The assembly of the response type identifies the generated proxy, so comparing
        ' assemblies shows whether a call reused it.
        Dim proxyOf = Function() wrapper.InvokeCall(Daymet, "DAYMET", "GetValuesObject", New Object() {"GEOM:POINT(0 0)", "DAYMET:1", "", "", ""}, False).GetType().Assembly
        Dim first As Reflection.Assembly = proxyOf()
        Assert.That(proxyOf(), Iz.SameAs(first))
        ' Clearing the cache for this WSDL makes the next call build a new proxy. The later call
        ' on a new DLUtility has the same effect on this wrapper, so the cache reaches beyond one
        ' instance.
        wrapper.ClearAssemblyCaches(Daymet)
        Dim second As Reflection.Assembly = proxyOf()
        Assert.That(second, Iz.Not.SameAs(first))
        Call New DLUtility().ClearAssemblyCaches(Daymet)
        Assert.That(proxyOf(), Iz.Not.SameAs(second))
    End Sub

End Class
