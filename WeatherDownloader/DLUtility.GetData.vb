' Downloads time series from WaterOneFlow web services and appends them to the TimeSeries table of
' an Access database. GetData walks every feature of the layer chosen on the shared form. For each
' one it builds a five-string request from the point's coordinates or a station ID plus the form's
' dates. It then writes one row per returned value, or a single row with null date and value when
' nothing came back. GetData_for_other makes one call with the service, method and parameters that
' OnClick copied into the class fields, and writes all values under one typed feature ID. Both
' read the form through g_TSForm and the database path from its export box, so the form must be
' filled before either runs.
Imports HydroObjects
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Catalog.DAReader
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.CatalogUIUtilities
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.DataSourcesOleDB
Imports ESRI.ArcGIS.DataSourcesRaster


Partial Public Class DLUtility


  ''' <summary>
  ''' Returns no value; its effect is the rows added to TimeSeries and the Unavailable_Stations
  ''' count. tssource picks which request block runs, and parametercode becomes the TSTypeID for
  ''' every source except UNIDATA.
  ''' </summary>
  Private Function GetData(ByVal parametercode As Long, ByVal tssource As String, ByVal parametername As String) As String

    Dim mxdoc As IMxDocument
    Dim pQueryFilter As ESRI.ArcGIS.Geodatabase.IQueryFilter = New ESRI.ArcGIS.Geodatabase.QueryFilterClass
    Dim proxy As New HydroObjects.WebServiceWrapper


    Try

      ' CDate on these texts runs inside the loop but outside the inner Try blocks, so a date that
      ' won't parse ends the whole call through the outer Catch, after any earlier features were
      ' already flushed.
      Dim myTSForm As TimeSeries_Downloader = g_TSForm 'stash the reference to calling form in a variable
      Dim starttext As String = myTSForm.Startdate_box.Text
      Dim endtext As String = myTSForm.Enddate_box.Text

      ' Streamflow and groundwater have their own date boxes; DAYMET uses the first pair and
      ' UNIDATA sends no dates at all.
      Dim USGS_starttext As String = myTSForm.USGS_Startdate_Box.Text
      Dim USGS_endtext As String = myTSForm.USGS_Enddate_Box.Text

      Dim USGS_GW_starttext As String = myTSForm.USGS_GW_Startdate_Box.Text
      Dim USGS_GW_endtext As String = myTSForm.USGS_GW_Enddate_Box.Text


      'VARIABLES
      Dim longitude As Double
      Dim latitude As Double
      Dim i As Long
      Dim subarray() As String
      Dim response As Object
      Dim values As Object


      Dim inputLayer As IFeatureLayer
      Dim inputFeatureClass As IFeatureClass
      Dim pFeature As IFeature
      Dim Station As String
      Dim FeatureID As Long
      Dim station_num As Integer
      Dim point As IPoint
      Dim TimeSeriesTable As ITable
      Dim pFeatureCursor As IFeatureCursor
      Dim pRowBuff As IRowBuffer
      Dim pCursor As ICursor
      Dim pWorkspaceFact As IWorkspaceFactory
      Dim pFeatureWorkspace As IFeatureWorkspace
      Dim mdb_path As String
      Dim ID_field As Long
      Dim FeatureID_Field As Long
      Dim TSTypeID_Field As Long
      Dim TSDateTime_Field As Long
      Dim TSValue_Field As Long
      Dim USGS_ID_field As Long
      Dim USGS_GW_ID_field As Long
      Dim Myrow As IRow
      Dim NumFeatures As Integer


      mxdoc = m_app.Document


      ' The layer is picked by combo box position, so LayerList and input_layer must list layers
      ' in the same order.
      inputLayer = LayerList(myTSForm.input_layer.SelectedIndex)
      inputFeatureClass = inputLayer.FeatureClass
      station_num = 0


      pFeatureCursor = inputFeatureClass.Update(Nothing, False)
      pFeature = pFeatureCursor.NextFeature


      'access database parameters
      mdb_path = myTSForm.exportpath.Text


      'open up mdb workspace and table
      pWorkspaceFact = New AccessWorkspaceFactory
      ' OnClick has already checked that this path ends in MDB and that the file exists.
      pFeatureWorkspace = pWorkspaceFact.OpenFromFile(mdb_path, 0)


      'open up TS table for appending
      TimeSeriesTable = pFeatureWorkspace.OpenTable("TimeSeries")
      pCursor = TimeSeriesTable.Update(Nothing, False)
      Myrow = pCursor.NextRow
      pRowBuff = TimeSeriesTable.CreateRowBuffer
      ' FindField returns -1 for a name the table lacks; the positions are kept so every row
      ' buffer write below addresses its column by index.
      FeatureID_Field = TimeSeriesTable.Fields.FindField("FeatureID")
      TSTypeID_Field = TimeSeriesTable.Fields.FindField("TSTypeID")
      TSDateTime_Field = TimeSeriesTable.Fields.FindField("TSDateTime")
      TSValue_Field = TimeSeriesTable.Fields.FindField("TSValue")

      'open up input FC     
      ID_field = inputFeatureClass.Fields.FindField(myTSForm.ID_field.Text)  'fields are 0 based
      ' These station ID columns are read only by the USGS blocks, so for DAYMET and UNIDATA the
      ' names on the form need not match a field.
      USGS_ID_field = inputFeatureClass.Fields.FindField(myTSForm.USGS_ID_Field.Text)
      USGS_GW_ID_field = inputFeatureClass.Fields.FindField(myTSForm.USGS_GW_ID_Field.Text)
      NumFeatures = 0
      ' The total is used only in the status bar text "location n of N".
      NumFeatures = inputFeatureClass.FeatureCount(pQueryFilter)
      pFeature = Nothing
      pFeatureCursor = Nothing


      'loop through all the records and store them in variables
      pFeatureCursor = inputFeatureClass.Update(Nothing, False)
      pFeature = pFeatureCursor.NextFeature
      ' Reset at each call, so after several sources OnClick sees the count from the last GetData
      ' call only.
      Unavailable_Stations = 0

      Do While Not pFeature Is Nothing


        station_num += 1

        ' The shape is used as a point, so the layer must hold point features; X and Y are taken
        ' as longitude and latitude.
        point = pFeature.Shape
        HighlightShape(mxdoc.ActiveView, pFeature.Shape)
        ' Lets ArcMap redraw the highlight and the status bar, since the web calls below block the
        ' UI thread.
        System.Windows.Forms.Application.DoEvents()

        m_app.StatusBar.Message(0) = "Processing location " & station_num & " of " & NumFeatures & " for " & parametername
        ' Written later through CInt, so the ID field's values must fit an Integer.
        FeatureID = pFeature.Value(ID_field)


        longitude = point.X
        latitude = point.Y

        ' Only DAYMET and UNIDATA send coordinates, so only they need the layer in this geographic
        ' system. Exit Try leaves the whole method body, so the remaining features are skipped,
        ' while rows already flushed stay.
        If pFeature.Shape.SpatialReference.Name <> "GCS_North_American_1983" And tssource <> "USGS" And tssource <> "USGS_GW" Then
          MsgBox("Weather Downloader currently works with point layers in geographic coordinates (i.e. decimal degrees) only.  Please project the selected layer into GCS_North_American_1983 and then rerun Weather Downloader again.  Thank you")
          Exit Try
        End If

        ' Station starts as the coordinate pair; the USGS blocks replace it with the feature's
        ' station number.
        Station = longitude & ", " & latitude
        'if there's DAYMET in the coverage (surrounding US), then
        If tssource = "DAYMET" Then

          ' Each source fills the same five slots: location, variable, start date, end date and an
          ' empty last slot.
          ReDim subarray(4)
          subarray(0) = "GEOM:POINT(" & longitude & " " & latitude & ")"
          subarray(1) = "DAYMET:" & parametercode

          ' Dates go out as year-month-day; Right("0" & n, 2) pads single digits, e.g. 3 March
          ' 2005 gives 2005-03-03.
          subarray(2) = CDate(starttext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(starttext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(starttext).Day, 2)
          subarray(3) = CDate(endtext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(endtext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(endtext).Day, 2)
          subarray(4) = ""

          Try
            ' A failed call or a response without values leaves values as Nothing. The write step
            ' then counts the station as unavailable instead of stopping the loop.
            response = proxy.InvokeCall("http://water.sdsc.edu/wateroneflow/DAYMET/Service.asmx?WSDL", "DAYMET", "GetValuesObject", subarray, True)
            values = response.timeSeries.values.Value
          Catch ex As Exception
            values = Nothing
          End Try
        End If

        'if there's NAM12K in the coverage (maxtemp, mintemp, avgtemp, precip, vapor, longwaveradflux, totpsfccloudcvr), then
        If tssource = "UNIDATA" Then
          ReDim subarray(4)
          subarray(0) = "GEOM:POINT(" & longitude & " " & latitude & ")"
          ' UNIDATA asks for one fixed variable with no date range, whatever parameter OnClick
          ' passed, and its rows are stored under TSTypeID 8.
          subarray(1) = "UNIDATA:1"
          subarray(2) = ""
          subarray(3) = ""
          subarray(4) = ""

          Try
            response = proxy.InvokeCall("http://water.sdsc.edu/wateroneflow/NAM12k/Service.asmx?WSDL", "NAM12KM", "GetValuesObject", subarray, True)
            values = response.timeSeries.values.Value
          Catch ex As Exception
            values = Nothing
          End Try
        End If

        'If there's usgs water services coverage in the entire world (just a limited number of stations), 
        If tssource = "USGS" Then
          ReDim subarray(4)

          ' The NWIS request is keyed by this station number from the form's field, not by the
          ' point's coordinates.
          Station = pFeature.Value(USGS_ID_field)

          subarray(0) = "NWIS:" & Station
          subarray(1) = "NWIS:00060"
          subarray(2) = CDate(USGS_starttext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_starttext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_starttext).Day, 2)
          subarray(3) = CDate(USGS_endtext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_endtext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_endtext).Day, 2)
          subarray(4) = ""

          Try
            response = proxy.InvokeCall("http://water.sdsc.edu/wateroneflow/NWIS/DailyValues.asmx?WSDL", "NWISDailyValues", "GetValuesObject", subarray, True)
            values = response.timeSeries.values.Value
          Catch ex As Exception
            values = Nothing
          End Try
        End If

        If tssource = "USGS_GW" Then
          ReDim subarray(4)

          Station = pFeature.Value(USGS_GW_ID_field)

          subarray(0) = "NWIS:" & Station
          subarray(1) = "NWIS:72019"
          subarray(2) = CDate(USGS_GW_starttext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_GW_starttext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_GW_starttext).Day, 2)
          subarray(3) = CDate(USGS_GW_endtext).Year & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_GW_endtext).Month, 2) & "-" & Microsoft.VisualBasic.Right("0" & CDate(USGS_GW_endtext).Day, 2)
          subarray(4) = ""

          Try
            response = proxy.InvokeCall("http://water.sdsc.edu/wateroneflow/NWIS/Groundwater.asmx?wsdl", "NWISGroundWater", "GetValuesObject", subarray, True)
            values = response.timeSeries.values.Value
          Catch ex As Exception
            values = Nothing
          End Try
        End If

        'FINALLY!  WRITE OUTPUTS TO MDB
        If values Is Nothing Then
          ' Missing data still leaves a trace: one row with the feature's ID and type but null
          ' date and value, which the final message points the user to.
          Unavailable_Stations = Unavailable_Stations + 1
          System.Windows.Forms.Application.DoEvents()
          m_app.StatusBar.Message(0) = "Could not load time series for station.  Skipping to next station."
          ' Each feature gets its own buffered insert cursor, flushed at the end of the loop body.
          pCursor = TimeSeriesTable.Insert(True)
          pRowBuff.Value(FeatureID_Field) = CInt(FeatureID)
          If tssource = "UNIDATA" Then
            pRowBuff.Value(TSTypeID_Field) = 8
          Else
            pRowBuff.Value(TSTypeID_Field) = CInt(parametercode)
          End If
          pRowBuff.Value(TSDateTime_Field) = System.DBNull.Value
          pRowBuff.Value(TSValue_Field) = System.DBNull.Value
          pCursor.InsertRow(pRowBuff)

        Else

          pCursor = TimeSeriesTable.Insert(True)
          ' values is zero-based, so UBound gives the last index; e.g. 365 daily values run i from
          ' 0 to 364, one row each.
          For i = 0 To UBound(values, 1)

            ' The same row buffer is refilled and inserted for every value, so each field must be
            ' set again on each pass.
            pRowBuff.Value(FeatureID_Field) = CInt(FeatureID)


            If tssource = "UNIDATA" Then
              pRowBuff.Value(TSTypeID_Field) = 8
            Else
              pRowBuff.Value(TSTypeID_Field) = CInt(parametercode)
            End If

            ' DateTime and Value are read late-bound from each returned element; a value CDbl
            ' can't convert throws and ends the call through the outer Catch.
            pRowBuff.Value(TSDateTime_Field) = CDate(values(i).DateTime)
            pRowBuff.Value(TSValue_Field) = CDbl(values(i).Value)

            pCursor.InsertRow(pRowBuff)


          Next

        End If
        ' The buffered insert cursor writes its rows to the table only when flushed.
        pCursor.Flush()

        ' The loop ends when the cursor returns Nothing after the last feature.
        pFeature = pFeatureCursor.NextFeature

      Loop
      pFeature = Nothing
      pFeatureCursor = Nothing

      pWorkspaceFact = Nothing
      pFeatureWorkspace = Nothing
      Myrow = Nothing
      pCursor = Nothing
      TimeSeriesTable = Nothing

      myTSForm = Nothing

    Catch ex As Exception
      ' Errors are shown but not rethrown, so OnClick goes on with the next checked source.
      MsgBox(ex.Message)
    End Try

    ' Runs after the Try, so it also runs when an error was caught or the coordinate check left.
    DeleteElementWithName("Renrorel's Very Special Point Shape", mxdoc.ActiveView)

  End Function
  ''' <summary>
  ''' Makes a single request to the service typed on the form, using the class fields OnClick sets
  ''' just before this call, and writes every returned value under AdvHydroID. Unlike GetData it
  ''' walks no features and draws nothing.
  ''' </summary>
  Private Function GetData_for_other(ByVal parametercode As Long, ByVal tssource As String, ByVal parametername As String) As String

    Dim proxy As New HydroObjects.WebServiceWrapper

    Try

      Dim myTSForm As TimeSeries_Downloader = g_TSForm 'stash the reference to calling form in a variable


      'index and parameter variables
      Dim i As Long
      Dim subarray() As String
      Dim response As Object
      Dim values As Object

      'variables used to write ts data to database
      Dim TimeSeriesTable As ITable
      Dim pCursor As ICursor
      Dim pRowBuff As IRowBuffer
      Dim Myrow As IRow
      Dim pFeatureWorkspace As IFeatureWorkspace
      Dim mdb_path As String

      Dim FeatureID_Field As Long
      Dim TSTypeID_Field As Long
      Dim TSDateTime_Field As Long
      Dim TSValue_Field As Long


      'access database parameters
      mdb_path = myTSForm.exportpath.Text
      Dim pWorkspaceFact As IWorkspaceFactory

      pWorkspaceFact = New AccessWorkspaceFactory
      ' Opens the same database GetData uses, so rows from both land in one TimeSeries table.
      pFeatureWorkspace = pWorkspaceFact.OpenFromFile(mdb_path, 0)


      'open tables for adding to database
      TimeSeriesTable = pFeatureWorkspace.OpenTable("TimeSeries")
      pCursor = TimeSeriesTable.Update(Nothing, False)
      Myrow = pCursor.NextRow
      pRowBuff = TimeSeriesTable.CreateRowBuffer
      FeatureID_Field = TimeSeriesTable.Fields.FindField("FeatureID")
      TSTypeID_Field = TimeSeriesTable.Fields.FindField("TSTypeID")
      TSDateTime_Field = TimeSeriesTable.Fields.FindField("TSDateTime")
      TSValue_Field = TimeSeriesTable.Fields.FindField("TSValue")

      Dim FeatureID As Integer
      ' The feature ID is the number typed on the form, not one read from a layer.
      FeatureID = AdvHydroID
      ReDim subarray(4)
      ' The five typed parameters go out as they are, in order, with no formatting of dates or
      ' locations.
      subarray(0) = AdvParam(0)
      subarray(1) = AdvParam(1)
      subarray(2) = AdvParam(2)
      subarray(3) = AdvParam(3)
      subarray(4) = AdvParam(4)


      ' The call has no Try of its own: a failure goes straight to the outer Catch and no
      ' placeholder row is written.
      response = proxy.InvokeCall(AdvWSDL, AdvWSName, AdvMethod, subarray, True)

      values = response.timeSeries.values.Value
      ' An empty result becomes an error, so the user sees a message rather than a run that adds
      ' nothing.
      If values Is Nothing Then
        Throw New Exception("Could not load time series")
      End If

      pCursor = TimeSeriesTable.Insert(True)
      For i = 0 To UBound(values, 1)
        pRowBuff.Value(FeatureID_Field) = FeatureID
        ' parametercode here is AdvTSTypeID from OnClick, so the typed type ID labels these rows.
        pRowBuff.Value(TSTypeID_Field) = CInt(parametercode)
        pRowBuff.Value(TSDateTime_Field) = CDate(values(i).DateTime)
        pRowBuff.Value(TSValue_Field) = CDbl(values(i).Value)
        pCursor.InsertRow(pRowBuff)
      Next
      ' One flush after the loop writes all buffered rows for this request.
      pCursor.Flush()

      pWorkspaceFact = Nothing
      pFeatureWorkspace = Nothing
      Myrow = Nothing
      pCursor = Nothing
      TimeSeriesTable = Nothing

      myTSForm = Nothing


    Catch ex As Exception
      MsgBox(ex.Message)
    End Try

  End Function
End Class
