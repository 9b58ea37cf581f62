Imports ESRI.ArcGIS.Carto
Imports WeatherDownloader

' OK pressed over the sample stations, with the WaterOneFlow stand-in as the HTTP proxy (tests/run.sh
' starts it): the rows written into TimeSeries, each FeatureID, TSTypeID, TSDateTime, TSValue.
<TestFixture>
Public Class DownloadTests

    ''' <summary>
    ''' Presses OK through Click and sets the export path before the test's own choices, so every
    ''' download writes into the given geodatabase. Returns the texts of the message boxes that
    ''' Click closed.
    ''' </summary>
    Private Function Download(ByVal layer As ILayer, ByVal geodatabase As String, ByVal choose As Action(Of TimeSeries_Downloader)) As List(Of String)
        Return Click(NewApplication(layer), Sub(form)
                                                form.exportpath.Text = geodatabase
                                                choose(form)
                                            End Sub, True)
    End Function

    ''' <summary>
    ''' Builds one expected row in the shape that Rows returns. The day is parsed with the invariant
    ''' culture, so "1990-01-02" and "2026-12-14T03:00:00" give the same Date whatever the machine's
    ''' locale.
    ''' </summary>
    Private Function Row(ByVal featureID As Integer, ByVal tsTypeID As Integer, ByVal day As String, ByVal value As Double) As Object()
        Return New Object() {featureID, tsTypeID, Date.Parse(day, Globalization.CultureInfo.InvariantCulture), value}
    End Function

    ''' <summary>
    ''' A station without data still gets one row, with both date and value as DBNull, so it can be
    ''' compared with the rows that have data.
    ''' </summary>
    Private Function NullRow(ByVal featureID As Integer, ByVal tsTypeID As Integer) As Object()
        Return New Object() {featureID, tsTypeID, DBNull.Value, DBNull.Value}
    End Function

    <Test>
    Public Sub ReplaceEmptiesTheTableFirstAndAppendKeepsItsRows()
        Dim geodatabase As String = NewGeodatabase()
        ' Replace is the default while AppendOption stays unchecked, so the seeded FeatureID 1 row
        ' is gone. Max temperature gives two rows each for 101 and 102 and one null row for 103.
        Download(Stations(), geodatabase, Sub(form) form.D_maxtemp.Checked = True)
        Assert.That(Rows(geodatabase).Select(Function(r) r(0)), Iz.EqualTo({101, 101, 102, 102, 103}))
        Download(Stations(), geodatabase, Sub(form)
                                              form.AppendOption.Checked = True
                                              form.D_maxtemp.Checked = True
                                          End Sub)
        ' With Append, the five new rows follow the five already present, giving ten rows in
        ' OBJECTID order.
        Assert.That(Rows(geodatabase).Select(Function(r) r(0)), Iz.EqualTo({101, 101, 102, 102, 103, 101, 101, 102, 102, 103}))
    End Sub

    <Test>
    Public Sub DeleteAllRecordsEmptiesTheTableNamedOnly()
        Dim geodatabase As String = NewGeodatabase()
        Dim data As New DataSet
        data.ReadXml(geodatabase, XmlReadMode.ReadSchema)
        ' Copy brings over the schema and the seeded row, so Other also starts with one row before
        ' it is emptied.
        Dim other As DataTable = data.Tables("TimeSeries").Copy()
        other.TableName = "Other"
        data.Tables.Add(other)
        data.WriteXml(geodatabase, XmlWriteMode.WriteSchema)
        ' After DeleteAllRecords, TimeSeries must still hold its one row while Other holds none,
        ' showing that the call touches only the named table.
        Assert.That(DeleteAllRecords(geodatabase, "Other"), Iz.True)
        data = New DataSet
        data.ReadXml(geodatabase, XmlReadMode.ReadSchema)
        Assert.That({data.Tables("TimeSeries").Rows.Count, data.Tables("Other").Rows.Count}, Iz.EqualTo({1, 0}))
    End Sub

    <Test>
    Public Sub DaymetWritesEachCheckedVariableOfEachPointBetweenTheDates()
        Dim geodatabase As String = NewGeodatabase()
        Download(Stations(), geodatabase, Sub(form)
                                              form.D_mintemp.Checked = True
                                              form.D_daylength.Checked = True
                                              ' The date text is read as month/day/year, giving
                                              ' 1990-01-02. Rows come grouped by variable: min
                                              ' temperature (2) for every point, then day length
                                              ' (7).
                                              form.Startdate_box.Text = "1/2/1990"
                                          End Sub)
        Assert.That(Rows(geodatabase), Iz.EqualTo({Row(101, 2, "1990-01-02", -10.1), Row(102, 2, "1990-01-02", 8.8), NullRow(103, 2),
                                                   Row(101, 7, "1990-01-02", 34101.4), Row(102, 7, "1990-01-02", 39011.2), NullRow(103, 7)}))
    End Sub

    <Test>
    Public Sub DaymetRefusesALayerInAnotherCoordinateSystem()
        Dim geodatabase As String = NewGeodatabase()
        ' A projected UTM layer is refused with the first message. Iz.Empty also rules out the
        ' seeded FeatureID 1 row, so the table was still emptied before the refusal.
        Dim messages As List(Of String) = Download(Stations("NAD_1983_UTM_Zone_14N"), geodatabase, Sub(form) form.D_maxtemp.Checked = True)
        Assert.That(messages(0), Does.Contain("Please project the selected layer into GCS_North_American_1983"))
        Assert.That(Rows(geodatabase), Iz.Empty)
    End Sub

    <Test>
    Public Sub UnidataWritesTotalPrecipitationAsEight()
        Dim geodatabase As String = NewGeodatabase()
        ' Total precipitation is written under TSTypeID 8, with two three-hourly values for each
        ' station that has data and a null row for 103.
        Download(Stations(), geodatabase, Sub(form) form.U_totprecip.Checked = True)
        Assert.That(Rows(geodatabase), Iz.EqualTo({Row(101, 8, "2026-12-14T00:00:00", 1.25), Row(101, 8, "2026-12-14T03:00:00", 0.5),
                                                   Row(102, 8, "2026-12-14T00:00:00", 1.25), Row(102, 8, "2026-12-14T03:00:00", 0.5), NullRow(103, 8)}))
    End Sub

    <Test>
    Public Sub UsgsStreamflowIsReadByTheGageField()
        Dim geodatabase As String = NewGeodatabase()
        ' The UTM layer that Daymet refuses is accepted here, so streamflow does not require
        ' geographic NAD 1983. Its rows use TSTypeID 9.
        Download(Stations("NAD_1983_UTM_Zone_14N"), geodatabase, Sub(form) form.USGS_DailyStreamFlow.Checked = True)
        Assert.That(Rows(geodatabase), Iz.EqualTo({Row(101, 9, "1995-06-01", 12), Row(101, 9, "1995-06-02", 14),
                                                   Row(102, 9, "1995-06-01", 230), Row(102, 9, "1995-06-02", 251), NullRow(103, 9)}))
    End Sub

    <Test>
    Public Sub UsgsGroundwaterIsReadByTheWellField()
        Dim geodatabase As String = NewGeodatabase()
        Download(Stations(), geodatabase, Sub(form)
                                              form.USGS_GW_level.Checked = True
                                              ' The well field is set to WellCode, yet FeatureID
                                              ' still carries the HydroID values 101 to 103, and
                                              ' the rows use TSTypeID 10.
                                              form.USGS_GW_ID_Field.Text = "WellCode"
                                              form.USGS_GW_Enddate_Box.Text = "12/31/2000"
                                          End Sub)
        Assert.That(Rows(geodatabase), Iz.EqualTo({Row(101, 10, "1996-03-15", 41.3), Row(102, 10, "1996-03-15", 88.2), NullRow(103, 10)}))
    End Sub

    <Test>
    Public Sub AnotherServiceWritesUnderTheTypedTSTypeIDAndHydroID()
        Dim geodatabase As String = NewGeodatabase()
        Download(Stations(), geodatabase, Sub(form)
                                              form.Other_box.Checked = True
                                              ' For another service the rows carry the typed
                                              ' FeatureID 7 and TSTypeID 42 instead of station
                                              ' HydroIDs, and no per-station null rows appear.
                                              form.AdvWSDL_box.SelectedIndex = 1
                                              form.advTSTypeID.Text = "42"
                                              form.AdvHydroID.Text = "7"
                                          End Sub)
        Assert.That(Rows(geodatabase), Iz.EqualTo({Row(7, 42, "2005-09-01", 11), Row(7, 42, "2005-09-02", 10.5)}))
    End Sub

    <Test>
    Public Sub APointWithoutDataIsCountedTheStatusBarFollowsAndTheHighlightIsGone()
        Dim geodatabase As String = NewGeodatabase()
        Dim app As ESRI.ArcGIS.Framework.Application = NewApplication(Stations())
        ' Click is called directly here so the test keeps the application and can inspect its
        ' status bar and map afterwards.
        Dim messages As List(Of String) = Click(app, Sub(form)
                                                         form.exportpath.Text = geodatabase
                                                         form.D_maxtemp.Checked = True
                                                     End Sub, True)
        Assert.That(messages, Has.Count.EqualTo(1))
        ' The elapsed time always shows two decimals, followed by a count of stations without
        ' data; here that count is 1, for station 103.
        Assert.That(messages(0), Does.Match("^Finished with time series download.\r\nWeb access took \d+\.00 seconds.  \r\n\r\n1 station\(s\) did not have data available."))
        Assert.That(Rows(geodatabase).Last(), Iz.EqualTo(NullRow(103, 1)))
        ' One Processing message is expected per point, in order, and the skip message comes only
        ' after the third, because only station 103 lacks data.
        Assert.That(CType(app.StatusBar, ESRI.ArcGIS.Framework.StatusBar).Messages, Iz.EqualTo({
            "Processing location 1 of 3 for max temperature (deg C)", "Processing location 2 of 3 for max temperature (deg C)",
            "Processing location 3 of 3 for max temperature (deg C)", "Could not load time series for station.  Skipping to next station."}))
        Dim graphics As IGraphicsContainer = CType(app.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument).FocusMap
        ' Reset followed by Next returning Nothing means the map's graphics container is empty, so
        ' any highlight drawn during processing was removed.
        graphics.Reset()
        Assert.That(graphics.Next(), Iz.Null)
    End Sub

End Class
