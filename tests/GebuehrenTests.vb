''' <summary>
''' Checks how Disagio, credit fee, Agio, Bereitstellungszinsen and interest until Tilgungsbeginn
''' enter the payouts and the repayment plan of the standard loan of 100 000. Percent and amount
''' fields follow each other, and the chosen Verrechnung decides whether a charge comes off the
''' first payout or is added to the loan. The effects are read from single cells of DataGridView1,
''' AuszahlungenDataGridView2 and GesamtPlanDataGridView3.
''' </summary>
Public Class GebuehrenTests

    <Fact>
    Sub Disagio_in_Prozent_gibt_Betrag_Nettoauszahlung_und_Kosten()
        Dim f = Hauptfenster()
        ' Total cost in row 0 before any Disagio, to show the Disagio adds exactly its amount.
        Dim KostenVorher As Decimal = Zelle(f.DataGridView1, f.DGV0_GesamtZins, 0)
        f.Disagio_in__NumericUpDown.Value = 2
        ' 2 % of 100 000 is 2 000, which comes off the 100 000 payout and leaves 98 000.
        Assert.Equal(2000D, f.DisagiobetragNumericUpDown1.Value)
        Assert.Equal(98000D, CDec(Zelle(f.AuszahlungenDataGridView2, f.DGV1_NettoAuszahlung, 0)))
        Assert.Equal(KostenVorher + 2000D, CDec(Zelle(f.DataGridView1, f.DGV0_GesamtZins, 0)))
        ' A new capital keeps the percent and gives a new amount.
        f.KapitalUpDown1.Value = 50000
        ' 2 % of 50 000 is 1 000.
        Assert.Equal(1000D, f.DisagiobetragNumericUpDown1.Value)
        Assert.Equal(2D, f.Disagio_in__NumericUpDown.Value)
    End Sub

    <Fact>
    Sub Betrag_gibt_Prozent_und_die_Verrechnung_die_Nettoauszahlung()
        Dim f = Hauptfenster()
        f.KreditgebührNumericUpDown.Value = 1500
        ' 1 500 of 100 000 is 1.5 %.
        Assert.Equal(1.5D, f.Kreditgebühr_Prozent_NumericUpDown.Value)
        Assert.Equal(1500D, f.Kreditgebührbetrag)
        ' "Auf Darlehen aufschlagen" and "Von Auszahlung einbehalten" come off the first payout,
        ' "Zusätzlich zahlen" does not.
        Assert.Equal(98500D, CDec(Zelle(f.AuszahlungenDataGridView2, f.DGV1_NettoAuszahlung, 0)))
        f.KreditgebührverrechnungComboBox.SelectedItem = "Zusätzlich zahlen"
        Assert.Equal(100000D, CDec(Zelle(f.AuszahlungenDataGridView2, f.DGV1_NettoAuszahlung, 0)))
        f.AgiobetragNumericUpDown.Value = 2000
        ' Agio 2 000 against 98 000 gives 2.0408163265 % at ten decimal places.
        Assert.Equal(Math.Round(2000D * 100 / 98000, 10), Math.Round(f.Agio_in__NumericUpDown.Value, 10))
    End Sub

    <Fact>
    Sub Bereitstellungszinsen_vor_der_Vollauszahlung_stehen_im_Plan()
        Dim f = Hauptfenster()
        ' Three months before the full payout at 3 % gives about 100 000 × 3 % × 3 / 12 = 750,
        ' hence the bound of 700. Three BRSTZ rows and one more row come before the repayment
        ' rows.
        f.BRSTZinsDateTimePicker.Value = DateAdd(DateInterval.Month, -3, f.Datum_Vollauszahlung)
        f.BRST_ZinsUpDown4.Value = 3
        Dim Zeilen = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Take(f.TilgungsplanOffset).ToList()
        Assert.Equal(4, Zeilen.Count)
        Assert.All(Zeilen.Take(3), Sub(r) Assert.Contains("BRSTZ für", CStr(r.Cells(f.DGV0_InfoText.Index).Value)))
        Assert.True(f.BRSZins_Betrag > 700D)
    End Sub

    <Fact>
    Sub Zinsen_auf_Bereitstellungszinsen_am_Zinstermin_zählen_einmal()
        Dim f = Hauptfenster()
        f.AuszahlungDateTimePicker1.Value = New Date(2026, 12, 15)
        f.TilgungsbeginnDateTimePicker1.Value = New Date(2027, 1, 15)
        f.BRSTZinsDateTimePicker.Value = New Date(2026, 9, 15)
        f.BRST_Zins_Verrechnung_ComboBox.SelectedItem = "Auf Darlehen aufschlagen"
        f.BRSTZ_Zinseszins_CheckBox2.Checked = True
        f.BRST_ZinsUpDown4.Value = 3
        ' 133.33 BRSTZ (16 days at 3 % on 100 000) earn 5 % for one month on 15 Oct: 0.56. The
        ' 0.28 they earn until then have a row of their own.
        Dim Zinstermin = Function(t As DataGridView, Datum As DataGridViewColumn, Zinsen As DataGridViewColumn) t.Rows.Cast(Of DataGridViewRow).
            Single(Function(r) CDate(r.Cells(Datum.Index).Value) = New Date(2026, 10, 15)).Cells(Zinsen.Index).Value
        Assert.Equal(0.56D, CDec(Zinstermin(f.DataGridView1, f.DGV0_Datum, f.DGV0_Zinsen)))
        ' The same loan is then taken over as the only Baustein, and the combined plan must show
        ' the same single 0.56 on 15 Oct.
        f.Finanzierungsbausteine_DataGridView2.Rows.Clear()
        f.FinPlanAuszahlungenDataGridView.Rows.Clear()
        f.TabControl1.SelectedTab = f.TabPage3
        f.Darlehen_übernehmen_Button.PerformClick()
        Assert.Equal(0.56D, CDec(Zinstermin(f.GesamtPlanDataGridView3, f.DGV4_lfdDatum, f.DGV4_Zinszahlungen)))
    End Sub

    <Fact>
    Sub Zinsen_bis_Tilgungsbeginn_werden_aufgeschlagen_oder_zusätzlich_gezahlt()
        Dim f = Hauptfenster()
        f.TilgungsbeginnDateTimePicker1.Value = DateAdd(DateInterval.Month, 3, f.Datum_Vollauszahlung)
        ' With the default choice the interest until Tilgungsbeginn is not added, so the loan
        ' stands at 100 000 on the first repayment row.
        Assert.Equal(100000D, CDec(Zelle(f.DataGridView1, f.DGV0_DarlStand, f.TilgungsplanOffset)))
        f.Zinsen_bis_Tilgung_Verrechnung_ComboBox.SelectedItem = "Auf Darlehen aufschlagen"
        Dim Stand As Decimal = Zelle(f.DataGridView1, f.DGV0_DarlStand, f.TilgungsplanOffset)
        ' Three months at 5 % on 100 000 come to about 1 250, hence more than 1 200.
        Assert.Equal(100000D + f.Zins_Zuzuschlagen, Stand)
        Assert.True(f.Zins_Zuzuschlagen > 1200D)
        ' With compound interest the added interest earns interest itself, so the debt rises above
        ' the plain sum.
        f.Zinseszins_CheckBox3.Checked = True
        Assert.True(CDec(Zelle(f.DataGridView1, f.DGV0_DarlStand, f.TilgungsplanOffset)) > Stand)
    End Sub

End Class
