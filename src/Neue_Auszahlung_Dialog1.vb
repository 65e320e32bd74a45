''' <summary>
''' Collects date, text and amount for a new payout and, on OK, writes them straight into the main
''' form's nA_ fields before closing with DialogResult.OK. On Shown it checks the net amount in the
''' last grid row. Below 0.02 it warns and cancels; otherwise it caps the amount one cent under that
''' value and limits the date to the five years before the full-payout date.
''' </summary>
Public Class Neue_Auszahlung_Dialog1
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        MainForm.nA_Datum = nAuszDateTimePicker1.Value
        MainForm.nA_Text = nAuszTextBox1.Text
        MainForm.nA_Betrag = nAuszBetragNumericUpDown1.Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Neue_Auszahlung_Dialog1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' For example, 0.015 is refused, while 50.00 leaves a cap of 49.99.
        If MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, MainForm.AuszahlungenDataGridView2.Rows.Count - 1).Value < 0.02 Then
            MsgBox("Weitere Auszahlung nicht möglich." & vbNewLine &
                "möglicher Betrag <0,01 EURO" & vbNewLine &
                "Bitte  Auszahlungen verringern/löschen.", vbCritical, "Fehler")
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        nAuszBetragNumericUpDown1.Maximum = MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, MainForm.AuszahlungenDataGridView2.Rows.Count - 1).Value - 0.01
        Try
            nAuszDateTimePicker1.MinDate = DateAdd(DateInterval.Year, -5, MainForm.Datum_Vollauszahlung)
            nAuszDateTimePicker1.MaxDate = MainForm.Datum_Vollauszahlung
        Catch ex As Exception
            MsgBox("Ausnahme ausgelöst" & vbNewLine &
                    ex.GetType.Name & vbNewLine &
                    "Mindest bzw. Maximales Datum im" & vbNewLine &
                    "Eingabefeld über- bzw. unterschritten" & vbNewLine &
                   "abgefangen und ignoriert", vbInformation, "Fehler")
        End Try
    End Sub
End Class
