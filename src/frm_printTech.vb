Public Class frm_printTech
    Inherits Form
    Friend WithEvents ck_tech As New CheckBox
    Friend WithEvents ck_sound As New CheckBox
    Friend WithEvents ck_coup As New CheckBox
    Friend WithEvents ck_lim As New CheckBox
    Friend WithEvents ck_dim As New CheckBox
    Friend WithEvents ck_PI As New CheckBox
    Friend WithEvents ck_char As New CheckBox
    Friend WithEvents ck_perf As New CheckBox
    Friend WithEvents ck_EcoD As New CheckBox
End Class
