Imports KrEditor_Mini_1_9_5

Public Class HauptdatenTests

    <Fact>
    Sub Start_zeigt_das_Standartdarlehen_mit_Plan()
        Dim f = Hauptfenster()
        Assert.Equal(100000D, f.KapitalUpDown1.Value)
        Assert.Equal("Annuitätendarlehen", f.Darlehensart_ComboBox.Text)
        ' 100 000 at 5 % + 4 % monthly gives a rate of 750.00.
        Assert.Equal(750D, f.RateUpDown1.Value)
        Assert.True(f.DataGridView1.Rows.Count > 100)
        Dim letzte = f.DataGridView1.Rows(f.DataGridView1.Rows.Count - 1)
        Assert.Equal(0D, CDec(letzte.Cells(f.DGV0_RestDarl.Index).Value))
        Assert.Equal(100000D, CDec(letzte.Cells(f.DGV0_Gesamttilgung.Index).Value))
        Assert.Equal(f.DataGridView1.Rows.Count, f.Chart1.Series(0).Points.Count)
        Assert.Equal(2, f.Chart2.Series(0).Points.Count)
        Assert.Contains("Rate:", f.InfoTextBox1.Text)
        Assert.Equal("Tilgungsplan wurde neu berechnet.", f.ToolStripStatusLabel1.Text)
    End Sub

End Class
