' Stand-in for Thinktecture's DynamicWebServiceProxy, which no package registry serves. It does the
' work with the framework's own web services classes: it downloads the WSDL, imports it into client
' classes derived from SoapHttpClientProtocolExtended, compiles them and calls a method by name.
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Web.Services.Description
Imports System.Web.Services.Protocols

Namespace Thinktecture.Tools.Web.Services.Extensions

    ''' <summary>The base class of every client class that DynamicWebServiceProxy generates.</summary>
    Public Class SoapHttpClientProtocolExtended
        Inherits SoapHttpClientProtocol
    End Class

End Namespace

Namespace Thinktecture.Tools.Web.Services.DynamicProxy

    Public Class DynamicWebServiceProxy

        Private Shared ReadOnly Cache As New Dictionary(Of String, Assembly)
        Private ReadOnly m_parameters As New List(Of Object)

        Public Property Wsdl() As String
        Public Property TypeName() As String
        Public Property MethodName() As String

        ''' <summary>Drops the compiled client of that WSDL, so the next use builds it again.</summary>
        Public Shared Sub ClearCache(ByVal wsdl As String)
            SyncLock Cache
                Cache.Remove(wsdl)
            End SyncLock
        End Sub

        ''' <summary>The compiled client classes of the WSDL, built on first use and then cached.</summary>
        Public ReadOnly Property ProxyAssembly() As Assembly
            Get
                SyncLock Cache
                    If Not Cache.ContainsKey(Wsdl) Then Cache(Wsdl) = BuildAssembly(Wsdl)
                    Return Cache(Wsdl)
                End SyncLock
            End Get
        End Property

        Public Sub AddParameter(ByVal value As Object)
            m_parameters.Add(value)
        End Sub

        ''' <summary>Calls MethodName on a new client of class TypeName with the parameters added, which are then cleared.</summary>
        Public Function InvokeCall() As Object
            Try
                Dim clientType As Type = Array.Find(ProxyAssembly.GetTypes(), Function(t) t.Name = TypeName OrElse t.FullName = TypeName)
                If clientType Is Nothing Then Throw New ArgumentException("Service " & TypeName & " is not in " & Wsdl)
                Dim method As MethodInfo = clientType.GetMethod(MethodName)
                If method Is Nothing Then Throw New MissingMethodException("Method " & MethodName & " is not in service " & TypeName)
                Dim client As Object = Activator.CreateInstance(clientType)
                Try
                    Return method.Invoke(client, m_parameters.ToArray())
                Catch ex As TargetInvocationException
                    Throw ex.InnerException
                End Try
            Finally
                m_parameters.Clear()
            End Try
        End Function

        Private Shared Function BuildAssembly(ByVal wsdl As String) As Assembly
            Dim description As ServiceDescription
            Using web As New WebClient, stream As Stream = web.OpenRead(wsdl)
                description = ServiceDescription.Read(stream)
            End Using

            Dim importer As New ServiceDescriptionImporter
            importer.ProtocolName = "Soap"
            importer.Style = ServiceDescriptionImportStyle.Client
            importer.CodeGenerationOptions = Xml.Serialization.CodeGenerationOptions.GenerateOldAsync
            importer.AddServiceDescription(description, Nothing, Nothing)
            Dim code As New CodeNamespace
            Dim unit As New CodeCompileUnit
            unit.Namespaces.Add(code)
            Dim warnings As ServiceDescriptionImportWarnings = importer.Import(code, unit)
            If (warnings And ServiceDescriptionImportWarnings.NoCodeGenerated) <> 0 Then
                Throw New InvalidOperationException("No client could be generated from " & wsdl & ": " & warnings.ToString())
            End If

            Dim baseType As Type = GetType(Extensions.SoapHttpClientProtocolExtended)
            For Each declaration As CodeTypeDeclaration In code.Types
                If declaration.BaseTypes.Count > 0 AndAlso declaration.BaseTypes(0).BaseType.EndsWith("SoapHttpClientProtocol") Then
                    declaration.BaseTypes(0) = New CodeTypeReference(baseType)
                End If
            Next

            Dim parameters As New CompilerParameters(New String() {"System.dll", "System.Xml.dll", "System.Web.Services.dll", baseType.Assembly.Location})
            parameters.GenerateInMemory = True
            Dim results As CompilerResults
            Using provider As New Microsoft.CSharp.CSharpCodeProvider
                results = provider.CompileAssemblyFromDom(parameters, unit)
            End Using
            If results.Errors.HasErrors Then
                Throw New InvalidOperationException("The client of " & wsdl & " does not compile: " & results.Errors(0).ErrorText)
            End If
            Return results.CompiledAssembly
        End Function

    End Class

End Namespace
