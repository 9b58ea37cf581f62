' Calls a web service method described only by a WSDL location, through one dynamic proxy kept for
' the instance's lifetime, and is exposed to COM. InvokeCall points the proxy at the WSDL and can
' clear its cached assembly for that WSDL. It finds the generated client type by its base class
' and reads parameter types from that type's asynchronous Begin method. Each supplied argument is
' converted to its declared type before being added, and the call's return value comes back as an
' Object.
Imports Thinktecture.Tools.Web.Services.DynamicProxy
Imports System.Reflection

<ComClass(WebServiceWrapper.ClassId, WebServiceWrapper.InterfaceId, WebServiceWrapper.EventsId)> _
Public Class WebServiceWrapper

    ''' <summary>
    ''' These three GUIDs fix the COM identities of the class, its interface and its events.
    ''' </summary>
    Public Const ClassId As String = "c54da187-63e6-46b6-b3ea-97293e644ad6"
    Public Const InterfaceId As String = "f91c8243-4a70-474c-97dc-5b96305423da"
    Public Const EventsId As String = "9d46611d-4bd8-4b28-bb8f-17baedd911d3"

    Dim wsp As DynamicWebServiceProxy

    Sub New()
        wsp = New DynamicWebServiceProxy
    End Sub

    Sub ClearAssemblyCaches(ByVal wsdl As String)
        DynamicWebServiceProxy.ClearCache(wsdl)
    End Sub

    ''' <summary>
    ''' ClearAssemblyCaches defaults to True, so the cache for this WSDL is cleared before every
    ''' call unless the caller passes False.
    ''' </summary>
    Function InvokeCall(ByVal Wsdl As String, ByVal ServiceName As String, ByVal MethodName As String, ByVal ParameterArray As Object, Optional ByVal ClearAssemblyCaches As Boolean = True) As Object
        Dim result As Object
        wsp.Wsdl = Wsdl
        'Clear the cache
        If ClearAssemblyCaches Then
            DynamicWebServiceProxy.ClearCache(Wsdl)
        End If

        Try
            With wsp
                'Setup Web service
                .TypeName = ServiceName
                .MethodName = MethodName

                'Determine Parameter Types
                Dim types() As Type = wsp.ProxyAssembly.GetTypes
                Dim proxytype As Type
                For Each t As Type In types
                    ' The last type whose base class matches wins; if none matches, proxytype
                    ' stays Nothing and GetMethods throws, which reaches the caller as the
                    ' rethrown exception.
                    If t.BaseType.ToString = "Thinktecture.Tools.Web.Services.Extensions.SoapHttpClientProtocolExtended" Then
                        proxytype = t
                    End If
                Next
                Dim methods As System.Reflection.MethodInfo() = proxytype.GetMethods
                Dim methodinfo As System.Reflection.MethodInfo
                Dim parameterinfo As Reflection.ParameterInfo()
                For Each methodinfo In methods
                    ' For example "BeginGetValues" yields "GetValues" after skipping the
                    ' five-character prefix; the Begin method's trailing callback and state
                    ' parameters are not reached when only the service's own arguments are
                    ' supplied.
                    If methodinfo.Name.IndexOf("Begin") = 0 Then
                        If methodinfo.Name.Substring(5, methodinfo.Name.Length - 5) = MethodName Then
                            parameterinfo = methodinfo.GetParameters

                            Exit For
                        End If
                    End If
                Next

                If ParameterArray IsNot Nothing Then
                    'Add parameters
                    Dim pars As Object() = CType(ParameterArray, Object())
                    Dim param As Object
                    Dim i As Integer
                    If pars.Length > 0 Then
                        For i = 0 To pars.Length - 1
                            param = pars(i)
                            ' Arguments beyond the declared parameter count, or for out
                            ' parameters, are added unconverted.
                            If parameterinfo IsNot Nothing AndAlso parameterinfo.Length > i AndAlso Not parameterinfo(i).IsOut Then
                                param = Convert.ChangeType(pars(i), parameterinfo(i).ParameterType)
                            End If
                            .AddParameter(param)
                        Next
                    End If
                End If

                result = .InvokeCall

            End With

        Catch ex As Exception
            ' Only the message survives; the original exception's type and stack trace are not
            ' passed on.
            Throw New Exception(ex.Message)
        End Try

        Return result

    End Function

End Class
