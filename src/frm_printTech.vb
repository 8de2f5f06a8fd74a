''' <summary>
''' Le sezioni da stampare dei dati tecnici: PrintDocument1_BeginPrint e _PrintPage di TecData
''' leggono le caselle dopo OK.
''' </summary>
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
    Friend WithEvents cmd_OK As New Button
    Friend WithEvents cmd_Cancel As New Button

    Public Sub New()
        ' y is the top of the next row: nine boxes 26 px apart from 12 leave y = 12 + 9 × 26 =
        ' 246, so the buttons sit at 254 and the client height is 291, and adding a box to the
        ' array grows the dialog by itself.
        Dim y As Integer = 12
        ' Una casella per riga, nell'ordine delle pagine stampate.
        For Each ck As CheckBox In New CheckBox() {ck_tech, ck_sound, ck_coup, ck_lim, ck_dim, ck_PI, ck_char, ck_perf, ck_EcoD}
            ck.Location = New Point(16, y)
            ck.Size = New Size(300, 22)
            ' Every box starts checked; Load may then clear the coupling and EcoDesign boxes.
            ck.Checked = True
            Controls.Add(ck)
            y += 26
        Next
        With cmd_OK
            .Text = "OK"
            ' With DialogResult set, a click closes the dialog and ShowDialog returns OK or
            ' Cancel, so the caller reads the boxes only when it gets OK.
            .DialogResult = DialogResult.OK
            .Location = New Point(126, y + 8)
            .Size = New Size(90, 25)
        End With
        With cmd_Cancel
            .Text = "Cancel"
            .DialogResult = DialogResult.Cancel
            .Location = New Point(226, y + 8)
            .Size = New Size(90, 25)
        End With
        Controls.Add(cmd_OK)
        Controls.Add(cmd_Cancel)
        AcceptButton = cmd_OK
        CancelButton = cmd_Cancel
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(332, y + 45)
        Name = "frm_printTech"
    End Sub

    Private Sub frm_printTech_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' First throws when no TecData form is open, so this dialog can be loaded only while
        ' TecData is open.
        Dim td As TecData = Application.OpenForms.OfType(Of TecData)().First
        With frmMainScreen.gbDizionario
            Text = .Desc2(38)
            ' Le didascalie sono i titoli delle sezioni stampate.
            ck_tech.Text = .Desc2(110)
            ck_sound.Text = .Desc2(2131)
            ck_coup.Text = .Desc2(2132)
            ck_lim.Text = .Desc2(177)
            ck_dim.Text = .Desc2(113)
            ck_PI.Text = .Desc2(504)
            ck_char.Text = .Desc2(115)
            ck_perf.Text = .Desc2(111)
            ' The EcoDesign caption copies the tab's own text, so box and tab always read the
            ' same.
            ck_EcoD.Text = td.tabEcoDesign.Text
        End With
        ' Giunto ed EcoDesign si stampano solo quando TecData ne mostra la scheda.
        ck_coup.Enabled = td.tabInfo.TabPages.Contains(td.tabCoupling)
        ' Checked follows Enabled, so a section whose tab TecData hides is both greyed out and
        ' off, and the printer reads False for it.
        ck_coup.Checked = ck_coup.Enabled
        ck_EcoD.Enabled = td.tabInfo.TabPages.Contains(td.tabEcoDesign)
        ck_EcoD.Checked = ck_EcoD.Enabled
    End Sub
End Class
