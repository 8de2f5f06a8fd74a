<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainScreen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.box_Mode = New System.Windows.Forms.ComboBox()
        Me.box_Family = New System.Windows.Forms.ComboBox()
        Me.box_FamilyUnits = New System.Windows.Forms.ComboBox()
        Me.box_Unit = New System.Windows.Forms.ComboBox()
        Me.box_fanSpeed = New System.Windows.Forms.ComboBox()
        Me.box_Refrigerant = New System.Windows.Forms.ComboBox()
        Me.box_ReferenceT = New System.Windows.Forms.ComboBox()
        Me.box_OH = New System.Windows.Forms.ComboBox()
        Me.box_EvOH = New System.Windows.Forms.ComboBox()
        Me.box_SC = New System.Windows.Forms.ComboBox()
        Me.box_SkTk = New System.Windows.Forms.ComboBox()
        Me.box_AdditionalOilCooler = New System.Windows.Forms.ComboBox()
        Me.box_pSupDisp = New System.Windows.Forms.ComboBox()
        Me.box_powerSup = New System.Windows.Forms.ComboBox()
        Me.box_speedDisp = New System.Windows.Forms.ComboBox()
        Me.box_Comp_1 = New System.Windows.Forms.ComboBox()
        Me.box_Conn_1 = New System.Windows.Forms.ComboBox()
        Me.box_Step_1 = New System.Windows.Forms.ComboBox()
        Me.box_Eco_1 = New System.Windows.Forms.ComboBox()
        Me.ud_FS_1 = New System.Windows.Forms.NumericUpDown()
        Me.ud_VS_1 = New System.Windows.Forms.NumericUpDown()
        Me.ud_F_1 = New System.Windows.Forms.NumericUpDown()
        Me.box_Comp_2 = New System.Windows.Forms.ComboBox()
        Me.box_Conn_2 = New System.Windows.Forms.ComboBox()
        Me.box_Step_2 = New System.Windows.Forms.ComboBox()
        Me.box_Eco_2 = New System.Windows.Forms.ComboBox()
        Me.ud_FS_2 = New System.Windows.Forms.NumericUpDown()
        Me.ud_VS_2 = New System.Windows.Forms.NumericUpDown()
        Me.ud_F_2 = New System.Windows.Forms.NumericUpDown()
        Me.ud_Te = New System.Windows.Forms.NumericUpDown()
        Me.ud_Tc = New System.Windows.Forms.NumericUpDown()
        Me.ud_Ta = New System.Windows.Forms.NumericUpDown()
        Me.ud_OH = New System.Windows.Forms.NumericUpDown()
        Me.ud_EvOH = New System.Windows.Forms.NumericUpDown()
        Me.ud_SC = New System.Windows.Forms.NumericUpDown()
        Me.ud_SC_Eco = New System.Windows.Forms.NumericUpDown()
        Me.ud_maxTdis = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Eco = New System.Windows.Forms.Label()
        Me.lbl_OH_ref = New System.Windows.Forms.Label()
        Me.lbl_SC_ref = New System.Windows.Forms.Label()
        Me.lbl_SEPR = New System.Windows.Forms.Label()
        Me.lbl_cert_title = New System.Windows.Forms.Label()
        Me.lbl_cert_1 = New System.Windows.Forms.Label()
        Me.lbl_cert_2 = New System.Windows.Forms.Label()
        Me.lbl_cert_3 = New System.Windows.Forms.Label()
        Me.pbox_certification_1 = New System.Windows.Forms.PictureBox()
        Me.pbox_certification_2 = New System.Windows.Forms.PictureBox()
        Me.pbox_certification_3 = New System.Windows.Forms.PictureBox()
        Me.pBox_PI = New System.Windows.Forms.PictureBox()
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.box_Comp_1, Me.box_Conn_1, Me.box_Step_1, Me.box_Eco_1, Me.ud_FS_1, Me.ud_VS_1, Me.ud_F_1, _
                                    Me.box_Comp_2, Me.box_Conn_2, Me.box_Step_2, Me.box_Eco_2, Me.ud_FS_2, Me.ud_VS_2, Me.ud_F_2})
        For Each c As System.Windows.Forms.Control In Me.Panel2.Controls
            c.Name = c.GetType.Name
        Next
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmMainScreen"
        Me.Text = "CALSAZA"
    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents box_Mode As System.Windows.Forms.ComboBox
    Friend WithEvents box_Family As System.Windows.Forms.ComboBox
    Friend WithEvents box_FamilyUnits As System.Windows.Forms.ComboBox
    Friend WithEvents box_Unit As System.Windows.Forms.ComboBox
    Friend WithEvents box_fanSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents box_Refrigerant As System.Windows.Forms.ComboBox
    Friend WithEvents box_ReferenceT As System.Windows.Forms.ComboBox
    Friend WithEvents box_OH As System.Windows.Forms.ComboBox
    Friend WithEvents box_EvOH As System.Windows.Forms.ComboBox
    Friend WithEvents box_SC As System.Windows.Forms.ComboBox
    Friend WithEvents box_SkTk As System.Windows.Forms.ComboBox
    Friend WithEvents box_AdditionalOilCooler As System.Windows.Forms.ComboBox
    Friend WithEvents box_pSupDisp As System.Windows.Forms.ComboBox
    Friend WithEvents box_powerSup As System.Windows.Forms.ComboBox
    Friend WithEvents box_speedDisp As System.Windows.Forms.ComboBox
    Friend WithEvents box_Comp_1 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Conn_1 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Step_1 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Eco_1 As System.Windows.Forms.ComboBox
    Friend WithEvents ud_FS_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_VS_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_F_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents box_Comp_2 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Conn_2 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Step_2 As System.Windows.Forms.ComboBox
    Friend WithEvents box_Eco_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ud_FS_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_VS_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_F_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_Te As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_Tc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_Ta As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_OH As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_EvOH As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_SC As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_SC_Eco As System.Windows.Forms.NumericUpDown
    Friend WithEvents ud_maxTdis As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Eco As System.Windows.Forms.Label
    Friend WithEvents lbl_OH_ref As System.Windows.Forms.Label
    Friend WithEvents lbl_SC_ref As System.Windows.Forms.Label
    Friend WithEvents lbl_SEPR As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_title As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_cert_3 As System.Windows.Forms.Label
    Friend WithEvents pbox_certification_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_certification_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_certification_3 As System.Windows.Forms.PictureBox
    Friend WithEvents pBox_PI As System.Windows.Forms.PictureBox
End Class
