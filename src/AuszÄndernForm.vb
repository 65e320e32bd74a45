''' <summary>
''' Edits one payout row of the main form's payout grid. On Shown it fills the inputs from the
''' current row, capping the amount and limiting the date. OK copies the inputs into the public
''' Änderung fields; the grid is not changed here, so the caller reads those fields after an OK
''' result.
''' </summary>
Public Class AuszÄndernForm

    Dim Currentrow As Integer
    ''' <summary>
    ''' These are set only by the OK handler, so after Cancel they keep their defaults.
    ''' </summary>
    Public ÄnderungDatum As Date
    Public ÄnderungText As String
    Public ÄnderungBetrag As Decimal

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ÄnderungDatum = DateTimePicker1.Value
        ÄnderungText = TextBox1.Text
        ÄnderungBetrag = AuszNumericUpDown1.Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AuszÄndernForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Currentrow = MainForm.AuszahlungenDataGridView2.CurrentRow.Index
        ' The cap is the last row's net amount minus one cent plus the current row's amount, e.g.
        ' 100.00 and 30.00 give 129.99. It must be set before Value, which may not exceed Maximum.
        AuszNumericUpDown1.Maximum = MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, MainForm.AuszahlungenDataGridView2.Rows.Count - 1).Value - 0.01 + MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, Currentrow).Value
        Label1.Text = "maximale Auszahlungshöhe: " & FormatCurrency(AuszNumericUpDown1.Maximum)
        ' If the limits cannot be set, the exception is shown and ignored, and the old range
        ' stays.
        Try
            DateTimePicker1.MinDate = DateAdd(DateInterval.Year, -5, MainForm.Datum_Vollauszahlung)
            DateTimePicker1.MaxDate = MainForm.Datum_Vollauszahlung

        Catch ex As Exception
            MsgBox("Ausnahme ausgelöst" & vbNewLine &
                        ex.GetType.Name & vbNewLine &
                        "Mindest bzw. Maximales Datum im" & vbNewLine &
                        "Eingabefeld über- bzw. unterschritten" & vbNewLine &
                       "abgefangen und ignoriert", vbInformation, "Fehler")
        End Try
        DateTimePicker1.Value = MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_Auszahlungstag.Index, Currentrow).Value
        TextBox1.Text = MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_Auszahlungstext.Index, Currentrow).Value
        ' A stored amount above the cap is lowered to it, not rejected.
        If MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, Currentrow).Value > AuszNumericUpDown1.Maximum Then
            AuszNumericUpDown1.Value = AuszNumericUpDown1.Maximum
        Else
            AuszNumericUpDown1.Value = MainForm.AuszahlungenDataGridView2.Item(MainForm.DGV1_NettoAuszahlung.Index, Currentrow).Value
        End If
    End Sub

    Private Sub AuszÄndernForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
