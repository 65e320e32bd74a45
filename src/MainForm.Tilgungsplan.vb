' Builds the loan schedule in DataGridView1 from the form's loan settings and the payout table
' AuszahlungenDataGridView2. Rows are written in this order: monthly commitment-interest rows from
' BRSTZins_Datum up to the first payout; for each later payout, its interest to the next interest
' date, commitment rows for the months between payouts and period interest on interest dates; the
' last payout with interest up to Ratenbeginn; then interest-only periods before Tilgungsbeginn.
' These pre-repayment rows get a -999 placeholder, are later renumbered to zero and below, and
' their count is kept in TilgungsplanOffset. The instalment rows follow, their count taken from
' Raten_bis_Tilgung, using a fixed repayment share for Tilgungsdarlehen and the fixed Rate
' otherwise. Day counts use 30/360, and form-level totals such as ZinsenbisTilgung are rebuilt
' before MakeChart and MakeInfoText run.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub Tilgungsplan()

        ' BetragGesamt is the running total of interest, fees, Agio and Disagio shown in each row.
        ' Zinsbasis is the amount on which whole-period interest is charged at interest dates.
        Dim BetragZinsen As Decimal = 0, BetragBRSTZ As Decimal = 0, Zinsbasis As Decimal = 0, BetragGesamt As Decimal = 0, Gesamttilgung As Decimal = 0
        Dim BRSTZ_Datum As Date
        ' Darlehensstand is the balance built up before repayment: each payout, plus whatever
        ' commitment interest and interest is added to the loan. It becomes the starting capital
        ' of the instalment rows.
        Dim Darlehensstand As Decimal = 0
        Dim letztesDatum As Date
        Dim Kapital As Decimal, Auszahlungen_bisher As Decimal, Zinssatz_Intervall As Decimal, Tilgungsanteil As Decimal, Restschuld As Decimal
        Dim Agio_Betrag As Decimal, Disagio_Betrag As Decimal
        Dim ZahlungsZahl As Integer, i As Integer, j As Integer, monat As Integer, count As Integer
        Dim Anzahl_Auszahlungen As Integer, tagegesamt As Integer, Zinsperioden As Integer, Zinstage_Rest As Integer
        Dim Raten_am_Monatsende As Boolean = False
        Dim Zinsen_aufschlagen As Boolean = False
        Dim BRSTZ_aufschlagen As Boolean = False
        Dim Tage As Long, Monate_bis_Zahlung As Long
        Dim Bereitstellungsvorlauf As Integer, Zinstermine_bis_Tilgung As Integer
        Dim Erster_Zinstermin As Date, Startdatum As Date
        Dim Datum As Date, Zinsdatum As Date
        ' Index 0 is read as the first payout and index Anzahl_Auszahlungen - 1 as the last, so
        ' the code treats grid order as date order and needs at least one row.
        Anzahl_Auszahlungen = AuszahlungenDataGridView2.Rows.Count

        'Tilgungsplanung

        Kapital = Darlehenskapital
        ' Auszahlungen_bisher is the sum of payouts booked so far. Darlehenskapital minus this
        ' sum, the capital not yet paid out, is the base for commitment interest after the first
        ' payout.
        Auszahlungen_bisher = 0
        ' These form-level totals are zeroed on every call, so running the plan again rebuilds
        ' them instead of adding to the previous run's values.
        ZinsenbisTilgung = 0
        BRSZins_Betrag = 0
        ' count is the grid index where the next pre-repayment row is inserted, which equals the
        ' number of such rows written so far.
        count = 0
        Dim BRSTZ_Text As String = ""
        Dim Zins_Text As String = ""
        Zins_Zuzuschlagen = 0
        BRSZ_Zuzuschlagen = 0
        ' isLoading is set before the grid is cleared and refilled. It is reset only after every
        ' row, including the instalments, has been written.
        isLoading = True
        DataGridView1.Rows.Clear()
        ' Instalments per year are read once into a local. Throughout, 12 / Ratenanzahl is the
        ' number of months per period and 360 / Ratenanzahl the number of days per period.
        Dim Ratenanzahl As Integer = Me.Ratenanzahl()
        ' Interest and commitment interest are added to the loan only when the combo box asks for
        ' it and the loan isn't a Zinszahlungsdarlehen.
        If Zinsen_bis_Tilgung_Verrechnung_ComboBox.Text = "Auf Darlehen aufschlagen" And Darlehensart <> "Zinszahlungsdarlehen" Then Zinsen_aufschlagen = True
        If BRST_Zins_Verrechnung_ComboBox.Text = "Auf Darlehen aufschlagen" And Darlehensart <> "Zinszahlungsdarlehen" Then BRSTZ_aufschlagen = True
        'Time difference between full payout and Tilgungsbeginn
        Tage = (DateDiff(DateInterval.Month, Datum_Vollauszahlung, Tilgungsbeginn)) * 30
        'fix day difference
        If DatePart(DateInterval.Day, Datum_Vollauszahlung) = 31 And Tage > 0 Then Tage = Tage + 1
        ' The span is months times 30, minus the start day, plus the end day. A start on the 31st
        ' first gets one day back, so it counts like the 30th. Example: 31 January to 30 April
        ' gives 3 * 30 + 1 - 31 + 30 = 90.
        Tage = Tage - DatePart(DateInterval.Day, Datum_Vollauszahlung)
        Tage = Tage + DatePart(DateInterval.Day, Tilgungsbeginn)
        ' Splits the 30/360 day span into whole instalment periods of 360 / Ratenanzahl days
        ' plus leftover days. Example: payout on the 15th of March, Tilgungsbeginn on the 30th
        ' of June, Ratenanzahl 12. That gives 3 * 30 - 15 + 30 = 105 days, so Zinsperioden = 3 and
        ' Zinstage_Rest = 15.
        Zinsperioden = CInt(Fix(Tage / (360 / Ratenanzahl)))
        ' For the Ratenanzahl values handled below, 360 / Ratenanzahl is a whole number of days,
        ' so the remainder is exact before CInt.
        Zinstage_Rest = CInt(Tage - (Zinsperioden * 360) / Ratenanzahl)

        '160618 Bugfix 
        'zZ irregular dates at end of month 31st to 1st corrected
        'zZ 30.11. to 30.05. better -> systematic 30day counting
        'still 15.02-30.08. -> 180Tage like 16.02.-30.08. is correct in my understanding

        Select Case Ratenanzahl
            ' Ratenanzahl values not listed here match no case, so an exact multiple keeps a zero
            ' remainder.
            Case 12
                ' An exact multiple of the period leaves Zinstage_Rest = 0. One whole period is moved
                ' into Zinstage_Rest, so the row up to Ratenbeginn covers a full period instead of zero
                ' days. Example: 60 days at 12 gives Zinsperioden 1, Zinstage_Rest 30.
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 30
                    Zinsperioden = Zinsperioden - 1
                End If
            ' Same shift for Ratenanzahl 6, where a period is 60 days. The cases below do the same
            ' with 90, 180 and 360 days.
            Case 6
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 60
                    Zinsperioden = Zinsperioden - 1
                End If
            Case 4
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 90
                    Zinsperioden = Zinsperioden - 1
                End If
            Case 2
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 180
                    Zinsperioden = Zinsperioden - 1
                End If
            Case 1
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 360
                    Zinsperioden = Zinsperioden - 1
                End If
        End Select

        ' When commitment interest is compounded into the loan and starts no later than the first
        ' payout, the interest-date grid is anchored at the month end of BRSTZins_Datum. Otherwise
        ' it is anchored at the first payout. Bereitstellungsvorlauf is the whole months from that
        ' anchor to Tilgungsbeginn.
        If BRSTZins > 0 And BRSTZ_Zinseszins_CheckBox2.Checked = True And BRST_Zins_Verrechnung_ComboBox.Text = "Auf Darlehen aufschlagen" And BRSTZins_Datum <= CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, 0).Value) Then
            ' Days left in the month of BRSTZins_Datum. Startdatum becomes that month's last day.
            ' Example: the 10th of a 30-day month gives 20.
            tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, BRSTZins_Datum), DatePart(DateInterval.Month, BRSTZins_Datum)) - DatePart(DateInterval.Day, BRSTZins_Datum)
            Startdatum = DateAdd(DateInterval.Day, tagegesamt, BRSTZins_Datum)
            Bereitstellungsvorlauf = CInt(DateDiff(DateInterval.Month, Startdatum, Tilgungsbeginn))
        Else
            Startdatum = CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, 0).Value)
            Bereitstellungsvorlauf = CInt(DateDiff(DateInterval.Month, Startdatum, Tilgungsbeginn))
        End If

        Dim BRSTZ_verzinsen_Bool As Boolean
        ' Commitment interest earns interest itself only when its rate is positive, the compound
        ' box is ticked and the add-to-loan choice is made. Unlike BRSTZ_aufschlagen, this test
        ' doesn't look at Darlehensart.
        If BRSTZins > 0 And BRSTZ_Zinseszins_CheckBox2.Checked = True And BRST_Zins_Verrechnung_ComboBox.Text = "Auf Darlehen aufschlagen" Then
            BRSTZ_verzinsen_Bool = True
        Else
            BRSTZ_verzinsen_Bool = False
        End If

        Dim Zinseszins_Bool As Boolean
        ' Interest earns interest only when it is also added to the loan. Zinseszins_Bool decides
        ' whether each booked interest amount raises Zinsbasis.
        If Zins > 0 And Zinseszins_CheckBox3.Checked = True And Zinsen_bis_Tilgung_Verrechnung_ComboBox.Text = "Auf Darlehen aufschlagen" And Darlehensart <> "Zinszahlungsdarlehen" Then
            Zinseszins_Bool = True
        Else
            Zinseszins_Bool = False
        End If

        ' Gives the number of whole interest periods between the anchor and Tilgungsbeginn.
        ' Example: 14 months at Ratenanzahl 4 gives 14 / 12 * 4 = 4.67, truncated to 4.
        Zinstermine_bis_Tilgung = CInt(Fix(Bereitstellungsvorlauf / 12 * Ratenanzahl))

        tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, Tilgungsbeginn), DatePart(DateInterval.Month, Tilgungsbeginn))
        Dim Zinstermine_am_Monatsende As Boolean
        ' When Tilgungsbeginn is the last day of its month, every interest date is put on a month
        ' end.
        If tagegesamt - DatePart(DateInterval.Day, Tilgungsbeginn) = 0 Then
            Zinstermine_am_Monatsende = True
        Else
            Zinstermine_am_Monatsende = False
        End If
        ' The first interest date lies that many whole periods before Tilgungsbeginn, so all
        ' interest dates line up with it. If the anchor falls after that date, the first date
        ' moves one period forward. Example: Tilgungsbeginn 30 June with 4 periods at Ratenanzahl
        ' 4 gives 30 June of the year before.
        Erster_Zinstermin = DateAdd(DateInterval.Month, -(Zinstermine_bis_Tilgung * 12 / Ratenanzahl), Tilgungsbeginn)
        If Startdatum > Erster_Zinstermin Then Erster_Zinstermin = DateAdd(DateInterval.Month, 12 / Ratenanzahl, Erster_Zinstermin)
        ' Month arithmetic keeps the day number, or clips it to a shorter month, so a month-end
        ' date is pushed to that month's last day. Example: 30 June minus one month gives 30 May,
        ' moved to 31 May.
        If Zinstermine_am_Monatsende = True Then
            tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, Erster_Zinstermin), DatePart(DateInterval.Month, Erster_Zinstermin))
            tagegesamt = tagegesamt - DatePart(DateInterval.Day, Erster_Zinstermin)
            Erster_Zinstermin = DateAdd(DateInterval.Day, tagegesamt, Erster_Zinstermin)
        End If

        Dim MonateBis_Auszahlungstag As Integer = 0
        If BRSTZins > 0 Then
            ' Whole months from BRSTZins_Datum to the first payout. This is the number of monthly
            ' commitment rows the loop below writes.
            MonateBis_Auszahlungstag = CInt(DateDiff(DateInterval.Month, BRSTZins_Datum, CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, 0).Value)))

            '180516
            If MonateBis_Auszahlungstag > 60 Then
                ' More than 60 months is cut to 60. The picker is set to the 1st of the month 60
                ' months before the first payout, and BRSTZins_Datum takes that value for the rest
                ' of the run.
                MsgBox("Bereitstellungszinsdatum ist größer als 5 Jahre vor erster Auszahlung." & vbNewLine & "Bereitstellungsdatum wurde auf Maximalwert geändert" & vbNewLine & "Bitte prüfen Sie das Bereitstellungszinsdatum.", MsgBoxStyle.Information, "Achtung!")
                MonateBis_Auszahlungstag = 60
                BRSTZinsDateTimePicker.Value = DateAdd(DateInterval.Month, -MonateBis_Auszahlungstag, CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, 0).Value))
                ' Subtracting the day number and adding 1 moves the date to the 1st. Example: the
                ' 17th goes back 16 days.
                BRSTZinsDateTimePicker.Value = DateAdd(DateInterval.Day, -DatePart(DateInterval.Day, BRSTZinsDateTimePicker.Value) + 1, BRSTZinsDateTimePicker.Value)
                BRSTZins_Datum = BRSTZinsDateTimePicker.Value
            End If

            ' BRSTZ_Datum marks how far commitment interest has been charged. The loops below move
            ' it month by month and to each payout date.
            BRSTZ_Datum = BRSTZins_Datum
            ' A start after the first payout gives a negative count. Setting it to zero skips the
            ' monthly loop.
            If MonateBis_Auszahlungstag < 0 Then MonateBis_Auszahlungstag = 0
        End If

        Dim Zinstermin As Date
        Dim Zinstermin_Zähler As Integer = 0
        Dim Zinstermin_Zähler2 As Integer = 0
        Dim Zinsbasis_Auszahlung As Decimal
        Dim BRSTZ_Enddatum As Date
        Dim intLaufzeit_bis_Tilgung As Integer
        Dim BetragTilgung_pa As Decimal, BetragTilgung_rest As Decimal
        If BRSTZins > 0 Then
            ' Runs once for each month before the first payout. Zinstermin is the next interest
            ' date not yet booked, because Zinstermin_Zähler only advances when an interest-date
            ' row is written below.
            For i = 0 To MonateBis_Auszahlungstag - 1
                Zinstermin = DateAdd(DateInterval.Month, Zinstermin_Zähler * 12 / Ratenanzahl, Erster_Zinstermin)
                If Zinstermine_am_Monatsende = True Then
                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                    tagegesamt = tagegesamt - DatePart(DateInterval.Day, Zinstermin)
                    Zinstermin = DateAdd(DateInterval.Day, tagegesamt, Zinstermin)
                End If
                If i = 0 Then
                    ' The first month runs from BRSTZ_Datum to the 30th, so the 10th gives 21
                    ' days and the 31st gives 1. Later months always count 30 days. BRSTZ_Datum
                    ' is moved to the end of its month each time, so adding a month from the
                    ' 28th of February still lands on the 31st of March.
                    Tage = 30 - (DatePart(DateInterval.Day, BRSTZ_Datum)) + 1
                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 Then Tage = Tage + 1
                    BRSTZ_Datum = DateAdd(DateInterval.Day, tagegesamt, BRSTZ_Datum)
                Else
                    Tage = 30
                    BRSTZ_Datum = DateAdd(DateInterval.Month, 1, BRSTZ_Datum)
                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                    BRSTZ_Datum = DateAdd(DateInterval.Day, tagegesamt, BRSTZ_Datum)
                End If

                ' Before the first payout nothing has been paid out, so the whole Darlehenskapital
                ' is the base. Dividing by 36000 turns the percent rate into a daily rate on a
                ' 360-day year. Example: 100000 at 3 % for 30 days gives 250.
                BetragBRSTZ = Math.Round(Darlehenskapital * BRSTZins * Tage / 36000, 2, MidpointRounding.AwayFromZero)
                BRSZins_Betrag += BetragBRSTZ 'Bereitstellungszinsen Gesamt
                ZinsenbisTilgung += BetragBRSTZ
                BetragGesamt += BetragBRSTZ
                ' An amount added to the loan also goes into BRSZ_Zuzuschlagen. That total is
                ' later taken back out of Zinsbasis when commitment interest isn't compounded.
                If BRSTZ_aufschlagen = True Then
                    'Neu 170409
                    BRSZ_Zuzuschlagen += BetragBRSTZ
                    Darlehensstand += BetragBRSTZ
                End If
                If BRSTZ_verzinsen_Bool = True Then
                    ''Neu 170409
                    Zinsbasis += BetragBRSTZ
                End If

                If BetragBRSTZ > 0 Then
                    BRSTZ_Text = FormatCurrency(BetragBRSTZ) & " BRSTZ für " & CStr(Tage) & " Tage auf " & FormatCurrency(Darlehenskapital) & ". "
                    If BRSTZ_aufschlagen = True Then
                        BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                    End If
                Else
                    BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                End If
                ' -999 marks a pre-repayment row, whose real number is set once all such rows
                ' exist. The columns follow the instalment rows: number, date, capital, interest,
                ' repayment, remaining debt, running total, total repayment, text. Here the
                ' balance fills both debt columns and both repayment columns are 0.
                DataGridView1.Rows.Insert(count, -999, BRSTZ_Datum, Darlehensstand, BetragBRSTZ, 0, Darlehensstand, BetragGesamt, 0, BRSTZ_Text)
                count = count + 1

                'Zinseszinsberechnungen für Zinstermin (Bereitstellungszinsen bis Zinstermin mit Zinsen verzinsen)

                If BRSTZ_verzinsen_Bool = True Then
                    ' Interest on this month's commitment interest runs from the month end just
                    ' reached to the next interest date. Days are counted with the same 30/360
                    ' rule used for Tage at the start.
                    Tage = DateDiff(DateInterval.Month, BRSTZ_Datum, Zinstermin) * 30
                    'fix day difference
                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then Tage = Tage + 1
                    Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                    Tage = Tage + DatePart(DateInterval.Day, Zinstermin)
                    BetragZinsen = Math.Round(BetragBRSTZ * Zins * Tage / 36000, 2, MidpointRounding.AwayFromZero)
                    Zins_Text = "Zinsen auf Bereitstellungszinsen bis nächstem Zinstermin " & FormatCurrency(BetragZinsen) _
                    & " für " & CStr(Tage) & " Tage auf " & FormatCurrency(BetragBRSTZ)
                    If Zinsen_aufschlagen = True Then
                        Zins_Text = Zins_Text & " werden dem Darlehen am Zinstermin zugeschlagen. "
                        ''Neu 170409
                        Zins_Zuzuschlagen += BetragZinsen
                        Darlehensstand += BetragZinsen
                    End If
                    If Zinseszins_Bool = True Then Zinsbasis += BetragZinsen
                    ''Neu 170409
                    ZinsenbisTilgung += BetragZinsen
                    BetragGesamt += BetragZinsen
                    DataGridView1.Rows.Insert(count, -999, BRSTZ_Datum, Darlehensstand, BetragZinsen, 0, Darlehensstand, BetragGesamt, 0, Zins_Text)
                    count = count + 1
                End If

                'Zinseszinsberechnung, falls Datum als Zinstermin (Bereitstellungszinsen bis Zinstermin mit Zinsen verzinsen)
                If DateAdd(DateInterval.Month, 1, BRSTZ_Datum) >= Zinstermin And BRSTZ_verzinsen_Bool = True Then

                    ' Zins * 12 / Ratenanzahl / 12 / 100 is the rate for one period. The
                    ' interest on the commitment interest computed just above has its own row.
                    BetragZinsen = Math.Round(Zinsbasis * Zins * 12 / Ratenanzahl / 12 / 100, 2, MidpointRounding.AwayFromZero)
                    Zins_Text = "Zinsen bis zum nächsten Zinstermin " & FormatCurrency(BetragZinsen) & " für " & CStr(360 / Ratenanzahl) & " Tage auf " & FormatCurrency(Zinsbasis)
                    If Zinsen_aufschlagen = True Then
                        ''Neu 170409
                        Zins_Zuzuschlagen += BetragZinsen
                        Zins_Text = Zins_Text & " werden dem Darlehen zugeschlagen."
                        Darlehensstand += BetragZinsen
                    End If
                    ''Neu 170409
                    ZinsenbisTilgung += BetragZinsen
                    BetragGesamt += BetragZinsen
                    If Zinseszins_Bool = True Then Zinsbasis += BetragZinsen
                    DataGridView1.Rows.Insert(count, -999, Zinstermin, Darlehensstand, BetragZinsen, 0, Darlehensstand, BetragGesamt, 0, Zins_Text)
                    count = count + 1
                    Zinstermin_Zähler = Zinstermin_Zähler + 1
                End If
                ' Texts are cleared so nothing carries into the next month's rows.
                Zins_Text = ""
                BRSTZ_Text = ""
            Next i

            ' BRSTZ_Datum ends on a month end. The next day, the first of the following month,
            ' is where the next commitment span starts.
            If MonateBis_Auszahlungstag > 0 Then BRSTZ_Datum = DateAdd(DateInterval.Day, 1, BRSTZ_Datum)
        End If

        ' Covers all payouts except the last, which is booked after this loop with interest up to
        ' Ratenbeginn. With a single payout the loop runs zero times and i stays 0.
        For i = 0 To Anzahl_Auszahlungen - 2
            Dim Auszahlung_erfasst As Boolean = False
            Dim Auszahlungstag_überschritten As Boolean = False
            ' Runs over interest dates, skipping the Zinstermin_Zähler + Zinstermin_Zähler2 dates
            ' already booked.
            For j = (Zinstermin_Zähler + Zinstermin_Zähler2) To Zinstermine_bis_Tilgung
                ' Interest date j is counted from Erster_Zinstermin and snapped to a month end in
                ' the same way as the first one.
                Zinstermin = DateAdd(DateInterval.Month, j * 12 / Ratenanzahl, Erster_Zinstermin)
                If Zinstermine_am_Monatsende = True Then
                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                    tagegesamt = tagegesamt - DatePart(DateInterval.Day, Zinstermin)
                    Zinstermin = DateAdd(DateInterval.Day, tagegesamt, Zinstermin)
                End If

                ' The first interest date after the last payout is still handled. Reaching a
                ' second one ends the date loop for this payout.
                If Zinstermin > CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, Anzahl_Auszahlungen - 1).Value) Then
                    If Auszahlungstag_überschritten = True Then Exit For
                    Auszahlungstag_überschritten = True
                End If

                ' Auszahlung_erfasst limits the payout row to one: the first interest
                ' date on or after the payout date.
                If CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) <= Zinstermin And Auszahlung_erfasst = False Then

                    BRSTZ_Text = ""
                    ' Auszahlungen_bisher is only advanced inside this branch, since only
                    ' commitment interest uses it.
                    If BRSTZins > 0 Then
                        BetragBRSTZ = 0
                        Tage = 0
                        ' Commitment interest for the part of the month up to this payout,
                        ' counted as payout day minus the day of BRSTZ_Datum. Example: from the
                        ' 1st to the 15th gives 14 days.
                        If DateDiff(DateInterval.Day, BRSTZins_Datum, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) > 0 Then
                            If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then Tage = Tage + 1
                            Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                            Tage = Tage + DatePart(DateInterval.Day, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value)
                        End If
                        ' The base is the capital not yet paid out. It is computed before this
                        ' payout is added to Auszahlungen_bisher, so later spans use a
                        ' smaller base.
                        BetragBRSTZ = Math.Round((Darlehenskapital - Auszahlungen_bisher) * BRSTZins * Tage / 36000, 2, MidpointRounding.AwayFromZero)
                        'bis zum nächsten Tilgungstermin
                        BRSZins_Betrag = BRSZins_Betrag + BetragBRSTZ
                        If BRSTZ_aufschlagen = True Then
                            ''Neu 170409
                            BRSZ_Zuzuschlagen += BetragBRSTZ
                            Darlehensstand += BetragBRSTZ
                        End If
                        If DateDiff(DateInterval.Day, BRSTZins_Datum, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) > 0 Then
                            ' The next commitment span starts at this payout date.
                            BRSTZ_Datum = AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value
                            If BetragBRSTZ > 0 Then
                                BRSTZ_Text = FormatCurrency(BetragBRSTZ) & " BRSTZ für " & CStr(Tage) & " Tage auf " & FormatCurrency(Darlehenskapital - Auszahlungen_bisher) & ". "
                                If BRSTZ_aufschlagen = True Then
                                    BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                                End If
                            Else
                                BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                            End If

                        End If
                        Auszahlungen_bisher = Auszahlungen_bisher + AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value
                    End If

                    ' An interest date past Tilgungsbeginn is cut back to it, so a payout's
                    ' interest never runs beyond the start of repayment.
                    If Zinstermin >= Tilgungsbeginn Then Zinstermin = Tilgungsbeginn

                    ' A payout that falls on an interest date would give zero days, so its
                    ' interest runs to the following date, j + 1, also snapped to a month end. j
                    ' itself isn't changed.
                    If Zinstermin = CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) And CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) <> Tilgungsbeginn Then
                        Zinstermin = DateAdd(DateInterval.Month, (j + 1) * 12 / Ratenanzahl, Erster_Zinstermin)

                        If Zinstermine_am_Monatsende = True Then
                            tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                            tagegesamt = tagegesamt - DatePart(DateInterval.Day, Zinstermin)
                            Zinstermin = DateAdd(DateInterval.Day, tagegesamt, Zinstermin)
                        End If
                    End If

                    ' Counts 30/360 days from the payout to the interest date with the same rule
                    ' as at the start. Example: a payout on 15 May with the interest date 30 June
                    ' gives 1 * 30 - 15 + 30 = 45 days.
                    Tage = DateDiff(DateInterval.Month, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value, Zinstermin) * 30
                    If DatePart(DateInterval.Day, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) = 31 And Tage > 0 Then Tage = Tage + 1
                    Tage = Tage - DatePart(DateInterval.Day, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value)
                    Tage = Tage + DatePart(DateInterval.Day, Zinstermin)

                    ' The payout is added to the balance before Zinsbasis is rebuilt from it.
                    Darlehensstand += AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value

                    ' Zinsbasis_Auszahlung is the base for the interest from this payout to the
                    ' interest date: the payout amount, plus its commitment interest when that
                    ' interest is compounded into the loan.
                    Zinsbasis_Auszahlung = AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value

                    ' Zinsbasis is the base for later period interest. It is everything added to
                    ' the loan so far, minus capitalized commitment interest and capitalized
                    ' interest unless each is compounded.
                    If BRSTZ_verzinsen_Bool = True Then
                        Zinsbasis = Darlehensstand
                        Zinsbasis_Auszahlung = Zinsbasis_Auszahlung + BetragBRSTZ
                    Else
                        Zinsbasis = Darlehensstand - BRSZ_Zuzuschlagen
                    End If

                    If Zinseszins_Bool = False Then
                        'Neu 170409
                        Zinsbasis = Zinsbasis - Zins_Zuzuschlagen
                    End If

                    ' Only this payout's amount earns interest for the part period. The older
                    ' balance gets its interest at the interest date through Zinsbasis. Example:
                    ' 20000 at 6 % for 45 days gives 150.
                    BetragZinsen = Math.Round((Zinsbasis_Auszahlung * Zins * Tage / 36000), 2, MidpointRounding.AwayFromZero)

                    Zins_Text = "Zinsen bis zum nächsten Zinstermin " & FormatCurrency(BetragZinsen) & " für " & CStr(Tage) & " Tage auf " & FormatCurrency(Zinsbasis_Auszahlung)
                    If Zinsen_aufschlagen = True Then
                        ''Neu 170409
                        Zins_Zuzuschlagen += BetragZinsen
                        Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen."
                        Darlehensstand += BetragZinsen
                    End If
                    If Zinseszins_Bool = True Then Zinsbasis = Zinsbasis + BetragZinsen
                    ''Neu 170409
                    ZinsenbisTilgung += BetragZinsen + BetragBRSTZ
                    BetragGesamt += BetragZinsen + BetragBRSTZ
                    ' Kreditgebührbetrag and Restschuldvers_Betrag enter the running total with
                    ' the first payout row. When there is only one payout, this happens after the
                    ' loop instead.
                    If i = 0 Then
                        BetragGesamt += Kreditgebührbetrag + Restschuldvers_Betrag
                    End If
                    ' Disagio is a plain share of the payout. Agio is taken as the share contained
                    ' in an amount that already includes it. Example: 10000 at 2 % gives a Disagio
                    ' of 200 and an Agio of 10000 * 2 / 102 = 196.08.
                    Disagio_Betrag = Math.Round(AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value * Disagio_in__NumericUpDown.Value / 100, 2, MidpointRounding.AwayFromZero)
                    Agio_Betrag = Math.Round(AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value * Agio_in__NumericUpDown.Value / (100 + Agio_in__NumericUpDown.Value), 2, MidpointRounding.AwayFromZero)
                    BetragGesamt += Agio_Betrag + Disagio_Betrag
                    DataGridView1.Rows.Insert(count, -999, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value, Darlehensstand, BetragZinsen + BetragBRSTZ, 0, Darlehensstand, BetragGesamt, 0, BRSTZ_Text & Zins_Text)
                    Auszahlung_erfasst = True
                    count = count + 1
                End If

                ' Commitment rows between two payouts are written only when the next payout falls
                ' in a different month from this one.
                If DateDiff(DateInterval.Month, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i + 1).Value) <> 0 Then
                    '^^^NEU 160529 Filter added
                    BRSTZ_Text = ""

                    If BRSTZins > 0 Then
                        BetragBRSTZ = 0
                        Tage = 0
                        ' When the next payout is on or after the interest date, the commitment
                        ' span ends on the 1st of the interest date's month (its day minus its day
                        ' number plus 1). Otherwise the span ends at the next payout.
                        If CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i + 1).Value) >= Zinstermin Then
                            Tage = DatePart(DateInterval.Day, Zinstermin)
                            BRSTZ_Enddatum = DateAdd(DateInterval.Day, -Tage + 1, Zinstermin)
                        Else
                            BRSTZ_Enddatum = AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i + 1).Value
                        End If
                        If DateDiff(DateInterval.Day, BRSTZins_Datum, BRSTZ_Enddatum) > 0 Then
                            ' One commitment row is written per month.
                            Monate_bis_Zahlung = DateDiff(DateInterval.Month, BRSTZ_Datum, BRSTZ_Enddatum)
                            ' Uses the same month stepping as the loop before the first payout,
                            ' with each month ending on a month end.
                            For monat = 0 To Monate_bis_Zahlung - 1
                                If monat = 0 Then
                                    Tage = 30 - (DatePart(DateInterval.Day, BRSTZ_Datum)) + 1
                                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 Then Tage = Tage + 1
                                    BRSTZ_Datum = DateAdd(DateInterval.Day, tagegesamt, BRSTZ_Datum)
                                Else
                                    Tage = 30
                                    BRSTZ_Datum = DateAdd(DateInterval.Month, 1, BRSTZ_Datum)
                                    tagegesamt = DateTime.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                                    BRSTZ_Datum = DateAdd(DateInterval.Day, tagegesamt, BRSTZ_Datum)
                                End If

                                ' The base is the capital still not paid out, which already
                                ' excludes the payout booked above.
                                BetragBRSTZ = Math.Round((Darlehenskapital - Auszahlungen_bisher) * BRSTZins * Tage / 36000, 2, MidpointRounding.AwayFromZero)

                                BRSZins_Betrag = BRSZins_Betrag + BetragBRSTZ
                                If BRSTZ_aufschlagen = True Then
                                    ''Neu 170409
                                    BRSZ_Zuzuschlagen += BetragBRSTZ
                                    Darlehensstand += BetragBRSTZ
                                End If

                                ' Zinsbasis is rebuilt here as well, so a following interest-date
                                ' row sees this month's commitment interest whenever that interest
                                ' is compounded.
                                If BRSTZ_verzinsen_Bool = True Then
                                    Zinsbasis = Darlehensstand
                                Else
                                    Zinsbasis = Darlehensstand - BRSZ_Zuzuschlagen
                                End If

                                If Zinseszins_Bool = False Then
                                    '170409
                                    Zinsbasis = Zinsbasis - Zins_Zuzuschlagen
                                End If

                                ''Neu 170409
                                ZinsenbisTilgung = ZinsenbisTilgung + BetragBRSTZ
                                BetragGesamt += BetragBRSTZ

                                If BetragBRSTZ > 0 Then
                                    BRSTZ_Text = FormatCurrency(BetragBRSTZ) & " BRSTZ für " & CStr(Tage) & " Tage auf " & FormatCurrency(Darlehenskapital - Auszahlungen_bisher) & ". "
                                    If BRSTZ_aufschlagen = True Then
                                        BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                                    End If
                                Else
                                    BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                                End If

                                DataGridView1.Rows.Insert(count, -999, BRSTZ_Datum, Darlehensstand, BetragBRSTZ, 0, Darlehensstand, BetragGesamt, 0, BRSTZ_Text)
                                count = count + 1

                                'Zinseszinsberechnungen für Neueinstieg nach bereits erfolgten Auszahlungen - wenn Zinseszinsberechnung auf Darlehen aufgeschlagen ist
                                If BRSTZ_verzinsen_Bool = True Then
                                    Tage = DateDiff(DateInterval.Month, BRSTZ_Datum, Zinstermin) * 30
                                    'fix day difference
                                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then Tage = Tage + 1
                                    Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                                    Tage = Tage + DatePart(DateInterval.Day, Zinstermin)

                                    BetragZinsen = Math.Round(BetragBRSTZ * Zins * Tage / 36000, 2, MidpointRounding.AwayFromZero)
                                    Zins_Text = "Zinsen auf Bereitstellungszinsen bis nächstem Zinstermin " & FormatCurrency(BetragZinsen) _
                                    & " für " & CStr(Tage) & " Tage auf " & FormatCurrency(BetragBRSTZ)
                                    If Zinsen_aufschlagen = True Then
                                        Zins_Text = Zins_Text & " werden dem Darlehen am Zinstermin zugeschlagen. "
                                        ''Neu 170409
                                        Zins_Zuzuschlagen += BetragZinsen
                                        Darlehensstand += BetragZinsen
                                    End If
                                    If Zinseszins_Bool = True Then Zinsbasis += BetragZinsen
                                    ''170409
                                    ZinsenbisTilgung = ZinsenbisTilgung + BetragZinsen
                                    BetragGesamt += BetragZinsen
                                    DataGridView1.Rows.Insert(count, -999, BRSTZ_Datum, Darlehensstand, BetragZinsen, 0, Darlehensstand, BetragGesamt, 0, Zins_Text)
                                    count = count + 1
                                End If
                            Next monat
                            ' Steps from the last month end to the 1st of the next month, where
                            ' the next commitment span begins.
                            If Monate_bis_Zahlung > 0 Then BRSTZ_Datum = DateAdd(DateInterval.Day, 1, BRSTZ_Datum)
                        End If
                    End If
                End If

                'TilgungsfreieZinsen
                If CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) < Zinstermin And CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i + 1).Value) >= Zinstermin And Zinstermin < Tilgungsbeginn AndAlso (Zinstermin > letztesDatum And Zinstermin > CDate(AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, 0).Value)) Then
                    ' One period's interest. Example: 50000 at 6 % with Ratenanzahl 12 gives 50000
                    ' * 6 / 12 / 100 = 250.
                    BetragZinsen = Math.Round((Zinsbasis * Zins / Ratenanzahl / 100), 2, MidpointRounding.AwayFromZero)
                    Zins_Text = "Zinsen am Zinstermin " & FormatCurrency(BetragZinsen) & " für " & CStr(360 / Ratenanzahl) & " Tage auf " & FormatCurrency(Zinsbasis) & "."
                    If Zinsen_aufschlagen = True Then
                        ''Neu 170409
                        Zins_Zuzuschlagen = Zins_Zuzuschlagen + BetragZinsen
                        Darlehensstand += BetragZinsen
                        Zins_Text = Zins_Text + " Wurden dem Darlehen zugeschlagen."
                    End If
                    If Zinseszins_Bool = True Then
                        Zinsbasis = Zinsbasis + BetragZinsen
                    End If
                    ''Neu 170409
                    ZinsenbisTilgung = ZinsenbisTilgung + BetragZinsen
                    BetragGesamt = BetragGesamt + BetragZinsen
                    DataGridView1.Rows.Insert(count, -999, Zinstermin, Darlehensstand, BetragZinsen, 0, Darlehensstand, BetragGesamt, 0, Zins_Text)
                    count = count + 1
                    letztesDatum = Zinstermin
                    ' Zinstermin_Zähler2 advances so the next payout's date loop starts after the
                    ' dates booked here.
                    Zinstermin_Zähler2 = Zinstermin_Zähler2 + 1
                End If

            Next j

        Next i

        ' i now equals Anzahl_Auszahlungen - 1, the last payout. It is booked here with interest
        ' up to Ratenbeginn instead of up to the next interest date.
        BRSTZ_Text = ""
        BetragBRSTZ = 0
        Tage = 0
        ' Commitment interest for the last payout uses the day-of-month difference from
        ' BRSTZ_Datum to the payout, on the capital not yet paid out. Example: from the 1st to the
        ' 20th gives 19 days.
        If BRSTZins > 0 AndAlso DateDiff(DateInterval.Day, BRSTZins_Datum, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value) > 0 Then
            Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
            Tage = Tage + DatePart(DateInterval.Day, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value)

            BetragBRSTZ = Math.Round((Darlehenskapital - Auszahlungen_bisher) * BRSTZins * Tage / 36000, 2, MidpointRounding.AwayFromZero)
            BRSZins_Betrag = BRSZins_Betrag + BetragBRSTZ
            If BRSTZ_aufschlagen = True Then
                ''Neu 170409
                BRSZ_Zuzuschlagen += BetragBRSTZ
                Darlehensstand += BetragBRSTZ
            End If
            If BetragBRSTZ > 0 Then
                BRSTZ_Text = FormatCurrency(BetragBRSTZ) & " BRSTZ für " & CStr(Tage) & " Tage auf " & FormatCurrency(Darlehenskapital - Auszahlungen_bisher) & ". "
                If BRSTZ_aufschlagen = True Then
                    BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                End If
            Else
                BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
            End If
        End If

        ' i is 0 here only when there is a single payout, and then this row carries the fees. With
        ' more payouts, the fees were already added at the first payout row.
        If i = 0 Then
            BetragGesamt = BetragGesamt + (Kreditgebührbetrag + Restschuldvers_Betrag)
        End If

        Darlehensstand = Darlehensstand + AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value
        Zinsbasis_Auszahlung = AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value

        If BRSTZ_verzinsen_Bool = True Then
            Zinsbasis = Darlehensstand
            Zinsbasis_Auszahlung = Zinsbasis_Auszahlung + BetragBRSTZ
        Else
            Zinsbasis = Darlehensstand - BRSZ_Zuzuschlagen
        End If

        If Zinseszins_Bool = False Then
            Zinsbasis = Zinsbasis - Zins_Zuzuschlagen
        End If

        ' Interest from the last payout to Ratenbeginn runs for Zinstage_Rest days, the leftover
        ' of the 30/360 span from Datum_Vollauszahlung computed at the start. Example: 100000 at 6
        ' % for 15 days gives 250.
        BetragZinsen = Math.Round((Zinsbasis_Auszahlung * Zins * Zinstage_Rest / 36000), 2, MidpointRounding.AwayFromZero)
        Zins_Text = "Zinsen bis Ratenbeginn " & FormatCurrency(BetragZinsen) & " für " & CStr(Zinstage_Rest) & " Tage auf " & FormatCurrency(Zinsbasis_Auszahlung)
        If Zinsen_aufschlagen = True Then
            Zins_Zuzuschlagen = Zins_Zuzuschlagen + BetragZinsen
            Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen. "
            Darlehensstand += BetragZinsen
        End If
        If Zinseszins_Bool = True Then
            Zinsbasis += BetragZinsen
        End If
        ''NEU 170409 BRTZ
        ZinsenbisTilgung += BetragZinsen + BetragBRSTZ

        Disagio_Betrag = Math.Round(AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value * Disagio_in__NumericUpDown.Value / 100, 2, MidpointRounding.AwayFromZero)
        Agio_Betrag = Math.Round(AuszahlungenDataGridView2(DGV1_Auszahlungsbetrag.Index, i).Value * Agio_in__NumericUpDown.Value / (100 + Agio_in__NumericUpDown.Value), 2, MidpointRounding.AwayFromZero)

        ' This row's running total includes the Agio and Disagio of the last payout as well as its
        ' interest.
        BetragGesamt += BetragZinsen + BetragBRSTZ + Agio_Betrag + Disagio_Betrag

        DataGridView1.Rows.Insert(count, -999, AuszahlungenDataGridView2(DGV1_Auszahlungstag.Index, i).Value, Darlehensstand, BetragZinsen + BetragBRSTZ, 0, Darlehensstand, BetragGesamt, 0, BRSTZ_Text & Zins_Text)
        count = count + 1
        ' TilgungsplanOffset now counts the rows written so far. The interest-only periods below
        ' are added to it.
        TilgungsplanOffset = count

        'Tilgungsfreie Monate
        Datum = DateAdd(DateInterval.Month, ((Zinsperioden * 12 / Ratenanzahl) * (-1)), Tilgungsbeginn)

        ' Example: 6 % at Ratenanzahl 12 gives 0.005.
        Zinssatz_Intervall = Zins / Ratenanzahl / 100
        ' The grid is grown by Zinsperioden empty rows, which the loop fills with SetValues
        ' instead of Insert.
        TilgungsplanOffset += Zinsperioden
        DataGridView1.RowCount = TilgungsplanOffset
        For j = 0 To Zinsperioden - 1
            BetragZinsen = Math.Round((Zinsbasis * Zinssatz_Intervall), 2, MidpointRounding.AwayFromZero)
            Zins_Text = "Zinszahlung für " & CStr(12 / Ratenanzahl * 30) & " Tage auf " & FormatCurrency(Zinsbasis)
            If Zinsen_aufschlagen = True Then Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen. "
            ' Datum is Tilgungsbeginn minus Zinsperioden periods, so the rows fall on Datum, then
            ' one period later and so on, the last one period before Tilgungsbeginn. Example:
            ' Tilgungsbeginn 30 June, Zinsperioden 3 and Ratenanzahl 12 give 30 March, 30 April
            ' and 30 May. These dates aren't moved to a month end.
            Zinsdatum = DateAdd(DateInterval.Month, 12 / Ratenanzahl * (j), Datum)
            BetragGesamt += BetragZinsen
            ZinsenbisTilgung = ZinsenbisTilgung + BetragZinsen
            If Zinsen_aufschlagen = True Then
                Zins_Zuzuschlagen += BetragZinsen
                Darlehensstand += BetragZinsen
            End If
            If Zinseszins_Bool = True Then
                Zinsbasis += BetragZinsen
            End If

            ' Index j + TilgungsplanOffset - Zinsperioden places row j right after the rows
            ' written before this loop.
            DataGridView1.Rows(j + TilgungsplanOffset - Zinsperioden).SetValues(-999, Zinsdatum, Darlehensstand, BetragZinsen, 0, Darlehensstand, BetragGesamt, Gesamttilgung, Zins_Text)
        Next j

        ' Every pre-repayment row gets a number that counts up to 0 at the last one. Example:
        ' TilgungsplanOffset 5 gives -4, -3, -2, -1 and 0, and instalments then start at 1.
        For i = 0 To TilgungsplanOffset - 1
            DataGridView1(DGV0_lfdNr.Index, i).Value = -TilgungsplanOffset + i + 1
        Next
        ' Repayment starts from the balance built up before it, including any interest and
        ' commitment interest added to the loan.
        Kapital = Darlehensstand
        Laufzeit_bis_Tilgung = Raten_bis_Tilgung(Kapital, Zins, Tilgung, Restdarlehen)
        ' The instalment count from Raten_bis_Tilgung is rounded to four places before rounding
        ' up. So 120.00004 gives 120 rather than 121, while 120.3 gives 121.
        intLaufzeit_bis_Tilgung = CInt(Math.Ceiling(Math.Round(Laufzeit_bis_Tilgung, 4, MidpointRounding.AwayFromZero)))

        ' One row per instalment follows the pre-repayment rows, and ZahlungsZahl - 1 is the index
        ' of the final instalment.
        DataGridView1.RowCount = intLaufzeit_bis_Tilgung + TilgungsplanOffset

        ZahlungsZahl = DataGridView1.RowCount
        setzeSlider(intLaufzeit_bis_Tilgung)
        ' Same month-end test as Zinstermine_am_Monatsende. When it is set, each instalment date
        ' is pushed to the last day of its month.
        If DateTime.DaysInMonth(Year(Tilgungsbeginn), Month(Tilgungsbeginn)) = Tilgungsbeginn.Day Then Raten_am_Monatsende = True

        Dim Tilgung_Text As String
        Dim Rückzahlungstext As String = ""
        If Darlehensart = "Tilgungsdarlehen" Then
            ' For a Tilgungsdarlehen the repayment share is fixed from the first instalment: the
            ' entered rate minus the first period's interest. Interest then falls each period
            ' while the share stays the same. Example: 750 on 100000 at 0.005 per period gives 750
            ' - 500 = 250.
            Tilgungsanteil = Math.Round(RateUpDown1.Value, 2, MidpointRounding.AwayFromZero) - Math.Round(Kapital * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
            For i = TilgungsplanOffset To ZahlungsZahl - 1

                ' Every instalment except the last repays the fixed share.
                If i < ZahlungsZahl - 1 Then

                    BetragZinsen = Math.Round(Kapital * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
                    BetragGesamt += BetragZinsen
                    Restschuld = Kapital - Tilgungsanteil
                    Gesamttilgung = Gesamttilgung + Tilgungsanteil
                Else

                    BetragZinsen = Math.Round(Kapital * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
                    BetragGesamt += BetragZinsen
                    ' The last instalment repays down to Restdarlehen, leaving exactly that amount
                    ' as remaining debt.
                    Tilgungsanteil = Kapital - Restdarlehen
                    Gesamttilgung = Gesamttilgung + Tilgungsanteil
                    Restschuld = Kapital - Tilgungsanteil
                    If Restdarlehen > 0 Then Rückzahlungstext = "Das restliche Darlehen von " & FormatCurrency(Restdarlehen) & " ist zum nächsten Tilgungs-/Zinstermin zurückzuzahlen. "
                End If
                ' Instalment k falls k periods after Tilgungsbeginn and is moved to the month end
                ' when Tilgungsbeginn is one. Example: Tilgungsbeginn 31 January, monthly, gives
                ' 31 January, the last day of February, then 31 March.
                Zinsdatum = DateAdd(DateInterval.Month, (i - TilgungsplanOffset) * 12 / Ratenanzahl, Tilgungsbeginn)
                If Raten_am_Monatsende = True Then
                    tagegesamt = DateTime.DaysInMonth(Year(Zinsdatum), Month(Zinsdatum))
                    tagegesamt = tagegesamt - Zinsdatum.Day
                    Zinsdatum = DateAdd(DateInterval.Day, tagegesamt, Zinsdatum)
                End If
                ' Example: a repayment of 250 at Ratenanzahl 12 on 100000 gives 3 % a year.
                BetragTilgung_pa = (Tilgungsanteil * Ratenanzahl) / Darlehenskapital
                BetragTilgung_rest = Tilgungsanteil / Kapital
                Tilgung_Text = "Tilgung ist bei " & Format(BetragTilgung_pa, "0.000000%") & " p.a. des Darlehenskapitals und " & Format(BetragTilgung_rest, "0.000000%") & "  der Restschuld"
                ' Instalment rows are numbered from 1. The capital column holds the balance before
                ' this instalment.
                DataGridView1.Rows.Item(i).SetValues(i - TilgungsplanOffset + 1, Zinsdatum, Kapital, BetragZinsen, Tilgungsanteil, Restschuld, BetragGesamt, Gesamttilgung, Rückzahlungstext & Tilgung_Text)
                Kapital = Restschuld
            Next i

        Else
            'Zinszahlungsdarlehen und Annuitätsdarlehen
            Tilgung_Text = ""
            ' Restschuld starts at Kapital so that the cap below already applies to the first
            ' instalment.
            Restschuld = Kapital
            For i = TilgungsplanOffset To ZahlungsZahl - 1

                If i < ZahlungsZahl - 1 Then

                    BetragZinsen = Math.Round(Kapital * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
                    BetragGesamt += BetragZinsen
                    ' The instalment is the fixed Rate, and the part that isn't interest is
                    ' repayment. The repayment is capped at the remaining debt, so Restschuld
                    ' doesn't drop below zero.
                    Tilgungsanteil = Math.Round(Rate, 2, MidpointRounding.AwayFromZero) - BetragZinsen
                    If Tilgungsanteil > Restschuld Then Tilgungsanteil = Restschuld
                    Restschuld = Kapital - Tilgungsanteil
                    BetragTilgung_pa = (Tilgungsanteil * Ratenanzahl) / Darlehenskapital
                    ' Guards the division when the debt is already 0.
                    If Kapital > 0 Then
                        BetragTilgung_rest = Tilgungsanteil / Kapital
                    Else
                        BetragTilgung_rest = 0
                    End If

                    If Darlehensart <> "Zinszahlungsdarlehen" Then Tilgung_Text = "Tilgung ist bei " & Format(BetragTilgung_pa, "0.000000%") & " p.a. des Darlehenskapitals und " & Format(BetragTilgung_rest, "0.000000%") & "  der Restschuld"
                    Gesamttilgung = Gesamttilgung + Tilgungsanteil
                Else

                    BetragZinsen = Math.Round(Kapital * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
                    BetragGesamt += BetragZinsen

                    '160810
                    If Darlehensart = "Zinszahlungsdarlehen" Then
                        Tilgungsanteil = 0
                        Rückzahlungstext = "Das Darlehen von " & FormatCurrency(Restschuld) & " ist zum nächsten Tigungs-/Zinstermin zurückzuzahlen. "

                    Else
                        Restschuld = 0
                        Tilgungsanteil = Kapital
                        ' A positive Restdarlehen is stated as included in this final repayment.
                        If Restdarlehen > 0 Then
                            Rückzahlungstext = "Rückzahlung des Restdarlehens von " & FormatCurrency(Restdarlehen) & " enthalten. "
                        Else
                            Rückzahlungstext = "Das restliche Darlehen von " & FormatCurrency(Kapital) & " ist zum nächsten Tilgungs-/Zinstermin zurückzuzahlen. "
                        End If

                    End If

                    BetragTilgung_pa = (Tilgungsanteil * Ratenanzahl) / Darlehenskapital
                    If Kapital > 0 Then
                        BetragTilgung_rest = Tilgungsanteil / Kapital
                    Else
                        BetragTilgung_rest = 0
                    End If

                    If Darlehensart <> "Zinszahlungsdarlehen" Then Tilgung_Text = "Tilgung ist bei " & Format(BetragTilgung_pa, "0.000000%") & " p.a. des Darlehenskapitals und " & Format(BetragTilgung_rest, "0.000000%") & "  der Restschuld"

                    Gesamttilgung = Gesamttilgung + Tilgungsanteil
                    Restschuld = Kapital - Tilgungsanteil
                End If
                Zinsdatum = DateAdd(DateInterval.Month, (i - TilgungsplanOffset) * 12 / Ratenanzahl, Tilgungsbeginn)
                If Raten_am_Monatsende = True Then
                    tagegesamt = DateTime.DaysInMonth(Year(Zinsdatum), Month(Zinsdatum))
                    tagegesamt = tagegesamt - Zinsdatum.Day
                    Zinsdatum = DateAdd(DateInterval.Day, tagegesamt, Zinsdatum)
                End If
                DataGridView1.Rows.Item(i).SetValues(i - TilgungsplanOffset + 1, Zinsdatum, Kapital, BetragZinsen, Tilgungsanteil, Restschuld, BetragGesamt, Gesamttilgung, Rückzahlungstext & Tilgung_Text)
                Kapital = Restschuld
            Next i

        End If

        ' MakeChart and MakeInfoText run only after the grid is complete and isLoading is False.
        isLoading = False

        MakeChart()
        MakeInfoText()

        ToolStripStatusLabel1.Image = My.Resources.info
        ToolStripStatusLabel1.Text = "Tilgungsplan wurde neu berechnet."
        Timer1.Start()

        ' Selects the row whose instalment number equals the track bar value, since instalment row
        ' i has number i - TilgungsplanOffset + 1, and scrolls that row to the top.
        DataGridView1.Rows.Item(LaufzeitTrackBar1.Value + TilgungsplanOffset - 1).Selected = True
        DataGridView1.FirstDisplayedScrollingRowIndex = LaufzeitTrackBar1.Value + TilgungsplanOffset - 1

    End Sub
End Class
