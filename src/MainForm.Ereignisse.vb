Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the standard loan without payouts, so Darlehen_laden gives the payouts grid the single
    ''' full payout. The plan itself waits for Shown.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Darlehen_laden(Standartdarlehen(), Nothing)
    End Sub

    ''' <summary>
    ''' The plan is built once the form is visible, after Load has filled the controls and the
    ''' fields that the calculation reads.
    ''' </summary>
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' The standard loan of My.Settings. Dates the settings leave empty become today, the first
    ''' rate one repayment interval later.
    ''' </summary>
    Public Function Standartdarlehen() As Darlehen_Datas
        Dim s = My.Settings
        ' Maps the settings one to one onto the loan fields. Rate and Kontobezeichnung are not set
        ' here, so they keep their defaults of 0 and Nothing.
        Dim d As New Darlehen_Datas With {
            .Darlehenskapital = s.myKapital, .Zins = s.myZinssatz, .Tilgung = s.myTilgungsatz, .Tilgungsintervall = s.myTilgungsintervall,
            .gewünschte_Laufzeit = s.mygewünschte_Laufzeit, .Laufzeitintervall = s.myLaufzeitintervall, .Tilgung_ändern = s.myCheckbox1_Status,
            .Restdarlehen = s.myRestbetrag, .Disagio = s.myDisagio, .Disagio_finanziert = s.myDisagioFinanziert, .Disagiobetrag = s.myDisagioBetrag,
            .Agio = s.myAgio, .Agiobetrag = s.myAgioBetrag, .Kreditgebühr_Prozent = s.myKreditgebühr_Proz, .Kreditgebührbetrag = s.myKreditgebühr_Betrag,
            .Kreditgebühr_Auswahl = s.myKreditgebühr_Zahlung, .Restschuldvers_Prozent = s.myRestschuldvers_Proz, .Restschuldvers_Betrag = s.myRestschuldvers_Betrag,
            .Restschuldvers_Auswahl = s.myRestschuldvers_Zahlung, .Datum_Vollauszahlung = s.myVollauszahlung_Date, .Tilgungsbeginn = s.myTilgungsbeginn,
            .TilgungVerrechnungSofort = s.myTilgungVerrechnungSofort, .Darlehensart = s.myDarlehensart, .BRSTZins = s.myBRSTZins,
            .BRSTZins_Datum = s.myBRSTZins_Datum, .BRSTZins_Zahlung = s.myBRSTZins_Zahlung, .Erste_Rate_Zahlung = s.my_Erste_Rate_Zahlung,
            .ZinsenbisTilgung_Zahlung = s.myZinsenbisTilgung_Zahlung, .BRSZ_verzinsen = s.myBRSZ_verzinsen, .Zinseszins_berechnen = s.myZinseszins_berechnen}
        ' A date setting that was never filled reads as Date.MinValue, which is taken here as
        ' empty.
        If d.Datum_Vollauszahlung = Date.MinValue Then d.Datum_Vollauszahlung = Today
        If d.Tilgungsbeginn = Date.MinValue Then
            ' The form field Tilgungsintervall takes this loan's interval before Ratenanzahl() is
            ' called, because that call takes no argument. This changes the form's field as a side
            ' effect; Darlehen_laden sets it again later.
            Tilgungsintervall = d.Tilgungsintervall
            ' The first rate falls 12 / Ratenanzahl() months after the full payout. For example, a
            ' result of 12 gives 1 month, 4 gives 3 months and 1 gives 12 months.
            d.Tilgungsbeginn = DateAdd(DateInterval.Month, 12 / Ratenanzahl(), d.Datum_Vollauszahlung)
        End If
        ' Without a stored date, provision interest starts on the full payout date. So this line
        ' must come after the full payout date has been filled in.
        If d.BRSTZins_Datum = Date.MinValue Then d.BRSTZins_Datum = d.Datum_Vollauszahlung
        Return d
    End Function

    ''' <summary>
    ''' Stores the loan now on screen as the standard loan that Standartdarlehen() reads back on the
    ''' next start or from the menu.
    ''' </summary>
    Private Sub StandartdarlehenFestlegenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandartdarlehenFestlegenToolStripMenuItem.Click
        ' Darlehen_lesen takes most values from the form fields, which the change handlers keep in
        ' step with the controls.
        Dim d As Darlehen_Datas = Darlehen_lesen()
        Dim s = My.Settings
        s.myKapital = d.Darlehenskapital : s.myZinssatz = d.Zins : s.myTilgungsatz = d.Tilgung : s.myTilgungsintervall = d.Tilgungsintervall
        s.mygewünschte_Laufzeit = d.gewünschte_Laufzeit : s.myLaufzeitintervall = d.Laufzeitintervall : s.myCheckbox1_Status = d.Tilgung_ändern
        s.myRestbetrag = d.Restdarlehen : s.myDisagio = d.Disagio : s.myDisagioFinanziert = d.Disagio_finanziert : s.myDisagioBetrag = d.Disagiobetrag
        s.myAgio = d.Agio : s.myAgioBetrag = d.Agiobetrag : s.myKreditgebühr_Proz = CLng(d.Kreditgebühr_Prozent) : s.myKreditgebühr_Betrag = d.Kreditgebührbetrag
        s.myKreditgebühr_Zahlung = d.Kreditgebühr_Auswahl : s.myRestschuldvers_Proz = d.Restschuldvers_Prozent : s.myRestschuldvers_Betrag = d.Restschuldvers_Betrag
        s.myRestschuldvers_Zahlung = d.Restschuldvers_Auswahl : s.myVollauszahlung_Date = d.Datum_Vollauszahlung : s.myTilgungsbeginn = d.Tilgungsbeginn
        s.myTilgungVerrechnungSofort = d.TilgungVerrechnungSofort : s.myDarlehensart = d.Darlehensart : s.myBRSTZins = d.BRSTZins
        s.myBRSTZins_Datum = d.BRSTZins_Datum : s.myBRSTZins_Zahlung = d.BRSTZins_Zahlung : s.my_Erste_Rate_Zahlung = d.Erste_Rate_Zahlung
        s.myZinsenbisTilgung_Zahlung = d.ZinsenbisTilgung_Zahlung : s.myBRSZ_verzinsen = d.BRSZ_verzinsen : s.myZinseszins_berechnen = d.Zinseszins_berechnen
        ' Besides the loan fields, the number of payouts and the full payout date and capital are
        ' stored, taken from the form fields.
        s.myAnzahlAuszahlungen = Auszahlungen_Anzahl
        s.myAuszahlungstag = Datum_Vollauszahlung
        s.myAuszahlungsbetrag = Darlehenskapital
        ' Save writes the user settings so they last past this session; the assignments above
        ' alone stay in memory only.
        s.Save()
    End Sub

    ''' <summary>
    ''' Unlike Load, this rebuilds the plan at once, since Shown does not fire again.
    ''' </summary>
    Private Sub StandartDarlehenÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandartDarlehenÖffnenToolStripMenuItem.Click
        Darlehen_laden(Standartdarlehen(), Nothing)
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' The loan as the controls and fields hold it now.
    ''' </summary>
    Public Function Darlehen_lesen() As Darlehen_Datas
        ' Only Tilgung_ändern and Disagio_finanziert come straight from their check boxes; all
        ' other values are the fields. Rate is carried along here, although Standartdarlehen never
        ' fills it.
        Return New Darlehen_Datas With {
            .Darlehenskapital = Darlehenskapital, .Zins = Zins, .Tilgung = Tilgung, .Rate = Rate, .Tilgungsintervall = Tilgungsintervall,
            .gewünschte_Laufzeit = gewünschte_Laufzeit, .Laufzeitintervall = Laufzeitintervall, .Tilgung_ändern = CheckBox1.Checked,
            .Restdarlehen = Restdarlehen, .Disagio = Disagio, .Disagio_finanziert = Darlehen_um_Disagio_erhöhenCheckBox.Checked, .Disagiobetrag = Disagiobetrag,
            .Agio = Agio, .Agiobetrag = Agiobetrag, .Kreditgebühr_Prozent = Kreditgebühr_Prozent, .Kreditgebührbetrag = Kreditgebührbetrag,
            .Kreditgebühr_Auswahl = Kreditgebühr_Auswahl, .Restschuldvers_Prozent = Restschuldvers_Prozent, .Restschuldvers_Betrag = Restschuldvers_Betrag,
            .Restschuldvers_Auswahl = Restschuldvers_Auswahl, .Datum_Vollauszahlung = Datum_Vollauszahlung, .Tilgungsbeginn = Tilgungsbeginn,
            .TilgungVerrechnungSofort = TilgungVerrechnungSofort, .Darlehensart = Darlehensart, .BRSTZins = BRSTZins,
            .BRSTZins_Datum = BRSTZins_Datum, .BRSTZins_Zahlung = BRSTZins_Zahlung, .Erste_Rate_Zahlung = Erste_Rate_Zahlung,
            .ZinsenbisTilgung_Zahlung = ZinsenbisTilgung_Zahlung, .BRSZ_verzinsen = BRSZ_verzinsen, .Zinseszins_berechnen = Zinseszins_berechnen}
    End Function

    ''' <summary>
    ''' Puts a loan into the controls and the fields the calculation reads. Without payouts the
    ''' payouts grid gets the one full payout of the whole loan. The plan is left to the caller.
    ''' </summary>
    Public Sub Darlehen_laden(d As Darlehen_Datas, Auszahlungen As Auszahlungen_Datas())
        ' While isLoading is True, every change handler exits at once. So setting the controls one
        ' by one starts no recalculation on half-loaded data.
        isLoading = True
        ' Each line sets the field first and then the control. The calculation reads the field,
        ' and the control's handler is silenced by isLoading.
        Darlehenskapital = d.Darlehenskapital : KapitalUpDown1.Value = d.Darlehenskapital
        Zins = d.Zins : ZinsUpDown1.Value = d.Zins
        Tilgung = d.Tilgung : TilgungUpDown2.Value = d.Tilgung
        Darlehensart = d.Darlehensart : Darlehensart_ComboBox.SelectedItem = d.Darlehensart
        Tilgungsintervall = d.Tilgungsintervall : TilgungsIntervallComboBox1.SelectedItem = d.Tilgungsintervall
        ' The loaded interval is kept in Laufzeitintervall_Auswahl_alt as well, besides the field
        ' and the combo box.
        Laufzeitintervall = d.Laufzeitintervall : Laufzeitintervall_Auswahl_alt = d.Laufzeitintervall : LaufzeitintervallComboBox.SelectedItem = d.Laufzeitintervall
        gewünschte_Laufzeit = d.gewünschte_Laufzeit : LaufzeitUpDown1.Value = d.gewünschte_Laufzeit
        Datum_Vollauszahlung = d.Datum_Vollauszahlung : AuszahlungDateTimePicker1.Value = d.Datum_Vollauszahlung
        Tilgungsbeginn = d.Tilgungsbeginn : TilgungsbeginnDateTimePicker1.Value = d.Tilgungsbeginn
        Restdarlehen = d.Restdarlehen : RestdarlehenNumericUpDown1.Value = d.Restdarlehen
        CheckBox1.Checked = d.Tilgung_ändern
        ' The *_alt copies equal the control values. Gebühren_berechnen compares control against
        ' *_alt, so it sees the loaded percent and amount as unchanged.
        Disagio = d.Disagio : disagio_alt = d.Disagio : Disagio_in__NumericUpDown.Value = d.Disagio
        Disagiobetrag = d.Disagiobetrag : disagiobetrag_alt = d.Disagiobetrag : DisagiobetragNumericUpDown1.Value = d.Disagiobetrag
        Darlehen_um_Disagio_erhöhenCheckBox.Checked = d.Disagio_finanziert
        Agio = d.Agio : agio_alt = d.Agio : Agio_in__NumericUpDown.Value = d.Agio
        Agiobetrag = d.Agiobetrag : agiobetrag_alt = d.Agiobetrag : AgiobetragNumericUpDown.Value = d.Agiobetrag
        Kreditgebühr_Prozent = d.Kreditgebühr_Prozent : Kreditgebühr_Prozent_alt = d.Kreditgebühr_Prozent : Kreditgebühr_Prozent_NumericUpDown.Value = d.Kreditgebühr_Prozent
        Kreditgebührbetrag = d.Kreditgebührbetrag : Kreditgebührbetrag_alt = d.Kreditgebührbetrag : KreditgebührNumericUpDown.Value = d.Kreditgebührbetrag
        Kreditgebühr_Auswahl = d.Kreditgebühr_Auswahl : Kreditgebühr_Auswahl_alt = d.Kreditgebühr_Auswahl : KreditgebührverrechnungComboBox.SelectedItem = d.Kreditgebühr_Auswahl
        Restschuldvers_Prozent = d.Restschuldvers_Prozent : Restschuldvers_Prozent_alt = d.Restschuldvers_Prozent : Restschuldvers_in_Prozent_NumericUpDown.Value = d.Restschuldvers_Prozent
        Restschuldvers_Betrag = d.Restschuldvers_Betrag : Restschuldvers_Betrag_alt = d.Restschuldvers_Betrag : RestschuldversicherungNumericUpDown.Value = d.Restschuldvers_Betrag
        Restschuldvers_Auswahl = d.Restschuldvers_Auswahl : Restschuldvers_Auswahl_alt = d.Restschuldvers_Auswahl : RestschuldversicherungsverrechnungComboBox.SelectedItem = d.Restschuldvers_Auswahl
        ' These setting controls are set without their fields. Einstellungen_lesen below copies
        ' all of them into the fields in one step.
        BRST_ZinsUpDown4.Value = d.BRSTZins
        BRSTZinsDateTimePicker.Value = d.BRSTZins_Datum
        BRST_Zins_Verrechnung_ComboBox.SelectedItem = d.BRSTZins_Zahlung
        BRSTZ_Zinseszins_CheckBox2.Checked = d.BRSZ_verzinsen
        Zinsen_bis_Tilgung_Verrechnung_ComboBox.SelectedItem = d.ZinsenbisTilgung_Zahlung
        Zinseszins_CheckBox3.Checked = d.Zinseszins_berechnen
        Erste_Rate_ComboBox.SelectedItem = d.Erste_Rate_Zahlung
        Tilgung_sofort_CheckBox2.Checked = d.TilgungVerrechnungSofort
        ' Must come after the controls above are set, since it reads them.
        Einstellungen_lesen()
        ' The old loan's payouts are dropped before the new ones go in, so rows from two loans
        ' never mix.
        AuszahlungenDataGridView2.Rows.Clear()
        If Auszahlungen IsNot Nothing Then
            For Each a As Auszahlungen_Datas In Auszahlungen
                AuszahlungenDataGridView2.Rows.Add(a.Auszahlungstag, a.Auszahlungstext, a.Auszahlungsbetrag)
            Next
        End If
        ' With Nothing or an empty array, one row is added: the whole capital on the full payout
        ' date. Auszahlungen_berechnen then treats it as the full payout row.
        If AuszahlungenDataGridView2.Rows.Count = 0 Then AuszahlungenDataGridView2.Rows.Add(Datum_Vollauszahlung, "Vollauszahlung", Darlehenskapital)
        ' Fills the net amounts, shares and numbers before RechneRate. Both run while isLoading is
        ' still True.
        Auszahlungen_berechnen()
        RechneRate()
        ' Handlers react again from here. Building the plan is left to the caller, as each caller
        ' does right after.
        isLoading = False
    End Sub

    ''' <summary>
    ''' Reads only the three user-entered columns of each row; the derived columns are rebuilt by
    ''' Auszahlungen_berechnen. An empty cell converts to Date.MinValue, Nothing or 0, as VB
    ''' converts Nothing.
    ''' </summary>
    Public Function Auszahlungen_lesen() As Auszahlungen_Datas()
        Return (From r As DataGridViewRow In AuszahlungenDataGridView2.Rows
                Select New Auszahlungen_Datas With {.Auszahlungstag = CDate(r.Cells(DGV1_Auszahlungstag.Index).Value), .Auszahlungstext = CStr(r.Cells(DGV1_Auszahlungstext.Index).Value),
                                                    .Auszahlungsbetrag = CDec(r.Cells(DGV1_Auszahlungsbetrag.Index).Value)}).ToArray()
    End Function

    ''' <summary>
    ''' The last row is the full payout: it holds the rest of the loan on the full payout date.
    ''' Every row gets its net amount (less Disagio, Agio and, on the first payout, the fees that
    ''' are not paid apart), its share of the loan, the running total and its number.
    ''' </summary>
    Public Sub Auszahlungen_berechnen()
        ' letzte is the index of the full payout row. All rows above it are partial payouts with
        ' fixed amounts.
        Dim letzte As Integer = AuszahlungenDataGridView2.Rows.Count - 1
        Dim Summe As Decimal = 0
        ' Adds up the partial payouts only, that is rows 0 to letzte - 1.
        For i As Integer = 0 To letzte - 1
            Summe += AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value
        Next
        ' The full payout row always takes the full payout date, whatever date it held before.
        AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, letzte).Value = Datum_Vollauszahlung
        ' Example: capital 100000 with partial payouts of 20000 and 30000 gives 50000 here. If the
        ' partial payouts add up to more than the capital, this amount turns negative.
        AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, letzte).Value = Darlehenskapital - Summe
        ' The sum is reset so the second pass can build the running total over all rows, the last
        ' one included.
        Summe = 0
        For i As Integer = 0 To letzte
            Dim Betrag As Decimal = AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value
            ' Disagio is a plain percent of the amount. Agio takes the share Agio / (100 + Agio),
            ' and each part is rounded to cents. Example: amount 10000, Disagio 2 and Agio 5 gives
            ' 10000 - 200 - 476.19 = 9323.81.
            Dim Netto As Decimal = Betrag - Math.Round(Betrag * Disagio / 100, 2, MidpointRounding.AwayFromZero) - Math.Round(Betrag * Agio / (100 + Agio), 2, MidpointRounding.AwayFromZero)
            ' The fees not paid on top come off the first row only. With one row, that is the full
            ' payout; otherwise it is the earliest partial payout, as Auszahlungen_setzen sorts
            ' them by date.
            If i = 0 Then
                ' Any text other than "Zusätzlich zahlen", an empty one included, counts as taken
                ' from the payout.
                If Kreditgebühr_Auswahl <> "Zusätzlich zahlen" Then Netto -= Kreditgebührbetrag
                If Restschuldvers_Auswahl <> "Zusätzlich zahlen" Then Netto -= Restschuldvers_Betrag
            End If
            Summe += Betrag
            AuszahlungenDataGridView2(DGV1_NettoAuszahlung.Index, i).Value = Netto
            ' The share is a fraction of 1, which the percent column format shows. A capital of 0
            ' gives 0 instead of a division by zero.
            AuszahlungenDataGridView2(DGV1_Auszahlung_in_Prozent.Index, i).Value = If(Darlehenskapital > 0, Betrag / Darlehenskapital, 0D)
            AuszahlungenDataGridView2(DGV1_Auszahlung_gesamt.Index, i).Value = Summe
            ' Rows are numbered from 1 in grid order.
            AuszahlungenDataGridView2(DGV1_Number.Index, i).Value = i + 1
        Next
        ' The payout count is the number of grid rows, which Darlehen_übernehmen stores with the
        ' Baustein.
        Auszahlungen_Anzahl = CUInt(letzte + 1)
    End Sub

    '*** Hauptdaten ***

    Private Sub KapitalUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles KapitalUpDown1.ValueChanged
        ' Also exits when RechneRate or another handler sets this control while isLoading is True.
        If isLoading Then Exit Sub
        Darlehenskapital = KapitalUpDown1.Value
        ' Quelle Nothing tells Gebühren_berechnen that the capital changed, so every fee amount is
        ' worked out again from its percent.
        Gebühren_berechnen(Nothing)
        ' A capital that RechneKapital set from the rate keeps that rate.
        If Not isKapitalchange Then Exit Sub
        ' RechneRate runs with isLoading True, so the controls it sets do not call their own
        ' handlers back.
        isLoading = True
        RechneRate()
        isLoading = False
        ' When isKapitalchange is False, this line is never reached. The rate handler that set the
        ' capital then builds the plan itself.
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' Interest and repayment share one handler, and both fields are read on every change.
    ''' </summary>
    Private Sub ZinsTilgung_ValueChanged(sender As Object, e As EventArgs) Handles ZinsUpDown1.ValueChanged, TilgungUpDown2.ValueChanged
        If isLoading Then Exit Sub
        Zins = ZinsUpDown1.Value
        Tilgung = TilgungUpDown2.Value
        ' Any control that RechneRate updates stays quiet, and the plan is built once afterwards.
        isLoading = True
        RechneRate()
        isLoading = False
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' With CheckBox1 (Tilgung_ändern) ticked, a new rate changes the repayment rate; otherwise it
    ''' changes the capital.
    ''' </summary>
    Private Sub RateUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles RateUpDown1.ValueChanged
        If isLoading Then Exit Sub
        Rate = RateUpDown1.Value
        If CheckBox1.Checked Then
            isLoading = True
            RechneTilgungssatz()
            isLoading = False
        Else
            ' isKapitalchange False lets KapitalUpDown1_ValueChanged, raised when RechneKapital
            ' sets the capital, update the fees without working the rate back from the capital.
            ' isLoading stays False, so the fee part does run.
            isKapitalchange = False
            RechneKapital()
            isKapitalchange = True
        End If
        ' One plan is built, whichever of the two paths ran.
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' The term, the term unit and the repayment interval all share this handler.
    ''' </summary>
    Private Sub Laufzeit_Changed(sender As Object, e As EventArgs) Handles LaufzeitUpDown1.ValueChanged, LaufzeitintervallComboBox.SelectedIndexChanged, TilgungsIntervallComboBox1.SelectedIndexChanged
        If isLoading Then Exit Sub
        gewünschte_Laufzeit = LaufzeitUpDown1.Value
        Laufzeitintervall = LaufzeitintervallComboBox.Text
        Tilgungsintervall = TilgungsIntervallComboBox1.Text
        isLoading = True
        ' Only a new repayment interval changes the rate, since it changes the number of rates per
        ' year. The term and its unit go to CheckLaufzeit only.
        If sender Is TilgungsIntervallComboBox1 Then RechneRate()
        CheckLaufzeit()
        isLoading = False
        Tilgungsplan()
    End Sub

    Private Sub Darlehensdaten_Changed(sender As Object, e As EventArgs) Handles AuszahlungDateTimePicker1.ValueChanged, TilgungsbeginnDateTimePicker1.ValueChanged, RestdarlehenNumericUpDown1.ValueChanged, Darlehensart_ComboBox.SelectedIndexChanged
        If isLoading Then Exit Sub
        ' .Date drops the time part the pickers can carry, so the plan works with whole days.
        Datum_Vollauszahlung = AuszahlungDateTimePicker1.Value.Date
        Tilgungsbeginn = TilgungsbeginnDateTimePicker1.Value.Date
        Restdarlehen = RestdarlehenNumericUpDown1.Value
        Darlehensart = Darlehensart_ComboBox.Text
        ' A moved full payout date must move the last payout row with it before the plan is built.
        Auszahlungen_berechnen()
        Tilgungsplan()
    End Sub

    Private Sub TilgungsübernahmeButton1_Click(sender As Object, e As EventArgs) Handles TilgungsübernahmeButton1.Click
        ' Sets the control rather than the field, so ZinsTilgung_ValueChanged stores it,
        ' recomputes the rate and builds the plan. Math.Min keeps the value within Maximum,
        ' because a NumericUpDown rejects a value above it.
        TilgungUpDown2.Value = Math.Min(RechneTilgung(Darlehenskapital, Zins, Restdarlehen), TilgungUpDown2.Maximum)
    End Sub

    ''' <summary>
    ''' Fits the slider and the rate number to the plan: the rows before the first rate count from
    ''' 1 - TilgungsplanOffset up to 0, the rates from 1 to n.
    ''' </summary>
    Public Sub setzeSlider(Raten As Integer)
        ' Example: with TilgungsplanOffset 3 the minimum is -2. Slider values -2, -1 and 0 mark
        ' the rows before the first rate, and 1 marks the first rate.
        LaufzeitTrackBar1.Minimum = 1 - TilgungsplanOffset
        ' Maximum never drops below 1, even for a plan with no rates.
        LaufzeitTrackBar1.Maximum = Math.Max(Raten, 1)
        LaufzeitRateNummerNumericUpDown1.Minimum = LaufzeitTrackBar1.Minimum
        LaufzeitRateNummerNumericUpDown1.Maximum = LaufzeitTrackBar1.Maximum
        ' The track bar pulls its Value into the new limits by itself. The number field then takes
        ' that value, which also raises its own handler.
        LaufzeitRateNummerNumericUpDown1.Value = LaufzeitTrackBar1.Value
        ' Called here as well, because the number field's handler stops right after syncing while
        ' isLoading is True.
        RechneRestdarlehen()
    End Sub

    Private Sub LaufzeitTrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles LaufzeitTrackBar1.ValueChanged
        ' The two controls mirror each other. Setting the value a control already holds raises no
        ' ValueChanged, so the pair does not loop.
        LaufzeitRateNummerNumericUpDown1.Value = LaufzeitTrackBar1.Value
    End Sub

    Private Sub LaufzeitRateNummerNumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles LaufzeitRateNummerNumericUpDown1.ValueChanged
        ' The sync comes before the isLoading check, so the slider follows even while loading.
        LaufzeitTrackBar1.Value = LaufzeitRateNummerNumericUpDown1.Value
        If isLoading Then Exit Sub
        RechneRestdarlehen()
        ' Maps the slider value to a grid row. Example: with TilgungsplanOffset 3, slider 1 (the
        ' first rate) selects row 3, and slider -2 selects row 0.
        Dim Zeile As Integer = LaufzeitTrackBar1.Value + TilgungsplanOffset - 1
        ' A value beyond the rows the plan has is left without a selection.
        If Zeile < DataGridView1.Rows.Count Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(Zeile).Selected = True
            DataGridView1.FirstDisplayedScrollingRowIndex = Zeile
        End If
    End Sub

    ''' <summary>
    ''' Clears the status message and its icon once the timer fires. Stopping the timer makes each
    ''' start a single shot.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.Image = Nothing
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Chart1 shows the plan over its dates as AddBaustein shows the financing plan: remaining
    ''' debt, interest and fees so far, both together with repayment, and repayment so far. Chart2
    ''' splits the whole payment into interest and repayment in percent.
    ''' </summary>
    Public Sub MakeChart()
        ' All four series are emptied first, so a new plan does not add its points to the old
        ' ones.
        For s As Integer = 0 To 3
            Chart1.Series(s).Points.Clear()
        Next
        For Each r As DataGridViewRow In DataGridView1.Rows
            Dim Datum As Date = CDate(r.Cells(DGV0_Datum.Index).Value)
            ' The X value of every point is the row's date, so the four lines share one date axis.
            Chart1.Series(0).Points.AddXY(Datum, r.Cells(DGV0_RestDarl.Index).Value)
            Chart1.Series(1).Points.AddXY(Datum, r.Cells(DGV0_GesamtZins.Index).Value)
            ' Series 2 stacks total interest and fees on top of total repayment for the same date.
            Chart1.Series(2).Points.AddXY(Datum, r.Cells(DGV0_GesamtZins.Index).Value + r.Cells(DGV0_Gesamttilgung.Index).Value)
            Chart1.Series(3).Points.AddXY(Datum, r.Cells(DGV0_Gesamttilgung.Index).Value)
        Next
        ' The last row holds the totals. The grid needs at least one row here, or the index is -1.
        Dim letzte As DataGridViewRow = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
        Dim Zinsen As Decimal = letzte.Cells(DGV0_GesamtZins.Index).Value
        Dim Tilgungen As Decimal = letzte.Cells(DGV0_Gesamttilgung.Index).Value
        Chart2.Series(0).Points.Clear()
        ' Without any interest or repayment, the pie stays empty instead of dividing by zero.
        If Zinsen + Tilgungen > 0 Then
            ' Example: 30000 interest and 70000 repayment give 30 and 70 percent.
            Chart2.Series(0).Points.AddXY("Zinsen", Math.Round(Zinsen * 100 / (Zinsen + Tilgungen), 2))
            Chart2.Series(0).Points.AddXY("Tilgung", Math.Round(Tilgungen * 100 / (Zinsen + Tilgungen), 2))
        End If
    End Sub

    Public Sub MakeInfoText()
        ' Reads its figures from the last plan row, so the plan grid needs at least one row, as in
        ' MakeChart.
        Dim letzte As DataGridViewRow = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
        ' The number of rates is Laufzeit_bis_Tilgung rounded to two places, so a partly used last
        ' rate shows as a fraction.
        Dim Text As String = "Rate: " & FormatCurrency(Rate) & " " & Tilgungsintervall & ", " & Math.Round(Laufzeit_bis_Tilgung, 2) & " Raten bis " & FormatDateTime(CDate(letzte.Cells(DGV0_Datum.Index).Value), DateFormat.ShortDate) & "." & vbCrLf &
            "Zinsen und Gebühren insgesamt: " & FormatCurrency(letzte.Cells(DGV0_GesamtZins.Index).Value) & ", davon bis Tilgungsbeginn " & FormatCurrency(ZinsenbisTilgung) & "." & vbCrLf
        ' The provision interest line appears only when there is such interest.
        If BRSZins_Betrag > 0 Then Text &= "Bereitstellungszinsen: " & FormatCurrency(BRSZins_Betrag) & "." & vbCrLf
        ' The note on the remaining debt appears only when Restdarlehen is above 0.
        If Restdarlehen > 0 Then Text &= "Hinweis: Restdarlehen von " & FormatCurrency(Restdarlehen) & " am Ende der Laufzeit." & vbCrLf
        ' The term note needs a repayment above 0 and a gap of at least one whole rate. Example: a
        ' wish of 10 years with monthly rates gives 120; a plan of 118.5 rates differs by 1.5, so
        ' the note appears.
        If Tilgung > 0 AndAlso Math.Abs(Laufzeit_bis_Tilgung - gewünschte_Laufzeit_in_Raten()) >= 1 Then
            Text &= "Hinweis: Die gewünschte Laufzeit von " & gewünschte_Laufzeit & " " & Laufzeitintervall & " wird nicht erreicht. 'Tilgung anpassen' setzt die passende Tilgung." & vbCrLf
        End If
        InfoTextBox1.Text = Text
    End Sub

    ''' <summary>
    ''' Turns the wanted term into a number of rates. Example: 18 "Monate" with 4 rates a year gives
    ''' 6; 720 "Tage" with 12 gives 24, counting a 360-day year. Any other unit text counts as
    ''' years.
    ''' </summary>
    Private Function gewünschte_Laufzeit_in_Raten() As Decimal
        Select Case Laufzeitintervall
            Case "Monate" : Return gewünschte_Laufzeit / 12 * Ratenanzahl()
            Case "Tage" : Return gewünschte_Laufzeit / 360 * Ratenanzahl()
            Case Else : Return gewünschte_Laufzeit * Ratenanzahl()
        End Select
    End Function

    '*** Gebühren & Einstellungen ***

    Private Sub Gebühren_ValueChanged(sender As Object, e As EventArgs) Handles Disagio_in__NumericUpDown.ValueChanged, DisagiobetragNumericUpDown1.ValueChanged, Agio_in__NumericUpDown.ValueChanged, AgiobetragNumericUpDown.ValueChanged,
        Kreditgebühr_Prozent_NumericUpDown.ValueChanged, KreditgebührNumericUpDown.ValueChanged, Restschuldvers_in_Prozent_NumericUpDown.ValueChanged, RestschuldversicherungNumericUpDown.ValueChanged,
        KreditgebührverrechnungComboBox.SelectedIndexChanged, RestschuldversicherungsverrechnungComboBox.SelectedIndexChanged
        ' Also exits while Gebühren_berechnen writes the fee controls back, since it sets
        ' isLoading for that.
        If isLoading Then Exit Sub
        ' The sender goes on as Quelle; Gebühren_berechnen only checks whether it is Nothing.
        Gebühren_berechnen(sender)
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' Keeps each fee's percent and amount in step: the control that changed (Quelle) sets the
    ''' other one; a new capital (Quelle Nothing) gives new amounts from the percents. The *_alt
    ''' fields hold what the controls show, so setting a control here does not count as a change.
    ''' Then the payouts follow.
    ''' </summary>
    Private Sub Gebühren_berechnen(Quelle As Object)
        ' For each fee, a changed percent or a changed capital makes the percent lead and the
        ' amount follow. Example: capital 200000 with Disagio 2.5 gives 5000.00.
        If Disagio_in__NumericUpDown.Value <> disagio_alt Or Quelle Is Nothing Then
            Disagio = Disagio_in__NumericUpDown.Value
            Disagiobetrag = Math.Round(Darlehenskapital * Disagio / 100, 2, MidpointRounding.AwayFromZero)
        ElseIf DisagiobetragNumericUpDown1.Value <> disagiobetrag_alt And Darlehenskapital > 0 Then
            Disagiobetrag = DisagiobetragNumericUpDown1.Value
            ' The percent is capped at the control's Maximum, so writing it back below does not
            ' fail.
            Disagio = Math.Min(Disagiobetrag * 100 / Darlehenskapital, Disagio_in__NumericUpDown.Maximum)
        End If
        If Agio_in__NumericUpDown.Value <> agio_alt Or Quelle Is Nothing Then
            Agio = Agio_in__NumericUpDown.Value
            ' Agio is worked out on top of the net base. Example: capital 105000 with Agio 5 gives
            ' 105000 * 5 / 105 = 5000.00.
            Agiobetrag = Math.Round(Darlehenskapital * Agio / (100 + Agio), 2, MidpointRounding.AwayFromZero)
        ElseIf AgiobetragNumericUpDown.Value <> agiobetrag_alt And Darlehenskapital > AgiobetragNumericUpDown.Value Then
            Agiobetrag = AgiobetragNumericUpDown.Value
            ' The reverse of the percent path: 5000 * 100 / (105000 - 5000) = 5.
            Agio = Math.Min(Agiobetrag * 100 / (Darlehenskapital - Agiobetrag), Agio_in__NumericUpDown.Maximum)
        End If
        If Kreditgebühr_Prozent_NumericUpDown.Value <> Kreditgebühr_Prozent_alt Or Quelle Is Nothing Then
            Kreditgebühr_Prozent = Kreditgebühr_Prozent_NumericUpDown.Value
            Kreditgebührbetrag = Math.Round(Darlehenskapital * Kreditgebühr_Prozent / 100, 2, MidpointRounding.AwayFromZero)
        ElseIf KreditgebührNumericUpDown.Value <> Kreditgebührbetrag_alt And Darlehenskapital > 0 Then
            Kreditgebührbetrag = KreditgebührNumericUpDown.Value
            Kreditgebühr_Prozent = Math.Min(Kreditgebührbetrag * 100 / Darlehenskapital, Kreditgebühr_Prozent_NumericUpDown.Maximum)
        End If
        If Restschuldvers_in_Prozent_NumericUpDown.Value <> Restschuldvers_Prozent_alt Or Quelle Is Nothing Then
            Restschuldvers_Prozent = Restschuldvers_in_Prozent_NumericUpDown.Value
            Restschuldvers_Betrag = Math.Round(Darlehenskapital * Restschuldvers_Prozent / 100, 2, MidpointRounding.AwayFromZero)
        ElseIf RestschuldversicherungNumericUpDown.Value <> Restschuldvers_Betrag_alt And Darlehenskapital > 0 Then
            Restschuldvers_Betrag = RestschuldversicherungNumericUpDown.Value
            Restschuldvers_Prozent = Math.Min(Restschuldvers_Betrag * 100 / Darlehenskapital, Restschuldvers_in_Prozent_NumericUpDown.Maximum)
        End If
        ' Only the texts of the two payment choices are read here. The *_alt copies follow at
        ' once.
        Kreditgebühr_Auswahl = KreditgebührverrechnungComboBox.Text : Kreditgebühr_Auswahl_alt = Kreditgebühr_Auswahl
        Restschuldvers_Auswahl = RestschuldversicherungsverrechnungComboBox.Text : Restschuldvers_Auswahl_alt = Restschuldvers_Auswahl
        ' The caller's isLoading state is kept and restored, rather than forced back to False.
        Dim warLoading As Boolean = isLoading
        isLoading = True
        ' The *_alt field is set to the value written into the control. The control's change then
        ' counts as no change, and under isLoading its handler exits anyway.
        disagio_alt = Disagio : Disagio_in__NumericUpDown.Value = Disagio
        ' The Disagio and Agio amounts are capped at their control's Maximum, and *_alt keeps the
        ' capped value the control shows.
        disagiobetrag_alt = Math.Min(Disagiobetrag, DisagiobetragNumericUpDown1.Maximum) : DisagiobetragNumericUpDown1.Value = disagiobetrag_alt
        agio_alt = Agio : Agio_in__NumericUpDown.Value = Agio
        agiobetrag_alt = Math.Min(Agiobetrag, AgiobetragNumericUpDown.Maximum) : AgiobetragNumericUpDown.Value = agiobetrag_alt
        Kreditgebühr_Prozent_alt = Kreditgebühr_Prozent : Kreditgebühr_Prozent_NumericUpDown.Value = Kreditgebühr_Prozent
        Kreditgebührbetrag_alt = Kreditgebührbetrag : KreditgebührNumericUpDown.Value = Kreditgebührbetrag
        Restschuldvers_Prozent_alt = Restschuldvers_Prozent : Restschuldvers_in_Prozent_NumericUpDown.Value = Restschuldvers_Prozent
        Restschuldvers_Betrag_alt = Restschuldvers_Betrag : RestschuldversicherungNumericUpDown.Value = Restschuldvers_Betrag
        isLoading = warLoading
        ' The payouts follow, so the net amounts and the rest of the last row use the new fees.
        Auszahlungen_berechnen()
    End Sub

    ''' <summary>
    ''' "Disagio mitfinanzieren" raises the loan so that the Disagio comes on top of the capital
    ''' paid out; taking the tick away lowers it again.
    ''' </summary>
    Private Sub Darlehen_um_Disagio_erhöhenCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Darlehen_um_Disagio_erhöhenCheckBox.CheckedChanged
        ' A Disagio of 100 or more would make the divisor 100 - Disagio zero or negative.
        If isLoading Or Disagio >= 100 Then Exit Sub
        If Darlehen_um_Disagio_erhöhenCheckBox.Checked Then
            ' Example: capital 95000 with Disagio 5 gives 100000, so the Disagio of 5000 comes on
            ' top. Setting the control raises KapitalUpDown1_ValueChanged, which works out the
            ' fees again from the new capital.
            KapitalUpDown1.Value = Math.Min(Math.Round(Darlehenskapital * 100 / (100 - Disagio), 2, MidpointRounding.AwayFromZero), KapitalUpDown1.Maximum)
        Else
            ' Takes off the current Disagio amount; right after a raise that is the 5000 from
            ' above, bringing the capital back to 95000. The result is kept at or above the
            ' control's Minimum.
            KapitalUpDown1.Value = Math.Max(Darlehenskapital - Disagiobetrag, KapitalUpDown1.Minimum)
        End If
    End Sub

    Private Sub Einstellungen_Changed(sender As Object, e As EventArgs) Handles BRST_ZinsUpDown4.ValueChanged, BRSTZinsDateTimePicker.ValueChanged, BRST_Zins_Verrechnung_ComboBox.SelectedIndexChanged, BRSTZ_Zinseszins_CheckBox2.CheckedChanged,
        Zinsen_bis_Tilgung_Verrechnung_ComboBox.SelectedIndexChanged, Zinseszins_CheckBox3.CheckedChanged, Erste_Rate_ComboBox.SelectedIndexChanged, Tilgung_sofort_CheckBox2.CheckedChanged
        ' Exits while loading, since Darlehen_laden sets these controls and reads them in one go.
        If isLoading Then Exit Sub
        ' All eight settings are read each time, whichever one changed.
        Einstellungen_lesen()
        Tilgungsplan()
    End Sub

    Private Sub Einstellungen_lesen()
        ' Copies the setting controls into the fields the calculation reads; the date loses its
        ' time part.
        BRSTZins = BRST_ZinsUpDown4.Value
        BRSTZins_Datum = BRSTZinsDateTimePicker.Value.Date
        BRSTZins_Zahlung = BRST_Zins_Verrechnung_ComboBox.Text
        BRSZ_verzinsen = BRSTZ_Zinseszins_CheckBox2.Checked
        ZinsenbisTilgung_Zahlung = Zinsen_bis_Tilgung_Verrechnung_ComboBox.Text
        Zinseszins_berechnen = Zinseszins_CheckBox3.Checked
        Erste_Rate_Zahlung = Erste_Rate_ComboBox.Text
        TilgungVerrechnungSofort = Tilgung_sofort_CheckBox2.Checked
    End Sub

    '*** Auszahlungen ***

    ''' <summary>
    ''' Writes the payouts into the grid in date order; the last one stays last, as it is the full
    ''' payout that holds the rest of the loan.
    ''' </summary>
    Private Sub Auszahlungen_setzen(Auszahlungen As List(Of Auszahlungen_Datas))
        ' The last item is the full payout, so the list must not be empty.
        Dim Vollauszahlung As Auszahlungen_Datas = Auszahlungen.Last()
        AuszahlungenDataGridView2.Rows.Clear()
        ' Only the partial payouts are sorted by date. OrderBy is stable, so payouts on the same
        ' day keep their order, and the full payout is added back at the end.
        For Each a As Auszahlungen_Datas In Auszahlungen.Take(Auszahlungen.Count - 1).OrderBy(Function(x) x.Auszahlungstag).Concat({Vollauszahlung})
            AuszahlungenDataGridView2.Rows.Add(a.Auszahlungstag, a.Auszahlungstext, a.Auszahlungsbetrag)
        Next
        ' The derived columns and the last row's rest are rebuilt before the plan.
        Auszahlungen_berechnen()
        Tilgungsplan()
    End Sub

    Private Sub Neue_Auszahlung_Button1_Click(sender As Object, e As EventArgs) Handles Neue_Auszahlung_Button1.Click
        ' The new payout comes from nA_Datum, nA_Text and nA_Betrag once the dialog returns OK.
        If Neue_Auszahlung_Dialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Auszahlungen As List(Of Auszahlungen_Datas) = Auszahlungen_lesen().ToList()
        ' The new payout goes in before the last item, so the full payout stays last. Its amount
        ' shrinks by the new payout when Auszahlungen_berechnen runs.
        Auszahlungen.Insert(Auszahlungen.Count - 1, New Auszahlungen_Datas With {.Auszahlungstag = nA_Datum.Date, .Auszahlungstext = nA_Text, .Auszahlungsbetrag = nA_Betrag})
        Auszahlungen_setzen(Auszahlungen)
    End Sub

    Private Sub Ändern_Auszahlung_Button2_Click(sender As Object, e As EventArgs) Handles Ändern_Auszahlung_Button2.Click
        If AuszahlungenDataGridView2.CurrentRow Is Nothing Then Exit Sub
        ' The row index is taken before the dialog opens.
        Dim Zeile As Integer = AuszahlungenDataGridView2.CurrentRow.Index
        If AuszÄndernForm.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Auszahlungen As List(Of Auszahlungen_Datas) = Auszahlungen_lesen().ToList()
        ' When the last row is edited, its date and amount are set again by Auszahlungen_berechnen
        ' to the full payout date and the rest of the loan.
        Auszahlungen(Zeile).Auszahlungstag = AuszÄndernForm.ÄnderungDatum.Date
        Auszahlungen(Zeile).Auszahlungstext = AuszÄndernForm.ÄnderungText
        Auszahlungen(Zeile).Auszahlungsbetrag = AuszÄndernForm.ÄnderungBetrag
        Auszahlungen_setzen(Auszahlungen)
    End Sub

    Private Sub Auszahlung_löschen_Button3_Click(sender As Object, e As EventArgs) Handles Auszahlung_löschen_Button3.Click
        ' The last row, the full payout, cannot be deleted, because it must stay to hold the rest
        ' of the loan.
        If AuszahlungenDataGridView2.CurrentRow Is Nothing OrElse AuszahlungenDataGridView2.CurrentRow.Index = AuszahlungenDataGridView2.Rows.Count - 1 Then Exit Sub
        Dim Auszahlungen As List(Of Auszahlungen_Datas) = Auszahlungen_lesen().ToList()
        Auszahlungen.RemoveAt(AuszahlungenDataGridView2.CurrentRow.Index)
        Auszahlungen_setzen(Auszahlungen)
    End Sub

    '*** Datei ***

    ''' <summary>
    ''' A project file holds one loan and its payouts as XML.
    ''' </summary>
    Private Shared ReadOnly Projektformat As New Xml.Serialization.XmlSerializer(GetType(Object()), {GetType(Darlehen_Datas), GetType(Auszahlungen_Datas())})

    Private Sub ÖffnenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem1.Click, ÖffnenToolStripMenuItem.Click
        ' Both dialogs open in the folder that Zuletzt_verwendet stored last.
        OpenFileDialog1.InitialDirectory = My.Settings.my_Datei_Speicherpfad
        ' Cancelling the dialog leaves the loan as it is.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then Projekt_laden(OpenFileDialog1.FileName)
    End Sub

    Private Sub SpeichernToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem1.Click, SpeichernToolStripMenuItem.Click
        SaveFileDialog1.InitialDirectory = My.Settings.my_Datei_Speicherpfad
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then Projekt_speichern(SaveFileDialog1.FileName)
    End Sub

    Public Sub Projekt_speichern(Datei As String)
        ' FileMode.Create overwrites an existing file.
        Using Datenstrom As New IO.FileStream(Datei, IO.FileMode.Create)
            ' The array holds the loan first and the payouts second; Projekt_laden reads them back
            ' by this position.
            Projektformat.Serialize(Datenstrom, New Object() {Darlehen_lesen(), Auszahlungen_lesen()})
        End Using
        ' The file joins the recent list only after the write has finished.
        Zuletzt_verwendet(Datei)
    End Sub

    Public Sub Projekt_laden(Datei As String)
        Dim Projekt As Object()
        ' Errors from opening the file or reading the XML reach the caller, and nothing is loaded
        ' then.
        Using Datenstrom As New IO.FileStream(Datei, IO.FileMode.Open)
            Projekt = CType(Projektformat.Deserialize(Datenstrom), Object())
        End Using
        ' An empty payouts array gives the single full payout row in Darlehen_laden.
        Darlehen_laden(CType(Projekt(0), Darlehen_Datas), CType(Projekt(1), Auszahlungen_Datas()))
        Tilgungsplan()
        Zuletzt_verwendet(Datei)
    End Sub

    ''' <summary>
    ''' Keeps the folder of the file and the five files used last in My.Settings.
    ''' </summary>
    Private Sub Zuletzt_verwendet(Datei As String)
        Dim s = My.Settings
        ' The file's folder becomes the start folder for the next open or save dialog.
        s.my_Datei_Speicherpfad = IO.Path.GetDirectoryName(Datei)
        ' Opening the file that is already first changes nothing. Any other file moves to the top,
        ' and the fifth entry drops out.
        If Datei <> s.my_zuletzt_verwendet1 Then
            s.my_zuletzt_verwendet5 = s.my_zuletzt_verwendet4 : s.my_zuletzt_verwendet4 = s.my_zuletzt_verwendet3
            s.my_zuletzt_verwendet3 = s.my_zuletzt_verwendet2 : s.my_zuletzt_verwendet2 = s.my_zuletzt_verwendet1
            s.my_zuletzt_verwendet1 = Datei
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem1.Click, BeendenToolStripMenuItem.Click
        ' Both Beenden menu items close the form.
        Me.Close()
    End Sub

    '*** Finanzierungsplan ***

    Private FB_bearb_Nummer As Integer

    ''' <summary>
    ''' Adds the loan on the main data to the financing plan as a new Baustein, or replaces the
    ''' Baustein being edited.
    ''' </summary>
    Private Sub Darlehen_übernehmen_Button_Click(sender As Object, e As EventArgs) Handles Darlehen_übernehmen_Button.Click
        ' A new Baustein's number is the row count, so numbers match the 0-based row index.
        Dim Nummer As Integer = Finanzierungsbausteine_DataGridView2.Rows.Count
        If FB_bearb Then
            Nummer = FB_bearb_Nummer
            ' Runs backwards, so RemoveAt does not shift rows that are still to be checked.
            For i As Integer = FinPlanAuszahlungenDataGridView.Rows.Count - 1 To 0 Step -1
                ' The edited Baustein's old payouts go; its current payouts are added again below.
                If FinPlanAuszahlungenDataGridView(DGV3_DarlNummer.Index, i).Value = Nummer Then FinPlanAuszahlungenDataGridView.Rows.RemoveAt(i)
            Next
        Else
            Finanzierungsbausteine_DataGridView2.Rows.Add()
            ' A new Baustein is named "Darlehen n", where n is its number plus 1.
            Finanzierungsbausteine_DataGridView2(DGV2_Kontobezeichnung.Index, Nummer).Value = "Darlehen " & (Nummer + 1)
        End If
        Dim d As Darlehen_Datas = Darlehen_lesen()
        ' When editing, this reads the name the Baustein already has, so the name is kept.
        Dim Name As String = Finanzierungsbausteine_DataGridView2(DGV2_Kontobezeichnung.Index, Nummer).Value
        ' Rates are kept as fractions of 1, as the percent formats of the columns show them.
        Finanzierungsbausteine_DataGridView2.Rows(Nummer).SetValues(Nummer, Name, d.Darlehensart, d.Darlehenskapital, d.Zins / 100, d.Tilgung / 100, d.TilgungVerrechnungSofort,
            d.Tilgungsintervall, d.Datum_Vollauszahlung, d.Tilgungsbeginn, d.gewünschte_Laufzeit, d.Laufzeitintervall, d.Restdarlehen, d.Disagio / 100, d.Disagio_finanziert,
            d.Disagiobetrag, d.Agio / 100, d.Agiobetrag, d.Kreditgebühr_Prozent / 100, d.Kreditgebührbetrag, d.Kreditgebühr_Auswahl, d.Restschuldvers_Prozent / 100,
            d.Restschuldvers_Betrag, d.Restschuldvers_Auswahl, Auszahlungen_Anzahl, d.BRSTZins / 100, d.BRSTZins_Datum, d.BRSTZins_Zahlung, d.Erste_Rate_Zahlung,
            d.ZinsenbisTilgung_Zahlung, d.BRSZ_verzinsen, d.Zinseszins_berechnen)
        ' Each payout row is copied with the Baustein's number and name, so that
        ' FBaustein_bearbeiten can find it by number.
        For Each r As DataGridViewRow In AuszahlungenDataGridView2.Rows
            FinPlanAuszahlungenDataGridView.Rows.Add(Nummer, Name, r.Cells(DGV1_Auszahlungstag.Index).Value, r.Cells(DGV1_Auszahlungstext.Index).Value, r.Cells(DGV1_Auszahlungsbetrag.Index).Value,
                r.Cells(DGV1_NettoAuszahlung.Index).Value, r.Cells(DGV1_Auszahlung_in_Prozent.Index).Value, r.Cells(DGV1_Auszahlung_gesamt.Index).Value, r.Cells(DGV1_Number.Index).Value)
        Next
        ' Must come after the loan and its payouts were read, because while editing it brings the
        ' earlier loan back onto the main data.
        Bearbeiten_beenden()
        ' Marks the plan as changed since the last save; FPlan_speichern clears the mark.
        isFinBausteine_dirty = True
        ' The total plan is built again from all Bausteine.
        Finanzplan_berechnen()
    End Sub

    ''' <summary>
    ''' Ends a Baustein edit: the loan that was on the main data before it comes back.
    ''' </summary>
    Private Sub Bearbeiten_beenden()
        ' Does nothing unless a Baustein is being edited.
        If Not FB_bearb Then Exit Sub
        ' The flag is cleared first, so nothing run by Darlehen_laden or Tilgungsplan still sees
        ' the edit as open.
        FB_bearb = False
        ' Restores the loan and payouts saved when the edit began.
        Darlehen_laden(Darlehen_BackUp, Ausz_Backup)
        Tilgungsplan()
    End Sub

    ''' <summary>
    ''' Loads the selected Baustein and its payouts into the main data for editing; the loan that
    ''' was there waits in Darlehen_BackUp and Ausz_Backup until "Darlehen übernehmen".
    ''' </summary>
    Private Sub FBaustein_bearbeiten_Click(sender As Object, e As EventArgs) Handles FBaustein_bearbeiten.Click
        ' Needs a selected Baustein.
        If Finanzierungsbausteine_DataGridView2.CurrentRow Is Nothing Then Exit Sub
        ' The backup is made only at the first edit, so moving from one Baustein to another keeps
        ' the loan that was there before any edit.
        If Not FB_bearb Then
            Darlehen_BackUp = Darlehen_lesen()
            Ausz_Backup = Auszahlungen_lesen()
        End If
        FB_bearb = True
        ' The row index is also the Baustein number that Darlehen_übernehmen overwrites.
        FB_bearb_Nummer = Finanzierungsbausteine_DataGridView2.CurrentRow.Index
        Dim z As DataGridViewCellCollection = Finanzierungsbausteine_DataGridView2.CurrentRow.Cells
        ' The percent columns hold fractions of 1, so they are multiplied by 100, the reverse of
        ' SetValues in Darlehen_übernehmen. The name is not carried into the main data.
        Dim d As New Darlehen_Datas With {
            .Darlehensart = z(DGV2_Darlehensart.Index).Value, .Darlehenskapital = z(DGV2_Darlehenshöhe.Index).Value, .Zins = z(DGV2_Zinssatz.Index).Value * 100,
            .Tilgung = z(DGV2_Tilgung.Index).Value * 100, .TilgungVerrechnungSofort = z(DGV2_TilgungSofort.Index).Value, .Tilgungsintervall = z(DGV2_Tilgungsintervall.Index).Value,
            .Datum_Vollauszahlung = z(DGV2_Auszahlungstag.Index).Value, .Tilgungsbeginn = z(DGV2_Tilgungsbeginn.Index).Value, .gewünschte_Laufzeit = z(DGV2_Laufzeit.Index).Value,
            .Laufzeitintervall = z(DGV2_Laufzeitintervall.Index).Value, .Restdarlehen = z(DGV2_Restdarlehen.Index).Value, .Disagio = z(DGV2_Disagio_Proz.Index).Value * 100,
            .Disagio_finanziert = z(DGV2_DisagioFinanziert.Index).Value, .Disagiobetrag = z(DGV2_Disagiobetrag.Index).Value, .Agio = z(DGV2_AgioProz.Index).Value * 100,
            .Agiobetrag = z(DGV2_Agiobetrag.Index).Value, .Kreditgebühr_Prozent = z(DGV2_KreditgebührProz.Index).Value * 100, .Kreditgebührbetrag = z(DGV2_Kreditgebührbetrag.Index).Value,
            .Kreditgebühr_Auswahl = z(DGV2_KreditgebVerrechnung.Index).Value, .Restschuldvers_Prozent = z(DGV2_RestschuldversProz.Index).Value * 100,
            .Restschuldvers_Betrag = z(DGV2_RestschuldversicherungBetrag.Index).Value, .Restschuldvers_Auswahl = z(DGV2_Restschuldversicherungsverrechnung.Index).Value,
            .BRSTZins = z(DGV2_BRST_Zinssatz.Index).Value * 100, .BRSTZins_Datum = z(DGV2_BRSTZInsen_Datum.Index).Value, .BRSTZins_Zahlung = z(DGV2_BRSTZins_Verrechnung.Index).Value,
            .Erste_Rate_Zahlung = z(DGV2_Höhe_erste_Rate.Index).Value, .ZinsenbisTilgung_Zahlung = z(DGV2_Zinsen_bis_Tilgung.Index).Value,
            .BRSZ_verzinsen = z(DGV2_BRSTZ_verzinsen.Index).Value, .Zinseszins_berechnen = z(DGV2_Zinseszins_berechnen.Index).Value}
        ' Picks this Baustein's payouts by number, in grid order. The query runs only when ToArray
        ' is called on the next line.
        Dim Auszahlungen = From r As DataGridViewRow In FinPlanAuszahlungenDataGridView.Rows Where r.Cells(DGV3_DarlNummer.Index).Value = FB_bearb_Nummer
                           Select New Auszahlungen_Datas With {.Auszahlungstag = r.Cells(DGV3_Auszahlungstag.Index).Value, .Auszahlungstext = r.Cells(DGV3_Auszahlugstext.Index).Value,
                                                               .Auszahlungsbetrag = r.Cells(DGV3_Auszahlungsbeträge.Index).Value}
        Darlehen_laden(d, Auszahlungen.ToArray())
        Tilgungsplan()
        ' Switches to the main data tab, where the loaded Baustein can now be edited.
        TabControl1.SelectedTab = TabPage1
    End Sub

    ''' <summary>
    ''' Builds the total plan and its chart anew from every Baustein.
    ''' </summary>
    Private Sub Finanzplan_berechnen()
        ' The Baustein count follows the grid's rows.
        Bausteinanzahl = CUInt(Finanzierungsbausteine_DataGridView2.Rows.Count)
        ' The total plan is cleared, then built again by AddBaustein for each index from 0 up.
        GesamtPlanDataGridView3.Rows.Clear()
        For i As Integer = 0 To CInt(Bausteinanzahl) - 1
            AddBaustein(i)
        Next
    End Sub

    ''' <summary>
    ''' A financing plan file holds the cells of the Bausteine grid and of their payouts grid as
    ''' XML.
    ''' </summary>
    Private Shared ReadOnly Planformat As New Xml.Serialization.XmlSerializer(GetType(Object()()()))

    Private Shared Function Zeilen(Tabelle As DataGridView) As Object()()
        ' Each row becomes an array of its cell values in column order, which is the same order
        ' FPlan_laden passes back to Rows.Add.
        Return (From r As DataGridViewRow In Tabelle.Rows Select (From c As DataGridViewCell In r.Cells Select c.Value).ToArray()).ToArray()
    End Function

    Private Sub FPlan_speichern_Button_Click(sender As Object, e As EventArgs) Handles FPlan_speichern_Button.Click
        ' The dialog's filter is swapped for the plan file type and restored afterwards, so the
        ' project dialogs keep their own filter.
        Dim Filter As String = SaveFileDialog1.Filter
        SaveFileDialog1.Filter = "KrEditor-Mini-Finanzierungsplan |*.krmf"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then FPlan_speichern(SaveFileDialog1.FileName)
        SaveFileDialog1.Filter = Filter
    End Sub

    Private Sub FPlan_Laden_Button_Click(sender As Object, e As EventArgs) Handles FPlan_Laden_Button.Click
        ' Same filter swap as when saving the plan.
        Dim Filter As String = OpenFileDialog1.Filter
        OpenFileDialog1.Filter = "KrEditor-Mini-Finanzierungsplan |*.krmf"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then FPlan_laden(OpenFileDialog1.FileName)
        OpenFileDialog1.Filter = Filter
    End Sub

    Public Sub FPlan_speichern(Datei As String)
        ' FileMode.Create overwrites an existing file.
        Using Datenstrom As New IO.FileStream(Datei, IO.FileMode.Create)
            ' Position 0 holds the Bausteine rows and position 1 their payouts, as FPlan_laden
            ' expects.
            Planformat.Serialize(Datenstrom, New Object()()() {Zeilen(Finanzierungsbausteine_DataGridView2), Zeilen(FinPlanAuszahlungenDataGridView)})
        End Using
        ' The plan counts as saved from here.
        isFinBausteine_dirty = False
    End Sub

    ''' <summary>
    ''' Reads a financing plan. Where Bausteine are there already, DialogBox2 asks: OK adds the
    ''' loaded ones behind them, Yes replaces them, No loads nothing.
    ''' </summary>
    Public Sub FPlan_laden(Datei As String)
        Dim Plan As Object()()()
        ' Read errors reach the caller before any grid is touched.
        Using Datenstrom As New IO.FileStream(Datei, IO.FileMode.Open)
            Plan = CType(Planformat.Deserialize(Datenstrom), Object()()())
        End Using
        ' The question is asked only when Bausteine are already there; otherwise the plan is
        ' loaded at once.
        If Finanzierungsbausteine_DataGridView2.Rows.Count > 0 Then
            Select Case DialogBox2.ShowDialog()
                ' Yes empties both grids and ends any edit, which brings the backup loan back onto
                ' the main data.
                Case DialogResult.Yes
                    Finanzierungsbausteine_DataGridView2.Rows.Clear()
                    FinPlanAuszahlungenDataGridView.Rows.Clear()
                    Bearbeiten_beenden()
                ' Any result other than Yes or OK leaves the grids as they are; the file was read
                ' but is dropped.
                Case Is <> DialogResult.OK
                    Exit Sub
            End Select
        End If
        ' Versatz is the number of Bausteine kept: 0 after Yes, the existing count after OK.
        Dim Versatz As Integer = Finanzierungsbausteine_DataGridView2.Rows.Count
        For Each Zeile As Object() In Plan(0)
            ' Column 0 holds the Baustein number in both grids. Shifting both keeps each payout
            ' tied to its Baustein. Example: with 2 existing, loaded numbers 0 and 1 become 2 and
            ' 3.
            Zeile(0) += Versatz
            Finanzierungsbausteine_DataGridView2.Rows.Add(Zeile)
        Next
        For Each Zeile As Object() In Plan(1)
            Zeile(0) += Versatz
            FinPlanAuszahlungenDataGridView.Rows.Add(Zeile)
        Next
        ' Builds the total plan from old and new Bausteine together.
        Finanzplan_berechnen()
    End Sub

    '*** Drucken ***

    Private Sub DruckenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DruckenToolStripMenuItem1.Click, DruckenToolStripMenuItem.Click
        ' Opens the printout form for the loan.
        AusdruckFormular.Show()
    End Sub

    Private Sub FinanzplanDrucken_Click(sender As Object, e As EventArgs) Handles FinanzplanDrucken.Click
        ' Opens the printout form for the financing plan.
        FinanzplanAusdruck.Show()
    End Sub

    '*** Hilfe ***

    Private Sub InfoÜberKreditorToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InfoÜberKreditorToolStripMenuItem1.Click, InfoÜberKreditorToolStripMenuItem.Click
        With My.Application.Info
            MessageBox.Show(.Title & vbCrLf & "Version " & .Version.ToString() & vbCrLf & .Copyright & vbCrLf & vbCrLf & .Description, "Info über " & .Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

    Private Sub HilfeÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HilfeÖffnenToolStripMenuItem.Click, HilfedateiToolStripMenuItem.Click
        ' The help path is taken relative to the program folder, with backslashes turned into the
        ' platform's separator.
        Help.ShowHelp(Me, IO.Path.Combine(Application.StartupPath, HelpProvider1.HelpNamespace.Replace("\"c, IO.Path.DirectorySeparatorChar)))
    End Sub

    Private Sub NachUpdateSuchenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NachUpdateSuchenToolStripMenuItem.Click
        ' A False result shows the text of ErrStr in a warning box.
        If Not Uc.OpenUpdateSrv(UpdateResProc) Then
            MessageBox.Show(Uc.ErrStr, "Nach Update suchen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
