''' <summary>
''' Prepares the shared downloader form and handles its geodatabase output. Populate_Layers creates
''' the form if needed, lists the focus map's point feature layers and records each in LayerList
''' under its box position. Populate_Fields then reads the layer at the selected position to fill
''' the ID field boxes, so it must run after Populate_Layers. DeleteAllRecords empties a personal
''' geodatabase table, and File_dialog picks the .mdb path.
''' </summary>
Module IO_related
    ''' <summary>
    ''' Single form instance shared by every member here; it is created only in Populate_Layers, so
    ''' the other routines need that call first.
    ''' </summary>
    Public g_TSForm As TimeSeries_Downloader
    ''' <summary>
    ''' Keys are Integer positions in input_layer.Items and values are the matching layers, appended
    ''' together so a combo index works as a key.
    ''' </summary>
    Public LayerList As New SortedList

    Public Sub Populate_Layers(ByVal AppRef As ESRI.ArcGIS.Framework.IApplication)
        If g_TSForm Is Nothing Then
            g_TSForm = New TimeSeries_Downloader
        End If

        'Input Validate/Populate the combo boxes
        'clear the layer list
        LayerList.Clear()

        'clear the layer box and then add layers to combo box
        g_TSForm.input_layer.Items.Clear()
        Dim pMxDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument
        pMxDoc = AppRef.Document

        Dim pMap As ESRI.ArcGIS.Carto.IMap
        Dim pEnumLayer As ESRI.ArcGIS.Carto.IEnumLayer
        Dim pLayerToAdd As ESRI.ArcGIS.Carto.ILayer
        Dim j As Integer


        pMap = pMxDoc.FocusMap

        ' No UID filter and a recursive walk, so layers nested inside group layers are listed too.
        pEnumLayer = pMap.Layers(Nothing, True)

        pEnumLayer.Reset()

        pLayerToAdd = pEnumLayer.Next


        ' j rises only when a layer is accepted, keeping keys contiguous; e.g. a polygon layer
        ' followed by two point layers gives the point layers keys 0 and 1, matching their box
        ' positions.
        j = 0

        Do Until pLayerToAdd Is Nothing
            If TypeOf pLayerToAdd Is ESRI.ArcGIS.Carto.IFeatureLayer Then
                Dim pFeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer
                pFeatureLayer = pLayerToAdd
                If Not pFeatureLayer.FeatureClass Is Nothing Then
                    'Check to ensure it is a point layer
                    If pFeatureLayer.FeatureClass.ShapeType = ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint Then
                        g_TSForm.input_layer.Items.Add(pLayerToAdd.Name)
                        LayerList.Add(j, pLayerToAdd)
                        j = j + 1
                    End If
                End If
            End If
            pLayerToAdd = pEnumLayer.Next
        Loop

        If g_TSForm.input_layer.Items.Count > 0 Then
            g_TSForm.input_layer.SelectedIndex = 0
        Else
            Throw New Exception("Point feature class is required for this command.  No point feature classes found in the current map.")
        End If

        ' The path placeholder is reset on every call, but the service list below is added only
        ' while the box has fewer than two items, so repeated calls on the reused form do not
        ' duplicate it.
        g_TSForm.exportpath.Text = "[Please enter or browse for geodatabase pathname]"

        'Done with the Input Validate/Populate the combo boxes

        If g_TSForm.AdvWSDL_box.Items.Count < 2 Then
            'add wsdls to form
            g_TSForm.AdvWSDL_box.Items.Add("http://www2.tnris.state.tx.us/TexasHIS/ODM_BIO/cuahsi_1_0.asmx?WSDL")

            'Include a group of NWIS sites
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/NWIS/DailyValues.asmx?wsdl")
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/NWIS/Data.asmx?WSDL")
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/NWIS/UnitValues.asmx?WSDL")
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/NWIS/Groundwater.asmx?WSDL")

            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/DAYMET/Service.asmx?WSDL")
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/MODIS/Service.asmx?WSDL")
            g_TSForm.AdvWSDL_box.Items.Add("http://water.sdsc.edu/wateroneflow/NAM12k/Service.asmx?WSDL")
        End If


    End Sub

    Public Sub Populate_Fields()
        Dim i As Integer

        Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass
        Dim pFeatureLayer As ESRI.ArcGIS.Carto.IFeatureLayer

        ' With nothing selected the key -1 is absent, so the lookup yields Nothing.
        pFeatureLayer = LayerList.Item(g_TSForm.input_layer.SelectedIndex)

        pFeatureClass = pFeatureLayer.FeatureClass

        g_TSForm.ID_field.Items.Clear()

        g_TSForm.USGS_ID_Field.Items.Clear()
        g_TSForm.USGS_GW_ID_Field.Items.Clear()

        For i = 0 To pFeatureClass.Fields.FieldCount - 1
            ' A field named Shape goes into no box; a geometry field under another name still
            ' reaches both USGS boxes but not ID_field.
            If pFeatureClass.Fields.Field(i).Name <> "Shape" Then
                g_TSForm.USGS_ID_Field.Items.Add(pFeatureClass.Fields.Field(i).Name)
                g_TSForm.USGS_GW_ID_Field.Items.Add(pFeatureClass.Fields.Field(i).Name)

                If Not pFeatureClass.Fields.Field(i).Type = ESRI.ArcGIS.Geodatabase.esriFieldType.esriFieldTypeGeometry Then
                    g_TSForm.ID_field.Items.Add(pFeatureClass.Fields.Field(i).Name)
                End If
            End If
            If pFeatureClass.Fields.Field(i).Name = "HydroID" Then
                g_TSForm.ID_field.Text = "HydroID"
            End If
        Next i

        ' The first listed field is the default only when no HydroID field was found; e.g. fields
        ' OBJECTID, Shape, Name give OBJECTID.
        If g_TSForm.ID_field.Items.Count > 0 And Not g_TSForm.ID_field.Text = "HydroID" Then
            g_TSForm.ID_field.Text = g_TSForm.ID_field.Items.Item(0)
        End If

        ' Item(0) needs at least one non-Shape field. A case-insensitive match such as HYDROCODE
        ' overrides the default, but the text is set to the fixed spelling HydroCode.
        g_TSForm.USGS_ID_Field.Text = g_TSForm.USGS_ID_Field.Items.Item(0)
        For i = 0 To g_TSForm.USGS_ID_Field.Items.Count - 1
            If UCase(g_TSForm.USGS_ID_Field.Items.Item(i)) = "HYDROCODE" Then
                g_TSForm.USGS_ID_Field.Text = "HydroCode"
            End If
        Next

        g_TSForm.USGS_GW_ID_Field.Text = g_TSForm.USGS_GW_ID_Field.Items.Item(0)
        For i = 0 To g_TSForm.USGS_GW_ID_Field.Items.Count - 1
            If UCase(g_TSForm.USGS_GW_ID_Field.Items.Item(i)) = "HYDROCODE" Then
                g_TSForm.USGS_GW_ID_Field.Text = "HydroCode"
            End If
        Next

    End Sub

    Public Function DeleteAllRecords(ByVal GDBName As String, ByVal TableName As String) As Boolean
        ' Stays False until the delete completes; with no error handling, failures surface as
        ' exceptions rather than as a False result.
        DeleteAllRecords = False

        'This function is used to prepare a tables for QA/QC
        Dim pFeatureWorkspace As ESRI.ArcGIS.Geodatabase.IFeatureWorkspace
        Dim pWorkspaceFact As ESRI.ArcGIS.Geodatabase.IWorkspaceFactory
        'Open the mdb
        pWorkspaceFact = New ESRI.ArcGIS.DataSourcesGDB.AccessWorkspaceFactory
        pFeatureWorkspace = pWorkspaceFact.OpenFromFile(GDBName, 0)

        'delete all rows of the named table
        Dim pTable As ESRI.ArcGIS.Geodatabase.ITable
        Dim RowQueryFilter As ESRI.ArcGIS.Geodatabase.IQueryFilter

        pTable = pFeatureWorkspace.OpenTable(TableName)
        RowQueryFilter = New ESRI.ArcGIS.Geodatabase.QueryFilter
        Dim OIDFieldName As String = pTable.OIDFieldName
        ' The object ID converted to text can never equal the literal, so every row matches; e.g.
        ' OID 42 becomes '42', which differs, and the row is deleted.
        RowQueryFilter.WhereClause = "cstr(" & OIDFieldName & ") <> 'You will never get this string'"
        pTable.DeleteSearchedRows(RowQueryFilter)

        DeleteAllRecords = True
        pWorkspaceFact = Nothing
        pFeatureWorkspace = Nothing
        pTable = Nothing
    End Function

    Public Sub File_dialog()
        'From the help files for c#
        g_TSForm.OpenFileDialog1.InitialDirectory = CurDir()
        g_TSForm.OpenFileDialog1.Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so the mdb filter is preselected; RestoreDirectory puts the
        ' process working directory back after the dialog closes.
        g_TSForm.OpenFileDialog1.FilterIndex = 1
        g_TSForm.OpenFileDialog1.RestoreDirectory = True

        If g_TSForm.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' On cancel the path box keeps its earlier text.
            g_TSForm.exportpath.Text = g_TSForm.OpenFileDialog1.FileName
        End If
    End Sub

End Module
