Imports KrEditor_Mini_1_9_5

Public Class AuszahlungenTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so Dialoge_schließen
    ''' runs once per test, after all of that test's clicks and asserts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dialoge_schließen()
    End Sub

    ''' <summary>
    ''' The returned action fills a Neue_Auszahlung_Dialog1 with date, a fixed text and amount, then
    ''' clicks OK; the cast throws InvalidCastException if it is handed another form.
    ''' </summary>
    Private Shared Function Eingabe(Datum As Date, Betrag As Decimal) As Action(Of Form)
        Return Sub(d As Form)
                   Dim n = CType(d, Neue_Auszahlung_Dialog1)
                   n.nAuszDateTimePicker1.Value = Datum
                   n.nAuszTextBox1.Text = "Teilauszahlung"
                   n.nAuszBetragNumericUpDown1.Value = Betrag
                   n.OK_Button.PerformClick()
               End Sub
    End Function

    <Fact>
    Sub Neue_Auszahlung_teilt_das_Darlehen_und_der_Plan_zeigt_beide_Tage()
        Dim f = Hauptfenster()
        f.TabControl1.SelectedTab = f.TabPage4
        ' Two months before the full payout, so the new payout has a day of its own and the full
        ' payout keeps its date.
        Dim Tag As Date = DateAdd(DateInterval.Month, -2, f.Datum_Vollauszahlung)
        ' The reply is set up before the click that opens the dialog.
        Antworte(Eingabe(Tag, 30000))
        f.Neue_Auszahlung_Button1.PerformClick()
        Dim g = f.AuszahlungenDataGridView2
        ' 30 000 of the 100 000 loan go to the new row and the full payout row keeps 70 000. The
        ' running total reaches 100 000, and the share is 30 000 / 100 000 = 0.3.
        Assert.Equal(2, g.Rows.Count)
        Assert.Equal(30000D, CDec(Zelle(g, f.DGV1_Auszahlungsbetrag, 0)))
        Assert.Equal(70000D, CDec(Zelle(g, f.DGV1_Auszahlungsbetrag, 1)))
        Assert.Equal(100000D, CDec(Zelle(g, f.DGV1_Auszahlung_gesamt, 1)))
        Assert.Equal(0.3D, CDec(Zelle(g, f.DGV1_Auszahlung_in_Prozent, 0)))
        Assert.Equal(2UI, f.Auszahlungen_Anzahl)
        ' Reads the date cell of every plan row; both payout days have to be among them.
        Dim Tage = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDate(r.Cells(f.DGV0_Datum.Index).Value)).ToList()
        Assert.Contains(Tag.Date, Tage)
        Assert.Contains(f.Datum_Vollauszahlung, Tage)

        ' Change the first payout to 20 000: the full payout takes the difference.
        g.CurrentCell = g(0, 0)
        ' The change dialog sets 20 000 and confirms; with 100 000 in all, the full payout becomes
        ' 80 000.
        Antworte(Sub(d As Form)
                     Dim a = CType(d, AuszÄndernForm)
                     a.AuszNumericUpDown1.Value = 20000
                     a.Button1.PerformClick()
                 End Sub)
        f.Ändern_Auszahlung_Button2.PerformClick()
        Assert.Equal(20000D, CDec(Zelle(g, f.DGV1_Auszahlungsbetrag, 0)))
        Assert.Equal(80000D, CDec(Zelle(g, f.DGV1_Auszahlungsbetrag, 1)))

        ' The full payout itself is not deleted; the first one is, and gives its amount back.
        g.CurrentCell = g(0, 1)
        ' Row 1 is the full payout, and deleting it leaves both rows in place.
        f.Auszahlung_löschen_Button3.PerformClick()
        Assert.Equal(2, g.Rows.Count)
        g.CurrentCell = g(0, 0)
        ' Deleting row 0 leaves one row; its 20 000 go back to the full payout, which holds 100
        ' 000 again.
        f.Auszahlung_löschen_Button3.PerformClick()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(100000D, CDec(Zelle(g, f.DGV1_Auszahlungsbetrag, 0)))
    End Sub

    <Fact>
    Sub Keine_neue_Auszahlung_wenn_weniger_als_2_Cent_bleiben()
        Dim f = Hauptfenster()
        f.TabControl1.SelectedTab = f.TabPage4
        ' 99 999.99 on the full payout date leaves 0.01 for the full payout row.
        Antworte(Eingabe(f.Datum_Vollauszahlung, 99999.99D))
        f.Neue_Auszahlung_Button1.PerformClick()
        Assert.Equal(0.01D, CDec(Zelle(f.AuszahlungenDataGridView2, f.DGV1_NettoAuszahlung, 1)))
        ' The OK answer is set up for a dialog this click may show; the grid keeps its 2 rows,
        ' with no third payout.
        Antworte(DialogResult.OK)
        f.Neue_Auszahlung_Button1.PerformClick()
        Assert.Equal(2, f.AuszahlungenDataGridView2.Rows.Count)
    End Sub

    <Fact>
    Sub Bereitstellungszinsen_zwischen_Auszahlungen_zählen_einmal_bis_Tilgungsbeginn()
        Dim f = Hauptfenster()
        f.AuszahlungDateTimePicker1.Value = New Date(2026, 6, 15)
        f.TilgungsbeginnDateTimePicker1.Value = New Date(2026, 7, 15)
        f.TabControl1.SelectedTab = f.TabPage4
        ' The new payout of 30 000 falls on 15 Mar, before the full payout on 15 Jun and
        ' Tilgungsbeginn on 15 Jul; Bereitstellungszinsen at 3 % start on 15 Feb.
        Antworte(Eingabe(New Date(2026, 3, 15), 30000))
        f.Neue_Auszahlung_Button1.PerformClick()
        f.BRSTZinsDateTimePicker.Value = New Date(2026, 2, 15)
        f.BRST_ZinsUpDown4.Value = 3
        ' Interest dates lie between the two payouts; what counts until Tilgungsbeginn is the
        ' interest of the rows before it.
        Dim Zinsen As Decimal = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Take(f.TilgungsplanOffset).Sum(Function(r) CDec(r.Cells(f.DGV0_Zinsen.Index).Value))
        ' The summed interest must match both ZinsenbisTilgung and the running total in the last
        ' row before Tilgungsbeginn, so no interest date between the payouts is counted twice.
        Assert.Equal(Zinsen, f.ZinsenbisTilgung)
        Assert.Equal(Zinsen, CDec(Zelle(f.DataGridView1, f.DGV0_GesamtZins, f.TilgungsplanOffset - 1)))
    End Sub

End Class
