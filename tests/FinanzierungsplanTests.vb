''' <summary>
''' Drives the financing plan tab: loans entered in the main inputs are taken over as Bausteine with
''' Darlehen_übernehmen_Button, and the combined plan in GesamtPlanDataGridView3 is checked by
''' column sums and single cells. Each test first clears the Bausteine and payout grids of the
''' financing plan, directly or through Zwei_Bausteine, so only its own loans count. The tests cover
''' two loans, a fee on a single payout, interest added before Tilgungsbeginn, editing one Baustein,
''' and loading a saved plan with the No, Yes and OK answers. Dispose closes dialogs after each
''' test.
''' </summary>
Public Class FinanzierungsplanTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialoge_schließen()
    End Sub

    ''' <summary>
    ''' Takes the standard loan and one of 50 000 paid out two months later over as Bausteine.
    ''' </summary>
    Private Shared Function Zwei_Bausteine() As KrEditor_Mini_1_9_5.MainForm
        ' Both grids are cleared first, so the first take-over adds the standard loan of 100 000
        ' as row 0 and the second adds 50 000, for 150 000 in all; Kapital is still 50 000 on
        ' return.
        Dim f = Hauptfenster()
        f.Finanzierungsbausteine_DataGridView2.Rows.Clear()
        f.FinPlanAuszahlungenDataGridView.Rows.Clear()
        f.TabControl1.SelectedTab = f.TabPage3
        f.Darlehen_übernehmen_Button.PerformClick()
        f.KapitalUpDown1.Value = 50000
        f.AuszahlungDateTimePicker1.Value = DateAdd(DateInterval.Month, 2, f.Datum_Vollauszahlung)
        f.TilgungsbeginnDateTimePicker1.Value = DateAdd(DateInterval.Month, 1, f.Datum_Vollauszahlung)
        f.Darlehen_übernehmen_Button.PerformClick()
        Return f
    End Function

    Private Shared Function Summe(f As KrEditor_Mini_1_9_5.MainForm, Spalte As DataGridViewColumn) As Decimal
        ' Adds up one column over every row of the combined plan.
        Return f.GesamtPlanDataGridView3.Rows.Cast(Of DataGridViewRow).Sum(Function(r) CDec(r.Cells(Spalte.Index).Value))
    End Function

    <Fact>
    Sub Zwei_Darlehen_ergeben_einen_Gesamtplan_mit_beiden()
        Dim f = Zwei_Bausteine()
        Assert.Equal(2, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(2UI, f.Bausteinanzahl)
        Assert.True(f.isFinBausteine_dirty)
        ' Repayments and payouts both come to 100 000 + 50 000; the rate cell holds 5 % as 0.05.
        Assert.Equal(150000D, Summe(f, f.DGV4_Tilgung))
        Assert.Equal(150000D, Summe(f, f.DGV4_Auszahlungsbetrag))
        Assert.Equal(0.05D, CDec(Zelle(f.Finanzierungsbausteine_DataGridView2, f.DGV2_Zinssatz, 1)))
        ' The chart has one point per combined plan row.
        Assert.Equal(f.GesamtPlanDataGridView3.Rows.Count, f.FinanzierungsplanChart3.Series(0).Points.Count)
    End Sub

    <Fact>
    Sub Baustein_mit_einer_Auszahlung_bucht_die_Gebühren()
        Dim f = Hauptfenster()
        f.Finanzierungsbausteine_DataGridView2.Rows.Clear()
        f.FinPlanAuszahlungenDataGridView.Rows.Clear()
        f.KreditgebührNumericUpDown.Value = 1500
        f.TabControl1.SelectedTab = f.TabPage3
        f.Darlehen_übernehmen_Button.PerformClick()
        ' As on the payouts tab, the fee comes off the one payout.
        Assert.Equal(98500D, CDec(Zelle(f.GesamtPlanDataGridView3, f.DGV4_Netto_Auszahlung, 0)))
        ' Interest plus fees in row 0 is that row's interest plus the 1 500 fee.
        Assert.Equal(1500D + CDec(Zelle(f.GesamtPlanDataGridView3, f.DGV4_Zinszahlungen, 0)), CDec(Zelle(f.GesamtPlanDataGridView3, f.DGV4_GesamtZinsenGebühren, 0)))
    End Sub

    <Fact>
    Sub Aufgeschlagene_Zinsen_vor_Tilgungsbeginn_bleiben_im_Restdarlehen()
        Dim f = Hauptfenster()
        f.Finanzierungsbausteine_DataGridView2.Rows.Clear()
        f.FinPlanAuszahlungenDataGridView.Rows.Clear()
        f.KapitalUpDown1.Value = 50000
        f.AuszahlungDateTimePicker1.Value = New Date(2026, 6, 20)
        f.TilgungsbeginnDateTimePicker1.Value = New Date(2026, 7, 15)
        f.TabControl1.SelectedTab = f.TabPage3
        f.Darlehen_übernehmen_Button.PerformClick()
        ' The second loan's interest dates before its Tilgungsbeginn fall on 15 Jun, in the month
        ' of the first loan's payout, and on 15 Jul and 15 Aug, on its rates.
        f.KapitalUpDown1.Value = 100000
        f.AuszahlungDateTimePicker1.Value = New Date(2026, 3, 15)
        f.TilgungsbeginnDateTimePicker1.Value = New Date(2026, 9, 15)
        f.Zinsen_bis_Tilgung_Verrechnung_ComboBox.SelectedItem = "Auf Darlehen aufschlagen"
        f.Darlehen_übernehmen_Button.PerformClick()
        Dim g = f.GesamtPlanDataGridView3
        Dim Juni = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CDate(r.Cells(f.DGV4_lfdDatum.Index).Value) = New Date(2026, 6, 15))
        ' On 15 Jun the second loan's interest is added to its debt, so nothing is paid that day.
        ' The last row still ends at 0, with the added interest repaid as well.
        Assert.Equal(0D, CDec(Juni.Cells(f.DGV4_Zahlunggesamt.Index).Value))
        Assert.Equal(0D, CDec(Zelle(g, f.DGV4_Restdarlehen, g.Rows.Count - 1)))
    End Sub

    <Fact>
    Sub Baustein_bearbeiten_ändert_nur_diesen_und_bringt_das_Darlehen_zurück()
        Dim f = Zwei_Bausteine()
        ' 70 000 is entered before editing; the last asserts show the form returns to it after the
        ' take-over.
        f.KapitalUpDown1.Value = 70000
        f.Finanzierungsbausteine_DataGridView2.CurrentCell = f.Finanzierungsbausteine_DataGridView2(1, 0)
        ' Editing row 0 loads that Baustein into the inputs, so Kapital shows its 100 000.
        f.FBaustein_bearbeiten.PerformClick()
        Assert.Equal(100000D, f.KapitalUpDown1.Value)
        f.KapitalUpDown1.Value = 80000
        f.TabControl1.SelectedTab = f.TabPage3
        ' While editing, the take-over replaces Baustein 0 instead of adding a third, so 80 000 +
        ' 50 000 = 130 000 are repaid.
        f.Darlehen_übernehmen_Button.PerformClick()
        Assert.Equal(2, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(80000D, CDec(Zelle(f.Finanzierungsbausteine_DataGridView2, f.DGV2_Darlehenshöhe, 0)))
        Assert.Equal(50000D, CDec(Zelle(f.Finanzierungsbausteine_DataGridView2, f.DGV2_Darlehenshöhe, 1)))
        Assert.Equal(130000D, Summe(f, f.DGV4_Tilgung))
        Assert.Equal(70000D, f.KapitalUpDown1.Value)
        Assert.Equal(70000D, CDec(Zelle(f.AuszahlungenDataGridView2, f.DGV1_Auszahlungsbetrag, 0)))
    End Sub

    <Fact>
    Sub Speichern_und_Laden_mit_den_drei_Antworten()
        Dim f = Zwei_Bausteine()
        Dim Datei As String = IO.Path.GetTempFileName()
        ' Saving clears the dirty flag set by the two take-overs.
        f.FPlan_speichern(Datei)
        Assert.False(f.isFinBausteine_dirty)
        Dim Zeilen As Integer = f.GesamtPlanDataGridView3.Rows.Count

        ' After the No answer the grid still holds its 2 Bausteine.
        Antworte(DialogResult.No)
        f.FPlan_laden(Datei)
        Assert.Equal(2, f.Finanzierungsbausteine_DataGridView2.Rows.Count)

        ' With Yes the file's 2 Bausteine take the place of the present ones: same row count, 150
        ' 000 repaid, and Baustein 0 has today as payout day.
        Antworte(DialogResult.Yes)
        f.FPlan_laden(Datei)
        Assert.Equal(2, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(Zeilen, f.GesamtPlanDataGridView3.Rows.Count)
        Assert.Equal(150000D, Summe(f, f.DGV4_Tilgung))
        Assert.Equal(New Date(Today.Year, Today.Month, Today.Day), CDate(Zelle(f.Finanzierungsbausteine_DataGridView2, f.DGV2_Auszahlungstag, 0)))

        ' With OK the file's 2 Bausteine are added to the 2 present: 4 rows, 300 000 repaid, and
        ' the payout row at index 3 carries loan number 3.
        Antworte(DialogResult.OK)
        f.FPlan_laden(Datei)
        Assert.Equal(4, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(3, CInt(Zelle(f.FinPlanAuszahlungenDataGridView, f.DGV3_DarlNummer, 3)))
        Assert.Equal(300000D, Summe(f, f.DGV4_Tilgung))
        IO.File.Delete(Datei)
    End Sub

    <Fact>
    Sub Laden_mit_Löschen_beendet_das_Bearbeiten()
        Dim f = Hauptfenster()
        f.Finanzierungsbausteine_DataGridView2.Rows.Clear()
        f.FinPlanAuszahlungenDataGridView.Rows.Clear()
        f.TabControl1.SelectedTab = f.TabPage3
        ' The standard loan alone is saved as a plan with one Baustein.
        f.Darlehen_übernehmen_Button.PerformClick()
        Dim Datei As String = IO.Path.GetTempFileName()
        f.FPlan_speichern(Datei)
        f.KapitalUpDown1.Value = 50000
        f.Darlehen_übernehmen_Button.PerformClick()
        f.KapitalUpDown1.Value = 70000
        f.Finanzierungsbausteine_DataGridView2.CurrentCell = f.Finanzierungsbausteine_DataGridView2(1, 1)
        ' Editing Baustein 1 shows its 50 000 in place of the 70 000 entered.
        f.FBaustein_bearbeiten.PerformClick()
        Assert.Equal(50000D, f.KapitalUpDown1.Value)

        Antworte(DialogResult.Yes)
        ' Loading with Yes replaces the plan by the saved single loan and ends the edit, so
        ' Kapital returns to 70 000.
        f.FPlan_laden(Datei)
        IO.File.Delete(Datei)
        Assert.Equal(1, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(70000D, f.KapitalUpDown1.Value)
        f.TabControl1.SelectedTab = f.TabPage3
        ' With no edit active, the take-over appends a second Baustein of 70 000 instead of
        ' overwriting one.
        f.Darlehen_übernehmen_Button.PerformClick()
        Assert.Equal(2, f.Finanzierungsbausteine_DataGridView2.Rows.Count)
        Assert.Equal(70000D, CDec(Zelle(f.Finanzierungsbausteine_DataGridView2, f.DGV2_Darlehenshöhe, 1)))
    End Sub

End Class
