''' <summary>
''' Checks that a project saved to a temporary file comes back with its inputs and its whole
''' repayment plan after the form was changed in between, and that saving stores the file's folder
''' in My.Settings. A second test stores the current loan as the standard loan through the menu,
''' changes the interest and reopens it, expecting 2.5 %, a term of 120 months and today as full
''' payout date. Its Finally block resets My.Settings so the stored standard loan does not reach
''' other tests.
''' </summary>
Public Class DateiTests

    <Fact>
    Sub Gespeichertes_Projekt_kommt_gleich_zurück()
        Dim f = Hauptfenster()
        f.ZinsUpDown1.Value = 3.5D
        f.Darlehensart_ComboBox.SelectedItem = "Tilgungsdarlehen"
        f.Disagio_in__NumericUpDown.Value = 1
        f.BRST_Zins_Verrechnung_ComboBox.SelectedItem = "Auf Darlehen aufschlagen"
        ' Each plan row becomes its info text followed by its remaining loan, so the later
        ' comparison covers order, texts and amounts.
        Dim Plan = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(f.DGV0_InfoText.Index).Value) & r.Cells(f.DGV0_RestDarl.Index).Value).ToList()
        Dim Datei As String = IO.Path.GetTempFileName()
        f.Projekt_speichern(Datei)
        Assert.Equal(IO.Path.GetDirectoryName(Datei), KrEditor_Mini_1_9_5.My.Settings.my_Datei_Speicherpfad)

        f.KapitalUpDown1.Value = 20000
        f.ZinsUpDown1.Value = 7
        f.Darlehensart_ComboBox.SelectedItem = "Annuitätendarlehen"
        f.Projekt_laden(Datei)
        Assert.Equal(100000D, f.KapitalUpDown1.Value)
        Assert.Equal(3.5D, f.ZinsUpDown1.Value)
        Assert.Equal("Tilgungsdarlehen", f.Darlehensart)
        ' The loaded 1 % Disagio on 100 000 gives 1 000.
        Assert.Equal(1000D, f.DisagiobetragNumericUpDown1.Value)
        Assert.Equal("Auf Darlehen aufschlagen", f.BRSTZins_Zahlung)
        Assert.Equal(Plan, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(f.DGV0_InfoText.Index).Value) & r.Cells(f.DGV0_RestDarl.Index).Value).ToList())
        IO.File.Delete(Datei)
    End Sub

    <Fact>
    Sub Standartdarlehen_festlegen_und_öffnen()
        Dim f = Hauptfenster()
        Try
            f.ZinsUpDown1.Value = 2.5D
            f.LaufzeitintervallComboBox.SelectedItem = "Monate"
            f.StandartdarlehenFestlegenToolStripMenuItem.PerformClick()
            f.ZinsUpDown1.Value = 8
            f.StandartDarlehenÖffnenToolStripMenuItem.PerformClick()
            Assert.Equal(2.5D, f.ZinsUpDown1.Value)
            Assert.Equal("Monate", f.LaufzeitintervallComboBox.Text)
            Assert.Equal(120D, f.LaufzeitUpDown1.Value)
            Assert.Equal(Today, f.Datum_Vollauszahlung)
        Finally
            KrEditor_Mini_1_9_5.My.Settings.Reset()
        End Try
    End Sub

End Class
