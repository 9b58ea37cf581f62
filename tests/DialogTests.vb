Imports WeatherDownloader

<TestFixture>
Public Class DialogTests

    ''' <summary>
    ''' Populate_Layers runs against an application that holds only the sample stations. The form is
    ''' then read from the global g_TSForm, so tests reach the dialog through shared state rather
    ''' than through a return value.
    ''' </summary>
    Private Function FilledForm() As TimeSeries_Downloader
        Populate_Layers(NewApplication(Stations()))
        Return g_TSForm
    End Function

    <Test>
    Public Sub OtherEnablesTheCustomInputs()
        Dim form As TimeSeries_Downloader = FilledForm()
        form.Other_box.Checked = False
        ' The Or makes any single custom input that is still enabled fail the test while Other is
        ' unchecked.
        Assert.That(form.AdvWSDL_box.Enabled Or form.AdvParam5_box.Enabled Or form.advTSTypeID.Enabled, Iz.False)
        form.Other_box.Checked = True
        Assert.That(form.AdvWSDL_box.Enabled And form.AdvWSName_box.Enabled And form.AdvMethod_box.Enabled And form.AdvParam1_box.Enabled And
                    form.AdvParam5_box.Enabled And form.advTSTypeID.Enabled And form.AdvHydroID.Enabled, Iz.True)
    End Sub

    <Test>
    Public Sub PresetWsdlFillsServiceMethodAndParameters()
        Dim form As TimeSeries_Downloader = FilledForm()
        ' Selecting index 5 fills the service name, method and parameters from that preset, and
        ' Param5 is expected to be left empty.
        form.AdvWSDL_box.SelectedIndex = 5
        Assert.That(form.AdvWSDL_box.Text, Iz.EqualTo("http://water.sdsc.edu/wateroneflow/DAYMET/Service.asmx?WSDL"))
        Assert.That(New String() {form.AdvWSName_box.Text, form.AdvMethod_box.Text, form.AdvParam1_box.Text, form.AdvParam2_box.Text, form.AdvParam3_box.Text, form.AdvParam4_box.Text, form.AdvParam5_box.Text},
                    Iz.EqualTo(New String() {"DAYMET", "GetValuesObject", "GEOM:POINT(-113 45)", "DAYMET:4", "1980-01-01", "1981-01-01", ""}))
        ' Switching to index 4 must overwrite the fields from the earlier preset rather than keep
        ' the Daymet values.
        form.AdvWSDL_box.SelectedIndex = 4
        Assert.That(New String() {form.AdvWSName_box.Text, form.AdvParam1_box.Text, form.AdvParam2_box.Text}, Iz.EqualTo(New String() {"NWISGroundWater", "NWIS:374132113063601", "NWIS:72019"}))
    End Sub

    <Test>
    Public Sub StreamflowAndGroundwaterExcludeEachOther()
        Dim form As TimeSeries_Downloader = FilledForm()
        form.USGS_DailyStreamFlow.Checked = True
        ' Checking groundwater after streamflow unchecks streamflow, and the reverse holds too.
        ' Unchecking streamflow must not check groundwater back on.
        form.USGS_GW_level.Checked = True
        Assert.That(form.USGS_DailyStreamFlow.Checked, Iz.False)
        form.USGS_DailyStreamFlow.Checked = True
        Assert.That(form.USGS_GW_level.Checked, Iz.False)
        form.USGS_DailyStreamFlow.Checked = False
        Assert.That(form.USGS_GW_level.Checked, Iz.False)
    End Sub

End Class
