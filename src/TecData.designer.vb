Partial Class TecData
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TecData))
        Me.tabInfo = New System.Windows.Forms.TabControl()
        Me.tabPerformance = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmd_Export_Perf = New System.Windows.Forms.Button()
        Me.cmd_calc_poly = New System.Windows.Forms.Button()
        Me.lbl_tableType = New System.Windows.Forms.Label()
        Me.lbl_Option = New System.Windows.Forms.Label()
        Me.box_SkTk = New System.Windows.Forms.ComboBox()
        Me.lbl_SkTk = New System.Windows.Forms.Label()
        Me.opt_2 = New System.Windows.Forms.RadioButton()
        Me.cmd_Calc = New System.Windows.Forms.Button()
        Me.opt_1 = New System.Windows.Forms.RadioButton()
        Me.panelOutput = New System.Windows.Forms.Panel()
        Me.ck_v9 = New System.Windows.Forms.CheckBox()
        Me.ck_v10 = New System.Windows.Forms.CheckBox()
        Me.lbl_Output = New System.Windows.Forms.Label()
        Me.ck_v3 = New System.Windows.Forms.CheckBox()
        Me.ck_v4 = New System.Windows.Forms.CheckBox()
        Me.ck_v2 = New System.Windows.Forms.CheckBox()
        Me.ck_v5 = New System.Windows.Forms.CheckBox()
        Me.ck_v8 = New System.Windows.Forms.CheckBox()
        Me.ck_v1 = New System.Windows.Forms.CheckBox()
        Me.ck_v6 = New System.Windows.Forms.CheckBox()
        Me.ck_v7 = New System.Windows.Forms.CheckBox()
        Me.tblPerformanceDetails = New System.Windows.Forms.DataGridView()
        Me.panel_ricalcolo = New System.Windows.Forms.Panel()
        Me.lbl_F_UM = New System.Windows.Forms.Label()
        Me.lbl_EvOH_UM = New System.Windows.Forms.Label()
        Me.lbl_OH_UM = New System.Windows.Forms.Label()
        Me.lbl_SC_UM = New System.Windows.Forms.Label()
        Me.ud_F = New System.Windows.Forms.NumericUpDown()
        Me.ck_freq = New System.Windows.Forms.CheckBox()
        Me.lbl_gasCoolOT = New System.Windows.Forms.Label()
        Me.lbl_Step = New System.Windows.Forms.Label()
        Me.lbl_End = New System.Windows.Forms.Label()
        Me.lbl_Start = New System.Windows.Forms.Label()
        Me.lbl_Tc = New System.Windows.Forms.Label()
        Me.lbl_Te = New System.Windows.Forms.Label()
        Me.box_EvOH = New System.Windows.Forms.ComboBox()
        Me.ud_EvOH = New System.Windows.Forms.NumericUpDown()
        Me.ud_OH = New System.Windows.Forms.NumericUpDown()
        Me.box_OH = New System.Windows.Forms.ComboBox()
        Me.ud_TcInc = New System.Windows.Forms.NumericUpDown()
        Me.ud_TcEnd = New System.Windows.Forms.NumericUpDown()
        Me.ud_TcStart = New System.Windows.Forms.NumericUpDown()
        Me.ud_TeInc = New System.Windows.Forms.NumericUpDown()
        Me.ud_TeEnd = New System.Windows.Forms.NumericUpDown()
        Me.ud_TeStart = New System.Windows.Forms.NumericUpDown()
        Me.ud_SC = New System.Windows.Forms.NumericUpDown()
        Me.box_SC = New System.Windows.Forms.ComboBox()
        Me.tabAppEnvelope = New System.Windows.Forms.TabPage()
        Me.lbl_cert = New System.Windows.Forms.Label()
        Me.pbox_certification_3 = New System.Windows.Forms.PictureBox()
        Me.pbox_certification_2 = New System.Windows.Forms.PictureBox()
        Me.lbl_cert_title = New System.Windows.Forms.Label()
        Me.pbox_certification_1 = New System.Windows.Forms.PictureBox()
        Me.lbl_conditions_ref = New System.Windows.Forms.Label()
        Me.lbl_title_Ref = New System.Windows.Forms.Label()
        Me.pBox_AppEnvelope = New System.Windows.Forms.PictureBox()
        Me.tabPoly = New System.Windows.Forms.TabPage()
        Me.lbl_title_condizioni_poly = New System.Windows.Forms.Label()
        Me.lbl_legendSD = New System.Windows.Forms.Label()
        Me.panel_modifica_poly = New System.Windows.Forms.Panel()
        Me.cmd_calc_poly_poly = New System.Windows.Forms.Button()
        Me.lbl_F_UM_poly = New System.Windows.Forms.Label()
        Me.lbl_EvOH_UM_poly = New System.Windows.Forms.Label()
        Me.lbl_OH_UM_poly = New System.Windows.Forms.Label()
        Me.lbl_SC_UM_poly = New System.Windows.Forms.Label()
        Me.ud_F_poly = New System.Windows.Forms.NumericUpDown()
        Me.ck_freq_poly = New System.Windows.Forms.CheckBox()
        Me.lbl_gasCoolOT_poly = New System.Windows.Forms.Label()
        Me.box_EvOH_poly = New System.Windows.Forms.ComboBox()
        Me.ud_EvOH_poly = New System.Windows.Forms.NumericUpDown()
        Me.ud_OH_poly = New System.Windows.Forms.NumericUpDown()
        Me.box_OH_poly = New System.Windows.Forms.ComboBox()
        Me.ud_SC_poly = New System.Windows.Forms.NumericUpDown()
        Me.box_SC_poly = New System.Windows.Forms.ComboBox()
        Me.lbl_formula_poly = New System.Windows.Forms.Label()
        Me.panelPoly1 = New System.Windows.Forms.Panel()
        Me.cmd_Export_polyCustom = New System.Windows.Forms.Button()
        Me.lbl_EvOH1 = New System.Windows.Forms.Label()
        Me.lbl_Eco1 = New System.Windows.Forms.Label()
        Me.lbl_Step1 = New System.Windows.Forms.Label()
        Me.lbl_Freq1 = New System.Windows.Forms.Label()
        Me.lbl_SC1 = New System.Windows.Forms.Label()
        Me.lbl_Tasp1 = New System.Windows.Forms.Label()
        Me.lbl_legend1 = New System.Windows.Forms.Label()
        Me.lbl_Tamb1 = New System.Windows.Forms.Label()
        Me.tblPoly_EN = New System.Windows.Forms.DataGridView()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.panelPoly = New System.Windows.Forms.Panel()
        Me.cmd_Export_poly = New System.Windows.Forms.Button()
        Me.lbl_Freq = New System.Windows.Forms.Label()
        Me.lbl_SC = New System.Windows.Forms.Label()
        Me.lbl_Tasp = New System.Windows.Forms.Label()
        Me.lbl_legend = New System.Windows.Forms.Label()
        Me.lbl_Tamb = New System.Windows.Forms.Label()
        Me.tblPoly_Custom = New System.Windows.Forms.DataGridView()
        Me.lbl_title1 = New System.Windows.Forms.Label()
        Me.tabTecData = New System.Windows.Forms.TabPage()
        Me.cmd_Export_Tec = New System.Windows.Forms.Button()
        Me.cmd_ConnectionPDF = New System.Windows.Forms.Button()
        Me.pbox_Connect = New System.Windows.Forms.PictureBox()
        Me.tblTec = New System.Windows.Forms.DataGridView()
        Me.tabSound = New System.Windows.Forms.TabPage()
        Me.cmd_Export_Sound = New System.Windows.Forms.Button()
        Me.lbl_Distance_UM = New System.Windows.Forms.Label()
        Me.ud_Distance = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Distance = New System.Windows.Forms.Label()
        Me.tblSound = New System.Windows.Forms.DataGridView()
        Me.tabDrawing = New System.Windows.Forms.TabPage()
        Me.lbl_opzioneDisegno = New System.Windows.Forms.Label()
        Me.box_DrawingsOption = New System.Windows.Forms.ComboBox()
        Me.tblLegend = New System.Windows.Forms.DataGridView()
        Me.cmd_Zoom_std = New System.Windows.Forms.Button()
        Me.panel_Drawing = New System.Windows.Forms.Panel()
        Me.pbox_Drawing = New System.Windows.Forms.PictureBox()
        Me.cmd_Zoom_meno = New System.Windows.Forms.Button()
        Me.cmd_Zoom_più = New System.Windows.Forms.Button()
        Me.tabCoupling = New System.Windows.Forms.TabPage()
        Me.lbl_coupling = New System.Windows.Forms.Label()
        Me.cmd_Export_Coupling = New System.Windows.Forms.Button()
        Me.lbl_MotoreGiuntoCoprigiunto = New System.Windows.Forms.Label()
        Me.boxMotoreGiuntoCoprigiunto = New System.Windows.Forms.ComboBox()
        Me.tblMotoreGiuntoCoprigiunto = New System.Windows.Forms.DataGridView()
        Me.tabEcoDesign = New System.Windows.Forms.TabPage()
        Me.lbl_EcoDTitle = New System.Windows.Forms.Label()
        Me.lbl_EcoDRef = New System.Windows.Forms.Label()
        Me.lbl_EcoDUnit = New System.Windows.Forms.Label()
        Me.TabDocumentation = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Tab_PIdiagram = New System.Windows.Forms.TabPage()
        Me.pBox_PI = New System.Windows.Forms.PictureBox()
        Me.tabLegendPI = New System.Windows.Forms.DataGridView()
        Me.cmd_calcAllPoly = New System.Windows.Forms.Button()
        Me.lbl_CName = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.cmd_catalog_excel = New System.Windows.Forms.Button()
        Me.pbar_catalog = New System.Windows.Forms.ProgressBar()
        Me.cmd_performance_excel = New System.Windows.Forms.Button()
        Me.pbar_performance = New System.Windows.Forms.ProgressBar()
        Me.pbar_poly = New System.Windows.Forms.ProgressBar()
        Me.tabInfo.SuspendLayout()
        Me.tabPerformance.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panelOutput.SuspendLayout()
        CType(Me.tblPerformanceDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_ricalcolo.SuspendLayout()
        CType(Me.ud_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_EvOH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_OH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TcInc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TcEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TcStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TeInc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TeEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_TeStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_SC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAppEnvelope.SuspendLayout()
        CType(Me.pbox_certification_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_certification_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_certification_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBox_AppEnvelope, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPoly.SuspendLayout()
        Me.panel_modifica_poly.SuspendLayout()
        CType(Me.ud_F_poly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_EvOH_poly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_OH_poly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ud_SC_poly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPoly1.SuspendLayout()
        CType(Me.tblPoly_EN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPoly.SuspendLayout()
        CType(Me.tblPoly_Custom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTecData.SuspendLayout()
        CType(Me.pbox_Connect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblTec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSound.SuspendLayout()
        CType(Me.ud_Distance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblSound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDrawing.SuspendLayout()
        CType(Me.tblLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Drawing.SuspendLayout()
        CType(Me.pbox_Drawing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCoupling.SuspendLayout()
        CType(Me.tblMotoreGiuntoCoprigiunto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEcoDesign.SuspendLayout()
        Me.TabDocumentation.SuspendLayout()
        Me.Tab_PIdiagram.SuspendLayout()
        CType(Me.pBox_PI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLegendPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabInfo
        '
        Me.tabInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabInfo.Controls.Add(Me.tabPerformance)
        Me.tabInfo.Controls.Add(Me.tabAppEnvelope)
        Me.tabInfo.Controls.Add(Me.tabPoly)
        Me.tabInfo.Controls.Add(Me.tabTecData)
        Me.tabInfo.Controls.Add(Me.tabSound)
        Me.tabInfo.Controls.Add(Me.tabDrawing)
        Me.tabInfo.Controls.Add(Me.tabCoupling)
        Me.tabInfo.Controls.Add(Me.tabEcoDesign)
        Me.tabInfo.Controls.Add(Me.TabDocumentation)
        Me.tabInfo.Controls.Add(Me.Tab_PIdiagram)
        Me.tabInfo.ItemSize = New System.Drawing.Size(120, 18)
        Me.tabInfo.Location = New System.Drawing.Point(9, 35)
        Me.tabInfo.Multiline = True
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(1004, 629)
        Me.tabInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabInfo.TabIndex = 77
        '
        'tabPerformance
        '
        Me.tabPerformance.BackColor = System.Drawing.Color.White
        Me.tabPerformance.Controls.Add(Me.Panel2)
        Me.tabPerformance.Controls.Add(Me.panelOutput)
        Me.tabPerformance.Controls.Add(Me.tblPerformanceDetails)
        Me.tabPerformance.Controls.Add(Me.panel_ricalcolo)
        Me.tabPerformance.Location = New System.Drawing.Point(4, 40)
        Me.tabPerformance.Name = "tabPerformance"
        Me.tabPerformance.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabPerformance.Size = New System.Drawing.Size(996, 585)
        Me.tabPerformance.TabIndex = 0
        Me.tabPerformance.Text = "Performance Data"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.cmd_Export_Perf)
        Me.Panel2.Controls.Add(Me.cmd_calc_poly)
        Me.Panel2.Controls.Add(Me.lbl_tableType)
        Me.Panel2.Controls.Add(Me.lbl_Option)
        Me.Panel2.Controls.Add(Me.box_SkTk)
        Me.Panel2.Controls.Add(Me.lbl_SkTk)
        Me.Panel2.Controls.Add(Me.opt_2)
        Me.Panel2.Controls.Add(Me.cmd_Calc)
        Me.Panel2.Controls.Add(Me.opt_1)
        Me.Panel2.Location = New System.Drawing.Point(709, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(278, 210)
        Me.Panel2.TabIndex = 116
        '
        'cmd_Export_Perf
        '
        Me.cmd_Export_Perf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Perf.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Perf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Perf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Perf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_Perf.Location = New System.Drawing.Point(149, 132)
        Me.cmd_Export_Perf.Name = "cmd_Export_Perf"
        Me.cmd_Export_Perf.Size = New System.Drawing.Size(116, 30)
        Me.cmd_Export_Perf.TabIndex = 117
        Me.cmd_Export_Perf.TabStop = False
        Me.cmd_Export_Perf.Text = "Export"
        Me.cmd_Export_Perf.UseVisualStyleBackColor = False
        '
        'cmd_calc_poly
        '
        Me.cmd_calc_poly.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calc_poly.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_calc_poly.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calc_poly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_calc_poly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_calc_poly.Location = New System.Drawing.Point(149, 168)
        Me.cmd_calc_poly.Name = "cmd_calc_poly"
        Me.cmd_calc_poly.Size = New System.Drawing.Size(116, 30)
        Me.cmd_calc_poly.TabIndex = 116
        Me.cmd_calc_poly.TabStop = False
        Me.cmd_calc_poly.Text = "Calc Poly"
        Me.cmd_calc_poly.UseVisualStyleBackColor = False
        '
        'lbl_tableType
        '
        Me.lbl_tableType.AutoSize = True
        Me.lbl_tableType.Location = New System.Drawing.Point(11, 40)
        Me.lbl_tableType.Name = "lbl_tableType"
        Me.lbl_tableType.Size = New System.Drawing.Size(57, 13)
        Me.lbl_tableType.TabIndex = 115
        Me.lbl_tableType.Text = "Table type"
        '
        'lbl_Option
        '
        Me.lbl_Option.Location = New System.Drawing.Point(3, 16)
        Me.lbl_Option.Name = "lbl_Option"
        Me.lbl_Option.Size = New System.Drawing.Size(272, 17)
        Me.lbl_Option.TabIndex = 112
        Me.lbl_Option.Text = "Option"
        Me.lbl_Option.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box_SkTk
        '
        Me.box_SkTk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_SkTk.Enabled = False
        Me.box_SkTk.FormattingEnabled = True
        Me.box_SkTk.Items.AddRange(New Object() {"Subcritical", "Transcritical"})
        Me.box_SkTk.Location = New System.Drawing.Point(154, 84)
        Me.box_SkTk.Name = "box_SkTk"
        Me.box_SkTk.Size = New System.Drawing.Size(111, 21)
        Me.box_SkTk.TabIndex = 109
        '
        'lbl_SkTk
        '
        Me.lbl_SkTk.AutoSize = True
        Me.lbl_SkTk.Location = New System.Drawing.Point(11, 87)
        Me.lbl_SkTk.Name = "lbl_SkTk"
        Me.lbl_SkTk.Size = New System.Drawing.Size(85, 13)
        Me.lbl_SkTk.TabIndex = 108
        Me.lbl_SkTk.Text = "Operating mode:"
        '
        'opt_2
        '
        Me.opt_2.AutoSize = True
        Me.opt_2.Location = New System.Drawing.Point(154, 62)
        Me.opt_2.Name = "opt_2"
        Me.opt_2.Size = New System.Drawing.Size(78, 17)
        Me.opt_2.TabIndex = 114
        Me.opt_2.Text = "Parameters"
        Me.opt_2.UseVisualStyleBackColor = True
        '
        'cmd_Calc
        '
        Me.cmd_Calc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Calc.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Calc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Calc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Calc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Calc.Location = New System.Drawing.Point(14, 132)
        Me.cmd_Calc.Name = "cmd_Calc"
        Me.cmd_Calc.Size = New System.Drawing.Size(129, 66)
        Me.cmd_Calc.TabIndex = 78
        Me.cmd_Calc.TabStop = False
        Me.cmd_Calc.Text = "Calc Table"
        Me.cmd_Calc.UseVisualStyleBackColor = False
        '
        'opt_1
        '
        Me.opt_1.AutoSize = True
        Me.opt_1.Checked = True
        Me.opt_1.Location = New System.Drawing.Point(154, 39)
        Me.opt_1.Name = "opt_1"
        Me.opt_1.Size = New System.Drawing.Size(65, 17)
        Me.opt_1.TabIndex = 113
        Me.opt_1.TabStop = True
        Me.opt_1.Text = "Columns"
        Me.opt_1.UseVisualStyleBackColor = True
        '
        'panelOutput
        '
        Me.panelOutput.BackColor = System.Drawing.Color.White
        Me.panelOutput.Controls.Add(Me.ck_v9)
        Me.panelOutput.Controls.Add(Me.ck_v10)
        Me.panelOutput.Controls.Add(Me.lbl_Output)
        Me.panelOutput.Controls.Add(Me.ck_v3)
        Me.panelOutput.Controls.Add(Me.ck_v4)
        Me.panelOutput.Controls.Add(Me.ck_v2)
        Me.panelOutput.Controls.Add(Me.ck_v5)
        Me.panelOutput.Controls.Add(Me.ck_v8)
        Me.panelOutput.Controls.Add(Me.ck_v1)
        Me.panelOutput.Controls.Add(Me.ck_v6)
        Me.panelOutput.Controls.Add(Me.ck_v7)
        Me.panelOutput.Location = New System.Drawing.Point(432, 6)
        Me.panelOutput.Name = "panelOutput"
        Me.panelOutput.Size = New System.Drawing.Size(270, 210)
        Me.panelOutput.TabIndex = 115
        '
        'ck_v9
        '
        Me.ck_v9.AutoSize = True
        Me.ck_v9.Enabled = False
        Me.ck_v9.Location = New System.Drawing.Point(145, 63)
        Me.ck_v9.Name = "ck_v9"
        Me.ck_v9.Size = New System.Drawing.Size(114, 17)
        Me.ck_v9.TabIndex = 113
        Me.ck_v9.Text = "T Disch. (Oil Cool.)"
        Me.ck_v9.UseVisualStyleBackColor = True
        '
        'ck_v10
        '
        Me.ck_v10.AutoSize = True
        Me.ck_v10.Enabled = False
        Me.ck_v10.Location = New System.Drawing.Point(145, 86)
        Me.ck_v10.Name = "ck_v10"
        Me.ck_v10.Size = New System.Drawing.Size(124, 17)
        Me.ck_v10.TabIndex = 112
        Me.ck_v10.Text = "Cond. Cap. (Oil Cool)"
        Me.ck_v10.UseVisualStyleBackColor = True
        '
        'lbl_Output
        '
        Me.lbl_Output.Location = New System.Drawing.Point(3, 16)
        Me.lbl_Output.Name = "lbl_Output"
        Me.lbl_Output.Size = New System.Drawing.Size(264, 17)
        Me.lbl_Output.TabIndex = 111
        Me.lbl_Output.Text = "Output"
        Me.lbl_Output.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ck_v3
        '
        Me.ck_v3.AutoSize = True
        Me.ck_v3.Checked = True
        Me.ck_v3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ck_v3.Location = New System.Drawing.Point(145, 40)
        Me.ck_v3.Name = "ck_v3"
        Me.ck_v3.Size = New System.Drawing.Size(48, 17)
        Me.ck_v3.TabIndex = 80
        Me.ck_v3.Text = "COP"
        Me.ck_v3.UseVisualStyleBackColor = True
        '
        'ck_v4
        '
        Me.ck_v4.AutoSize = True
        Me.ck_v4.Location = New System.Drawing.Point(12, 86)
        Me.ck_v4.Name = "ck_v4"
        Me.ck_v4.Size = New System.Drawing.Size(60, 17)
        Me.ck_v4.TabIndex = 81
        Me.ck_v4.Text = "Current"
        Me.ck_v4.UseVisualStyleBackColor = True
        '
        'ck_v2
        '
        Me.ck_v2.AutoSize = True
        Me.ck_v2.Checked = True
        Me.ck_v2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ck_v2.Location = New System.Drawing.Point(12, 63)
        Me.ck_v2.Name = "ck_v2"
        Me.ck_v2.Size = New System.Drawing.Size(82, 17)
        Me.ck_v2.TabIndex = 79
        Me.ck_v2.Text = "Power input"
        Me.ck_v2.UseVisualStyleBackColor = True
        '
        'ck_v5
        '
        Me.ck_v5.AutoSize = True
        Me.ck_v5.Location = New System.Drawing.Point(12, 109)
        Me.ck_v5.Name = "ck_v5"
        Me.ck_v5.Size = New System.Drawing.Size(104, 17)
        Me.ck_v5.TabIndex = 82
        Me.ck_v5.Text = "Suct. Mass Flow"
        Me.ck_v5.UseVisualStyleBackColor = True
        '
        'ck_v8
        '
        Me.ck_v8.AutoSize = True
        Me.ck_v8.Location = New System.Drawing.Point(12, 178)
        Me.ck_v8.Name = "ck_v8"
        Me.ck_v8.Size = New System.Drawing.Size(122, 17)
        Me.ck_v8.TabIndex = 110
        Me.ck_v8.Text = "Evaporator Capacity"
        Me.ck_v8.UseVisualStyleBackColor = True
        '
        'ck_v1
        '
        Me.ck_v1.AutoSize = True
        Me.ck_v1.Checked = True
        Me.ck_v1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ck_v1.Location = New System.Drawing.Point(12, 40)
        Me.ck_v1.Name = "ck_v1"
        Me.ck_v1.Size = New System.Drawing.Size(130, 17)
        Me.ck_v1.TabIndex = 78
        Me.ck_v1.Text = "Refrigerating Capacity"
        Me.ck_v1.UseVisualStyleBackColor = True
        '
        'ck_v6
        '
        Me.ck_v6.AutoSize = True
        Me.ck_v6.Location = New System.Drawing.Point(12, 132)
        Me.ck_v6.Name = "ck_v6"
        Me.ck_v6.Size = New System.Drawing.Size(107, 17)
        Me.ck_v6.TabIndex = 83
        Me.ck_v6.Text = "Discharge Temp."
        Me.ck_v6.UseVisualStyleBackColor = True
        '
        'ck_v7
        '
        Me.ck_v7.AutoSize = True
        Me.ck_v7.Location = New System.Drawing.Point(12, 155)
        Me.ck_v7.Name = "ck_v7"
        Me.ck_v7.Size = New System.Drawing.Size(121, 17)
        Me.ck_v7.TabIndex = 84
        Me.ck_v7.Text = "Condenser Capacity"
        Me.ck_v7.UseVisualStyleBackColor = True
        '
        'tblPerformanceDetails
        '
        Me.tblPerformanceDetails.AllowUserToAddRows = False
        Me.tblPerformanceDetails.AllowUserToDeleteRows = False
        Me.tblPerformanceDetails.AllowUserToResizeColumns = False
        Me.tblPerformanceDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPerformanceDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tblPerformanceDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblPerformanceDetails.BackgroundColor = System.Drawing.Color.White
        Me.tblPerformanceDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblPerformanceDetails.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblPerformanceDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.tblPerformanceDetails.ColumnHeadersHeight = 22
        Me.tblPerformanceDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPerformanceDetails.DefaultCellStyle = DataGridViewCellStyle3
        Me.tblPerformanceDetails.EnableHeadersVisualStyles = False
        Me.tblPerformanceDetails.GridColor = System.Drawing.Color.SteelBlue
        Me.tblPerformanceDetails.Location = New System.Drawing.Point(6, 222)
        Me.tblPerformanceDetails.Name = "tblPerformanceDetails"
        Me.tblPerformanceDetails.ReadOnly = True
        Me.tblPerformanceDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPerformanceDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.tblPerformanceDetails.RowHeadersVisible = False
        Me.tblPerformanceDetails.RowHeadersWidth = 200
        Me.tblPerformanceDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblPerformanceDetails.RowTemplate.ReadOnly = True
        Me.tblPerformanceDetails.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPerformanceDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblPerformanceDetails.ShowCellErrors = False
        Me.tblPerformanceDetails.ShowCellToolTips = False
        Me.tblPerformanceDetails.ShowEditingIcon = False
        Me.tblPerformanceDetails.ShowRowErrors = False
        Me.tblPerformanceDetails.Size = New System.Drawing.Size(983, 343)
        Me.tblPerformanceDetails.TabIndex = 93
        '
        'panel_ricalcolo
        '
        Me.panel_ricalcolo.BackColor = System.Drawing.Color.White
        Me.panel_ricalcolo.Controls.Add(Me.lbl_F_UM)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_EvOH_UM)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_OH_UM)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_SC_UM)
        Me.panel_ricalcolo.Controls.Add(Me.ud_F)
        Me.panel_ricalcolo.Controls.Add(Me.ck_freq)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_gasCoolOT)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_Step)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_End)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_Start)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_Tc)
        Me.panel_ricalcolo.Controls.Add(Me.lbl_Te)
        Me.panel_ricalcolo.Controls.Add(Me.box_EvOH)
        Me.panel_ricalcolo.Controls.Add(Me.ud_EvOH)
        Me.panel_ricalcolo.Controls.Add(Me.ud_OH)
        Me.panel_ricalcolo.Controls.Add(Me.box_OH)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TcInc)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TcEnd)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TcStart)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TeInc)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TeEnd)
        Me.panel_ricalcolo.Controls.Add(Me.ud_TeStart)
        Me.panel_ricalcolo.Controls.Add(Me.ud_SC)
        Me.panel_ricalcolo.Controls.Add(Me.box_SC)
        Me.panel_ricalcolo.Location = New System.Drawing.Point(6, 6)
        Me.panel_ricalcolo.Name = "panel_ricalcolo"
        Me.panel_ricalcolo.Size = New System.Drawing.Size(420, 210)
        Me.panel_ricalcolo.TabIndex = 88
        '
        'lbl_F_UM
        '
        Me.lbl_F_UM.AutoSize = True
        Me.lbl_F_UM.Location = New System.Drawing.Point(262, 170)
        Me.lbl_F_UM.Name = "lbl_F_UM"
        Me.lbl_F_UM.Size = New System.Drawing.Size(20, 13)
        Me.lbl_F_UM.TabIndex = 118
        Me.lbl_F_UM.Text = "Hz"
        '
        'lbl_EvOH_UM
        '
        Me.lbl_EvOH_UM.AutoSize = True
        Me.lbl_EvOH_UM.Location = New System.Drawing.Point(262, 144)
        Me.lbl_EvOH_UM.Name = "lbl_EvOH_UM"
        Me.lbl_EvOH_UM.Size = New System.Drawing.Size(14, 13)
        Me.lbl_EvOH_UM.TabIndex = 117
        Me.lbl_EvOH_UM.Text = "K"
        '
        'lbl_OH_UM
        '
        Me.lbl_OH_UM.AutoSize = True
        Me.lbl_OH_UM.Location = New System.Drawing.Point(262, 118)
        Me.lbl_OH_UM.Name = "lbl_OH_UM"
        Me.lbl_OH_UM.Size = New System.Drawing.Size(14, 13)
        Me.lbl_OH_UM.TabIndex = 116
        Me.lbl_OH_UM.Text = "K"
        '
        'lbl_SC_UM
        '
        Me.lbl_SC_UM.AutoSize = True
        Me.lbl_SC_UM.Location = New System.Drawing.Point(262, 92)
        Me.lbl_SC_UM.Name = "lbl_SC_UM"
        Me.lbl_SC_UM.Size = New System.Drawing.Size(14, 13)
        Me.lbl_SC_UM.TabIndex = 115
        Me.lbl_SC_UM.Text = "K"
        '
        'ud_F
        '
        Me.ud_F.DecimalPlaces = 1
        Me.ud_F.Enabled = False
        Me.ud_F.Location = New System.Drawing.Point(191, 168)
        Me.ud_F.Name = "ud_F"
        Me.ud_F.Size = New System.Drawing.Size(68, 20)
        Me.ud_F.TabIndex = 114
        Me.ud_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_F.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ck_freq
        '
        Me.ck_freq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck_freq.Location = New System.Drawing.Point(3, 169)
        Me.ck_freq.Name = "ck_freq"
        Me.ck_freq.Size = New System.Drawing.Size(182, 17)
        Me.ck_freq.TabIndex = 113
        Me.ck_freq.Text = "Enable Variable Speed"
        Me.ck_freq.UseVisualStyleBackColor = True
        '
        'lbl_gasCoolOT
        '
        Me.lbl_gasCoolOT.AutoSize = True
        Me.lbl_gasCoolOT.Location = New System.Drawing.Point(3, 92)
        Me.lbl_gasCoolOT.Name = "lbl_gasCoolOT"
        Me.lbl_gasCoolOT.Size = New System.Drawing.Size(150, 13)
        Me.lbl_gasCoolOT.TabIndex = 112
        Me.lbl_gasCoolOT.Text = "Gas cooler outlet Temperature"
        '
        'lbl_Step
        '
        Me.lbl_Step.Location = New System.Drawing.Point(336, 15)
        Me.lbl_Step.Name = "lbl_Step"
        Me.lbl_Step.Size = New System.Drawing.Size(71, 17)
        Me.lbl_Step.TabIndex = 107
        Me.lbl_Step.Text = "Increment"
        Me.lbl_Step.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_End
        '
        Me.lbl_End.Location = New System.Drawing.Point(262, 15)
        Me.lbl_End.Name = "lbl_End"
        Me.lbl_End.Size = New System.Drawing.Size(71, 17)
        Me.lbl_End.TabIndex = 106
        Me.lbl_End.Text = "End"
        Me.lbl_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Start
        '
        Me.lbl_Start.Location = New System.Drawing.Point(188, 16)
        Me.lbl_Start.Name = "lbl_Start"
        Me.lbl_Start.Size = New System.Drawing.Size(71, 17)
        Me.lbl_Start.TabIndex = 105
        Me.lbl_Start.Text = "Start"
        Me.lbl_Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Tc
        '
        Me.lbl_Tc.AutoSize = True
        Me.lbl_Tc.Location = New System.Drawing.Point(3, 67)
        Me.lbl_Tc.Name = "lbl_Tc"
        Me.lbl_Tc.Size = New System.Drawing.Size(126, 13)
        Me.lbl_Tc.TabIndex = 104
        Me.lbl_Tc.Text = "Condensing Temperature"
        '
        'lbl_Te
        '
        Me.lbl_Te.AutoSize = True
        Me.lbl_Te.Location = New System.Drawing.Point(3, 41)
        Me.lbl_Te.Name = "lbl_Te"
        Me.lbl_Te.Size = New System.Drawing.Size(127, 13)
        Me.lbl_Te.TabIndex = 103
        Me.lbl_Te.Text = "Evaporating Temperature"
        '
        'box_EvOH
        '
        Me.box_EvOH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_EvOH.FormattingEnabled = True
        Me.box_EvOH.Items.AddRange(New Object() {"Evaporator superheating", "Useful fraction of superheating"})
        Me.box_EvOH.Location = New System.Drawing.Point(6, 142)
        Me.box_EvOH.Name = "box_EvOH"
        Me.box_EvOH.Size = New System.Drawing.Size(179, 21)
        Me.box_EvOH.TabIndex = 102
        '
        'ud_EvOH
        '
        Me.ud_EvOH.DecimalPlaces = 1
        Me.ud_EvOH.Location = New System.Drawing.Point(191, 142)
        Me.ud_EvOH.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_EvOH.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_EvOH.Name = "ud_EvOH"
        Me.ud_EvOH.Size = New System.Drawing.Size(68, 20)
        Me.ud_EvOH.TabIndex = 101
        Me.ud_EvOH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_EvOH.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_OH
        '
        Me.ud_OH.DecimalPlaces = 1
        Me.ud_OH.Location = New System.Drawing.Point(191, 116)
        Me.ud_OH.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_OH.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_OH.Name = "ud_OH"
        Me.ud_OH.Size = New System.Drawing.Size(68, 20)
        Me.ud_OH.TabIndex = 100
        Me.ud_OH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_OH.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'box_OH
        '
        Me.box_OH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_OH.FormattingEnabled = True
        Me.box_OH.Items.AddRange(New Object() {"Superheating", "Suction gas temperature"})
        Me.box_OH.Location = New System.Drawing.Point(6, 116)
        Me.box_OH.Name = "box_OH"
        Me.box_OH.Size = New System.Drawing.Size(179, 21)
        Me.box_OH.TabIndex = 99
        '
        'ud_TcInc
        '
        Me.ud_TcInc.DecimalPlaces = 1
        Me.ud_TcInc.Location = New System.Drawing.Point(339, 65)
        Me.ud_TcInc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TcInc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ud_TcInc.Name = "ud_TcInc"
        Me.ud_TcInc.Size = New System.Drawing.Size(68, 20)
        Me.ud_TcInc.TabIndex = 98
        Me.ud_TcInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TcInc.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_TcEnd
        '
        Me.ud_TcEnd.DecimalPlaces = 1
        Me.ud_TcEnd.Location = New System.Drawing.Point(265, 65)
        Me.ud_TcEnd.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TcEnd.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_TcEnd.Name = "ud_TcEnd"
        Me.ud_TcEnd.Size = New System.Drawing.Size(68, 20)
        Me.ud_TcEnd.TabIndex = 97
        Me.ud_TcEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TcEnd.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_TcStart
        '
        Me.ud_TcStart.DecimalPlaces = 1
        Me.ud_TcStart.Location = New System.Drawing.Point(191, 65)
        Me.ud_TcStart.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TcStart.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_TcStart.Name = "ud_TcStart"
        Me.ud_TcStart.Size = New System.Drawing.Size(68, 20)
        Me.ud_TcStart.TabIndex = 96
        Me.ud_TcStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TcStart.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_TeInc
        '
        Me.ud_TeInc.DecimalPlaces = 1
        Me.ud_TeInc.Location = New System.Drawing.Point(339, 39)
        Me.ud_TeInc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TeInc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ud_TeInc.Name = "ud_TeInc"
        Me.ud_TeInc.Size = New System.Drawing.Size(68, 20)
        Me.ud_TeInc.TabIndex = 95
        Me.ud_TeInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TeInc.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_TeEnd
        '
        Me.ud_TeEnd.DecimalPlaces = 1
        Me.ud_TeEnd.Location = New System.Drawing.Point(265, 39)
        Me.ud_TeEnd.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TeEnd.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_TeEnd.Name = "ud_TeEnd"
        Me.ud_TeEnd.Size = New System.Drawing.Size(68, 20)
        Me.ud_TeEnd.TabIndex = 94
        Me.ud_TeEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TeEnd.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_TeStart
        '
        Me.ud_TeStart.DecimalPlaces = 1
        Me.ud_TeStart.Location = New System.Drawing.Point(191, 39)
        Me.ud_TeStart.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_TeStart.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_TeStart.Name = "ud_TeStart"
        Me.ud_TeStart.Size = New System.Drawing.Size(68, 20)
        Me.ud_TeStart.TabIndex = 93
        Me.ud_TeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_TeStart.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_SC
        '
        Me.ud_SC.DecimalPlaces = 1
        Me.ud_SC.Location = New System.Drawing.Point(191, 90)
        Me.ud_SC.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_SC.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_SC.Name = "ud_SC"
        Me.ud_SC.Size = New System.Drawing.Size(68, 20)
        Me.ud_SC.TabIndex = 92
        Me.ud_SC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_SC.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'box_SC
        '
        Me.box_SC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_SC.FormattingEnabled = True
        Me.box_SC.Items.AddRange(New Object() {"Subcooling", "Liquid.Temp"})
        Me.box_SC.Location = New System.Drawing.Point(6, 89)
        Me.box_SC.Name = "box_SC"
        Me.box_SC.Size = New System.Drawing.Size(179, 21)
        Me.box_SC.TabIndex = 91
        '
        'tabAppEnvelope
        '
        Me.tabAppEnvelope.BackColor = System.Drawing.Color.White
        Me.tabAppEnvelope.Controls.Add(Me.lbl_cert)
        Me.tabAppEnvelope.Controls.Add(Me.pbox_certification_3)
        Me.tabAppEnvelope.Controls.Add(Me.pbox_certification_2)
        Me.tabAppEnvelope.Controls.Add(Me.lbl_cert_title)
        Me.tabAppEnvelope.Controls.Add(Me.pbox_certification_1)
        Me.tabAppEnvelope.Controls.Add(Me.lbl_conditions_ref)
        Me.tabAppEnvelope.Controls.Add(Me.lbl_title_Ref)
        Me.tabAppEnvelope.Controls.Add(Me.pBox_AppEnvelope)
        Me.tabAppEnvelope.Location = New System.Drawing.Point(4, 22)
        Me.tabAppEnvelope.Name = "tabAppEnvelope"
        Me.tabAppEnvelope.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabAppEnvelope.Size = New System.Drawing.Size(996, 603)
        Me.tabAppEnvelope.TabIndex = 1
        Me.tabAppEnvelope.Text = "Application Envelope"
        '
        'lbl_cert
        '
        Me.lbl_cert.AutoSize = True
        Me.lbl_cert.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cert.Location = New System.Drawing.Point(610, 340)
        Me.lbl_cert.Name = "lbl_cert"
        Me.lbl_cert.Size = New System.Drawing.Size(85, 18)
        Me.lbl_cert.TabIndex = 138
        Me.lbl_cert.Text = "Certified by:"
        '
        'pbox_certification_3
        '
        Me.pbox_certification_3.Location = New System.Drawing.Point(640, 494)
        Me.pbox_certification_3.Name = "pbox_certification_3"
        Me.pbox_certification_3.Size = New System.Drawing.Size(110, 90)
        Me.pbox_certification_3.TabIndex = 142
        Me.pbox_certification_3.TabStop = False
        '
        'pbox_certification_2
        '
        Me.pbox_certification_2.Location = New System.Drawing.Point(758, 494)
        Me.pbox_certification_2.Name = "pbox_certification_2"
        Me.pbox_certification_2.Size = New System.Drawing.Size(110, 90)
        Me.pbox_certification_2.TabIndex = 141
        Me.pbox_certification_2.TabStop = False
        '
        'lbl_cert_title
        '
        Me.lbl_cert_title.AutoSize = True
        Me.lbl_cert_title.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cert_title.Location = New System.Drawing.Point(610, 300)
        Me.lbl_cert_title.Name = "lbl_cert_title"
        Me.lbl_cert_title.Size = New System.Drawing.Size(98, 18)
        Me.lbl_cert_title.TabIndex = 137
        Me.lbl_cert_title.Text = "Certified by:"
        '
        'pbox_certification_1
        '
        Me.pbox_certification_1.Location = New System.Drawing.Point(875, 494)
        Me.pbox_certification_1.Name = "pbox_certification_1"
        Me.pbox_certification_1.Size = New System.Drawing.Size(110, 90)
        Me.pbox_certification_1.TabIndex = 136
        Me.pbox_certification_1.TabStop = False
        '
        'lbl_conditions_ref
        '
        Me.lbl_conditions_ref.AutoSize = True
        Me.lbl_conditions_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_conditions_ref.Location = New System.Drawing.Point(610, 125)
        Me.lbl_conditions_ref.Name = "lbl_conditions_ref"
        Me.lbl_conditions_ref.Size = New System.Drawing.Size(136, 18)
        Me.lbl_conditions_ref.TabIndex = 121
        Me.lbl_conditions_ref.Text = "20 °C RGT, 0 K SC"
        '
        'lbl_title_Ref
        '
        Me.lbl_title_Ref.AutoSize = True
        Me.lbl_title_Ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title_Ref.Location = New System.Drawing.Point(610, 85)
        Me.lbl_title_Ref.Name = "lbl_title_Ref"
        Me.lbl_title_Ref.Size = New System.Drawing.Size(277, 20)
        Me.lbl_title_Ref.TabIndex = 120
        Me.lbl_title_Ref.Text = "Conditions according to EN12900"
        '
        'pBox_AppEnvelope
        '
        Me.pBox_AppEnvelope.Location = New System.Drawing.Point(6, 6)
        Me.pBox_AppEnvelope.Name = "pBox_AppEnvelope"
        Me.pBox_AppEnvelope.Size = New System.Drawing.Size(628, 578)
        Me.pBox_AppEnvelope.TabIndex = 119
        Me.pBox_AppEnvelope.TabStop = False
        '
        'tabPoly
        '
        Me.tabPoly.BackColor = System.Drawing.Color.White
        Me.tabPoly.Controls.Add(Me.lbl_title_condizioni_poly)
        Me.tabPoly.Controls.Add(Me.lbl_legendSD)
        Me.tabPoly.Controls.Add(Me.panel_modifica_poly)
        Me.tabPoly.Controls.Add(Me.lbl_formula_poly)
        Me.tabPoly.Controls.Add(Me.panelPoly1)
        Me.tabPoly.Controls.Add(Me.tblPoly_EN)
        Me.tabPoly.Controls.Add(Me.lbl_title)
        Me.tabPoly.Controls.Add(Me.panelPoly)
        Me.tabPoly.Controls.Add(Me.tblPoly_Custom)
        Me.tabPoly.Controls.Add(Me.lbl_title1)
        Me.tabPoly.Location = New System.Drawing.Point(4, 22)
        Me.tabPoly.Name = "tabPoly"
        Me.tabPoly.Size = New System.Drawing.Size(996, 603)
        Me.tabPoly.TabIndex = 4
        Me.tabPoly.Text = "Polinomials"
        '
        'lbl_title_condizioni_poly
        '
        Me.lbl_title_condizioni_poly.AutoSize = True
        Me.lbl_title_condizioni_poly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title_condizioni_poly.Location = New System.Drawing.Point(702, 15)
        Me.lbl_title_condizioni_poly.Name = "lbl_title_condizioni_poly"
        Me.lbl_title_condizioni_poly.Size = New System.Drawing.Size(254, 13)
        Me.lbl_title_condizioni_poly.TabIndex = 120
        Me.lbl_title_condizioni_poly.Text = "Conditions at which recalculate polynomials"
        '
        'lbl_legendSD
        '
        Me.lbl_legendSD.AutoSize = True
        Me.lbl_legendSD.Location = New System.Drawing.Point(865, 2)
        Me.lbl_legendSD.Name = "lbl_legendSD"
        Me.lbl_legendSD.Size = New System.Drawing.Size(123, 13)
        Me.lbl_legendSD.TabIndex = 121
        Me.lbl_legendSD.Text = "S= Tevap    ; D= p Cond"
        Me.lbl_legendSD.Visible = False
        '
        'panel_modifica_poly
        '
        Me.panel_modifica_poly.BackColor = System.Drawing.Color.White
        Me.panel_modifica_poly.Controls.Add(Me.cmd_calc_poly_poly)
        Me.panel_modifica_poly.Controls.Add(Me.lbl_F_UM_poly)
        Me.panel_modifica_poly.Controls.Add(Me.lbl_EvOH_UM_poly)
        Me.panel_modifica_poly.Controls.Add(Me.lbl_OH_UM_poly)
        Me.panel_modifica_poly.Controls.Add(Me.lbl_SC_UM_poly)
        Me.panel_modifica_poly.Controls.Add(Me.ud_F_poly)
        Me.panel_modifica_poly.Controls.Add(Me.ck_freq_poly)
        Me.panel_modifica_poly.Controls.Add(Me.lbl_gasCoolOT_poly)
        Me.panel_modifica_poly.Controls.Add(Me.box_EvOH_poly)
        Me.panel_modifica_poly.Controls.Add(Me.ud_EvOH_poly)
        Me.panel_modifica_poly.Controls.Add(Me.ud_OH_poly)
        Me.panel_modifica_poly.Controls.Add(Me.box_OH_poly)
        Me.panel_modifica_poly.Controls.Add(Me.ud_SC_poly)
        Me.panel_modifica_poly.Controls.Add(Me.box_SC_poly)
        Me.panel_modifica_poly.Location = New System.Drawing.Point(694, 34)
        Me.panel_modifica_poly.Name = "panel_modifica_poly"
        Me.panel_modifica_poly.Size = New System.Drawing.Size(294, 159)
        Me.panel_modifica_poly.TabIndex = 119
        '
        'cmd_calc_poly_poly
        '
        Me.cmd_calc_poly_poly.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calc_poly_poly.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_calc_poly_poly.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calc_poly_poly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_calc_poly_poly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_calc_poly_poly.Location = New System.Drawing.Point(164, 120)
        Me.cmd_calc_poly_poly.Name = "cmd_calc_poly_poly"
        Me.cmd_calc_poly_poly.Size = New System.Drawing.Size(116, 30)
        Me.cmd_calc_poly_poly.TabIndex = 119
        Me.cmd_calc_poly_poly.TabStop = False
        Me.cmd_calc_poly_poly.Text = "Calc Poly"
        Me.cmd_calc_poly_poly.UseVisualStyleBackColor = False
        '
        'lbl_F_UM_poly
        '
        Me.lbl_F_UM_poly.AutoSize = True
        Me.lbl_F_UM_poly.Location = New System.Drawing.Point(266, 90)
        Me.lbl_F_UM_poly.Name = "lbl_F_UM_poly"
        Me.lbl_F_UM_poly.Size = New System.Drawing.Size(20, 13)
        Me.lbl_F_UM_poly.TabIndex = 118
        Me.lbl_F_UM_poly.Text = "Hz"
        '
        'lbl_EvOH_UM_poly
        '
        Me.lbl_EvOH_UM_poly.AutoSize = True
        Me.lbl_EvOH_UM_poly.Location = New System.Drawing.Point(266, 64)
        Me.lbl_EvOH_UM_poly.Name = "lbl_EvOH_UM_poly"
        Me.lbl_EvOH_UM_poly.Size = New System.Drawing.Size(14, 13)
        Me.lbl_EvOH_UM_poly.TabIndex = 117
        Me.lbl_EvOH_UM_poly.Text = "K"
        '
        'lbl_OH_UM_poly
        '
        Me.lbl_OH_UM_poly.AutoSize = True
        Me.lbl_OH_UM_poly.Location = New System.Drawing.Point(266, 38)
        Me.lbl_OH_UM_poly.Name = "lbl_OH_UM_poly"
        Me.lbl_OH_UM_poly.Size = New System.Drawing.Size(14, 13)
        Me.lbl_OH_UM_poly.TabIndex = 116
        Me.lbl_OH_UM_poly.Text = "K"
        '
        'lbl_SC_UM_poly
        '
        Me.lbl_SC_UM_poly.AutoSize = True
        Me.lbl_SC_UM_poly.Location = New System.Drawing.Point(266, 12)
        Me.lbl_SC_UM_poly.Name = "lbl_SC_UM_poly"
        Me.lbl_SC_UM_poly.Size = New System.Drawing.Size(14, 13)
        Me.lbl_SC_UM_poly.TabIndex = 115
        Me.lbl_SC_UM_poly.Text = "K"
        '
        'ud_F_poly
        '
        Me.ud_F_poly.DecimalPlaces = 1
        Me.ud_F_poly.Enabled = False
        Me.ud_F_poly.Location = New System.Drawing.Point(195, 88)
        Me.ud_F_poly.Name = "ud_F_poly"
        Me.ud_F_poly.Size = New System.Drawing.Size(68, 20)
        Me.ud_F_poly.TabIndex = 114
        Me.ud_F_poly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_F_poly.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ck_freq_poly
        '
        Me.ck_freq_poly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck_freq_poly.Location = New System.Drawing.Point(7, 89)
        Me.ck_freq_poly.Name = "ck_freq_poly"
        Me.ck_freq_poly.Size = New System.Drawing.Size(182, 17)
        Me.ck_freq_poly.TabIndex = 113
        Me.ck_freq_poly.Text = "Enable Variable Speed"
        Me.ck_freq_poly.UseVisualStyleBackColor = True
        '
        'lbl_gasCoolOT_poly
        '
        Me.lbl_gasCoolOT_poly.AutoSize = True
        Me.lbl_gasCoolOT_poly.Location = New System.Drawing.Point(7, 12)
        Me.lbl_gasCoolOT_poly.Name = "lbl_gasCoolOT_poly"
        Me.lbl_gasCoolOT_poly.Size = New System.Drawing.Size(150, 13)
        Me.lbl_gasCoolOT_poly.TabIndex = 112
        Me.lbl_gasCoolOT_poly.Text = "Gas cooler outlet Temperature"
        '
        'box_EvOH_poly
        '
        Me.box_EvOH_poly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_EvOH_poly.FormattingEnabled = True
        Me.box_EvOH_poly.Items.AddRange(New Object() {"Evaporator superheating", "Useful fraction of superheating"})
        Me.box_EvOH_poly.Location = New System.Drawing.Point(10, 62)
        Me.box_EvOH_poly.Name = "box_EvOH_poly"
        Me.box_EvOH_poly.Size = New System.Drawing.Size(179, 21)
        Me.box_EvOH_poly.TabIndex = 102
        '
        'ud_EvOH_poly
        '
        Me.ud_EvOH_poly.DecimalPlaces = 1
        Me.ud_EvOH_poly.Location = New System.Drawing.Point(195, 62)
        Me.ud_EvOH_poly.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_EvOH_poly.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_EvOH_poly.Name = "ud_EvOH_poly"
        Me.ud_EvOH_poly.Size = New System.Drawing.Size(68, 20)
        Me.ud_EvOH_poly.TabIndex = 101
        Me.ud_EvOH_poly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_EvOH_poly.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ud_OH_poly
        '
        Me.ud_OH_poly.DecimalPlaces = 1
        Me.ud_OH_poly.Location = New System.Drawing.Point(195, 36)
        Me.ud_OH_poly.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_OH_poly.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_OH_poly.Name = "ud_OH_poly"
        Me.ud_OH_poly.Size = New System.Drawing.Size(68, 20)
        Me.ud_OH_poly.TabIndex = 100
        Me.ud_OH_poly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_OH_poly.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'box_OH_poly
        '
        Me.box_OH_poly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_OH_poly.FormattingEnabled = True
        Me.box_OH_poly.Items.AddRange(New Object() {"Superheating", "Suction gas temperature"})
        Me.box_OH_poly.Location = New System.Drawing.Point(10, 36)
        Me.box_OH_poly.Name = "box_OH_poly"
        Me.box_OH_poly.Size = New System.Drawing.Size(179, 21)
        Me.box_OH_poly.TabIndex = 99
        '
        'ud_SC_poly
        '
        Me.ud_SC_poly.DecimalPlaces = 1
        Me.ud_SC_poly.Location = New System.Drawing.Point(195, 10)
        Me.ud_SC_poly.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_SC_poly.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.ud_SC_poly.Name = "ud_SC_poly"
        Me.ud_SC_poly.Size = New System.Drawing.Size(68, 20)
        Me.ud_SC_poly.TabIndex = 92
        Me.ud_SC_poly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_SC_poly.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'box_SC_poly
        '
        Me.box_SC_poly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_SC_poly.FormattingEnabled = True
        Me.box_SC_poly.Items.AddRange(New Object() {"Subcooling", "Liquid.Temp"})
        Me.box_SC_poly.Location = New System.Drawing.Point(10, 9)
        Me.box_SC_poly.Name = "box_SC_poly"
        Me.box_SC_poly.Size = New System.Drawing.Size(179, 21)
        Me.box_SC_poly.TabIndex = 91
        '
        'lbl_formula_poly
        '
        Me.lbl_formula_poly.AutoSize = True
        Me.lbl_formula_poly.Location = New System.Drawing.Point(6, 288)
        Me.lbl_formula_poly.Name = "lbl_formula_poly"
        Me.lbl_formula_poly.Size = New System.Drawing.Size(713, 13)
        Me.lbl_formula_poly.TabIndex = 120
        Me.lbl_formula_poly.Text = "Y = C1 + C2*S + C3*D + C4*S^2 + C5*S*D + C6*D^2 + C7*S^3 + C8*D*S^2 + C9*S*D^2 + " & _
            "C10*D^3                                         S=Tevap   ;   D=Tcond"
        '
        'panelPoly1
        '
        Me.panelPoly1.BackColor = System.Drawing.Color.White
        Me.panelPoly1.Controls.Add(Me.cmd_Export_polyCustom)
        Me.panelPoly1.Controls.Add(Me.lbl_EvOH1)
        Me.panelPoly1.Controls.Add(Me.lbl_Eco1)
        Me.panelPoly1.Controls.Add(Me.lbl_Step1)
        Me.panelPoly1.Controls.Add(Me.lbl_Freq1)
        Me.panelPoly1.Controls.Add(Me.lbl_SC1)
        Me.panelPoly1.Controls.Add(Me.lbl_Tasp1)
        Me.panelPoly1.Controls.Add(Me.lbl_legend1)
        Me.panelPoly1.Controls.Add(Me.lbl_Tamb1)
        Me.panelPoly1.Location = New System.Drawing.Point(3, 332)
        Me.panelPoly1.Name = "panelPoly1"
        Me.panelPoly1.Size = New System.Drawing.Size(293, 244)
        Me.panelPoly1.TabIndex = 118
        '
        'cmd_Export_polyCustom
        '
        Me.cmd_Export_polyCustom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_polyCustom.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_polyCustom.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_polyCustom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_polyCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_polyCustom.ForeColor = System.Drawing.Color.Black
        Me.cmd_Export_polyCustom.Location = New System.Drawing.Point(209, 219)
        Me.cmd_Export_polyCustom.Name = "cmd_Export_polyCustom"
        Me.cmd_Export_polyCustom.Size = New System.Drawing.Size(81, 22)
        Me.cmd_Export_polyCustom.TabIndex = 129
        Me.cmd_Export_polyCustom.TabStop = False
        Me.cmd_Export_polyCustom.Text = "Export"
        Me.cmd_Export_polyCustom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Export_polyCustom.UseVisualStyleBackColor = False
        '
        'lbl_EvOH1
        '
        Me.lbl_EvOH1.AutoSize = True
        Me.lbl_EvOH1.Location = New System.Drawing.Point(3, 170)
        Me.lbl_EvOH1.Name = "lbl_EvOH1"
        Me.lbl_EvOH1.Size = New System.Drawing.Size(125, 13)
        Me.lbl_EvOH1.TabIndex = 104
        Me.lbl_EvOH1.Text = "Evaporator Superheating"
        '
        'lbl_Eco1
        '
        Me.lbl_Eco1.AutoSize = True
        Me.lbl_Eco1.Location = New System.Drawing.Point(3, 196)
        Me.lbl_Eco1.Name = "lbl_Eco1"
        Me.lbl_Eco1.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Eco1.TabIndex = 103
        Me.lbl_Eco1.Text = "Eco = OFF"
        '
        'lbl_Step1
        '
        Me.lbl_Step1.AutoSize = True
        Me.lbl_Step1.Location = New System.Drawing.Point(3, 144)
        Me.lbl_Step1.Name = "lbl_Step1"
        Me.lbl_Step1.Size = New System.Drawing.Size(109, 13)
        Me.lbl_Step1.TabIndex = 102
        Me.lbl_Step1.Text = "Capacity step = 100%"
        '
        'lbl_Freq1
        '
        Me.lbl_Freq1.AutoSize = True
        Me.lbl_Freq1.Location = New System.Drawing.Point(3, 118)
        Me.lbl_Freq1.Name = "lbl_Freq1"
        Me.lbl_Freq1.Size = New System.Drawing.Size(94, 13)
        Me.lbl_Freq1.TabIndex = 101
        Me.lbl_Freq1.Text = "Frequency = 50Hz"
        '
        'lbl_SC1
        '
        Me.lbl_SC1.AutoSize = True
        Me.lbl_SC1.Location = New System.Drawing.Point(3, 92)
        Me.lbl_SC1.Name = "lbl_SC1"
        Me.lbl_SC1.Size = New System.Drawing.Size(114, 13)
        Me.lbl_SC1.TabIndex = 99
        Me.lbl_SC1.Text = "Liquid subcooling = 0K"
        '
        'lbl_Tasp1
        '
        Me.lbl_Tasp1.AutoSize = True
        Me.lbl_Tasp1.Location = New System.Drawing.Point(3, 67)
        Me.lbl_Tasp1.Name = "lbl_Tasp1"
        Me.lbl_Tasp1.Size = New System.Drawing.Size(157, 13)
        Me.lbl_Tasp1.TabIndex = 98
        Me.lbl_Tasp1.Text = "Suction gas temperature = 20°C"
        '
        'lbl_legend1
        '
        Me.lbl_legend1.AutoSize = True
        Me.lbl_legend1.Location = New System.Drawing.Point(3, 15)
        Me.lbl_legend1.Name = "lbl_legend1"
        Me.lbl_legend1.Size = New System.Drawing.Size(107, 13)
        Me.lbl_legend1.TabIndex = 96
        Me.lbl_legend1.Text = "Reference Condition:"
        '
        'lbl_Tamb1
        '
        Me.lbl_Tamb1.AutoSize = True
        Me.lbl_Tamb1.Location = New System.Drawing.Point(3, 41)
        Me.lbl_Tamb1.Name = "lbl_Tamb1"
        Me.lbl_Tamb1.Size = New System.Drawing.Size(139, 13)
        Me.lbl_Tamb1.TabIndex = 97
        Me.lbl_Tamb1.Text = "Ambient temperature = 32°C"
        '
        'tblPoly_EN
        '
        Me.tblPoly_EN.AllowUserToAddRows = False
        Me.tblPoly_EN.AllowUserToDeleteRows = False
        Me.tblPoly_EN.AllowUserToResizeColumns = False
        Me.tblPoly_EN.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPoly_EN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.tblPoly_EN.BackgroundColor = System.Drawing.Color.White
        Me.tblPoly_EN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblPoly_EN.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblPoly_EN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.tblPoly_EN.ColumnHeadersHeight = 22
        Me.tblPoly_EN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPoly_EN.DefaultCellStyle = DataGridViewCellStyle7
        Me.tblPoly_EN.EnableHeadersVisualStyles = False
        Me.tblPoly_EN.GridColor = System.Drawing.Color.SteelBlue
        Me.tblPoly_EN.Location = New System.Drawing.Point(294, 31)
        Me.tblPoly_EN.Name = "tblPoly_EN"
        Me.tblPoly_EN.ReadOnly = True
        Me.tblPoly_EN.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPoly_EN.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.tblPoly_EN.RowHeadersVisible = False
        Me.tblPoly_EN.RowHeadersWidth = 200
        Me.tblPoly_EN.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblPoly_EN.RowTemplate.Height = 20
        Me.tblPoly_EN.RowTemplate.ReadOnly = True
        Me.tblPoly_EN.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPoly_EN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblPoly_EN.ShowCellErrors = False
        Me.tblPoly_EN.ShowCellToolTips = False
        Me.tblPoly_EN.ShowEditingIcon = False
        Me.tblPoly_EN.ShowRowErrors = False
        Me.tblPoly_EN.Size = New System.Drawing.Size(688, 250)
        Me.tblPoly_EN.TabIndex = 118
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.Location = New System.Drawing.Point(6, 15)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(269, 13)
        Me.lbl_title.TabIndex = 95
        Me.lbl_title.Text = "Polynomial Coefficients according to EN12900"
        '
        'panelPoly
        '
        Me.panelPoly.BackColor = System.Drawing.Color.White
        Me.panelPoly.Controls.Add(Me.cmd_Export_poly)
        Me.panelPoly.Controls.Add(Me.lbl_Freq)
        Me.panelPoly.Controls.Add(Me.lbl_SC)
        Me.panelPoly.Controls.Add(Me.lbl_Tasp)
        Me.panelPoly.Controls.Add(Me.lbl_legend)
        Me.panelPoly.Controls.Add(Me.lbl_Tamb)
        Me.panelPoly.Location = New System.Drawing.Point(3, 31)
        Me.panelPoly.Name = "panelPoly"
        Me.panelPoly.Size = New System.Drawing.Size(293, 244)
        Me.panelPoly.TabIndex = 117
        '
        'cmd_Export_poly
        '
        Me.cmd_Export_poly.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_poly.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_poly.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_poly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_poly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_poly.ForeColor = System.Drawing.Color.Black
        Me.cmd_Export_poly.Location = New System.Drawing.Point(209, 219)
        Me.cmd_Export_poly.Name = "cmd_Export_poly"
        Me.cmd_Export_poly.Size = New System.Drawing.Size(81, 22)
        Me.cmd_Export_poly.TabIndex = 131
        Me.cmd_Export_poly.TabStop = False
        Me.cmd_Export_poly.Text = "Export"
        Me.cmd_Export_poly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Export_poly.UseVisualStyleBackColor = False
        '
        'lbl_Freq
        '
        Me.lbl_Freq.AutoSize = True
        Me.lbl_Freq.Location = New System.Drawing.Point(3, 118)
        Me.lbl_Freq.Name = "lbl_Freq"
        Me.lbl_Freq.Size = New System.Drawing.Size(94, 13)
        Me.lbl_Freq.TabIndex = 100
        Me.lbl_Freq.Text = "Frequency = 50Hz"
        '
        'lbl_SC
        '
        Me.lbl_SC.AutoSize = True
        Me.lbl_SC.Location = New System.Drawing.Point(3, 92)
        Me.lbl_SC.Name = "lbl_SC"
        Me.lbl_SC.Size = New System.Drawing.Size(114, 13)
        Me.lbl_SC.TabIndex = 99
        Me.lbl_SC.Text = "Liquid subcooling = 0K"
        '
        'lbl_Tasp
        '
        Me.lbl_Tasp.AutoSize = True
        Me.lbl_Tasp.Location = New System.Drawing.Point(3, 67)
        Me.lbl_Tasp.Name = "lbl_Tasp"
        Me.lbl_Tasp.Size = New System.Drawing.Size(157, 13)
        Me.lbl_Tasp.TabIndex = 98
        Me.lbl_Tasp.Text = "Suction gas temperature = 20°C"
        '
        'lbl_legend
        '
        Me.lbl_legend.AutoSize = True
        Me.lbl_legend.Location = New System.Drawing.Point(3, 15)
        Me.lbl_legend.Name = "lbl_legend"
        Me.lbl_legend.Size = New System.Drawing.Size(106, 13)
        Me.lbl_legend.TabIndex = 96
        Me.lbl_legend.Text = "Reference condition:"
        '
        'lbl_Tamb
        '
        Me.lbl_Tamb.AutoSize = True
        Me.lbl_Tamb.Location = New System.Drawing.Point(3, 41)
        Me.lbl_Tamb.Name = "lbl_Tamb"
        Me.lbl_Tamb.Size = New System.Drawing.Size(139, 13)
        Me.lbl_Tamb.TabIndex = 97
        Me.lbl_Tamb.Text = "Ambient temperature = 32°C"
        '
        'tblPoly_Custom
        '
        Me.tblPoly_Custom.AllowUserToAddRows = False
        Me.tblPoly_Custom.AllowUserToDeleteRows = False
        Me.tblPoly_Custom.AllowUserToResizeColumns = False
        Me.tblPoly_Custom.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPoly_Custom.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.tblPoly_Custom.BackgroundColor = System.Drawing.Color.White
        Me.tblPoly_Custom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblPoly_Custom.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblPoly_Custom.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.tblPoly_Custom.ColumnHeadersHeight = 22
        Me.tblPoly_Custom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPoly_Custom.DefaultCellStyle = DataGridViewCellStyle11
        Me.tblPoly_Custom.EnableHeadersVisualStyles = False
        Me.tblPoly_Custom.GridColor = System.Drawing.Color.SteelBlue
        Me.tblPoly_Custom.Location = New System.Drawing.Point(302, 332)
        Me.tblPoly_Custom.Name = "tblPoly_Custom"
        Me.tblPoly_Custom.ReadOnly = True
        Me.tblPoly_Custom.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.tblPoly_Custom.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.tblPoly_Custom.RowHeadersVisible = False
        Me.tblPoly_Custom.RowHeadersWidth = 200
        Me.tblPoly_Custom.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblPoly_Custom.RowTemplate.Height = 20
        Me.tblPoly_Custom.RowTemplate.ReadOnly = True
        Me.tblPoly_Custom.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblPoly_Custom.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblPoly_Custom.ShowCellErrors = False
        Me.tblPoly_Custom.ShowCellToolTips = False
        Me.tblPoly_Custom.ShowEditingIcon = False
        Me.tblPoly_Custom.ShowRowErrors = False
        Me.tblPoly_Custom.Size = New System.Drawing.Size(688, 250)
        Me.tblPoly_Custom.TabIndex = 94
        '
        'lbl_title1
        '
        Me.lbl_title1.AutoSize = True
        Me.lbl_title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title1.Location = New System.Drawing.Point(6, 316)
        Me.lbl_title1.Name = "lbl_title1"
        Me.lbl_title1.Size = New System.Drawing.Size(270, 13)
        Me.lbl_title1.TabIndex = 95
        Me.lbl_title1.Text = "Polynomial Coefficients according to Selection"
        '
        'tabTecData
        '
        Me.tabTecData.BackColor = System.Drawing.Color.White
        Me.tabTecData.Controls.Add(Me.cmd_Export_Tec)
        Me.tabTecData.Controls.Add(Me.cmd_ConnectionPDF)
        Me.tabTecData.Controls.Add(Me.pbox_Connect)
        Me.tabTecData.Controls.Add(Me.tblTec)
        Me.tabTecData.Location = New System.Drawing.Point(4, 22)
        Me.tabTecData.Name = "tabTecData"
        Me.tabTecData.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabTecData.Size = New System.Drawing.Size(996, 603)
        Me.tabTecData.TabIndex = 2
        Me.tabTecData.Text = "Tecnical Data"
        '
        'cmd_Export_Tec
        '
        Me.cmd_Export_Tec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Export_Tec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Tec.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Tec.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Tec.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Tec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_Tec.Location = New System.Drawing.Point(719, 556)
        Me.cmd_Export_Tec.Name = "cmd_Export_Tec"
        Me.cmd_Export_Tec.Size = New System.Drawing.Size(132, 27)
        Me.cmd_Export_Tec.TabIndex = 132
        Me.cmd_Export_Tec.TabStop = False
        Me.cmd_Export_Tec.Text = "Export"
        Me.cmd_Export_Tec.UseVisualStyleBackColor = False
        '
        'cmd_ConnectionPDF
        '
        Me.cmd_ConnectionPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_ConnectionPDF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_ConnectionPDF.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_ConnectionPDF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_ConnectionPDF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_ConnectionPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ConnectionPDF.Location = New System.Drawing.Point(857, 555)
        Me.cmd_ConnectionPDF.Name = "cmd_ConnectionPDF"
        Me.cmd_ConnectionPDF.Size = New System.Drawing.Size(132, 27)
        Me.cmd_ConnectionPDF.TabIndex = 127
        Me.cmd_ConnectionPDF.TabStop = False
        Me.cmd_ConnectionPDF.Text = "PDF"
        Me.cmd_ConnectionPDF.UseVisualStyleBackColor = False
        '
        'pbox_Connect
        '
        Me.pbox_Connect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbox_Connect.Location = New System.Drawing.Point(0, 365)
        Me.pbox_Connect.Name = "pbox_Connect"
        Me.pbox_Connect.Size = New System.Drawing.Size(989, 220)
        Me.pbox_Connect.TabIndex = 126
        Me.pbox_Connect.TabStop = False
        '
        'tblTec
        '
        Me.tblTec.AllowUserToAddRows = False
        Me.tblTec.AllowUserToDeleteRows = False
        Me.tblTec.AllowUserToResizeColumns = False
        Me.tblTec.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.tblTec.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.tblTec.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblTec.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tblTec.BackgroundColor = System.Drawing.Color.White
        Me.tblTec.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblTec.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblTec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.tblTec.ColumnHeadersHeight = 22
        Me.tblTec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.tblTec.ColumnHeadersVisible = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblTec.DefaultCellStyle = DataGridViewCellStyle15
        Me.tblTec.EnableHeadersVisualStyles = False
        Me.tblTec.GridColor = System.Drawing.Color.SteelBlue
        Me.tblTec.Location = New System.Drawing.Point(6, 6)
        Me.tblTec.Name = "tblTec"
        Me.tblTec.ReadOnly = True
        Me.tblTec.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.tblTec.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.tblTec.RowHeadersVisible = False
        Me.tblTec.RowHeadersWidth = 200
        Me.tblTec.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblTec.RowTemplate.ReadOnly = True
        Me.tblTec.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblTec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblTec.ShowCellErrors = False
        Me.tblTec.ShowCellToolTips = False
        Me.tblTec.ShowEditingIcon = False
        Me.tblTec.ShowRowErrors = False
        Me.tblTec.Size = New System.Drawing.Size(983, 353)
        Me.tblTec.TabIndex = 123
        '
        'tabSound
        '
        Me.tabSound.BackColor = System.Drawing.Color.White
        Me.tabSound.Controls.Add(Me.cmd_Export_Sound)
        Me.tabSound.Controls.Add(Me.lbl_Distance_UM)
        Me.tabSound.Controls.Add(Me.ud_Distance)
        Me.tabSound.Controls.Add(Me.lbl_Distance)
        Me.tabSound.Controls.Add(Me.tblSound)
        Me.tabSound.Location = New System.Drawing.Point(4, 22)
        Me.tabSound.Name = "tabSound"
        Me.tabSound.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabSound.Size = New System.Drawing.Size(996, 603)
        Me.tabSound.TabIndex = 6
        Me.tabSound.Text = "Sound Level"
        '
        'cmd_Export_Sound
        '
        Me.cmd_Export_Sound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Export_Sound.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Sound.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Sound.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Sound.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Sound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_Sound.Location = New System.Drawing.Point(857, 553)
        Me.cmd_Export_Sound.Name = "cmd_Export_Sound"
        Me.cmd_Export_Sound.Size = New System.Drawing.Size(132, 27)
        Me.cmd_Export_Sound.TabIndex = 131
        Me.cmd_Export_Sound.TabStop = False
        Me.cmd_Export_Sound.Text = "Export"
        Me.cmd_Export_Sound.UseVisualStyleBackColor = False
        '
        'lbl_Distance_UM
        '
        Me.lbl_Distance_UM.AutoSize = True
        Me.lbl_Distance_UM.Location = New System.Drawing.Point(147, 15)
        Me.lbl_Distance_UM.Name = "lbl_Distance_UM"
        Me.lbl_Distance_UM.Size = New System.Drawing.Size(15, 13)
        Me.lbl_Distance_UM.TabIndex = 130
        Me.lbl_Distance_UM.Text = "m"
        '
        'ud_Distance
        '
        Me.ud_Distance.DecimalPlaces = 1
        Me.ud_Distance.Location = New System.Drawing.Point(73, 13)
        Me.ud_Distance.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.ud_Distance.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ud_Distance.Name = "ud_Distance"
        Me.ud_Distance.Size = New System.Drawing.Size(68, 20)
        Me.ud_Distance.TabIndex = 129
        Me.ud_Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ud_Distance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_Distance
        '
        Me.lbl_Distance.AutoSize = True
        Me.lbl_Distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Distance.Location = New System.Drawing.Point(6, 15)
        Me.lbl_Distance.Name = "lbl_Distance"
        Me.lbl_Distance.Size = New System.Drawing.Size(61, 13)
        Me.lbl_Distance.TabIndex = 128
        Me.lbl_Distance.Text = "Distance:"
        '
        'tblSound
        '
        Me.tblSound.AllowUserToAddRows = False
        Me.tblSound.AllowUserToDeleteRows = False
        Me.tblSound.AllowUserToResizeColumns = False
        Me.tblSound.AllowUserToResizeRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.tblSound.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.tblSound.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblSound.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tblSound.BackgroundColor = System.Drawing.Color.White
        Me.tblSound.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblSound.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblSound.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.tblSound.ColumnHeadersHeight = 22
        Me.tblSound.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.tblSound.ColumnHeadersVisible = False
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblSound.DefaultCellStyle = DataGridViewCellStyle19
        Me.tblSound.EnableHeadersVisualStyles = False
        Me.tblSound.GridColor = System.Drawing.Color.SteelBlue
        Me.tblSound.Location = New System.Drawing.Point(3, 39)
        Me.tblSound.Name = "tblSound"
        Me.tblSound.ReadOnly = True
        Me.tblSound.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.tblSound.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.tblSound.RowHeadersVisible = False
        Me.tblSound.RowHeadersWidth = 200
        Me.tblSound.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblSound.RowTemplate.ReadOnly = True
        Me.tblSound.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblSound.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblSound.ShowCellErrors = False
        Me.tblSound.ShowCellToolTips = False
        Me.tblSound.ShowEditingIcon = False
        Me.tblSound.ShowRowErrors = False
        Me.tblSound.Size = New System.Drawing.Size(983, 506)
        Me.tblSound.TabIndex = 127
        '
        'tabDrawing
        '
        Me.tabDrawing.BackColor = System.Drawing.Color.White
        Me.tabDrawing.Controls.Add(Me.lbl_opzioneDisegno)
        Me.tabDrawing.Controls.Add(Me.box_DrawingsOption)
        Me.tabDrawing.Controls.Add(Me.tblLegend)
        Me.tabDrawing.Controls.Add(Me.cmd_Zoom_std)
        Me.tabDrawing.Controls.Add(Me.panel_Drawing)
        Me.tabDrawing.Controls.Add(Me.cmd_Zoom_meno)
        Me.tabDrawing.Controls.Add(Me.cmd_Zoom_più)
        Me.tabDrawing.Location = New System.Drawing.Point(4, 22)
        Me.tabDrawing.Name = "tabDrawing"
        Me.tabDrawing.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabDrawing.Size = New System.Drawing.Size(996, 603)
        Me.tabDrawing.TabIndex = 5
        Me.tabDrawing.Text = "Drawing"
        '
        'lbl_opzioneDisegno
        '
        Me.lbl_opzioneDisegno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_opzioneDisegno.AutoSize = True
        Me.lbl_opzioneDisegno.Location = New System.Drawing.Point(640, 567)
        Me.lbl_opzioneDisegno.Name = "lbl_opzioneDisegno"
        Me.lbl_opzioneDisegno.Size = New System.Drawing.Size(91, 13)
        Me.lbl_opzioneDisegno.TabIndex = 124
        Me.lbl_opzioneDisegno.Text = "Allestimento Unità"
        '
        'box_DrawingsOption
        '
        Me.box_DrawingsOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.box_DrawingsOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.box_DrawingsOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.box_DrawingsOption.Enabled = False
        Me.box_DrawingsOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.box_DrawingsOption.ForeColor = System.Drawing.Color.Black
        Me.box_DrawingsOption.FormattingEnabled = True
        Me.box_DrawingsOption.Items.AddRange(New Object() {"Standard", "Package"})
        Me.box_DrawingsOption.Location = New System.Drawing.Point(822, 563)
        Me.box_DrawingsOption.Name = "box_DrawingsOption"
        Me.box_DrawingsOption.Size = New System.Drawing.Size(170, 21)
        Me.box_DrawingsOption.TabIndex = 123
        Me.box_DrawingsOption.Visible = False
        '
        'tblLegend
        '
        Me.tblLegend.AllowUserToAddRows = False
        Me.tblLegend.AllowUserToDeleteRows = False
        Me.tblLegend.AllowUserToResizeColumns = False
        Me.tblLegend.AllowUserToResizeRows = False
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        Me.tblLegend.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.tblLegend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblLegend.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tblLegend.BackgroundColor = System.Drawing.Color.White
        Me.tblLegend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblLegend.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblLegend.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.tblLegend.ColumnHeadersHeight = 22
        Me.tblLegend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.tblLegend.ColumnHeadersVisible = False
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblLegend.DefaultCellStyle = DataGridViewCellStyle23
        Me.tblLegend.EnableHeadersVisualStyles = False
        Me.tblLegend.GridColor = System.Drawing.Color.SteelBlue
        Me.tblLegend.Location = New System.Drawing.Point(639, 39)
        Me.tblLegend.Name = "tblLegend"
        Me.tblLegend.ReadOnly = True
        Me.tblLegend.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        Me.tblLegend.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.tblLegend.RowHeadersVisible = False
        Me.tblLegend.RowHeadersWidth = 200
        Me.tblLegend.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblLegend.RowTemplate.Height = 20
        Me.tblLegend.RowTemplate.ReadOnly = True
        Me.tblLegend.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblLegend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblLegend.ShowCellErrors = False
        Me.tblLegend.ShowCellToolTips = False
        Me.tblLegend.ShowEditingIcon = False
        Me.tblLegend.ShowRowErrors = False
        Me.tblLegend.Size = New System.Drawing.Size(350, 504)
        Me.tblLegend.TabIndex = 122
        '
        'cmd_Zoom_std
        '
        Me.cmd_Zoom_std.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Zoom_std.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_std.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_std.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_std.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_std.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Zoom_std.Location = New System.Drawing.Point(758, 6)
        Me.cmd_Zoom_std.Name = "cmd_Zoom_std"
        Me.cmd_Zoom_std.Size = New System.Drawing.Size(114, 27)
        Me.cmd_Zoom_std.TabIndex = 120
        Me.cmd_Zoom_std.TabStop = False
        Me.cmd_Zoom_std.Text = "1:1"
        Me.cmd_Zoom_std.UseVisualStyleBackColor = False
        '
        'panel_Drawing
        '
        Me.panel_Drawing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel_Drawing.AutoScroll = True
        Me.panel_Drawing.Controls.Add(Me.pbox_Drawing)
        Me.panel_Drawing.Location = New System.Drawing.Point(6, 6)
        Me.panel_Drawing.Name = "panel_Drawing"
        Me.panel_Drawing.Size = New System.Drawing.Size(627, 542)
        Me.panel_Drawing.TabIndex = 119
        '
        'pbox_Drawing
        '
        Me.pbox_Drawing.Location = New System.Drawing.Point(3, 3)
        Me.pbox_Drawing.Name = "pbox_Drawing"
        Me.pbox_Drawing.Size = New System.Drawing.Size(225, 214)
        Me.pbox_Drawing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbox_Drawing.TabIndex = 0
        Me.pbox_Drawing.TabStop = False
        '
        'cmd_Zoom_meno
        '
        Me.cmd_Zoom_meno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Zoom_meno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_meno.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_meno.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_meno.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_meno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Zoom_meno.Location = New System.Drawing.Point(639, 6)
        Me.cmd_Zoom_meno.Name = "cmd_Zoom_meno"
        Me.cmd_Zoom_meno.Size = New System.Drawing.Size(113, 27)
        Me.cmd_Zoom_meno.TabIndex = 118
        Me.cmd_Zoom_meno.TabStop = False
        Me.cmd_Zoom_meno.Text = "Zoom -"
        Me.cmd_Zoom_meno.UseVisualStyleBackColor = False
        '
        'cmd_Zoom_più
        '
        Me.cmd_Zoom_più.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Zoom_più.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_più.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_più.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Zoom_più.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Zoom_più.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Zoom_più.Location = New System.Drawing.Point(876, 6)
        Me.cmd_Zoom_più.Name = "cmd_Zoom_più"
        Me.cmd_Zoom_più.Size = New System.Drawing.Size(113, 27)
        Me.cmd_Zoom_più.TabIndex = 117
        Me.cmd_Zoom_più.TabStop = False
        Me.cmd_Zoom_più.Text = "Zoom +"
        Me.cmd_Zoom_più.UseVisualStyleBackColor = False
        '
        'tabCoupling
        '
        Me.tabCoupling.BackColor = System.Drawing.Color.White
        Me.tabCoupling.Controls.Add(Me.lbl_coupling)
        Me.tabCoupling.Controls.Add(Me.cmd_Export_Coupling)
        Me.tabCoupling.Controls.Add(Me.lbl_MotoreGiuntoCoprigiunto)
        Me.tabCoupling.Controls.Add(Me.boxMotoreGiuntoCoprigiunto)
        Me.tabCoupling.Controls.Add(Me.tblMotoreGiuntoCoprigiunto)
        Me.tabCoupling.Location = New System.Drawing.Point(4, 22)
        Me.tabCoupling.Name = "tabCoupling"
        Me.tabCoupling.Size = New System.Drawing.Size(996, 603)
        Me.tabCoupling.TabIndex = 3
        Me.tabCoupling.Text = "Coupling"
        '
        'lbl_coupling
        '
        Me.lbl_coupling.AutoSize = True
        Me.lbl_coupling.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_coupling.Location = New System.Drawing.Point(21, 211)
        Me.lbl_coupling.Name = "lbl_coupling"
        Me.lbl_coupling.Size = New System.Drawing.Size(293, 13)
        Me.lbl_coupling.TabIndex = 133
        Me.lbl_coupling.Text = "Check compressor shaft diameter in ""Dimensions""."
        '
        'cmd_Export_Coupling
        '
        Me.cmd_Export_Coupling.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Export_Coupling.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Coupling.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Coupling.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_Export_Coupling.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_Export_Coupling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Export_Coupling.Location = New System.Drawing.Point(857, 552)
        Me.cmd_Export_Coupling.Name = "cmd_Export_Coupling"
        Me.cmd_Export_Coupling.Size = New System.Drawing.Size(132, 27)
        Me.cmd_Export_Coupling.TabIndex = 132
        Me.cmd_Export_Coupling.TabStop = False
        Me.cmd_Export_Coupling.Text = "Export"
        Me.cmd_Export_Coupling.UseVisualStyleBackColor = False
        '
        'lbl_MotoreGiuntoCoprigiunto
        '
        Me.lbl_MotoreGiuntoCoprigiunto.AutoSize = True
        Me.lbl_MotoreGiuntoCoprigiunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MotoreGiuntoCoprigiunto.Location = New System.Drawing.Point(6, 15)
        Me.lbl_MotoreGiuntoCoprigiunto.Name = "lbl_MotoreGiuntoCoprigiunto"
        Me.lbl_MotoreGiuntoCoprigiunto.Size = New System.Drawing.Size(92, 13)
        Me.lbl_MotoreGiuntoCoprigiunto.TabIndex = 96
        Me.lbl_MotoreGiuntoCoprigiunto.Text = "Allowed motors"
        '
        'boxMotoreGiuntoCoprigiunto
        '
        Me.boxMotoreGiuntoCoprigiunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxMotoreGiuntoCoprigiunto.FormattingEnabled = True
        Me.boxMotoreGiuntoCoprigiunto.Location = New System.Drawing.Point(104, 12)
        Me.boxMotoreGiuntoCoprigiunto.Name = "boxMotoreGiuntoCoprigiunto"
        Me.boxMotoreGiuntoCoprigiunto.Size = New System.Drawing.Size(107, 21)
        Me.boxMotoreGiuntoCoprigiunto.TabIndex = 95
        '
        'tblMotoreGiuntoCoprigiunto
        '
        Me.tblMotoreGiuntoCoprigiunto.AllowUserToAddRows = False
        Me.tblMotoreGiuntoCoprigiunto.AllowUserToDeleteRows = False
        Me.tblMotoreGiuntoCoprigiunto.AllowUserToResizeColumns = False
        Me.tblMotoreGiuntoCoprigiunto.AllowUserToResizeRows = False
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.tblMotoreGiuntoCoprigiunto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.tblMotoreGiuntoCoprigiunto.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tblMotoreGiuntoCoprigiunto.BackgroundColor = System.Drawing.Color.White
        Me.tblMotoreGiuntoCoprigiunto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tblMotoreGiuntoCoprigiunto.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblMotoreGiuntoCoprigiunto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.tblMotoreGiuntoCoprigiunto.ColumnHeadersHeight = 22
        Me.tblMotoreGiuntoCoprigiunto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.tblMotoreGiuntoCoprigiunto.ColumnHeadersVisible = False
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblMotoreGiuntoCoprigiunto.DefaultCellStyle = DataGridViewCellStyle27
        Me.tblMotoreGiuntoCoprigiunto.EnableHeadersVisualStyles = False
        Me.tblMotoreGiuntoCoprigiunto.GridColor = System.Drawing.Color.SteelBlue
        Me.tblMotoreGiuntoCoprigiunto.Location = New System.Drawing.Point(3, 39)
        Me.tblMotoreGiuntoCoprigiunto.Name = "tblMotoreGiuntoCoprigiunto"
        Me.tblMotoreGiuntoCoprigiunto.ReadOnly = True
        Me.tblMotoreGiuntoCoprigiunto.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
        Me.tblMotoreGiuntoCoprigiunto.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.tblMotoreGiuntoCoprigiunto.RowHeadersVisible = False
        Me.tblMotoreGiuntoCoprigiunto.RowHeadersWidth = 200
        Me.tblMotoreGiuntoCoprigiunto.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tblMotoreGiuntoCoprigiunto.RowTemplate.ReadOnly = True
        Me.tblMotoreGiuntoCoprigiunto.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tblMotoreGiuntoCoprigiunto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tblMotoreGiuntoCoprigiunto.ShowCellErrors = False
        Me.tblMotoreGiuntoCoprigiunto.ShowCellToolTips = False
        Me.tblMotoreGiuntoCoprigiunto.ShowEditingIcon = False
        Me.tblMotoreGiuntoCoprigiunto.ShowRowErrors = False
        Me.tblMotoreGiuntoCoprigiunto.Size = New System.Drawing.Size(987, 377)
        Me.tblMotoreGiuntoCoprigiunto.TabIndex = 94
        '
        'tabEcoDesign
        '
        Me.tabEcoDesign.AutoScroll = True
        Me.tabEcoDesign.BackColor = System.Drawing.Color.White
        Me.tabEcoDesign.Controls.Add(Me.lbl_EcoDTitle)
        Me.tabEcoDesign.Controls.Add(Me.lbl_EcoDRef)
        Me.tabEcoDesign.Controls.Add(Me.lbl_EcoDUnit)
        Me.tabEcoDesign.Location = New System.Drawing.Point(4, 22)
        Me.tabEcoDesign.Name = "tabEcoDesign"
        Me.tabEcoDesign.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabEcoDesign.Size = New System.Drawing.Size(996, 603)
        Me.tabEcoDesign.TabIndex = 8
        Me.tabEcoDesign.Text = "EcoDesign"
        '
        'lbl_EcoDTitle
        '
        Me.lbl_EcoDTitle.AutoSize = True
        Me.lbl_EcoDTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EcoDTitle.Location = New System.Drawing.Point(47, 16)
        Me.lbl_EcoDTitle.Name = "lbl_EcoDTitle"
        Me.lbl_EcoDTitle.Size = New System.Drawing.Size(572, 20)
        Me.lbl_EcoDTitle.TabIndex = 3
        Me.lbl_EcoDTitle.Text = "Seasonal efficiency calculation according to EU Regulation 2015/1095"
        '
        'lbl_EcoDRef
        '
        Me.lbl_EcoDRef.AutoSize = True
        Me.lbl_EcoDRef.Location = New System.Drawing.Point(47, 63)
        Me.lbl_EcoDRef.Name = "lbl_EcoDRef"
        Me.lbl_EcoDRef.Size = New System.Drawing.Size(62, 13)
        Me.lbl_EcoDRef.TabIndex = 2
        Me.lbl_EcoDRef.Text = "Refrigerant:"
        '
        'lbl_EcoDUnit
        '
        Me.lbl_EcoDUnit.AutoSize = True
        Me.lbl_EcoDUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EcoDUnit.Location = New System.Drawing.Point(47, 41)
        Me.lbl_EcoDUnit.Name = "lbl_EcoDUnit"
        Me.lbl_EcoDUnit.Size = New System.Drawing.Size(50, 17)
        Me.lbl_EcoDUnit.TabIndex = 1
        Me.lbl_EcoDUnit.Text = "Model:"
        '
        'TabDocumentation
        '
        Me.TabDocumentation.AutoScroll = True
        Me.TabDocumentation.BackColor = System.Drawing.Color.White
        Me.TabDocumentation.Controls.Add(Me.LinkLabel1)
        Me.TabDocumentation.Location = New System.Drawing.Point(4, 22)
        Me.TabDocumentation.Name = "TabDocumentation"
        Me.TabDocumentation.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabDocumentation.Size = New System.Drawing.Size(996, 603)
        Me.TabDocumentation.TabIndex = 7
        Me.TabDocumentation.Text = "Documentation"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.SteelBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(255, 25)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'Tab_PIdiagram
        '
        Me.Tab_PIdiagram.BackColor = System.Drawing.Color.White
        Me.Tab_PIdiagram.Controls.Add(Me.pBox_PI)
        Me.Tab_PIdiagram.Controls.Add(Me.tabLegendPI)
        Me.Tab_PIdiagram.Location = New System.Drawing.Point(4, 22)
        Me.Tab_PIdiagram.Name = "Tab_PIdiagram"
        Me.Tab_PIdiagram.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Tab_PIdiagram.Size = New System.Drawing.Size(996, 603)
        Me.Tab_PIdiagram.TabIndex = 9
        Me.Tab_PIdiagram.Text = "PI Diagram"
        '
        'pBox_PI
        '
        Me.pBox_PI.Location = New System.Drawing.Point(0, 0)
        Me.pBox_PI.Name = "pBox_PI"
        Me.pBox_PI.Size = New System.Drawing.Size(631, 587)
        Me.pBox_PI.TabIndex = 125
        Me.pBox_PI.TabStop = False
        '
        'tabLegendPI
        '
        Me.tabLegendPI.AllowUserToAddRows = False
        Me.tabLegendPI.AllowUserToDeleteRows = False
        Me.tabLegendPI.AllowUserToResizeColumns = False
        Me.tabLegendPI.AllowUserToResizeRows = False
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Black
        Me.tabLegendPI.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.tabLegendPI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabLegendPI.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tabLegendPI.BackgroundColor = System.Drawing.Color.White
        Me.tabLegendPI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tabLegendPI.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tabLegendPI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.tabLegendPI.ColumnHeadersHeight = 22
        Me.tabLegendPI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.tabLegendPI.ColumnHeadersVisible = False
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tabLegendPI.DefaultCellStyle = DataGridViewCellStyle31
        Me.tabLegendPI.EnableHeadersVisualStyles = False
        Me.tabLegendPI.GridColor = System.Drawing.Color.SteelBlue
        Me.tabLegendPI.Location = New System.Drawing.Point(639, 36)
        Me.tabLegendPI.Name = "tabLegendPI"
        Me.tabLegendPI.ReadOnly = True
        Me.tabLegendPI.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.Black
        Me.tabLegendPI.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.tabLegendPI.RowHeadersVisible = False
        Me.tabLegendPI.RowHeadersWidth = 200
        Me.tabLegendPI.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tabLegendPI.RowTemplate.Height = 20
        Me.tabLegendPI.RowTemplate.ReadOnly = True
        Me.tabLegendPI.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tabLegendPI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tabLegendPI.ShowCellErrors = False
        Me.tabLegendPI.ShowCellToolTips = False
        Me.tabLegendPI.ShowEditingIcon = False
        Me.tabLegendPI.ShowRowErrors = False
        Me.tabLegendPI.Size = New System.Drawing.Size(350, 540)
        Me.tabLegendPI.TabIndex = 124
        '
        'cmd_calcAllPoly
        '
        Me.cmd_calcAllPoly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_calcAllPoly.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calcAllPoly.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_calcAllPoly.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_calcAllPoly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_calcAllPoly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_calcAllPoly.ForeColor = System.Drawing.Color.Black
        Me.cmd_calcAllPoly.Location = New System.Drawing.Point(630, 4)
        Me.cmd_calcAllPoly.Name = "cmd_calcAllPoly"
        Me.cmd_calcAllPoly.Size = New System.Drawing.Size(140, 22)
        Me.cmd_calcAllPoly.TabIndex = 118
        Me.cmd_calcAllPoly.TabStop = False
        Me.cmd_calcAllPoly.Text = "Poly and Tech Catalogue"
        Me.cmd_calcAllPoly.UseVisualStyleBackColor = False
        Me.cmd_calcAllPoly.Visible = False
        '
        'lbl_CName
        '
        Me.lbl_CName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CName.Location = New System.Drawing.Point(13, 9)
        Me.lbl_CName.Name = "lbl_CName"
        Me.lbl_CName.Size = New System.Drawing.Size(1000, 19)
        Me.lbl_CName.TabIndex = 78
        Me.lbl_CName.Text = "Compressor name: A05-4Y / Step Value / ECO OFF"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'cmd_print
        '
        Me.cmd_print.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_print.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_print.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_print.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_print.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_print.ForeColor = System.Drawing.Color.Black
        Me.cmd_print.Location = New System.Drawing.Point(925, 4)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(81, 22)
        Me.cmd_print.TabIndex = 132
        Me.cmd_print.TabStop = False
        Me.cmd_print.Text = "Print"
        Me.cmd_print.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'cmd_catalog_excel
        '
        Me.cmd_catalog_excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_catalog_excel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_catalog_excel.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_catalog_excel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_catalog_excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_catalog_excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_catalog_excel.ForeColor = System.Drawing.Color.Black
        Me.cmd_catalog_excel.Location = New System.Drawing.Point(780, 4)
        Me.cmd_catalog_excel.Name = "cmd_catalog_excel"
        Me.cmd_catalog_excel.Size = New System.Drawing.Size(140, 22)
        Me.cmd_catalog_excel.TabIndex = 134
        Me.cmd_catalog_excel.TabStop = False
        Me.cmd_catalog_excel.Text = "Performance Catalogue"
        Me.cmd_catalog_excel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_catalog_excel.UseVisualStyleBackColor = False
        Me.cmd_catalog_excel.Visible = False
        '
        'pbar_catalog
        '
        Me.pbar_catalog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbar_catalog.Location = New System.Drawing.Point(780, 25)
        Me.pbar_catalog.Name = "pbar_catalog"
        Me.pbar_catalog.Size = New System.Drawing.Size(140, 3)
        Me.pbar_catalog.TabIndex = 135
        Me.pbar_catalog.Visible = False
        '
        'cmd_performance_excel
        '
        Me.cmd_performance_excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_performance_excel.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.cmd_performance_excel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.cmd_performance_excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd_performance_excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_performance_excel.ForeColor = System.Drawing.Color.Black
        Me.cmd_performance_excel.Location = New System.Drawing.Point(514, 6)
        Me.cmd_performance_excel.Margin = New System.Windows.Forms.Padding(0)
        Me.cmd_performance_excel.Name = "cmd_performance_excel"
        Me.cmd_performance_excel.Size = New System.Drawing.Size(81, 22)
        Me.cmd_performance_excel.TabIndex = 0
        Me.cmd_performance_excel.TabStop = False
        Me.cmd_performance_excel.Text = "Performance"
        Me.cmd_performance_excel.UseVisualStyleBackColor = False
        Me.cmd_performance_excel.Visible = False
        '
        'pbar_performance
        '
        Me.pbar_performance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbar_performance.ForeColor = System.Drawing.Color.Aqua
        Me.pbar_performance.Location = New System.Drawing.Point(514, 25)
        Me.pbar_performance.Name = "pbar_performance"
        Me.pbar_performance.Size = New System.Drawing.Size(81, 3)
        Me.pbar_performance.TabIndex = 137
        Me.pbar_performance.Visible = False
        '
        'pbar_poly
        '
        Me.pbar_poly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbar_poly.Location = New System.Drawing.Point(630, 25)
        Me.pbar_poly.Name = "pbar_poly"
        Me.pbar_poly.Size = New System.Drawing.Size(140, 3)
        Me.pbar_poly.TabIndex = 117
        Me.pbar_poly.Visible = False
        '
        'TecData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1018, 674)
        Me.Controls.Add(Me.pbar_poly)
        Me.Controls.Add(Me.cmd_calcAllPoly)
        Me.Controls.Add(Me.pbar_performance)
        Me.Controls.Add(Me.cmd_performance_excel)
        Me.Controls.Add(Me.pbar_catalog)
        Me.Controls.Add(Me.cmd_catalog_excel)
        Me.Controls.Add(Me.cmd_print)
        Me.Controls.Add(Me.lbl_CName)
        Me.Controls.Add(Me.tabInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TecData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Technical data"
        Me.tabInfo.ResumeLayout(False)
        Me.tabPerformance.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panelOutput.ResumeLayout(False)
        Me.panelOutput.PerformLayout()
        CType(Me.tblPerformanceDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_ricalcolo.ResumeLayout(False)
        Me.panel_ricalcolo.PerformLayout()
        CType(Me.ud_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_EvOH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_OH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TcInc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TcEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TcStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TeInc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TeEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_TeStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_SC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAppEnvelope.ResumeLayout(False)
        Me.tabAppEnvelope.PerformLayout()
        CType(Me.pbox_certification_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_certification_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_certification_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBox_AppEnvelope, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPoly.ResumeLayout(False)
        Me.tabPoly.PerformLayout()
        Me.panel_modifica_poly.ResumeLayout(False)
        Me.panel_modifica_poly.PerformLayout()
        CType(Me.ud_F_poly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_EvOH_poly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_OH_poly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ud_SC_poly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPoly1.ResumeLayout(False)
        Me.panelPoly1.PerformLayout()
        CType(Me.tblPoly_EN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPoly.ResumeLayout(False)
        Me.panelPoly.PerformLayout()
        CType(Me.tblPoly_Custom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTecData.ResumeLayout(False)
        CType(Me.pbox_Connect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblTec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSound.ResumeLayout(False)
        Me.tabSound.PerformLayout()
        CType(Me.ud_Distance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblSound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDrawing.ResumeLayout(False)
        Me.tabDrawing.PerformLayout()
        CType(Me.tblLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Drawing.ResumeLayout(False)
        Me.panel_Drawing.PerformLayout()
        CType(Me.pbox_Drawing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCoupling.ResumeLayout(False)
        Me.tabCoupling.PerformLayout()
        CType(Me.tblMotoreGiuntoCoprigiunto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEcoDesign.ResumeLayout(False)
        Me.tabEcoDesign.PerformLayout()
        Me.TabDocumentation.ResumeLayout(False)
        Me.TabDocumentation.PerformLayout()
        Me.Tab_PIdiagram.ResumeLayout(False)
        CType(Me.pBox_PI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLegendPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabDocumentation As System.Windows.Forms.TabPage
    Friend WithEvents ck_v1 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v10 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v2 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v3 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v4 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v5 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v6 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v7 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v8 As System.Windows.Forms.CheckBox
    Friend WithEvents ck_v9 As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Calc As System.Windows.Forms.Button
    Friend WithEvents cmd_ConnectionPDF As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_Coupling As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_Perf As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_Sound As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_Tec As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_poly As System.Windows.Forms.Button
    Friend WithEvents cmd_Export_polyCustom As System.Windows.Forms.Button
    Friend WithEvents cmd_Zoom_meno As System.Windows.Forms.Button
    Friend WithEvents cmd_Zoom_più As System.Windows.Forms.Button
    Friend WithEvents cmd_Zoom_std As System.Windows.Forms.Button
    Friend WithEvents cmd_calc_poly As System.Windows.Forms.Button
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Friend WithEvents lbl_CName As System.Windows.Forms.Label
    Friend WithEvents lbl_Distance As System.Windows.Forms.Label
    Friend WithEvents lbl_EcoDRef As System.Windows.Forms.Label
    Friend WithEvents lbl_EcoDTitle As System.Windows.Forms.Label
    Friend WithEvents lbl_EcoDUnit As System.Windows.Forms.Label
    Friend WithEvents lbl_End As System.Windows.Forms.Label
    Friend WithEvents lbl_MotoreGiuntoCoprigiunto As System.Windows.Forms.Label
    Friend WithEvents lbl_Option As System.Windows.Forms.Label
    Friend WithEvents lbl_Output As System.Windows.Forms.Label
    Friend WithEvents lbl_SkTk As System.Windows.Forms.Label
    Friend WithEvents lbl_Start As System.Windows.Forms.Label
    Friend WithEvents lbl_Step As System.Windows.Forms.Label
    Friend WithEvents lbl_Tc As System.Windows.Forms.Label
    Friend WithEvents lbl_Te As System.Windows.Forms.Label
    Friend WithEvents lbl_coupling As System.Windows.Forms.Label
    Friend WithEvents lbl_gasCoolOT As System.Windows.Forms.Label
    Friend WithEvents lbl_tableType As System.Windows.Forms.Label
    Friend WithEvents opt_2 As System.Windows.Forms.RadioButton
    Friend WithEvents panelOutput As System.Windows.Forms.Panel
    Friend WithEvents panelPoly As System.Windows.Forms.Panel
    Friend WithEvents panel_ricalcolo As System.Windows.Forms.Panel
    Friend WithEvents pbar_catalog As System.Windows.Forms.ProgressBar
    Friend WithEvents pbar_performance As System.Windows.Forms.ProgressBar
    Friend WithEvents pbar_poly As System.Windows.Forms.ProgressBar
    Friend WithEvents pbox_Connect As System.Windows.Forms.PictureBox
    Friend WithEvents tabAppEnvelope As System.Windows.Forms.TabPage
    Friend WithEvents tabCoupling As System.Windows.Forms.TabPage
    Friend WithEvents tabDrawing As System.Windows.Forms.TabPage
    Friend WithEvents tabEcoDesign As System.Windows.Forms.TabPage
    Friend WithEvents tabInfo As System.Windows.Forms.TabControl
    Friend WithEvents tabPerformance As System.Windows.Forms.TabPage
    Friend WithEvents tabPoly As System.Windows.Forms.TabPage
    Friend WithEvents tabSound As System.Windows.Forms.TabPage
    Friend WithEvents tabTecData As System.Windows.Forms.TabPage
    Friend WithEvents tblLegend As System.Windows.Forms.DataGridView
    Friend WithEvents ud_TeEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_TeInc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_TeStart As System.Windows.Forms.NumericUpDown
End Class
