Imports KrEditor_Mini_1_9_5

Public Class HauptdatenTests

    <Fact>
    Sub Start_zeigt_das_Standartdarlehen_mit_Plan()
        ' The form opens with the standard loan already computed, so the plan, charts and status
        ' text are filled without any input.
        Dim f = Hauptfenster()
        Assert.Equal(100000D, f.KapitalUpDown1.Value)
        Assert.Equal("Annuitätendarlehen", f.Darlehensart_ComboBox.Text)
        ' 100 000 at 5 % + 4 % monthly gives a rate of 750.00.
        Assert.Equal(750D, f.RateUpDown1.Value)
        ' A monthly rate of 750 needs more than 100 rates; the last row brings the rest to 0 and
        ' the total repayment to 100 000.
        Assert.True(f.DataGridView1.Rows.Count > 100)
        Dim letzte = f.DataGridView1.Rows(f.DataGridView1.Rows.Count - 1)
        Assert.Equal(0D, CDec(letzte.Cells(f.DGV0_RestDarl.Index).Value))
        Assert.Equal(100000D, CDec(letzte.Cells(f.DGV0_Gesamttilgung.Index).Value))
        Assert.Equal(f.DataGridView1.Rows.Count, f.Chart1.Series(0).Points.Count)
        Assert.Equal(2, f.Chart2.Series(0).Points.Count)
        Assert.Contains("Rate:", f.InfoTextBox1.Text)
        Assert.Equal("Tilgungsplan wurde neu berechnet.", f.ToolStripStatusLabel1.Text)
        ' Timer1 clears the status text and stops.
        f.Timer1.Interval = 50
        ' Messages are pumped so the timer's tick can run; if the timer never stops, the wait ends
        ' after five seconds and the asserts fail.
        Dim Ende As Date = Now.AddSeconds(5)
        While f.Timer1.Enabled AndAlso Now < Ende
            Application.DoEvents()
        End While
        Assert.Equal("", f.ToolStripStatusLabel1.Text)
        Assert.False(f.Timer1.Enabled)
    End Sub

    <Fact>
    Sub Neues_Kapital_gibt_Rate_und_Plan_nach_Formel()
        Dim f = Hauptfenster()
        f.ZinsUpDown1.Value = 6
        f.TilgungUpDown2.Value = 6
        ' Kapital starts at 100 000, so it is set to 50 000 first: NumericUpDown raises
        ' ValueChanged only when the value changes.
        f.KapitalUpDown1.Value = 50000
        Application.DoEvents()
        f.KapitalUpDown1.Value = 100000
        ' 12 % of 100 000 a year over 12 months gives 1 000. The first rate's interest is 100 000
        ' × 6 % / 12 = 500.
        Assert.Equal(1000D, f.RateUpDown1.Value)
        Dim letzte As Integer = f.DataGridView1.Rows.Count - 1
        Assert.Equal(100000D, CDec(Zelle(f.DataGridView1, f.DGV0_Gesamttilgung, letzte)))
        ' 6 % + 6 % monthly: q = 1.005, n = ln 2 / ln 1.005 = 138.98, so 139 rates.
        Assert.Equal(139, CInt(Zelle(f.DataGridView1, f.DGV0_lfdNr, letzte)))
        Assert.Equal(500D, CDec(Zelle(f.DataGridView1, f.DGV0_Zinsen, f.TilgungsplanOffset)))
    End Sub

    <Fact>
    Sub Neue_Rate_ändert_Kapital_oder_mit_Haken_die_Tilgung()
        Dim f = Hauptfenster()
        f.ZinsUpDown1.Value = 6
        f.TilgungUpDown2.Value = 6
        ' With the box unchecked, a new rate moves the capital: 1 500 × 12 × 100 / 12 = 150 000,
        ' while Tilgung stays at 6.
        f.RateUpDown1.Value = 1500
        Assert.Equal(150000D, f.KapitalUpDown1.Value)
        Assert.Equal(150000D, f.Darlehenskapital)
        Assert.Equal(6D, f.TilgungUpDown2.Value)

        f.CheckBox1.Checked = True
        f.RateUpDown1.Value = 2250
        Assert.Equal(150000D, f.KapitalUpDown1.Value)
        ' 2250 * 12 * 100 / 150000 - 6 = 12.
        Assert.Equal(12D, f.TilgungUpDown2.Value)
        ' In the first repayment row, 150 000 × 6 % / 12 = 750 interest plus 1 500 repayment make
        ' the rate of 2 250.
        Assert.Equal(2250D, CDec(Zelle(f.DataGridView1, f.DGV0_Zinsen, f.TilgungsplanOffset)) + CDec(Zelle(f.DataGridView1, f.DGV0_Tilgung, f.TilgungsplanOffset)))
        ' A rate below the interest gives no repayment, and the box shows it.
        f.Darlehensart_ComboBox.SelectedItem = "Zinszahlungsdarlehen"
        ' Interest on 150 000 at 6 % is 750 a month, above the rate of 500.
        f.RateUpDown1.Value = 500
        Assert.Equal(0D, f.Tilgung)
        Assert.Equal(0D, f.TilgungUpDown2.Value)
        f.CheckBox1.Checked = False
    End Sub

    <Fact>
    Sub Laufzeit_wird_umgerechnet_und_auf_das_Tilgungsintervall_begrenzt()
        Dim f = Hauptfenster()
        ' The default term of 10 years becomes 120 months.
        f.LaufzeitintervallComboBox.SelectedItem = "Monate"
        Assert.Equal(120D, f.LaufzeitUpDown1.Value)
        f.TilgungsIntervallComboBox1.SelectedItem = "jährlich"
        ' Yearly rates: 100 000 × (5 % + 4 %) = 9 000.
        Assert.Equal(CDec(Math.Round(100000 * 9 / 100, 2)), f.RateUpDown1.Value)
        ' OK answers the dialog this term may raise: 6 months is shorter than the yearly interval,
        ' and the term is raised to 12.
        Antworte(DialogResult.OK)
        f.LaufzeitUpDown1.Value = 6
        Assert.Equal(12D, f.LaufzeitUpDown1.Value)
        Assert.Equal(12D, f.gewünschte_Laufzeit)
    End Sub

    <Fact>
    Sub Tilgung_anpassen_trifft_die_gewünschte_Laufzeit()
        Dim f = Hauptfenster()
        ' 120 monthly annuity rates at 5 % need about 1 060.66 a month, or 12 728 a year; less 5
        ' 000 interest, that is a repayment of about 7.73 %.
        f.TilgungsübernahmeButton1.PerformClick()
        ' 10 years of monthly rates.
        Assert.Equal(120, CInt(Zelle(f.DataGridView1, f.DGV0_lfdNr, f.DataGridView1.Rows.Count - 1)))
        Assert.InRange(f.TilgungUpDown2.Value, 7.7D, 7.8D)
    End Sub

    <Fact>
    Sub Schieber_und_Ratennummer_zeigen_den_Rest_nach_n_Raten()
        Dim f = Hauptfenster()
        f.LaufzeitRateNummerNumericUpDown1.Value = 12
        Assert.Equal(12, f.LaufzeitTrackBar1.Value)
        ' Rate 1 sits on row TilgungsplanOffset, so rate 12 is on row 12 + TilgungsplanOffset − 1.
        Dim Zeile As Integer = 12 + f.TilgungsplanOffset - 1
        Assert.True(f.DataGridView1.Rows(Zeile).Selected)
        Dim Rest As Decimal = Zelle(f.DataGridView1, f.DGV0_RestDarl, Zeile)
        Assert.StartsWith(FormatCurrency(Rest), f.LaufzeitRestdarlehenLabel20.Text)
        Assert.Contains("nach 12 Tilgungen", f.LaufzeitRestdarlehenLabel20.Text)
        ' Slider and number field follow each other; 0 means no rate yet, shown as the payout
        ' phase.
        f.LaufzeitTrackBar1.Value = 0
        Assert.Equal(0D, f.LaufzeitRateNummerNumericUpDown1.Value)
        Assert.StartsWith("Auszahlungsphase", f.LaufzeitRestdarlehenLabel20.Text)
    End Sub

    <Fact>
    Sub Genau_ungerade_Ratenzahl_gibt_so_viele_Zeilen()
        Dim f = Hauptfenster()
        ' Tilgungsdarlehen, 48 %: 4 000 a month repays 100 000 in exactly 25 rates.
        f.Darlehensart_ComboBox.SelectedItem = "Tilgungsdarlehen"
        f.TilgungUpDown2.Value = 48
        Dim letzte As Integer = f.DataGridView1.Rows.Count - 1
        Assert.Equal(25, CInt(Zelle(f.DataGridView1, f.DGV0_lfdNr, letzte)))
        Assert.Equal(f.DataGridView1.Rows.Count, f.Chart1.Series(0).Points.Count)
        Assert.Contains(FormatCurrency(f.RateUpDown1.Value), f.InfoTextBox1.Text)
        ' The info text shows the repayment with six decimals, formatted by the current culture.
        Assert.StartsWith("Tilgung ist bei " & Format(0.48D, "0.000000%") & " p.a.", CStr(Zelle(f.DataGridView1, f.DGV0_InfoText, f.TilgungsplanOffset)))
        f.ZinsUpDown1.Value = 6
        ' With 6 % interest the first rate is 4 000 repayment plus 100 000 × 6 % / 12 = 500
        ' interest.
        Assert.Equal(4500D, f.RateUpDown1.Value)
        ' Interest only, yearly, 5 years: 5 interest payments.
        f = Hauptfenster()
        f.Darlehensart_ComboBox.SelectedItem = "Zinszahlungsdarlehen"
        f.TilgungUpDown2.Value = 0
        f.TilgungsIntervallComboBox1.SelectedItem = "jährlich"
        f.LaufzeitUpDown1.Value = 5
        ' With no repayment and yearly interest over 5 years, the last rate number is 5.
        Assert.Equal(5, CInt(Zelle(f.DataGridView1, f.DGV0_lfdNr, f.DataGridView1.Rows.Count - 1)))
    End Sub

End Class
