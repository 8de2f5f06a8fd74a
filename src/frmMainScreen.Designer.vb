<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainScreen
    Inherits System.Windows.Forms.Form

    ' Layout in pixels, five blocks: selection, condensing units, customer and certifications on
    ' top; operating conditions with the plant picture in the middle; the two compressor rows of
    ' Panel2 and Calculate at the bottom. The texts are set in Load from the dictionary.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp_Selection = New System.Windows.Forms.GroupBox()
        Me.opt_Compressors = New System.Windows.Forms.RadioButton()
        Me.opt_Units = New System.Windows.Forms.RadioButton()
        Me.lbl_Family = New System.Windows.Forms.Label()
        Me.box_Family = New System.Windows.Forms.ComboBox()
        Me.lbl_Refrigerant = New System.Windows.Forms.Label()
        Me.box_Refrigerant = New System.Windows.Forms.ComboBox()
        Me.lbl_Mode = New System.Windows.Forms.Label()
        Me.box_Mode = New System.Windows.Forms.ComboBox()
        Me.lbl_ReferenceT = New System.Windows.Forms.Label()
        Me.box_ReferenceT = New System.Windows.Forms.ComboBox()
        Me.lbl_powerSup = New System.Windows.Forms.Label()
        Me.box_powerSup = New System.Windows.Forms.ComboBox()
        Me.lbl_speedDisp = New System.Windows.Forms.Label()
        Me.box_speedDisp = New System.Windows.Forms.ComboBox()
        Me.lbl_pSupDisp = New System.Windows.Forms.Label()
        Me.box_pSupDisp = New System.Windows.Forms.ComboBox()
        Me.grp_Units = New System.Windows.Forms.GroupBox()
        Me.lbl_FamilyUnits = New System.Windows.Forms.Label()
        Me.box_FamilyUnits = New System.Windows.Forms.ComboBox()
        Me.lbl_Unit = New System.Windows.Forms.Label()
        Me.box_Unit = New System.Windows.Forms.ComboBox()
        Me.lbl_fanSpeed = New System.Windows.Forms.Label()
        Me.box_fanSpeed = New System.Windows.Forms.ComboBox()
        Me.lbl_Ta = New System.Windows.Forms.Label()
        Me.ud_Ta = New System.Windows.Forms.NumericUpDown()
        Me.lbl_SEPR = New System.Windows.Forms.Label()
        Me.grp_Customer = New System.Windows.Forms.GroupBox()
        Me.lbl_Customer_0 = New System.Windows.Forms.Label()
        Me.lbl_Customer_1 = New System.Windows.Forms.Label()
        Me.lbl_Customer_2 = New System.Windows.Forms.Label()
        Me.txt_Customer_0 = New System.Windows.Forms.TextBox()
        Me.txt_Customer_1 = New System.Windows.Forms.TextBox()
        Me.txt_Customer_2 = New System.Windows.Forms.TextBox()
        Me.grp_Certification = New System.Windows.Forms.GroupBox()
        Me.lbl_cert_title = New System.Windows.Forms.Label()
        Me.lbl_cert_1 = New System.Windows.Forms.Label()
        Me.lbl_cert_2 = New System.Windows.Forms.Label()
        Me.lbl_cert_3 = New System.Windows.Forms.Label()
        Me.pbox_certification_1 = New System.Windows.Forms.PictureBox()
        Me.pbox_certification_2 = New System.Windows.Forms.PictureBox()
        Me.pbox_certification_3 = New System.Windows.Forms.PictureBox()
        Me.grp_Conditions = New System.Windows.Forms.GroupBox()
        Me.lbl_Te = New System.Windows.Forms.Label()
        Me.ud_Te = New System.Windows.Forms.NumericUpDown()
        Me.lbl_SkTk = New System.Windows.Forms.Label()
        Me.box_SkTk = New System.Windows.Forms.ComboBox()
        Me.lbl_Tc = New System.Windows.Forms.Label()
        Me.ud_Tc = New System.Windows.Forms.NumericUpDown()
        Me.box_SC = New System.Windows.Forms.ComboBox()
        Me.lbl_Pgc = New System.Windows.Forms.Label()
        Me.ud_SC = New System.Windows.Forms.NumericUpDown()
        Me.lbl_SC_UM = New System.Windows.Forms.Label()
        Me.box_OH = New System.Windows.Forms.ComboBox()
        Me.ud_OH = New System.Windows.Forms.NumericUpDown()
        Me.lbl_OH_UM = New System.Windows.Forms.Label()
        Me.box_EvOH = New System.Windows.Forms.ComboBox()
        Me.ud_EvOH = New System.Windows.Forms.NumericUpDown()
        Me.lbl_EvOH_UM = New System.Windows.Forms.Label()
        Me.lbl_SC_Eco = New System.Windows.Forms.Label()
        Me.ud_SC_Eco = New System.Windows.Forms.NumericUpDown()
        Me.lbl_maxTdis = New System.Windows.Forms.Label()
        Me.ud_maxTdis = New System.Windows.Forms.NumericUpDown()
        Me.lbl_OilCooler = New System.Windows.Forms.Label()
        Me.box_AdditionalOilCooler = New System.Windows.Forms.ComboBox()
        Me.lbl_ref_title = New System.Windows.Forms.Label()
        Me.lbl_OH_ref = New System.Windows.Forms.Label()
        Me.lbl_SC_ref = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl_OilCap = New System.Windows.Forms.Label()
        Me.lbl_OilFlow = New System.Windows.Forms.Label()
        Me.lbl_OilTout = New System.Windows.Forms.Label()
        Me.pBox_PI = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_hComp = New System.Windows.Forms.Label()
        Me.lbl_hConn = New System.Windows.Forms.Label()
        Me.lbl_hFS = New System.Windows.Forms.Label()
        Me.lbl_hVS = New System.Windows.Forms.Label()
        Me.lbl_hF = New System.Windows.Forms.Label()
        Me.lbl_hStep = New System.Windows.Forms.Label()
        Me.lbl_Eco = New System.Windows.Forms.Label()
        Me.box_Comp_1 = New System.Windows.Forms.ComboBox()
        Me.box_Conn_1 = New System.Windows.Forms.ComboBox()
        Me.ud_FS_1 = New System.Windows.Forms.NumericUpDown()
        Me.ud_VS_1 = New System.Windows.Forms.NumericUpDown()
        Me.ud_F_1 = New System.Windows.Forms.NumericUpDown()
        Me.box_Step_1 = New System.Windows.Forms.ComboBox()
        Me.box_Eco_1 = New System.Windows.Forms.ComboBox()
        Me.cmd_TecData_1 = New System.Windows.Forms.Button()
        Me.box_Comp_2 = New System.Windows.Forms.ComboBox()
        Me.box_Conn_2 = New System.Windows.Forms.ComboBox()
        Me.ud_FS_2 = New System.Windows.Forms.NumericUpDown()
        Me.ud_VS_2 = New System.Windows.Forms.NumericUpDown()
        Me.ud_F_2 = New System.Windows.Forms.NumericUpDown()
        Me.box_Step_2 = New System.Windows.Forms.ComboBox()
        Me.box_Eco_2 = New System.Windows.Forms.ComboBox()
        Me.cmd_TecData_2 = New System.Windows.Forms.Button()
        Me.cmd_Calculate = New System.Windows.Forms.Button()
        Me.SuspendLayout()

        'grp_Selection: famiglia, refrigerante, modo, riferimento, alimentazione
        Me.grp_Selection.Location = New System.Drawing.Point(10, 8)
        Me.grp_Selection.Size = New System.Drawing.Size(400, 238)
        Me.grp_Selection.Name = "grp_Selection"
        Me.opt_Compressors.Location = New System.Drawing.Point(10, 18)
        Me.opt_Compressors.Size = New System.Drawing.Size(170, 22)
        Me.opt_Compressors.Name = "opt_Compressors"
        Me.opt_Compressors.Checked = True
        Me.opt_Units.Location = New System.Drawing.Point(185, 18)
        Me.opt_Units.Size = New System.Drawing.Size(205, 22)
        Me.opt_Units.Name = "opt_Units"
        Posa(Me.grp_Selection, Me.lbl_Family, "lbl_Family", 10, 50, 150)
        Posa(Me.grp_Selection, Me.box_Family, "box_Family", 165, 47, 225)
        Posa(Me.grp_Selection, Me.lbl_Refrigerant, "lbl_Refrigerant", 10, 80, 150)
        Posa(Me.grp_Selection, Me.box_Refrigerant, "box_Refrigerant", 165, 77, 225)
        Posa(Me.grp_Selection, Me.lbl_Mode, "lbl_Mode", 10, 110, 150)
        Posa(Me.grp_Selection, Me.box_Mode, "box_Mode", 165, 107, 225)
        Posa(Me.grp_Selection, Me.lbl_ReferenceT, "lbl_ReferenceT", 10, 140, 150)
        Posa(Me.grp_Selection, Me.box_ReferenceT, "box_ReferenceT", 165, 137, 225)
        Posa(Me.grp_Selection, Me.lbl_powerSup, "lbl_powerSup", 10, 170, 150)
        Posa(Me.grp_Selection, Me.box_powerSup, "box_powerSup", 165, 167, 225)
        Posa(Me.grp_Selection, Me.lbl_speedDisp, "lbl_speedDisp", 10, 170, 150)
        Posa(Me.grp_Selection, Me.box_speedDisp, "box_speedDisp", 165, 167, 225)
        Posa(Me.grp_Selection, Me.lbl_pSupDisp, "lbl_pSupDisp", 10, 200, 150)
        Posa(Me.grp_Selection, Me.box_pSupDisp, "box_pSupDisp", 165, 197, 225)
        Me.grp_Selection.Controls.Add(Me.opt_Compressors)
        Me.grp_Selection.Controls.Add(Me.opt_Units)

        'grp_Units: unità condensanti ad aria
        Me.grp_Units.Location = New System.Drawing.Point(420, 8)
        Me.grp_Units.Size = New System.Drawing.Size(300, 238)
        Me.grp_Units.Name = "grp_Units"
        Posa(Me.grp_Units, Me.lbl_FamilyUnits, "lbl_FamilyUnits", 10, 26, 130)
        Posa(Me.grp_Units, Me.box_FamilyUnits, "box_FamilyUnits", 145, 23, 145)
        Posa(Me.grp_Units, Me.lbl_Unit, "lbl_Unit", 10, 56, 130)
        Posa(Me.grp_Units, Me.box_Unit, "box_Unit", 145, 53, 145)
        Posa(Me.grp_Units, Me.lbl_fanSpeed, "lbl_fanSpeed", 10, 86, 130)
        Posa(Me.grp_Units, Me.box_fanSpeed, "box_fanSpeed", 145, 83, 145)
        Posa(Me.grp_Units, Me.lbl_Ta, "lbl_Ta", 10, 116, 130)
        Posa(Me.grp_Units, Me.ud_Ta, "ud_Ta", 145, 113, 80)
        Posa(Me.grp_Units, Me.lbl_SEPR, "lbl_SEPR", 10, 150, 280)
        Me.lbl_SEPR.Font = New System.Drawing.Font(Me.lbl_SEPR.Font, System.Drawing.FontStyle.Bold)
        Me.box_FamilyUnits.DropDownWidth = 260
        Me.box_Unit.DropDownWidth = 200

        'grp_Customer: le tre righe del cliente stampate nell'intestazione
        Me.grp_Customer.Location = New System.Drawing.Point(730, 8)
        Me.grp_Customer.Size = New System.Drawing.Size(300, 104)
        Me.grp_Customer.Name = "grp_Customer"
        Posa(Me.grp_Customer, Me.lbl_Customer_0, "lbl_Customer_0", 10, 22, 80)
        Posa(Me.grp_Customer, Me.txt_Customer_0, "txt_Customer_0", 95, 19, 195)
        Posa(Me.grp_Customer, Me.lbl_Customer_1, "lbl_Customer_1", 10, 49, 80)
        Posa(Me.grp_Customer, Me.txt_Customer_1, "txt_Customer_1", 95, 46, 195)
        Posa(Me.grp_Customer, Me.lbl_Customer_2, "lbl_Customer_2", 10, 76, 80)
        Posa(Me.grp_Customer, Me.txt_Customer_2, "txt_Customer_2", 95, 73, 195)

        'grp_Certification: titolo, tre righe e tre loghi, copiati da TecData
        Me.grp_Certification.Location = New System.Drawing.Point(730, 116)
        Me.grp_Certification.Size = New System.Drawing.Size(300, 130)
        Me.grp_Certification.Name = "grp_Certification"
        Posa(Me.grp_Certification, Me.lbl_cert_title, "lbl_cert_title", 10, 18, 280)
        Me.lbl_cert_title.Font = New System.Drawing.Font(Me.lbl_cert_title.Font, System.Drawing.FontStyle.Bold)
        Posa(Me.grp_Certification, Me.pbox_certification_1, "pbox_certification_1", 10, 36, 40)
        Posa(Me.grp_Certification, Me.lbl_cert_1, "lbl_cert_1", 55, 36, 235)
        Posa(Me.grp_Certification, Me.pbox_certification_2, "pbox_certification_2", 10, 66, 40)
        Posa(Me.grp_Certification, Me.lbl_cert_2, "lbl_cert_2", 55, 66, 235)
        Posa(Me.grp_Certification, Me.pbox_certification_3, "pbox_certification_3", 10, 96, 40)
        Posa(Me.grp_Certification, Me.lbl_cert_3, "lbl_cert_3", 55, 96, 235)
        For Each pb As System.Windows.Forms.PictureBox In New System.Windows.Forms.PictureBox() {Me.pbox_certification_1, Me.pbox_certification_2, Me.pbox_certification_3}
            pb.Height = 26
            pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Next
        For Each l As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.lbl_cert_1, Me.lbl_cert_2, Me.lbl_cert_3}
            l.Height = 28
            l.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Next

        'grp_Conditions: condizioni di funzionamento, riferimento dei polinomi, Panel3 (olio)
        Me.grp_Conditions.Location = New System.Drawing.Point(10, 254)
        Me.grp_Conditions.Size = New System.Drawing.Size(580, 290)
        Me.grp_Conditions.Name = "grp_Conditions"
        Posa(Me.grp_Conditions, Me.lbl_Te, "lbl_Te", 10, 25, 200)
        Posa(Me.grp_Conditions, Me.ud_Te, "ud_Te", 215, 22, 80)
        Posa(Me.grp_Conditions, Me.lbl_SkTk, "lbl_SkTk", 10, 52, 200)
        Posa(Me.grp_Conditions, Me.box_SkTk, "box_SkTk", 215, 49, 130)
        Posa(Me.grp_Conditions, Me.lbl_Tc, "lbl_Tc", 10, 79, 200)
        Posa(Me.grp_Conditions, Me.ud_Tc, "ud_Tc", 215, 76, 80)
        Posa(Me.grp_Conditions, Me.box_SC, "box_SC", 10, 103, 200)
        Posa(Me.grp_Conditions, Me.lbl_Pgc, "lbl_Pgc", 10, 106, 200)
        Posa(Me.grp_Conditions, Me.ud_SC, "ud_SC", 215, 103, 80)
        Posa(Me.grp_Conditions, Me.lbl_SC_UM, "lbl_SC_UM", 300, 106, 45)
        Posa(Me.grp_Conditions, Me.box_OH, "box_OH", 10, 130, 200)
        Posa(Me.grp_Conditions, Me.ud_OH, "ud_OH", 215, 130, 80)
        Posa(Me.grp_Conditions, Me.lbl_OH_UM, "lbl_OH_UM", 300, 133, 45)
        Posa(Me.grp_Conditions, Me.box_EvOH, "box_EvOH", 10, 157, 200)
        Posa(Me.grp_Conditions, Me.ud_EvOH, "ud_EvOH", 215, 157, 80)
        Posa(Me.grp_Conditions, Me.lbl_EvOH_UM, "lbl_EvOH_UM", 300, 160, 45)
        Posa(Me.grp_Conditions, Me.lbl_SC_Eco, "lbl_SC_Eco", 10, 187, 200)
        Posa(Me.grp_Conditions, Me.ud_SC_Eco, "ud_SC_Eco", 215, 184, 80)
        Posa(Me.grp_Conditions, Me.lbl_maxTdis, "lbl_maxTdis", 10, 214, 200)
        Posa(Me.grp_Conditions, Me.ud_maxTdis, "ud_maxTdis", 215, 211, 80)
        Posa(Me.grp_Conditions, Me.lbl_OilCooler, "lbl_OilCooler", 10, 241, 200)
        Posa(Me.grp_Conditions, Me.box_AdditionalOilCooler, "box_AdditionalOilCooler", 215, 238, 80)
        Posa(Me.grp_Conditions, Me.lbl_ref_title, "lbl_ref_title", 350, 25, 220)
        Me.lbl_ref_title.Font = New System.Drawing.Font(Me.lbl_ref_title.Font, System.Drawing.FontStyle.Bold)
        Posa(Me.grp_Conditions, Me.lbl_OH_ref, "lbl_OH_ref", 350, 47, 220)
        Posa(Me.grp_Conditions, Me.lbl_SC_ref, "lbl_SC_ref", 350, 81, 220)
        Me.lbl_OH_ref.Height = 32
        Me.lbl_SC_ref.Height = 32
        Me.Panel3.Location = New System.Drawing.Point(350, 184)
        Me.Panel3.Size = New System.Drawing.Size(220, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Posa(Me.Panel3, Me.lbl_OilCap, "lbl_OilCap", 5, 5, 208)
        Posa(Me.Panel3, Me.lbl_OilFlow, "lbl_OilFlow", 5, 35, 208)
        Posa(Me.Panel3, Me.lbl_OilTout, "lbl_OilTout", 5, 65, 208)
        Me.grp_Conditions.Controls.Add(Me.Panel3)
        For Each l As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.lbl_OilCap, Me.lbl_OilFlow, Me.lbl_OilTout}
            l.Height = 28
        Next

        'pBox_PI: lo schema dell'impianto (ImgSystem)
        Me.pBox_PI.Location = New System.Drawing.Point(605, 262)
        Me.pBox_PI.Size = New System.Drawing.Size(420, 330)
        Me.pBox_PI.Name = "pBox_PI"
        Me.pBox_PI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        'Panel2: intestazioni e le due righe di compressori
        Me.Panel2.Location = New System.Drawing.Point(10, 600)
        Me.Panel2.Size = New System.Drawing.Size(1020, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Posa(Me.Panel2, Me.lbl_hComp, "lbl_hComp", 10, 6, 160)
        Posa(Me.Panel2, Me.lbl_hConn, "lbl_hConn", 176, 6, 140)
        Posa(Me.Panel2, Me.lbl_hFS, "lbl_hFS", 322, 6, 90)
        Posa(Me.Panel2, Me.lbl_hVS, "lbl_hVS", 418, 6, 100)
        Posa(Me.Panel2, Me.lbl_hF, "lbl_hF", 524, 6, 100)
        Posa(Me.Panel2, Me.lbl_hStep, "lbl_hStep", 630, 6, 90)
        Posa(Me.Panel2, Me.lbl_Eco, "lbl_Eco", 726, 6, 140)
        Dim y As Integer = 28
        For Each riga As System.Windows.Forms.Control() In New System.Windows.Forms.Control()() { _
                New System.Windows.Forms.Control() {Me.box_Comp_1, Me.box_Conn_1, Me.ud_FS_1, Me.ud_VS_1, Me.ud_F_1, Me.box_Step_1, Me.box_Eco_1, Me.cmd_TecData_1}, _
                New System.Windows.Forms.Control() {Me.box_Comp_2, Me.box_Conn_2, Me.ud_FS_2, Me.ud_VS_2, Me.ud_F_2, Me.box_Step_2, Me.box_Eco_2, Me.cmd_TecData_2}}
            Dim n As String = CStr(1 + (y - 28) \ 31)
            Posa(Me.Panel2, riga(0), "box_Comp_" & n, 10, y, 160)
            Posa(Me.Panel2, riga(1), "box_Conn_" & n, 176, y, 140)
            Posa(Me.Panel2, riga(2), "ud_FS_" & n, 322, y, 70)
            Posa(Me.Panel2, riga(3), "ud_VS_" & n, 418, y, 70)
            Posa(Me.Panel2, riga(4), "ud_F_" & n, 524, y, 80)
            Posa(Me.Panel2, riga(5), "box_Step_" & n, 630, y, 90)
            Posa(Me.Panel2, riga(6), "box_Eco_" & n, 726, y, 140)
            Posa(Me.Panel2, riga(7), "cmd_TecData_" & n, 872, y - 2, 135)
            riga(7).Height = 25
            riga(7).Enabled = False
            CType(riga(2), System.Windows.Forms.NumericUpDown).Maximum = 9
            CType(riga(3), System.Windows.Forms.NumericUpDown).Maximum = 9
            y += 31
        Next
        Me.ud_FS_1.Value = 1

        'cmd_Calculate
        Me.cmd_Calculate.Location = New System.Drawing.Point(10, 704)
        Me.cmd_Calculate.Size = New System.Drawing.Size(160, 30)
        Me.cmd_Calculate.Name = "cmd_Calculate"

        ' Campi dei valori: temperature e pressioni in qualunque unità mostrata, una cifra decimale.
        For Each ud As System.Windows.Forms.NumericUpDown In New System.Windows.Forms.NumericUpDown() {Me.ud_Te, Me.ud_Tc, Me.ud_SC, Me.ud_OH, Me.ud_EvOH, Me.ud_SC_Eco, Me.ud_maxTdis, Me.ud_Ta}
            ud.DecimalPlaces = 1
            ud.Minimum = -500
            ud.Maximum = 2000
        Next
        Me.ud_EvOH.Minimum = 0
        Me.ud_SC_Eco.Minimum = 0
        For Each cb As System.Windows.Forms.ComboBox In New System.Windows.Forms.ComboBox() {Me.box_Family, Me.box_Refrigerant, Me.box_Mode, Me.box_ReferenceT, Me.box_powerSup, Me.box_speedDisp, Me.box_pSupDisp, _
                Me.box_FamilyUnits, Me.box_Unit, Me.box_fanSpeed, Me.box_SkTk, Me.box_SC, Me.box_OH, Me.box_EvOH, Me.box_AdditionalOilCooler, _
                Me.box_Comp_1, Me.box_Conn_1, Me.box_Step_1, Me.box_Eco_1, Me.box_Comp_2, Me.box_Conn_2, Me.box_Step_2, Me.box_Eco_2}
            cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Next

        'frmMainScreen
        Me.Controls.Add(Me.grp_Selection)
        Me.Controls.Add(Me.grp_Units)
        Me.Controls.Add(Me.grp_Customer)
        Me.Controls.Add(Me.grp_Certification)
        Me.Controls.Add(Me.grp_Conditions)
        Me.Controls.Add(Me.pBox_PI)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmd_Calculate)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1040, 744)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmMainScreen"
        Me.Text = "CALSAZA"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Mette c in contenitore alla posizione (x, y) con larghezza w e il nome dato (Panel2 cerca
    ''' i controlli delle righe per nome). Le etichette sono alte 20, gli altri controlli 21.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Posa(ByVal contenitore As System.Windows.Forms.Control, ByVal c As System.Windows.Forms.Control, ByVal nome As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer)
        c.Name = nome
        c.Location = New System.Drawing.Point(x, y)
        c.Size = New System.Drawing.Size(w, If(TypeOf c Is System.Windows.Forms.Label, 20, 21))
        contenitore.Controls.Add(c)
    End Sub

    Friend WithEvents grp_Selection As System.Windows.Forms.GroupBox
    Friend WithEvents opt_Compressors As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Units As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Family As System.Windows.Forms.Label
    Friend WithEvents box_Family As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Refrigerant As System.Windows.Forms.Label
    Friend WithEvents box_Refrigerant As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Mode As System.Windows.Forms.Label
    Friend WithEvents box_Mode As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ReferenceT As System.Windows.Forms.Label
    Friend WithEvents box_ReferenceT As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_powerSup As System.Windows.Forms.Label
    Friend WithEvents box_powerSup As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_speedDisp As System.Windows.Forms.Label
    Friend WithEvents box_speedDisp As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_pSupDisp As System.Windows.Forms.Label
    Friend WithEvents box_pSupDisp As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Units As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_FamilyUnits As System.Windows.Forms.Label
    Friend WithEvents box_FamilyUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Unit As System.Windows.Forms.Label
    Friend WithEvents box_Unit As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_fanSpeed As System.Windows.Forms.Label
    Friend WithEvents box_fanSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Ta As System.Windows.Forms.Label
    Friend WithEvents ud_Ta As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_SEPR As System.Windows.Forms.Label
    Friend WithEvents grp_Customer As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Customer_0 As System.Windows.Forms.Label
    Friend WithEvents lbl_Customer_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Customer_2 As System.Windows.Forms.Label
    Friend WithEvents txt_Customer_0 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Customer_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Customer_2 As System.Windows.Forms.TextBox
    Friend WithEvents grp_Certification As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_cert_title As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_3 As System.Windows.Forms.Label
    Friend WithEvents pbox_certification_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_certification_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_certification_3 As System.Windows.Forms.PictureBox
    Friend WithEvents grp_Conditions As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Te As System.Windows.Forms.Label
    Friend WithEvents ud_Te As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_SkTk As System.Windows.Forms.Label
    Friend WithEvents box_SkTk As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Tc As System.Windows.Forms.Label
    Friend WithEvents ud_Tc As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_SC As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Pgc As System.Windows.Forms.Label
    Friend WithEvents ud_SC As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_SC_UM As System.Windows.Forms.Label
    Friend WithEvents box_OH As System.Windows.Forms.ComboBox
    Friend WithEvents ud_OH As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_OH_UM As System.Windows.Forms.Label
    Friend WithEvents box_EvOH As System.Windows.Forms.ComboBox
    Friend WithEvents ud_EvOH As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_EvOH_UM As System.Windows.Forms.Label
    Friend WithEvents lbl_SC_Eco As System.Windows.Forms.Label
    Friend WithEvents ud_SC_Eco As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_maxTdis As System.Windows.Forms.Label
    Friend WithEvents ud_maxTdis As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_OilCooler As System.Windows.Forms.Label
    Friend WithEvents box_AdditionalOilCooler As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ref_title As System.Windows.Forms.Label
    Friend WithEvents lbl_OH_ref As System.Windows.Forms.Label
    Friend WithEvents lbl_SC_ref As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl_OilCap As System.Windows.Forms.Label
    Friend WithEvents lbl_OilFlow As System.Windows.Forms.Label
    Friend WithEvents lbl_OilTout As System.Windows.Forms.Label
    Friend WithEvents pBox_PI As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_hComp As System.Windows.Forms.Label
    Friend WithEvents lbl_hConn As System.Windows.Forms.Label
    Friend WithEvents lbl_hFS As System.Windows.Forms.Label
    Friend WithEvents lbl_hVS As System.Windows.Forms.Label
    Friend WithEvents lbl_hF As System.Windows.Forms.Label
    Friend WithEvents lbl_hStep As System.Windows.Forms.Label
    Friend WithEvents lbl_Eco As System.Windows.Forms.Label
    Friend WithEvents box_Comp_1 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Conn_1 As System.Windows.Forms.ComboBox
    Friend WithEvents ud_FS_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_VS_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_F_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_Step_1 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Eco_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_TecData_1 As System.Windows.Forms.Button
    Friend WithEvents box_Comp_2 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Conn_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ud_FS_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_VS_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_F_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_Step_2 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Eco_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_TecData_2 As System.Windows.Forms.Button
    Friend WithEvents cmd_Calculate As System.Windows.Forms.Button
End Class
