Imports Microsoft.Win32
Imports WeatherDownloader

<TestFixture>
Public Class CommandTests

    Private Const ClassKey As String = "CLSID\{C73E004F-3A66-4289-BA2E-F626E73B0B0A}"
    Private Const CommandCategory As String = "{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"

    <Test>
    Public Sub RegistrationAddsAndRemovesTheCommandCategory()
        ' The parent Implemented Categories key is created first so that registration has
        ' somewhere to add the category, and Close releases the handle straight away.
        Registry.ClassesRoot.CreateSubKey(ClassKey & "\Implemented Categories").Close()
        Try
            DLUtility.RegisterFunction("HKEY_CLASSES_ROOT\" & ClassKey)
            Assert.That(Registry.ClassesRoot.OpenSubKey(ClassKey & "\Implemented Categories\" & CommandCategory), Iz.Not.Null)

            DLUtility.UnregisterFunction("HKEY_CLASSES_ROOT\" & ClassKey)
            Assert.That(Registry.ClassesRoot.OpenSubKey(ClassKey & "\Implemented Categories\" & CommandCategory), Iz.Null)
        Finally
            ' DeleteSubKeyTree with False does not throw if the key is already gone, so cleanup
            ' still runs when an assertion fails partway.
            Registry.ClassesRoot.DeleteSubKeyTree(ClassKey, False)
        End Try
    End Sub

End Class
