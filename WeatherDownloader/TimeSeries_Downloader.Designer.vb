<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeSeries_Downloader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeSeries_Downloader))
        Me.input_layer = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.exportpath = New System.Windows.Forms.TextBox
        Me.ReplaceOption = New System.Windows.Forms.RadioButton
        Me.AppendOption = New System.Windows.Forms.RadioButton
        Me.OK_Button1 = New System.Windows.Forms.Button
        Me.cancel_button = New System.Windows.Forms.Button
        Me.ID_field = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Browse_button = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.U_totprecip = New System.Windows.Forms.CheckBox
        Me.Unidata_label = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Enddate_box = New System.Windows.Forms.TextBox
        Me.Startdate_box = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.D_daylength = New System.Windows.Forms.CheckBox
        Me.D_solar = New System.Windows.Forms.CheckBox
        Me.D_vapor = New System.Windows.Forms.CheckBox
        Me.D_precip = New System.Windows.Forms.CheckBox
        Me.D_avgtemp = New System.Windows.Forms.CheckBox
        Me.D_mintemp = New System.Windows.Forms.CheckBox
        Me.D_maxtemp = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.USGS_ID_Field = New System.Windows.Forms.ComboBox
        Me.USGS_Enddate_Box = New System.Windows.Forms.TextBox
        Me.USGS_Startdate_Box = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.USGS_DailyStreamFlow = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.USGS_GW_ID_Field = New System.Windows.Forms.ComboBox
        Me.USGS_GW_Enddate_Box = New System.Windows.Forms.TextBox
        Me.USGS_GW_Startdate_Box = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.USGS_GW_level = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Other_box = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.AdvWSDL_box = New System.Windows.Forms.ComboBox
        Me.labelTSTypeID = New System.Windows.Forms.Label
        Me.advTSTypeID = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.labelhydro = New System.Windows.Forms.Label
        Me.AdvHydroID = New System.Windows.Forms.TextBox
        Me.AdvWSName_box = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.AdvParam5_box = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.AdvParam4_box = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.AdvParam3_box = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.AdvParam2_box = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.AdvMethod_box = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.AdvParam1_box = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'input_layer
        '
        Me.input_layer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.input_layer.Location = New System.Drawing.Point(8, 32)
        Me.input_layer.Name = "input_layer"
        Me.input_layer.Size = New System.Drawing.Size(304, 21)
        Me.input_layer.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Please select the point featureclass:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(472, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Please type in the path and filename of the geodatabase that contains the TimeSer" & _
            "ies table."
        '
        'exportpath
        '
        Me.exportpath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.exportpath.Location = New System.Drawing.Point(8, 84)
        Me.exportpath.Name = "exportpath"
        Me.exportpath.Size = New System.Drawing.Size(400, 20)
        Me.exportpath.TabIndex = 1
        '
        'ReplaceOption
        '
        Me.ReplaceOption.Location = New System.Drawing.Point(19, 527)
        Me.ReplaceOption.Name = "ReplaceOption"
        Me.ReplaceOption.Size = New System.Drawing.Size(216, 24)
        Me.ReplaceOption.TabIndex = 6
        Me.ReplaceOption.Text = "Replace contents of TimeSeries table."
        '
        'AppendOption
        '
        Me.AppendOption.Location = New System.Drawing.Point(19, 552)
        Me.AppendOption.Name = "AppendOption"
        Me.AppendOption.Size = New System.Drawing.Size(224, 24)
        Me.AppendOption.TabIndex = 7
        Me.AppendOption.Text = "Append to contents of TimeSeries table."
        '
        'OK_Button1
        '
        Me.OK_Button1.Location = New System.Drawing.Point(395, 543)
        Me.OK_Button1.Name = "OK_Button1"
        Me.OK_Button1.Size = New System.Drawing.Size(64, 24)
        Me.OK_Button1.TabIndex = 8
        Me.OK_Button1.Text = "OK"
        '
        'cancel_button
        '
        Me.cancel_button.Location = New System.Drawing.Point(485, 543)
        Me.cancel_button.Name = "cancel_button"
        Me.cancel_button.Size = New System.Drawing.Size(64, 24)
        Me.cancel_button.TabIndex = 9
        Me.cancel_button.Text = "Cancel"
        '
        'ID_field
        '
        Me.ID_field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ID_field.Location = New System.Drawing.Point(339, 32)
        Me.ID_field.Name = "ID_field"
        Me.ID_field.Size = New System.Drawing.Size(200, 21)
        Me.ID_field.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(336, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Please select identifier field in featureclass"
        '
        'Browse_button
        '
        Me.Browse_button.Location = New System.Drawing.Point(483, 80)
        Me.Browse_button.Name = "Browse_button"
        Me.Browse_button.Size = New System.Drawing.Size(64, 24)
        Me.Browse_button.TabIndex = 12
        Me.Browse_button.Text = "Browse"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 110)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(545, 416)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Frame2)
        Me.TabPage1.Controls.Add(Me.Frame1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(537, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Atmospheric"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 371)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(131, 9)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "Example University"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(16, 355)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(135, 9)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "Created by Jane Doe"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(478, 316)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(49, 52)
        Me.PictureBox4.TabIndex = 9
        Me.PictureBox4.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(316, 371)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(148, 9)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "photo from www.free-pictures-photos.com"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(318, 271)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.U_totprecip)
        Me.Frame2.Controls.Add(Me.Unidata_label)
        Me.Frame2.Location = New System.Drawing.Point(3, 188)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(524, 81)
        Me.Frame2.TabIndex = 6
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Forecasted Values"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(440, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "* Note that forecasts are in zulu time (Greenwich Mean Time)."
        '
        'U_totprecip
        '
        Me.U_totprecip.Location = New System.Drawing.Point(16, 35)
        Me.U_totprecip.Name = "U_totprecip"
        Me.U_totprecip.Size = New System.Drawing.Size(352, 21)
        Me.U_totprecip.TabIndex = 1
        Me.U_totprecip.Text = "    8 - Total Precipitation (kg m-2 or mm rainfall)"
        '
        'Unidata_label
        '
        Me.Unidata_label.Location = New System.Drawing.Point(8, 16)
        Me.Unidata_label.Name = "Unidata_label"
        Me.Unidata_label.Size = New System.Drawing.Size(424, 16)
        Me.Unidata_label.TabIndex = 0
        Me.Unidata_label.Text = "Source: UNIDATA North American Model 12KM - at 3-hour intervals for the next 3.5 " & _
            "days"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Enddate_box)
        Me.Frame1.Controls.Add(Me.Startdate_box)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.D_daylength)
        Me.Frame1.Controls.Add(Me.D_solar)
        Me.Frame1.Controls.Add(Me.D_vapor)
        Me.Frame1.Controls.Add(Me.D_precip)
        Me.Frame1.Controls.Add(Me.D_avgtemp)
        Me.Frame1.Controls.Add(Me.D_mintemp)
        Me.Frame1.Controls.Add(Me.D_maxtemp)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Location = New System.Drawing.Point(3, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(524, 176)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Historical Data"
        '
        'Enddate_box
        '
        Me.Enddate_box.Location = New System.Drawing.Point(328, 144)
        Me.Enddate_box.Name = "Enddate_box"
        Me.Enddate_box.Size = New System.Drawing.Size(72, 20)
        Me.Enddate_box.TabIndex = 11
        Me.Enddate_box.Text = "12/31/2003"
        '
        'Startdate_box
        '
        Me.Startdate_box.Location = New System.Drawing.Point(72, 144)
        Me.Startdate_box.Name = "Startdate_box"
        Me.Startdate_box.Size = New System.Drawing.Size(72, 20)
        Me.Startdate_box.TabIndex = 10
        Me.Startdate_box.Text = "1/1/1990"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(272, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "End date:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Start date:"
        '
        'D_daylength
        '
        Me.D_daylength.Location = New System.Drawing.Point(272, 88)
        Me.D_daylength.Name = "D_daylength"
        Me.D_daylength.Size = New System.Drawing.Size(184, 18)
        Me.D_daylength.TabIndex = 7
        Me.D_daylength.Text = "    7 - Day length (s)"
        '
        'D_solar
        '
        Me.D_solar.Location = New System.Drawing.Point(272, 64)
        Me.D_solar.Name = "D_solar"
        Me.D_solar.Size = New System.Drawing.Size(214, 16)
        Me.D_solar.TabIndex = 6
        Me.D_solar.Text = "    6 - Solar Radiation (SRAD) (W m -2)"
        '
        'D_vapor
        '
        Me.D_vapor.Location = New System.Drawing.Point(272, 40)
        Me.D_vapor.Name = "D_vapor"
        Me.D_vapor.Size = New System.Drawing.Size(192, 16)
        Me.D_vapor.TabIndex = 5
        Me.D_vapor.Text = "    5 - Vapor Pressure Deficit (Pa)"
        '
        'D_precip
        '
        Me.D_precip.Location = New System.Drawing.Point(16, 112)
        Me.D_precip.Name = "D_precip"
        Me.D_precip.Size = New System.Drawing.Size(288, 26)
        Me.D_precip.TabIndex = 4
        Me.D_precip.Text = "    4 - Precipitation (cm)"
        '
        'D_avgtemp
        '
        Me.D_avgtemp.Location = New System.Drawing.Point(16, 88)
        Me.D_avgtemp.Name = "D_avgtemp"
        Me.D_avgtemp.Size = New System.Drawing.Size(256, 18)
        Me.D_avgtemp.TabIndex = 3
        Me.D_avgtemp.Text = "    3 - Average temperature during day (deg C)"
        '
        'D_mintemp
        '
        Me.D_mintemp.Location = New System.Drawing.Point(16, 64)
        Me.D_mintemp.Name = "D_mintemp"
        Me.D_mintemp.Size = New System.Drawing.Size(240, 18)
        Me.D_mintemp.TabIndex = 2
        Me.D_mintemp.Text = "    2 - Daily minimum temperature (deg C)"
        '
        'D_maxtemp
        '
        Me.D_maxtemp.Location = New System.Drawing.Point(16, 40)
        Me.D_maxtemp.Name = "D_maxtemp"
        Me.D_maxtemp.Size = New System.Drawing.Size(248, 16)
        Me.D_maxtemp.TabIndex = 0
        Me.D_maxtemp.Text = "    1 - Daily maximum temperature (deg C)"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(440, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Source: Daymet - Data available from 1/1/1980 to 12/31/2003."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.PictureBox5)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(537, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Surface"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(16, 372)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(131, 9)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "Example University"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(16, 356)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(135, 9)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Created by Jane Doe"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(478, 316)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(49, 52)
        Me.PictureBox5.TabIndex = 19
        Me.PictureBox5.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(372, 371)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 9)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "photo from www.usgs.gov"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(303, 258)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(162, 110)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 17
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.USGS_ID_Field)
        Me.GroupBox2.Controls.Add(Me.USGS_Enddate_Box)
        Me.GroupBox2.Controls.Add(Me.USGS_Startdate_Box)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.USGS_DailyStreamFlow)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(532, 106)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Streamflow Data"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(213, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(158, 40)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Please select field that contains USGS gage number:"
        '
        'USGS_ID_Field
        '
        Me.USGS_ID_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.USGS_ID_Field.Location = New System.Drawing.Point(377, 35)
        Me.USGS_ID_Field.Name = "USGS_ID_Field"
        Me.USGS_ID_Field.Size = New System.Drawing.Size(147, 21)
        Me.USGS_ID_Field.TabIndex = 22
        '
        'USGS_Enddate_Box
        '
        Me.USGS_Enddate_Box.Location = New System.Drawing.Point(328, 78)
        Me.USGS_Enddate_Box.Name = "USGS_Enddate_Box"
        Me.USGS_Enddate_Box.Size = New System.Drawing.Size(72, 20)
        Me.USGS_Enddate_Box.TabIndex = 21
        Me.USGS_Enddate_Box.Text = "12/31/2003"
        '
        'USGS_Startdate_Box
        '
        Me.USGS_Startdate_Box.Location = New System.Drawing.Point(72, 78)
        Me.USGS_Startdate_Box.Name = "USGS_Startdate_Box"
        Me.USGS_Startdate_Box.Size = New System.Drawing.Size(72, 20)
        Me.USGS_Startdate_Box.TabIndex = 20
        Me.USGS_Startdate_Box.Text = "1/1/1990"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(266, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "End date:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Start date:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(424, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Source: USGS National Water Information System (NWIS)"
        '
        'USGS_DailyStreamFlow
        '
        Me.USGS_DailyStreamFlow.Location = New System.Drawing.Point(16, 35)
        Me.USGS_DailyStreamFlow.Name = "USGS_DailyStreamFlow"
        Me.USGS_DailyStreamFlow.Size = New System.Drawing.Size(240, 20)
        Me.USGS_DailyStreamFlow.TabIndex = 16
        Me.USGS_DailyStreamFlow.Text = "    9 - Daily Streamflow Data (cfs)"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.PictureBox6)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.PictureBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(537, 390)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Subsurface"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(17, 374)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(131, 9)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "Example University"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(17, 358)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(135, 9)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Created by Jane Doe"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(478, 318)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(49, 52)
        Me.PictureBox6.TabIndex = 20
        Me.PictureBox6.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(372, 373)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(93, 9)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "photo from www.usgs.gov"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(313, 253)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(152, 117)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.USGS_GW_ID_Field)
        Me.GroupBox3.Controls.Add(Me.USGS_GW_Enddate_Box)
        Me.GroupBox3.Controls.Add(Me.USGS_GW_Startdate_Box)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.USGS_GW_level)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(532, 106)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Groundwater Data"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(213, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(158, 40)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Please select field that contains USGS gage number:"
        '
        'USGS_GW_ID_Field
        '
        Me.USGS_GW_ID_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.USGS_GW_ID_Field.Location = New System.Drawing.Point(377, 35)
        Me.USGS_GW_ID_Field.Name = "USGS_GW_ID_Field"
        Me.USGS_GW_ID_Field.Size = New System.Drawing.Size(147, 21)
        Me.USGS_GW_ID_Field.TabIndex = 22
        '
        'USGS_GW_Enddate_Box
        '
        Me.USGS_GW_Enddate_Box.Location = New System.Drawing.Point(328, 78)
        Me.USGS_GW_Enddate_Box.Name = "USGS_GW_Enddate_Box"
        Me.USGS_GW_Enddate_Box.Size = New System.Drawing.Size(72, 20)
        Me.USGS_GW_Enddate_Box.TabIndex = 21
        Me.USGS_GW_Enddate_Box.Text = "12/31/2003"
        '
        'USGS_GW_Startdate_Box
        '
        Me.USGS_GW_Startdate_Box.Location = New System.Drawing.Point(72, 78)
        Me.USGS_GW_Startdate_Box.Name = "USGS_GW_Startdate_Box"
        Me.USGS_GW_Startdate_Box.Size = New System.Drawing.Size(72, 20)
        Me.USGS_GW_Startdate_Box.TabIndex = 20
        Me.USGS_GW_Startdate_Box.Text = "1/1/1990"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(266, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "End date:"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 16)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Start date:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(424, 16)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Source: USGS National Water Information System (NWIS)"
        '
        'USGS_GW_level
        '
        Me.USGS_GW_level.Location = New System.Drawing.Point(16, 35)
        Me.USGS_GW_level.Name = "USGS_GW_level"
        Me.USGS_GW_level.Size = New System.Drawing.Size(191, 37)
        Me.USGS_GW_level.TabIndex = 16
        Me.USGS_GW_level.Text = "    10 - Depth to water level, feet                below land surface"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.PictureBox8)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.PictureBox7)
        Me.TabPage4.Controls.Add(Me.Other_box)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.AdvWSDL_box)
        Me.TabPage4.Controls.Add(Me.labelTSTypeID)
        Me.TabPage4.Controls.Add(Me.advTSTypeID)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.labelhydro)
        Me.TabPage4.Controls.Add(Me.AdvHydroID)
        Me.TabPage4.Controls.Add(Me.AdvWSName_box)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.AdvParam5_box)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.AdvParam4_box)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.AdvParam3_box)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.AdvParam2_box)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.AdvMethod_box)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.AdvParam1_box)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(537, 390)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Custom"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(438, 286)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 9)
        Me.Label41.TabIndex = 71
        Me.Label41.Text = "photo from www.usgs.gov"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(411, 213)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(119, 73)
        Me.PictureBox8.TabIndex = 70
        Me.PictureBox8.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(396, 372)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(131, 9)
        Me.Label39.TabIndex = 69
        Me.Label39.Text = "Example University"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(396, 356)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(135, 9)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "Created by Jane Doe"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(482, 301)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(49, 52)
        Me.PictureBox7.TabIndex = 67
        Me.PictureBox7.TabStop = False
        '
        'Other_box
        '
        Me.Other_box.Location = New System.Drawing.Point(47, 16)
        Me.Other_box.Name = "Other_box"
        Me.Other_box.Size = New System.Drawing.Size(240, 22)
        Me.Other_box.TabIndex = 66
        Me.Other_box.Text = "999 - Other WaterML web services"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(45, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Please enter the URL of the web service WSDL (e.g. NWISDV)."
        '
        'AdvWSDL_box
        '
        Me.AdvWSDL_box.Enabled = False
        Me.AdvWSDL_box.FormattingEnabled = True
        Me.AdvWSDL_box.Location = New System.Drawing.Point(48, 69)
        Me.AdvWSDL_box.Name = "AdvWSDL_box"
        Me.AdvWSDL_box.Size = New System.Drawing.Size(448, 21)
        Me.AdvWSDL_box.TabIndex = 64
        Me.AdvWSDL_box.Text = "(Select Webservice WSDL or type in your own)"
        '
        'labelTSTypeID
        '
        Me.labelTSTypeID.Location = New System.Drawing.Point(167, 362)
        Me.labelTSTypeID.Name = "labelTSTypeID"
        Me.labelTSTypeID.Size = New System.Drawing.Size(64, 16)
        Me.labelTSTypeID.TabIndex = 63
        Me.labelTSTypeID.Text = "TSTypeID"
        '
        'advTSTypeID
        '
        Me.advTSTypeID.Enabled = False
        Me.advTSTypeID.Location = New System.Drawing.Point(239, 359)
        Me.advTSTypeID.Name = "advTSTypeID"
        Me.advTSTypeID.Size = New System.Drawing.Size(48, 20)
        Me.advTSTypeID.TabIndex = 62
        Me.advTSTypeID.Text = "999"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(45, 338)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(416, 18)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Please specify HydroID and TSTypeID to identfy the downloaded time series."
        '
        'labelhydro
        '
        Me.labelhydro.Location = New System.Drawing.Point(46, 362)
        Me.labelhydro.Name = "labelhydro"
        Me.labelhydro.Size = New System.Drawing.Size(64, 16)
        Me.labelhydro.TabIndex = 60
        Me.labelhydro.Text = "HydroID"
        '
        'AdvHydroID
        '
        Me.AdvHydroID.Enabled = False
        Me.AdvHydroID.Location = New System.Drawing.Point(110, 359)
        Me.AdvHydroID.Name = "AdvHydroID"
        Me.AdvHydroID.Size = New System.Drawing.Size(48, 20)
        Me.AdvHydroID.TabIndex = 59
        Me.AdvHydroID.Text = "-999"
        '
        'AdvWSName_box
        '
        Me.AdvWSName_box.Enabled = False
        Me.AdvWSName_box.Location = New System.Drawing.Point(48, 119)
        Me.AdvWSName_box.Name = "AdvWSName_box"
        Me.AdvWSName_box.Size = New System.Drawing.Size(448, 20)
        Me.AdvWSName_box.TabIndex = 58
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(45, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(360, 16)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "Please enter the name of the desired web service (e.g. NWISDV)."
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(45, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 20)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Authentication Code:"
        '
        'AdvParam5_box
        '
        Me.AdvParam5_box.Enabled = False
        Me.AdvParam5_box.Location = New System.Drawing.Point(169, 310)
        Me.AdvParam5_box.Name = "AdvParam5_box"
        Me.AdvParam5_box.Size = New System.Drawing.Size(216, 20)
        Me.AdvParam5_box.TabIndex = 55
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(45, 286)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 24)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "End Date:"
        '
        'AdvParam4_box
        '
        Me.AdvParam4_box.Enabled = False
        Me.AdvParam4_box.Location = New System.Drawing.Point(169, 286)
        Me.AdvParam4_box.Name = "AdvParam4_box"
        Me.AdvParam4_box.Size = New System.Drawing.Size(216, 20)
        Me.AdvParam4_box.TabIndex = 53
        Me.AdvParam4_box.Text = "YYYY-MM-DD"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(45, 262)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 24)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Start Date:"
        '
        'AdvParam3_box
        '
        Me.AdvParam3_box.Enabled = False
        Me.AdvParam3_box.Location = New System.Drawing.Point(169, 262)
        Me.AdvParam3_box.Name = "AdvParam3_box"
        Me.AdvParam3_box.Size = New System.Drawing.Size(216, 20)
        Me.AdvParam3_box.TabIndex = 51
        Me.AdvParam3_box.Text = "YYYY-MM-DD"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(45, 238)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 24)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Variable:"
        '
        'AdvParam2_box
        '
        Me.AdvParam2_box.Enabled = False
        Me.AdvParam2_box.Location = New System.Drawing.Point(169, 236)
        Me.AdvParam2_box.Name = "AdvParam2_box"
        Me.AdvParam2_box.Size = New System.Drawing.Size(216, 20)
        Me.AdvParam2_box.TabIndex = 49
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(45, 214)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 24)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Location:"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(45, 190)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(416, 17)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "Please enter the parameters for the web method (handles up to 5 parameters)."
        '
        'AdvMethod_box
        '
        Me.AdvMethod_box.Enabled = False
        Me.AdvMethod_box.Location = New System.Drawing.Point(48, 165)
        Me.AdvMethod_box.Name = "AdvMethod_box"
        Me.AdvMethod_box.Size = New System.Drawing.Size(448, 20)
        Me.AdvMethod_box.TabIndex = 46
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(46, 144)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(456, 18)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "Please enter the name of the desired web method (e.g. GetValues) within the web s" & _
            "ervice."
        '
        'AdvParam1_box
        '
        Me.AdvParam1_box.Enabled = False
        Me.AdvParam1_box.Location = New System.Drawing.Point(169, 210)
        Me.AdvParam1_box.Name = "AdvParam1_box"
        Me.AdvParam1_box.Size = New System.Drawing.Size(216, 20)
        Me.AdvParam1_box.TabIndex = 41
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(213, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(158, 40)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Please select field that contains USGS gage number:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(377, 35)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(155, 21)
        Me.ComboBox1.TabIndex = 22
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(328, 78)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(72, 20)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.Text = "12/31/2003"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(72, 78)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(72, 20)
        Me.TextBox2.TabIndex = 20
        Me.TextBox2.Text = "1/1/1990"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(266, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "End date:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Start date:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(424, 16)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Source: USGS National Water Information System (NWIS)"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 35)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(240, 20)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "    9 - Daily Streamflow Data (cfs)"
        '
        'TimeSeries_Downloader
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(565, 579)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Browse_button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ID_field)
        Me.Controls.Add(Me.cancel_button)
        Me.Controls.Add(Me.OK_Button1)
        Me.Controls.Add(Me.AppendOption)
        Me.Controls.Add(Me.ReplaceOption)
        Me.Controls.Add(Me.exportpath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.input_layer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TimeSeries_Downloader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Weather Downloader"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents input_layer As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents exportpath As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceOption As System.Windows.Forms.RadioButton
    Friend WithEvents AppendOption As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button1 As System.Windows.Forms.Button
    Friend WithEvents cancel_button As System.Windows.Forms.Button
    Friend WithEvents ID_field As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents U_totprecip As System.Windows.Forms.CheckBox
    Friend WithEvents Unidata_label As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Enddate_box As System.Windows.Forms.TextBox
    Friend WithEvents Startdate_box As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents D_daylength As System.Windows.Forms.CheckBox
    Friend WithEvents D_solar As System.Windows.Forms.CheckBox
    Friend WithEvents D_vapor As System.Windows.Forms.CheckBox
    Friend WithEvents D_precip As System.Windows.Forms.CheckBox
    Friend WithEvents D_avgtemp As System.Windows.Forms.CheckBox
    Friend WithEvents D_mintemp As System.Windows.Forms.CheckBox
    Friend WithEvents D_maxtemp As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents USGS_ID_Field As System.Windows.Forms.ComboBox
    Friend WithEvents USGS_Enddate_Box As System.Windows.Forms.TextBox
    Friend WithEvents USGS_Startdate_Box As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents USGS_DailyStreamFlow As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents USGS_GW_ID_Field As System.Windows.Forms.ComboBox
    Friend WithEvents USGS_GW_Enddate_Box As System.Windows.Forms.TextBox
    Friend WithEvents USGS_GW_Startdate_Box As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents USGS_GW_level As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents AdvWSDL_box As System.Windows.Forms.ComboBox
    Friend WithEvents labelTSTypeID As System.Windows.Forms.Label
    Friend WithEvents advTSTypeID As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents labelhydro As System.Windows.Forms.Label
    Friend WithEvents AdvHydroID As System.Windows.Forms.TextBox
    Friend WithEvents AdvWSName_box As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents AdvParam5_box As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents AdvParam4_box As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents AdvParam3_box As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents AdvParam2_box As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents AdvMethod_box As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents AdvParam1_box As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Other_box As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Browse_button As System.Windows.Forms.Button
End Class
