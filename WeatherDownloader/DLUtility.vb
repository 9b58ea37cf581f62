' Registers a COM command for ArcMap that opens the downloader form, checks its settings, empties
' the target table when asked, and then runs the download routines once per checked data source.
' OnCreate keeps the application handed in by ArcMap, which OnClick and the download routines use
' for the document, the status bar and the layer list. The form lives in g_TSForm and is reused
' across clicks. The Adv fields carry the user-named service's settings from OnClick into
' GetData_for_other, and Unavailable_Stations carries the missing-data count back to OnClick.
Imports System.Runtime.InteropServices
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


''' <summary>
''' Fixed class, interface and event IDs give the command the same COM identity every time it is
''' registered.
''' </summary>
<ComClass("C73E004F-3A66-4289-BA2E-F626E73B0B0A", "ADE7629A-B42B-4462-918E-E4438943919B", "C8C96807-A01D-4EBC-8AD7-C63F7BCC4766")> _
Public Class DLUtility
  Implements ESRI.ArcGIS.SystemUI.ICommand


#Region " Method/Function Template "
  ''' <summary>
  ''' Set only when OnCreate receives an ArcMap application; otherwise it stays Nothing.
  ''' </summary>
  Private m_app As ESRI.ArcGIS.Framework.IApplication


  Private m_pMouseCursor As IMouseCursor

#End Region

#Region " COM Registration Function(s) "
  <ComRegisterFunction(), ComVisible(False)> _
  Public Shared Sub RegisterFunction(ByVal sKey As String)
    ' sKey arrives as a full registry path; removing 18 characters strips "HKEY_CLASSES_ROOT\",
    ' e.g. HKEY_CLASSES_ROOT\CLSID\{...} becomes CLSID\{...}, which OpenSubKey resolves under
    ' ClassesRoot.
    Dim key As String = String.Concat(sKey.Remove(0, 18), "\Implemented Categories")
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, True)
    If Not regKey Is Nothing Then
      ' Adds the component category key under the class; if the class key is not found, nothing is
      ' written.
      regKey.CreateSubKey("{B56A7C42-83D4-11D2-A2E9-080009B6F22B}")
    End If
  End Sub
  <ComUnregisterFunction(), ComVisible(False)> _
  Public Shared Sub UnregisterFunction(ByVal sKey As String)
    Dim key As String = String.Concat(sKey.Remove(0, 18), "\Implemented Categories")
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, True)
    If Not regKey Is Nothing Then
      ' Removes the same category key that registration added.
      regKey.DeleteSubKey("{B56A7C42-83D4-11D2-A2E9-080009B6F22B}")
    End If

  End Sub

#End Region

  Private wsp As New Thinktecture.Tools.Web.Services.DynamicProxy.DynamicWebServiceProxy()
  ''' <summary>
  ''' Five slots, 0 to 4, matching the five request parameters GetData_for_other sends.
  ''' </summary>
  Private AdvParam(4) As String
  Private AdvWSName As String
  Private AdvWSDL As String
  Private AdvMethod As String
  Private AdvParamCount As Integer
  ''' <summary>
  ''' AdvTSTypeID and AdvHydroID come from text boxes through CInt, so text that isn't a number
  ''' raises an error in OnClick before the other service is called.
  ''' </summary>
  Private AdvTSTypeID As Integer
  Private AdvHydroID As Integer
  ''' <summary>
  ''' Set by GetData and read by OnClick for the final message.
  ''' </summary>
  Private Unavailable_Stations As Integer

#Region " ICommand "
  ReadOnly Property Bitmap() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.Bitmap
    Get

      Return 0
    End Get
  End Property
  ReadOnly Property Caption() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Caption
    Get

      Return "Weather Downloader"
    End Get
  End Property
  ReadOnly Property Category() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Category

    Get

      Return "Time Series Downloader"
    End Get
  End Property
  ReadOnly Property Checked() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Checked
    Get

      Return False
    End Get
  End Property

  ''' <summary>
  ''' Always enabled; OnClick itself checks whether the form's settings are usable.
  ''' </summary>
  ReadOnly Property Enabled() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Enabled
    Get

      Return True
    End Get
  End Property
  ReadOnly Property HelpContextID() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.HelpContextID
    Get

      Return 0
    End Get
  End Property
  ReadOnly Property HelpFile() As String Implements ESRI.ArcGIS.SystemUI.ICommand.HelpFile
    Get

      Return Nothing
    End Get
  End Property
  ReadOnly Property Message() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Message
    Get

      Return "Downloads time series of weather data and writes the result to TimeSeries table"
    End Get
  End Property
  ReadOnly Property Name() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Name
    Get

      Return "WeatherDownloader_DLUtility"
    End Get
  End Property

  ''' <summary>
  ''' Runs one download session: show the form, validate it, optionally empty the table, fetch each
  ''' checked source in a fixed order, then report the elapsed time.
  ''' </summary>
  Public Sub OnClick() Implements ESRI.ArcGIS.SystemUI.ICommand.OnClick
    Dim mdb_path As String
    Dim runtimeHours As Integer
    Dim msg As String
    Dim runtimeMinutes As Integer
    Dim parametercode As Long
    Dim parametername As String
    Dim runtimeSeconds As Integer
    Dim myTable As String
    Dim starttime As Date
    Dim runtimeTotal As Long
    Dim tssource As String

    Try
      ' The form is created once and kept, so its checkboxes and date boxes keep their values
      ' between clicks, while Replace is reset to checked each time.
      If g_TSForm Is Nothing Then
        g_TSForm = New TimeSeries_Downloader
      End If
      Populate_Layers(m_app)
      g_TSForm.ReplaceOption.Checked = True
      g_TSForm.AppendOption.Checked = False
      g_TSForm.exportpath.Text = CurDir() & "\weather_downloader.mdb"
      ' Nothing is downloaded unless the user confirms with OK.
      If g_TSForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
        Exit Sub
      End If

      Dim myTSForm As TimeSeries_Downloader = g_TSForm 'stash the reference to calling form in a variable
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
      m_pMouseCursor = New MouseCursorClass
      m_pMouseCursor.SetCursor(2)
      System.Windows.Forms.Application.DoEvents()
      ' Taken after the dialog closes, so the user's time in the form is not counted in the
      ' reported runtime.
      starttime = Now

      If g_TSForm.ID_field.Text = "" Then
        MsgBox(" Error: FeatureClass does not have an integer field that can serve as an identifier field.")
        Exit Sub
      End If

      mdb_path = myTSForm.exportpath.Text
      ' Compares the last three characters case-insensitively: "C:\data\ts.MDB" passes, while
      ' "ts.accdb" ends in "cdb" and fails.
      If Mid(mdb_path, Len(mdb_path) - 2, 3).ToUpper() <> "MDB" Then
        MsgBox(" Error: .mdb file not selected.")
        Exit Sub
      End If
      If Not System.IO.File.Exists(mdb_path) Then
        MsgBox(" Error: .mdb file does not exist.")
        Exit Sub
      End If

      myTable = "TimeSeries"
      ' Replace empties TimeSeries before any download; with Append the existing rows stay, and a
      ' rerun adds its rows again beside them.
      If myTSForm.ReplaceOption.Checked Then
        DeleteAllRecords(mdb_path, myTable)
      End If

      ' Each checked source runs in turn and writes under its own TSTypeID (1 to 10, or the one typed
      ' for another service), so several sources share one table.
      If myTSForm.D_maxtemp.Checked Then
        tssource = "DAYMET"
        parametername = "max temperature (deg C)"
        parametercode = 1
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_mintemp.Checked Then
        tssource = "DAYMET"
        parametercode = 2
        parametername = "min temperature (deg C)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_avgtemp.Checked Then
        tssource = "DAYMET"
        parametercode = 3
        parametername = "average temperature (deg C)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_precip.Checked Then
        tssource = "DAYMET"
        parametercode = 4
        parametername = "precipitation (cm)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_vapor.Checked Then
        tssource = "DAYMET"
        parametercode = 5
        parametername = "vapor pressure (Pa)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_solar.Checked Then
        tssource = "DAYMET"
        parametercode = 6
        parametername = "solar radiation (W/m-2)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.D_daylength.Checked Then
        tssource = "DAYMET"
        parametercode = 7
        parametername = "day length (s)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.U_totprecip.Checked Then
        tssource = "UNIDATA"
        parametercode = 8
        parametername = "precipitation (kg m-2 or mm)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.USGS_DailyStreamFlow.Checked Then
        tssource = "USGS"
        parametercode = 9
        parametername = "daily streamflow (cfs)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.USGS_GW_level.Checked Then
        tssource = "USGS_GW"
        parametercode = 10
        parametername = "groundwater level (ft below surface)"
        GetData(parametercode, tssource, parametername)
      End If
      If myTSForm.Other_box.Checked Then
        tssource = "OTHER WEBSERVICE"
        parametercode = 999
        parametername = "<user specified parameter>"
        AdvWSName = myTSForm.AdvWSName_box.Text
        AdvWSDL = myTSForm.AdvWSDL_box.Text
        AdvMethod = myTSForm.AdvMethod_box.Text
        AdvParamCount = 0
        AdvParam(0) = myTSForm.AdvParam1_box.Text
        AdvParam(1) = myTSForm.AdvParam2_box.Text
        AdvParam(2) = myTSForm.AdvParam3_box.Text
        AdvParam(3) = myTSForm.AdvParam4_box.Text
        AdvParam(4) = myTSForm.AdvParam5_box.Text
        ' Trim then CInt: " 12 " becomes 12; empty or non-numeric text raises an error that the
        ' Catch below shows, skipping the rest of OnClick.
        AdvTSTypeID = CInt(Trim(myTSForm.advTSTypeID.Text))
        AdvHydroID = CInt(Trim(myTSForm.AdvHydroID.Text))
        ' The typed type ID, not 999, is passed on and becomes the TSTypeID written for these
        ' rows.
        GetData_for_other(AdvTSTypeID, tssource, parametername)
      End If

      ' Hours, minutes and seconds are combined into whole seconds, e.g. 0 h 2 min 5 s gives 125,
      ' with milliseconds dropped.
      runtimeHours = Now.Subtract(starttime).Hours
      runtimeMinutes = Now.Subtract(starttime).Minutes
      runtimeSeconds = Now.Subtract(starttime).Seconds
      runtimeTotal = runtimeHours * 3600 + runtimeMinutes * 60 + runtimeSeconds

      msg = "Finished with time series download." & vbCrLf & "Web access took " & Format(runtimeTotal, "0.00") & " seconds.  "
      ' Shown only when the last GetData call counted stations without data.
      If Unavailable_Stations > 0 Then
        msg = msg & vbCrLf & vbCrLf & Unavailable_Stations & " station(s) did not have data available." & vbCrLf & "See TimeSeries table for more information."
      End If
      MsgBox(msg)

      myTSForm = Nothing

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try

    ' Runs after the Try, so the next click starts with empty lists before Populate_Layers runs.
    g_TSForm.ID_field.Items.Clear()
    g_TSForm.input_layer.Items.Clear()
    m_pMouseCursor = Nothing
  End Sub

  Public Sub OnCreate(ByVal hook As Object) Implements ESRI.ArcGIS.SystemUI.ICommand.OnCreate
    ' Only an ArcMap application is kept; any other hook leaves m_app Nothing.
    If Not hook Is Nothing AndAlso TypeOf hook Is IMxApplication Then
      m_app = CType(hook, ESRI.ArcGIS.Framework.IApplication)
    End If
  End Sub

  ReadOnly Property Tooltip() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Tooltip
    Get

      Return "Download weather data to TimeSeries table"
    End Get
  End Property

#End Region

  ''' <summary>
  ''' Clears the dynamic proxy library's cache entry for this WSDL address.
  ''' </summary>
  Public Sub ClearAssemblyCaches(ByVal wsdl As String)
    Thinktecture.Tools.Web.Services.DynamicProxy.DynamicWebServiceProxy.ClearCache(wsdl)
  End Sub

End Class
