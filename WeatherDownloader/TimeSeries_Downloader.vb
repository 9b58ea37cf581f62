''' <summary>
''' Fills in and reacts to a dialog for choosing time-series download options. Check boxes switch
''' each other off or turn a block of advanced fields on and off. Picking an entry in AdvWSDL_box
''' copies a matching preset of web service name, method, location, variable and date range into
''' those fields. Cancel closes the form and empties two lists on the shared g_TSForm instance.
''' Clicking OK only sets DialogResult, so the code that opened the dialog is left to read the
''' chosen values.
''' </summary>
Public Class TimeSeries_Downloader

    Private Sub TimeSeries_Downloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cancel_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_button.Click
        'This closes the Timeseries form
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        g_TSForm.ID_field.Items.Clear()
        g_TSForm.input_layer.Items.Clear()
        Me.Close()
    End Sub


    Private Sub OK_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button1.Click
        ' For a form shown with ShowDialog, assigning DialogResult alone closes it and returns OK
        ' to the caller, which is why there is no Close call here.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub input_layer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles input_layer.SelectedIndexChanged

        ' Populate_Fields runs again on every change of the selected layer, so what it fills
        ' always follows the current choice.
        Call Populate_Fields()

    End Sub

    Private Sub Browse_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse_button.Click
        Call File_dialog()
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub USGS_GW_level_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USGS_GW_level.CheckedChanged
        ' These two boxes exclude each other: checking one clears the other. Clearing fires the
        ' other handler, but its test is False then, so the calls do not loop. Unchecking a box
        ' never rechecks the other, so both may end up clear.
        If USGS_GW_level.Checked = True Then
            USGS_DailyStreamFlow.Checked = False
        End If
    End Sub

    Private Sub USGS_DailyStreamFlow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USGS_DailyStreamFlow.CheckedChanged
        If USGS_DailyStreamFlow.Checked = True Then
            USGS_GW_level.Checked = False
        End If
    End Sub

    Private Sub AppendOption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendOption.CheckedChanged

    End Sub

    Private Sub AdvHydroID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvHydroID.TextChanged

    End Sub

    Private Sub labelTSTypeID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelTSTypeID.Click

    End Sub

    Private Sub advTSTypeID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles advTSTypeID.TextChanged

    End Sub

    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub

    Private Sub Other_box_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Other_box.CheckedChanged
        ' The advanced web-service fields can only be edited while Other_box is checked, and they
        ' follow it both ways.
        AdvWSDL_box.Enabled = Other_box.Checked
        AdvWSName_box.Enabled = Other_box.Checked
        AdvMethod_box.Enabled = Other_box.Checked
        AdvParam1_box.Enabled = Other_box.Checked
        AdvParam2_box.Enabled = Other_box.Checked
        AdvParam3_box.Enabled = Other_box.Checked
        AdvParam4_box.Enabled = Other_box.Checked
        AdvParam5_box.Enabled = Other_box.Checked
        advTSTypeID.Enabled = Other_box.Checked
        AdvHydroID.Enabled = Other_box.Checked
    End Sub

    Private Sub AdvWSDL_box_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvWSDL_box.SelectedIndexChanged
        ' ind is both the loop counter and the result: after Exit For it holds the position of the
        ' item whose text matches the box text.
        Dim ind As Long
        Dim StartDay As Date
        Dim EndDay As Date
        Dim WSnames(7) As String
        Dim Methods(7) As String
        Dim Locations(7) As String
        Dim Variables(7) As String
        Dim StartDates(7) As String
        Dim EndDates(7) As String

        ' The arrays are parallel. Entry i of each one describes a single preset, and i must match
        ' that preset's position in AdvWSDL_box.Items. Reordering or adding list items means
        ' changing every array in the same way.
        WSnames(0) = "WaterOneFlow"
        WSnames(1) = "NWISDailyValues"
        WSnames(2) = "NWISInstantaneousIrregularData"
        WSnames(3) = "NWISUnitValues"
        WSnames(4) = "NWISGroundWater"
        WSnames(5) = "DAYMET"
        WSnames(6) = "MODIS"
        WSnames(7) = "NAM12KM"

        Methods(0) = "GetValuesObject"
        Methods(1) = "GetValuesObject"
        Methods(2) = "GetValuesObject"
        Methods(3) = "GetValuesObject"
        Methods(4) = "GetValuesObject"
        Methods(5) = "GetValuesObject"
        Methods(6) = "GetValuesObject"
        Methods(7) = "GetValuesObject"

        Locations(0) = "OD:9"
        Locations(1) = "NWIS:10263500"
        Locations(2) = "NWIS:01578310 "
        Locations(3) = "NWIS:10109000"
        Locations(4) = "NWIS:374132113063601"
        Locations(5) = "GEOM:POINT(-113 45)"
        Locations(6) = "GEOM:BOX(-180 90,180 -90)"
        Locations(7) = "GEOM:POINT(-113 45)"

        Variables(0) = "OD:Micropterus salmoides"
        Variables(1) = "NWIS:00060"
        Variables(2) = "NWIS:00530"
        Variables(3) = "NWIS:00065"
        Variables(4) = "NWIS:72019"
        Variables(5) = "DAYMET:4"
        Variables(6) = "MODIS:11/plotarea=landocean"
        Variables(7) = "UNIDATA:1"

        StartDates(0) = "1900-08-01"
        StartDates(1) = "2005-08-01"
        StartDates(2) = "2001-01-01"
        ' Entry 3 uses a moving window covering the last 30 days. Each part is zero-padded to two
        ' digits: month 3 gives "03" and Right keeps "03", while month 11 gives "011" and Right
        ' keeps "11".
        StartDay = Date.Now.AddDays(-30)
        StartDates(3) = StartDay.Year & "-" & Strings.Right("0" & StartDay.Month, 2) & "-" & Strings.Right("0" & StartDay.Day, 2)
        StartDates(4) = "1900-01-01"
        StartDates(5) = "1980-01-01"
        StartDates(6) = "2000-06-01"
        ' Entry 7 has no date range, so choosing it leaves both date fields blank.
        StartDates(7) = ""

        EndDay = Date.Now
        EndDates(0) = "2007-08-01"
        EndDates(1) = "2006-08-01"
        EndDates(2) = "2001-12-31"
        EndDates(3) = EndDay.Year & "-" & Strings.Right("0" & EndDay.Month, 2) & "-" & Strings.Right("0" & EndDay.Day, 2)
        EndDates(4) = "2006-01-01"
        EndDates(5) = "1981-01-01"
        EndDates(6) = "2001-06-01"
        EndDates(7) = ""

        ' The match is on the displayed text, so two items with the same text would both resolve
        ' to the first one.
        For ind = 0 To AdvWSDL_box.Items.Count - 1
            If AdvWSDL_box.Text = AdvWSDL_box.Items(ind).ToString Then Exit For
        Next

        AdvWSName_box.Text = WSnames(ind)
        AdvMethod_box.Text = Methods(ind)
        AdvParam1_box.Text = Locations(ind)
        AdvParam2_box.Text = Variables(ind)
        AdvParam3_box.Text = StartDates(ind)
        AdvParam4_box.Text = EndDates(ind)
        ' The fifth parameter is cleared for every preset, so a value typed there earlier never
        ' carries over.
        AdvParam5_box.Text = ""

    End Sub
End Class
