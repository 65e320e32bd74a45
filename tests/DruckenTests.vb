Public Class DruckenTests

    ''' <summary>
    ''' Mono has no WPF: each print handler gets as far as making its own print form, whose
    ''' ElementHost cannot be loaded. The program's UnhandledException handler shows that message.
    ''' </summary>
    <Theory>
    <InlineData("DruckenToolStripMenuItem1", "AusdruckFormular")>
    <InlineData("FinanzplanDrucken", "FinanzplanAusdruck")>
    Sub Drucken_macht_das_Druckformular(Auslöser As String, Formular As String)
        Dim f = Hauptfenster()
        f.TabControl1.SelectedTab = f.TabPage3
        Application.DoEvents()
        Dim Klick As Action = If(Auslöser = "FinanzplanDrucken", Sub() f.FinanzplanDrucken.PerformClick(), Sub() f.DruckenToolStripMenuItem1.PerformClick())
        Dim Fehler As Exception = Record.Exception(Klick)
        Assert.NotNull(Fehler)
        Assert.Contains(Formular, Fehler.ToString())
        Assert.Contains("WindowsFormsIntegration", Fehler.ToString())
    End Sub

End Class
