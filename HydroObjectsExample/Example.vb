' Calls a WaterOneFlow web method through HydroObjects.WebServiceWrapper and prints each value's date and value.
' Usage: mono HydroObjectsExample.exe WSDL SERVICE METHOD [PARAMETER ...]
Module Example

    Function Main(ByVal args As String()) As Integer
        ' Fewer than three arguments exits with 2, kept apart from the 1 returned for any failure
        ' below.
        If args.Length < 3 Then
            Console.Error.WriteLine("Usage: HydroObjectsExample WSDL SERVICE METHOD [PARAMETER ...]")
            Return 2
        End If
        ' Arguments after the method are passed through in order, as strings.
        Dim parameters As Object() = args.Skip(3).Cast(Of Object).ToArray()
        Dim wrapper As New HydroObjects.WebServiceWrapper
        Try
            Dim response As Object = wrapper.InvokeCall(args(0), args(1), args(2), parameters)
            ' Late-bound, so a response without this member path throws and gives exit code 1.
            Dim values As Object = response.timeSeries.values.Value
            If values Is Nothing Then
                Console.WriteLine("no values")
                Return 0
            End If
            For Each value As Object In values
                ' An element whose DateTime or Value does not convert ends the run with 1, after
                ' the earlier lines were printed.
                Console.WriteLine(CDate(value.DateTime).ToString("yyyy-MM-dd HH:mm:ss") & vbTab & CDbl(value.Value))
            Next
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

End Module
