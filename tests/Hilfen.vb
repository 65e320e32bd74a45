''' <summary>
''' Opens the program's main window on the test thread as the program does, and answers the
''' message boxes and dialogs that the program shows while a test runs.
''' </summary>
Module Hilfen

    ''' <summary>
    ''' The main window with the standard loan, as after the start.
    ''' </summary>
    Function Hauptfenster() As KrEditor_Mini_1_9_5.MainForm
        Dim f = KrEditor_Mini_1_9_5.My.MyProject.Forms.MainForm
        If Not f.Visible Then
            f.Show()
            Application.DoEvents()
        Else
            f.StandartDarlehenÖffnenToolStripMenuItem.PerformClick()
        End If
        f.TabControl1.SelectedTab = f.TabPage1
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Disposes the dialogs that a test showed while the main window that owns them is still
    ''' there; left to the finalizer at the end, Mono fails on the owner.
    ''' </summary>
    Sub Dialoge_schließen()
        With KrEditor_Mini_1_9_5.My.MyProject.Forms
            .Neue_Auszahlung_Dialog1 = Nothing
            .AuszÄndernForm = Nothing
            .DialogBox2 = Nothing
        End With
    End Sub

    Function Zelle(Tabelle As DataGridView, Spalte As DataGridViewColumn, Zeile As Integer) As Object
        Return Tabelle(Spalte.Index, Zeile).Value
    End Function

    ''' <summary>
    ''' Closes the next modal windows that open, in turn, with the given answers: a DialogResult,
    ''' or a Sub(Form) that fills in the window and closes it itself.
    ''' </summary>
    Sub Antworte(ParamArray Antworten As Object())
        Dim Rest As New Queue(Of Object)(Antworten)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If Rest.Count = 0 Then t.Stop() : Return
                               Dim Oben As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                               If Oben Is Nothing Then Return
                               Dim a As Object = Rest.Dequeue()
                               If TypeOf a Is DialogResult Then
                                   Oben.DialogResult = CType(a, DialogResult)
                               Else
                                   CType(a, [Delegate]).DynamicInvoke(Oben)
                               End If
                           End Sub
        t.Start()
    End Sub

End Module
