Public Class frm_info
    Inherits Form
    Friend WithEvents tblPerformanceDetails As New DataGridView
End Class
