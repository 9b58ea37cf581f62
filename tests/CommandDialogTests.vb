Imports System.Reflection
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports WeatherDownloader

' The command pressed on a map, as ArcMap does: what the dialog shows and what its inputs refuse.
<TestFixture>
Public Class CommandDialogTests

    ''' <summary>
    ''' The map holds only a polyline layer, so the callback that fails the test must never run, and
    ''' exactly one message must come back.
    ''' </summary>
    <Test>
    Public Sub AMapWithoutAPointLayerGivesTheMessage()
        Dim lines As New FeatureLayer("roads", New FeatureClass(esriGeometryType.esriGeometryPolyline, New Fields(New Field("Shape", esriFieldType.esriFieldTypeGeometry))))
        Dim messages As List(Of String) = Click(NewApplication(lines), Sub(form) Assert.Fail("the dialog opened"), True)
        Assert.That(messages, Has.Count.EqualTo(1))
        Assert.That(messages(0), Does.StartWith("Point feature class is required"))
    End Sub

    ''' <summary>
    ''' The roads polyline layer is not offered. The ID lists are not wells' fields, which are Code
    ''' and Depth, so they come from stations, the first point layer. The export path defaults to
    ''' weather_downloader.mdb in the current directory, and the advanced WSDL box holds eight
    ''' entries.
    ''' </summary>
    <Test>
    Public Sub TheDialogOpensFilledFromTheMap()
        Dim lines As New FeatureLayer("roads", New FeatureClass(esriGeometryType.esriGeometryPolyline, New Fields(New Field("Shape", esriFieldType.esriFieldTypeGeometry))))
        Dim shown As New List(Of Object)
        Click(NewApplication(lines, Stations(), PointLayer("wells", "GCS_North_American_1983", "Code,Depth", New Object() {-100, 30, "w1", 5})),
              Sub(form) shown.AddRange({form.input_layer.Items.Cast(Of String).ToArray(), form.ID_field.Items.Cast(Of String).ToArray(), form.ID_field.Text,
                                        form.USGS_ID_Field.Text, form.USGS_GW_ID_Field.Text, form.exportpath.Text, form.AdvWSDL_box.Items.Count}), False)
        Assert.That(shown, Iz.EqualTo({New String() {"stations", "wells"}, New String() {"HydroID", "HydroCode", "WellCode"}, "HydroID",
                                       "HydroCode", "HydroCode", CurDir() & "\weather_downloader.mdb", 8}))
    End Sub

    ''' <summary>
    ''' Selecting index 1, wells, refills the field lists from that layer, so both the ID and the
    ''' USGS ID boxes now show its first field, Code.
    ''' </summary>
    <Test>
    Public Sub PickingAnotherLayerFillsItsFields()
        Dim shown As New List(Of Object)
        Click(NewApplication(Stations(), PointLayer("wells", "GCS_North_American_1983", "Code,Depth", New Object() {-100, 30, "w1", 5})),
              Sub(form)
                  form.input_layer.SelectedIndex = 1
                  shown.AddRange({form.USGS_GW_ID_Field.Items.Cast(Of String).ToArray(), form.ID_field.Text, form.USGS_ID_Field.Text})
              End Sub, False)
        Assert.That(shown, Iz.EqualTo({New String() {"Code", "Depth"}, "Code", "Code"}))
    End Sub

    ''' <summary>
    ''' Drives the file dialog itself, because Browse_button's click returns only once that dialog
    ''' has closed. A timer started before the click does the choosing, and its ticks run inside the
    ''' dialog's own message loop.
    ''' </summary>
    <Test>
    Public Sub BrowseSetsThePathChosenInTheFileDialog()
        Dim geodatabase As String = NewGeodatabase()
        Dim chosen As String = Nothing
        Click(NewApplication(Stations()),
              Sub(form)
                  Dim dialog As FileDialog = form.OpenFileDialog1
                  ' Reads private fields of FileDialog by reflection. If a field name is not
                  ' found, GetField gives Nothing and the call fails with a
                  ' NullReferenceException.
                  Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                  Dim chooser As New Timer With {.Interval = 50}
                  AddHandler chooser.Tick, Sub()
                                               ' A tick can come before the dialog's form is shown,
                                               ' and then it waits for the next one.
                                               If Not CType(field("form"), Form).Visible Then Return
                                               ' Stopped before the button is pressed, so that no
                                               ' later tick types the path again.
                                               chooser.Stop()
                                               CType(field("fileNameComboBox"), ComboBox).Text = geodatabase
                                               CType(field("openSaveButton"), Button).PerformClick()
                                           End Sub
                  chooser.Start()
                  form.Browse_button.PerformClick()
                  chosen = form.exportpath.Text
              End Sub, False)
        Assert.That(chosen, Iz.EqualTo(geodatabase))
    End Sub

    ''' <summary>
    ''' Even with a valid path and a variable checked, the dialog that is not run must leave no
    ''' status message and the geodatabase with exactly one row.
    ''' </summary>
    <Test>
    Public Sub CancelWritesNothing()
        Dim geodatabase As String = NewGeodatabase()
        Dim messages As List(Of String) = Click(NewApplication(Stations()),
                                                Sub(form)
                                                    form.exportpath.Text = geodatabase
                                                    form.D_maxtemp.Checked = True
                                                End Sub, False)
        Assert.That(messages, Iz.Empty)
        Assert.That(Rows(geodatabase), Has.Length.EqualTo(1))
    End Sub

    ''' <summary>
    ''' Each case gives one wrong input and expects exactly its one message, leading space included.
    ''' With geodatabase C:\g.mdb, the pattern {0}.txt gives C:\g.mdb.txt, which fails the .mdb
    ''' check, and {0}.missing.mdb gives C:\g.mdb.missing.mdb, which ends in .mdb but does not
    ''' exist.
    ''' </summary>
    <TestCase("", "{0}", " Error: FeatureClass does not have an integer field that can serve as an identifier field.")>
    <TestCase("HydroID", "{0}.txt", " Error: .mdb file not selected.")>
    <TestCase("HydroID", "{0}.missing.mdb", " Error: .mdb file does not exist.")>
    Public Sub AWrongInputGivesItsMessageAndWritesNothing(ByVal idField As String, ByVal path As String, ByVal message As String)
        Dim geodatabase As String = NewGeodatabase()
        Dim messages As List(Of String) = Click(NewApplication(Stations()),
                                                Sub(form)
                                                    ' The selection is cleared first, so that the box
                                                    ' holds only the text set next, even when that text
                                                    ' is empty.
                                                    form.ID_field.SelectedIndex = -1
                                                    form.ID_field.Text = idField
                                                    form.exportpath.Text = String.Format(path, geodatabase)
                                                    form.D_maxtemp.Checked = True
                                                End Sub, True)
        Assert.That(messages, Iz.EqualTo({message}))
        ' A refused input must write nothing, so the row count stays at one.
        Assert.That(Rows(geodatabase), Has.Length.EqualTo(1))
    End Sub

    ''' <summary>
    ''' The same application is pressed twice, first with a path that is not an .mdb. The second
    ''' dialog must list stations once, not again after the entries of the first opening.
    ''' </summary>
    <Test>
    Public Sub PressedAgainAfterAWrongInputTheDialogListsEachLayerOnce()
        Dim app As ESRI.ArcGIS.Framework.Application = NewApplication(Stations())
        Click(app, Sub(form) form.exportpath.Text = "ts.txt", True)
        Dim layers As String() = Nothing
        Click(app, Sub(form) layers = form.input_layer.Items.Cast(Of String).ToArray(), False, True)
        Assert.That(layers, Iz.EqualTo({"stations"}))
    End Sub

End Class
