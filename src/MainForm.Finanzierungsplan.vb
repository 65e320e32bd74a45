' Builds the repayment schedule for one loan component, the row BausteinIndex of
' Finanzierungsbausteine_DataGridView2, and merges its rows by date into the shared plan grid
' GesamtPlanDataGridView3. It reads the component's terms from that grid and its payout rows from
' FinPlanAuszahlungenDataGridView, then works through fixed phases in order: commitment interest
' (BRSTZ) up to the first payout, every payout but the last with its interest, BRSTZ and fees, the
' last payout with interest up to repayment start, the interest dates before repayment, and
' finally the instalments. All day counts follow a 30/360 convention, and running totals such as
' Darlehensstand, Zinsbasis and the capitalized sums carry from one phase into the next, so the
' phases cannot be reordered. When the last component is processed, cumulative columns are
' recomputed over the whole grid and the four chart series are refilled.
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Each call adds one component's rows around the rows already in the plan grid, so components
    ''' are expected to be processed one after another into the same grid. The payout grid must hold
    ''' at least one row whose DGV3_DarlNummer equals BausteinIndex; the first such row is treated
    ''' as the first payout and the Auszahlungsanzahl-th as the last.
    ''' </summary>
    Private Sub AddBaustein(BausteinIndex As Integer)

        Dim Zinsen As Decimal = 0
        Dim BRSTZInsen_bisAuszahlung As Decimal = 0
        ' Amount on which full-period interest is charged at interest dates; rebuilt from
        ' Darlehensstand at each payout and grown by capitalized BRSTZ or interest only when the
        ' matching interest-on-interest flag is set.
        Dim Zinsbasis As Decimal = 0
        Dim Gebühren As Decimal = 0
        Dim Gebühren_zusätzlich As Decimal = 0
        Dim Gebühren_verrechnet As Decimal = 0
        Dim Zinsenanzahl_pa As Integer = 0
        ' Running total of capitalized interest; it is subtracted from Zinsbasis when compounding
        ' is off and added to Kreditbetrag before the instalments start.
        Dim Zinsen_zugeschlagen_Gesamt As Decimal = 0
        ' Running total of capitalized commitment interest; kept apart so it can be excluded from
        ' Zinsbasis when BRSTZ do not bear interest, and added to Kreditbetrag before the
        ' instalments.
        Dim BRSTZ_zugeschlagen_Gesamt As Decimal = 0
        Dim NächsteAuszahlung As Date
        ' Running loan balance: payouts plus any capitalized BRSTZ and interest booked so far;
        ' Zinsbasis is derived from it at each payout.
        Dim Darlehensstand As Decimal = 0
        ' Date of the last interest date booked between two payouts; it stops the same date from
        ' being booked again when a later payout's pass reaches it.
        Dim LetzterZinstermin As Date
        Dim Auszahlungszähler As Integer = 0
        Dim Auszahlungen_bisher As Decimal
        Dim Zinssatz_Intervall As Decimal
        Dim Tilgung As Decimal
        Dim Restschuld As Decimal
        Dim BRSTZ_Text As String
        Dim Zins_Text As String
        Dim DarlText As String
        Dim Zeilenanzahl As Integer
        Dim ZeileNummer2 As Integer
        Dim ZeileNummer As Integer
        Dim Schleifenzähler As Integer
        Dim Monatszähler As Integer
        Dim Zinsperioden As Integer
        Dim Zinstage_Rest As Integer
        Dim MonateBis_Auszahlungstag As Integer
        ' Credit fee and residual-debt insurance are charged only once, with the first payout row
        ' that gets booked; this flag is cleared right after that booking.
        Dim Gebühren_offen As Boolean = True
        Dim Zinsen_aufschlagen As Boolean = False
        Dim BRSTZ_aufschlagen As Boolean = False
        Auszahlungen_bisher = 0
        Dim Tilgungsdatum As Date
        Dim BRSTZ_Datum As Date
        Dim Tage As Long
        Dim Monate_bis_Zahlung As Long
        Dim Auszahlungsdatum As Date
        Dim Tilgungsbeginn_Datum As Date
        Dim BRSTZ_Beginn_Datum As Date
        Dim Kreditbetrag As Decimal
        Dim Zinssatz As Decimal
        Dim Tilgungssatz As Decimal
        Dim annuität As Decimal
        Dim BRSTZ_Zinssatz As Decimal
        Dim Disagio_Betrag As Decimal
        Dim Disagio_Prozent As Decimal
        Dim Agio_Betrag As Decimal
        Dim Agio_Prozent As Decimal
        Dim Kreditgebühr As Decimal
        Dim Restschuldversicherung As Decimal
        Dim Restdarlehen_Baustein As Decimal
        Dim Auszahlung_netto As Decimal
        Dim Darlehensart As String
        Dim Auszahlungsanzahl As Integer
        Dim AnzahlTage_in_Monat As Integer
        Dim Zinsen_zugeschlagen As Decimal = 0
        Dim BRSTZ_zugeschlagen As Decimal = 0

        ' Rates and percentages are used directly as factors (amount times rate), so they are
        ' expected as fractions, for example 0.03 for three percent.
        Kreditbetrag = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Darlehenshöhe.Index, BausteinIndex).Value)
        Zinssatz = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Zinssatz.Index, BausteinIndex).Value)
        Tilgungssatz = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Tilgung.Index, BausteinIndex).Value)
        Auszahlungsdatum = CDate(Finanzierungsbausteine_DataGridView2.Item(DGV2_Auszahlungstag.Index, BausteinIndex).Value)
        Tilgungsbeginn_Datum = CDate(Finanzierungsbausteine_DataGridView2.Item(DGV2_Tilgungsbeginn.Index, BausteinIndex).Value)
        Restdarlehen_Baustein = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Restdarlehen.Index, BausteinIndex).Value)
        Disagio_Prozent = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Disagio_Proz.Index, BausteinIndex).Value)
        Agio_Prozent = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_AgioProz.Index, BausteinIndex).Value)
        Kreditgebühr = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_Kreditgebührbetrag.Index, BausteinIndex).Value)
        Restschuldversicherung = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_RestschuldversicherungBetrag.Index, BausteinIndex).Value)
        BRSTZ_Beginn_Datum = CDate(Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZInsen_Datum.Index, BausteinIndex).Value)
        BRSTZ_Datum = BRSTZ_Beginn_Datum
        BRSTZ_Zinssatz = CDec(Finanzierungsbausteine_DataGridView2.Item(DGV2_BRST_Zinssatz.Index, BausteinIndex).Value)
        Darlehensart = CStr(Finanzierungsbausteine_DataGridView2.Item(DGV2_Darlehensart.Index, BausteinIndex).Value)
        Auszahlungsanzahl = CInt(Finanzierungsbausteine_DataGridView2.Item(DGV2_Auszahlungsanzahl.Index, BausteinIndex).Value)
        ' Interest is capitalized only when the option says so and the loan is not a
        ' Zinszahlungsdarlehen; VB's And evaluates both sides, which here only compares values.
        If Finanzierungsbausteine_DataGridView2.Item(DGV2_Zinsen_bis_Tilgung.Index, BausteinIndex).Value = "Auf Darlehen aufschlagen" And Darlehensart <> "Zinszahlungsdarlehen" Then
            Zinsen_aufschlagen = True
        End If
        ' Same rule for commitment interest: capitalized only on the matching option and only for
        ' loan types other than Zinszahlungsdarlehen.
        If Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZins_Verrechnung.Index, BausteinIndex).Value = "Auf Darlehen aufschlagen" And Darlehensart <> "Zinszahlungsdarlehen" Then
            BRSTZ_aufschlagen = True
        End If

        Dim MonateBis_Tilgungsbeginn As Integer
        Dim Zinstermine_bis_Tilgung As Integer
        Dim Erster_Zinstermin As Date
        Dim Startdatum As Date
        Dim BRSTZ_verzinsen_Bool As Boolean
        Dim Zinseszins_Bool As Boolean
        Dim Zinstermine_am_Monatsende As Boolean
        Dim Zinstermin As Date
        Dim Zinstermin_Zähler As Integer
        Dim Zinstermin_Zähler2 As Integer
        Dim Auszahlungsbetrag As Decimal
        Dim Zinsbeginn_vor_Tilgung As Date
        Dim Zinsdatum As Date
        Dim Ratenanzahl As Decimal
        Dim Laufzeitintervall As String
        Dim Ratennummer As Integer
        Dim Tilgung_fest As Decimal
        Dim Rückzahlungstext As String

        ' The repayment interval sets how many interest and instalment periods fall in a year; any
        ' other text leaves Zinsenanzahl_pa at 0, and the annuity division below then raises a
        ' division-by-zero error.
        Select Case Finanzierungsbausteine_DataGridView2.Item(DGV2_Tilgungsintervall.Index, BausteinIndex).Value
            Case "monatlich"
                Zinsenanzahl_pa = 12
            Case "zweimonatlich"
                Zinsenanzahl_pa = 6
            Case "vierteljährlich"
                Zinsenanzahl_pa = 4
            Case "halbjährlich"
                Zinsenanzahl_pa = 2
            Case "jährlich"
                Zinsenanzahl_pa = 1
        End Select
        ' Annuity per period is the credit amount times the sum of interest and repayment rate,
        ' spread over the periods per year. Example: 100,000 at 0.03 plus 0.02, monthly, gives
        ' 5,000 / 12 = 416.666..., rounded to 416.67.
        annuität = Math.Round(Kreditbetrag * (Zinssatz + Tilgungssatz) / Zinsenanzahl_pa, 2, MidpointRounding.AwayFromZero)
        ' Days from payout to repayment start in 30/360: whole months times 30, one extra day when
        ' the payout falls on the 31st, minus the payout day, plus the start day. Example: payout
        ' 15 March, start 1 June gives 3 × 30 - 15 + 1 = 76 days.
        Tage = DateDiff(DateInterval.Month, Auszahlungsdatum, Tilgungsbeginn_Datum) * 30
        If DatePart(DateInterval.Day, Auszahlungsdatum) = 31 And Tage > 0 Then
            Tage = Tage + 1
        End If
        'Tage vom Auszahlungstag, wenn es im Monat vorher gewesen wäre bis zum Ende des Monats
        Tage = Tage - DatePart(DateInterval.Day, Auszahlungsdatum)
        'Tage vom Beginn des Monats bis zum eigentlichen Tilgungsbeginn, also inklusive des Tages
        Tage = Tage + DatePart(DateInterval.Day, Tilgungsbeginn_Datum)
        ' Splits those days into whole interest periods and a remainder. Example, monthly: 76 / 30
        ' = 2.53, so 2 periods and 76 - 60 = 16 remaining days.
        Zinsperioden = CInt(Fix(Tage / (360 / Zinsenanzahl_pa)))
        Zinstage_Rest = CInt(Tage - Zinsperioden * 360 / Zinsenanzahl_pa)
        ' When the days divide evenly, one whole period is moved into the remainder so the last
        ' payout's interest stub is never zero days. Example, monthly: 90 days gives 3 periods and
        ' 0 days, turned into 2 periods and 30 days.
        Select Case Zinsenanzahl_pa
            Case 12
                If Zinstage_Rest = 0 And Zinsperioden > 0 Then
                    Zinstage_Rest = 30
                    Zinsperioden = Zinsperioden - 1
                End If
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
        ' Interest rate per period, used for the interest dates before repayment and for every
        ' instalment.
        Zinssatz_Intervall = Zinssatz / Zinsenanzahl_pa
        ' The first payout row for this component replaces the payout day from the component grid;
        ' if no row matches, the component grid date is kept.
        For ZeileNummer = 0 To FinPlanAuszahlungenDataGridView.Rows.Count - 1
            If FinPlanAuszahlungenDataGridView.Item(DGV3_DarlNummer.Index, ZeileNummer).Value = BausteinIndex Then
                Auszahlungsdatum = CDate(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungstag.Index, ZeileNummer).Value)
                Exit For
            End If
        Next ZeileNummer
        ' When BRSTZ bear interest and start no later than the first payout, interest dates are
        ' counted from the end of the BRSTZ start month; otherwise from the first payout.
        If BRSTZ_Zinssatz > 0 And Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZ_verzinsen.Index, BausteinIndex).Value = True And
            BRSTZ_Beginn_Datum <= Auszahlungsdatum And Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZins_Verrechnung.Index, BausteinIndex).Value = "Auf Darlehen aufschlagen" Then
            ' Calendar days left in the BRSTZ start month, used to move the start to the month's
            ' last day. Example: BRSTZ from 10 April gives 30 - 10 = 20, so Startdatum becomes 30
            ' April.
            AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Beginn_Datum), DatePart(DateInterval.Month, BRSTZ_Beginn_Datum)) - DatePart(DateInterval.Day, BRSTZ_Beginn_Datum)
            Startdatum = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, BRSTZ_Beginn_Datum)
            MonateBis_Tilgungsbeginn = CInt(DateDiff(DateInterval.Month, Startdatum, Tilgungsbeginn_Datum))
        Else
            Startdatum = Auszahlungsdatum
            MonateBis_Tilgungsbeginn = CInt(DateDiff(DateInterval.Month, Startdatum, Tilgungsbeginn_Datum))
        End If
        ' Festlegen ob Bereitstellungszinsen verzinst und aufgeschlagen werden sollen
        If BRSTZ_Zinssatz > 0 And Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZ_verzinsen.Index, BausteinIndex).Value = True And
            Finanzierungsbausteine_DataGridView2.Item(DGV2_BRSTZins_Verrechnung.Index, BausteinIndex).Value = "Auf Darlehen aufschlagen" Then
            BRSTZ_verzinsen_Bool = True
        Else
            BRSTZ_verzinsen_Bool = False
        End If
        ' Interest on interest is calculated only when the option is ticked, interest is
        ' capitalized and the loan is not a Zinszahlungsdarlehen; capitalized interest is then
        ' kept in Zinsbasis.
        If Zins > 0 And Finanzierungsbausteine_DataGridView2.Item(DGV2_Zinseszins_berechnen.Index, BausteinIndex).Value = True And
            Finanzierungsbausteine_DataGridView2.Item(DGV2_Zinsen_bis_Tilgung.Index, BausteinIndex).Value = "Auf Darlehen aufschlagen" And
            Darlehensart <> "Zinszahlungsdarlehen" Then
            Zinseszins_Bool = True
        Else
            Zinseszins_Bool = False
        End If
        ' Whole interest periods between Startdatum and repayment start, truncated. Example: 7
        ' months, quarterly, gives 7 / 12 × 4 = 2.33, so 2 interest dates before repayment.
        Zinstermine_bis_Tilgung = CInt(Fix(MonateBis_Tilgungsbeginn / 12 * Zinsenanzahl_pa))
        'Hier wird die Anzahl der Tage im Monat des Tilgungsbeginns bestimmt.
        AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, Tilgungsbeginn_Datum), DatePart(DateInterval.Month, Tilgungsbeginn_Datum))
        ' When repayment starts on a month's last day, every interest date derived below is moved
        ' to the end of its month, since adding months to the 31st can land on the 30th or 28th.
        If AnzahlTage_in_Monat - DatePart(DateInterval.Day, Tilgungsbeginn_Datum) = 0 Then 'Hier wird bestimmt ob der Tilgungsbeginn der letzte Tag des Monats ist
            Zinstermine_am_Monatsende = True
        Else
            Zinstermine_am_Monatsende = False
        End If
        ' First interest date: step back the whole periods from repayment start, and one period
        ' forward again if that lands before Startdatum. Example: start 1 October, 2 quarters back
        ' gives 1 April; with Startdatum 15 April it becomes 1 July.
        Erster_Zinstermin = DateAdd(DateInterval.Month, -(Zinstermine_bis_Tilgung * 12 / Zinsenanzahl_pa), Tilgungsbeginn_Datum)
        If Startdatum > Erster_Zinstermin Then
            Erster_Zinstermin = DateAdd(DateInterval.Month, 12 / Zinsenanzahl_pa, Erster_Zinstermin)
        End If
        ' Month-end alignment: the remaining calendar days of the month are added. Example: 28
        ' February in a non-leap year gets 0 days, 30 April stays, 30 May gets 1 day.
        If Zinstermine_am_Monatsende Then
            ' Zinstermin wird auf das Monatsende verschoben
            AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, Erster_Zinstermin), DatePart(DateInterval.Month, Erster_Zinstermin))
            AnzahlTage_in_Monat = AnzahlTage_in_Monat - DatePart(DateInterval.Day, Erster_Zinstermin)
            Erster_Zinstermin = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, Erster_Zinstermin)
        End If
        ' Zinstermin_Zähler counts interest dates booked during the BRSTZ run before the first
        ' payout, Zinstermin_Zähler2 those booked between payouts; their sum is where the payout
        ' loop resumes its interest-date index.
        Zinstermin_Zähler = 0
        Zinstermin_Zähler2 = 0
        DarlText = ""
        BRSTZ_Text = ""

        'Bereitstellungszinsen bis zur ersten Auszahlung berechnen
        If BRSTZ_Zinssatz > 0 Then
            ' DarlText, the row prefix naming the component, is set only once a payout row for it
            ' is found; ZeileNummer2 then points at the first payout row.
            For ZeileNummer2 = 0 To FinPlanAuszahlungenDataGridView.Rows.Count - 1
                If FinPlanAuszahlungenDataGridView.Item(DGV3_DarlNummer.Index, ZeileNummer2).Value = BausteinIndex Then
                    DarlText = "Darl. Nr. " & BausteinIndex & " = "
                    Exit For
                End If
            Next ZeileNummer2
            ' One pass per calendar month from BRSTZ start to the first payout; zero or negative
            ' months skip the loop entirely.
            MonateBis_Auszahlungstag = CInt(DateDiff(DateInterval.Month, BRSTZ_Datum, CDate(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungstag.Index, ZeileNummer2).Value)))
            For ZeileNummer = 0 To MonateBis_Auszahlungstag - 1
                ' The interest date for the current counter, moved to month end when the schedule
                ' uses month-end dates.
                Zinstermin = DateAdd(DateInterval.Month, Zinstermin_Zähler * 12 / Zinsenanzahl_pa, Erster_Zinstermin)
                If Zinstermine_am_Monatsende Then
                    AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                    AnzahlTage_in_Monat = AnzahlTage_in_Monat - DatePart(DateInterval.Day, Zinstermin)
                    Zinstermin = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, Zinstermin)
                End If
                ' First month: 30/360 days from the BRSTZ day up to the 30th inclusive, with the
                ' 31st counting one day. Example: BRSTZ from 10 April gives 30 - 10 + 1 = 21 days;
                ' BRSTZ_Datum then moves to 30 April by calendar days.
                If ZeileNummer = 0 Then
                    ' Für den ersten Durchlauf: Tage bis zum Ende des Monats
                    Tage = 30 - DatePart(DateInterval.Day, BRSTZ_Datum) + 1
                    AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 Then
                        Tage = Tage + 1
                    End If
                    BRSTZ_Datum = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, BRSTZ_Datum)
                Else
                    'Nach dem ersten Durchlauf sind es immer volle Monate
                    Tage = 30
                    BRSTZ_Datum = DateAdd(DateInterval.Month, 1, BRSTZ_Datum)
                    AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                    BRSTZ_Datum = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, BRSTZ_Datum)
                End If
                ' Before the first payout nothing is drawn, so BRSTZ run on the full credit
                ' amount. Example: 100,000 × 0.03 × 21 / 360 = 175.00.
                BRSTZInsen_bisAuszahlung = Math.Round(Kreditbetrag * BRSTZ_Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                ' Capitalized BRSTZ raise the balance and their running total; BRSTZ_zugeschlagen
                ' holds this month's amount for the row written below.
                If BRSTZ_aufschlagen Then
                    BRSTZ_zugeschlagen = BRSTZInsen_bisAuszahlung
                    BRSTZ_zugeschlagen_Gesamt = BRSTZ_zugeschlagen_Gesamt + BRSTZInsen_bisAuszahlung
                    Darlehensstand = Darlehensstand + BRSTZInsen_bisAuszahlung
                End If
                If BRSTZ_verzinsen_Bool Then
                    Zinsbasis = Zinsbasis + BRSTZInsen_bisAuszahlung
                End If
                ' A zero BRSTZ after the payout date leaves the text empty; a zero before it
                ' states that no BRSTZ apply.
                If BRSTZ_Zinssatz > 0 Then
                    If BRSTZInsen_bisAuszahlung > 0 Then
                        BRSTZ_Text = FormatCurrency(BRSTZInsen_bisAuszahlung, -1) & " BRSTZ für " & Tage & " Tage auf " & FormatCurrency(Kreditbetrag, -1) & ". "
                        If BRSTZ_aufschlagen Then
                            BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                        End If
                    ElseIf BRSTZ_Datum > Auszahlungsdatum Then
                        BRSTZ_Text = ""
                    Else
                        BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                    End If
                Else
                    BRSTZ_Text = ""
                End If
                ' Inserts before the first row dated later than BRSTZ_Datum, so rows with the same
                ' date stay after those already there; the loop runs one past the last row so the
                ' Else branch appends when no later row exists.
                Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                For Schleifenzähler = 0 To Zeilenanzahl
                    If Schleifenzähler < Zeilenanzahl Then
                        If BRSTZ_Datum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                            GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -BRSTZ_zugeschlagen, BRSTZInsen_bisAuszahlung, 0, BRSTZ_zugeschlagen, 0, 0, DarlText & BRSTZ_Text)
                            Exit For
                        End If
                    Else
                        GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -BRSTZ_zugeschlagen, BRSTZInsen_bisAuszahlung, 0, BRSTZ_zugeschlagen, 0, 0, DarlText & BRSTZ_Text)
                    End If
                Next Schleifenzähler
                ' Interest on this month's BRSTZ from month end to the next interest date, 30/360.
                ' Example: BRSTZ_Datum 30 April, interest date 1 July gives 2 × 30 - 30 + 1 = 31
                ' days.
                If BRSTZ_verzinsen_Bool Then
                    Tage = DateDiff(DateInterval.Month, BRSTZ_Datum, Zinstermin) * 30
                    If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then
                        Tage = Tage + 1
                    End If
                    Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                    Tage = Tage + DatePart(DateInterval.Day, Zinstermin)
                    ' The day count above uses the same months-times-30 rule as the payout stub,
                    ' with one extra day when the start is on the 31st and the months are
                    ' positive.
                    Zinsen = Math.Round(BRSTZInsen_bisAuszahlung * Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                    Zins_Text = "Zinsen auf Bereitstellungszinsen bis nächstem Zinstermin " & FormatCurrency(Zinsen, -1) & " für " & Tage & " Tage auf " & FormatCurrency(BRSTZInsen_bisAuszahlung, -1)
                    If Zinsen_aufschlagen Then
                        Zins_Text = Zins_Text & " werden dem Darlehen am Zinstermin zugeschlagen. "
                        Zinsen_zugeschlagen = Zinsen
                        Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
                        Darlehensstand = Darlehensstand + Zinsen
                    End If
                    If Zinseszins_Bool Then
                        Zinsbasis = Zinsbasis + Zinsen
                    End If
                    Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                    For Schleifenzähler = 0 To Zeilenanzahl
                        If Schleifenzähler < Zeilenanzahl Then
                            If BRSTZ_Datum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                                Exit For
                            End If
                        Else
                            GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                        End If
                    Next Schleifenzähler
                End If
                ' When the next month reaches the interest date, the regular period interest on
                ' the base is booked on the interest date. Zinstermin_Zähler then advances so the
                ' payout loop starts after this date.
                If DateAdd(DateInterval.Month, 1, BRSTZ_Datum) >= Zinstermin And BRSTZ_verzinsen_Bool Then
                    ' Full-period interest on Zinsbasis; 12 / Zinsenanzahl_pa / 12 reduces to 1 /
                    ' Zinsenanzahl_pa. Example: 10,000 × 0.03 / 4 = 75.00 for a quarter.
                    Zinsen = Math.Round(Zinsbasis * Zinssatz * 12 / Zinsenanzahl_pa / 12, 2, MidpointRounding.AwayFromZero)
                    Zins_Text = "Zinsen bis zum nächsten Zinstermin " & FormatCurrency(Zinsen, -1) & " für " & 360 / Zinsenanzahl_pa & " Tage auf " & FormatCurrency(Zinsbasis, -1)
                    If Zinsen_aufschlagen Then
                        Zinsen_zugeschlagen = Zinsen
                        Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
                        Zins_Text = Zins_Text & " werden dem Darlehen zugeschlagen."
                        Darlehensstand = Darlehensstand + Zinsen
                    End If
                    If Zinseszins_Bool Then
                        Zinsbasis = Zinsbasis + Zinsen
                    End If
                    ' The interest row is dated at the interest date, not the month end, so it is
                    ' sorted in by Zinstermin.
                    Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                    For Schleifenzähler = 0 To Zeilenanzahl
                        If Schleifenzähler < Zeilenanzahl Then
                            If Zinstermin < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Zinstermin, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                                Exit For
                            End If
                        Else
                            GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Zinstermin, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                        End If
                    Next Schleifenzähler
                    Zinstermin_Zähler = Zinstermin_Zähler + 1
                End If
                ' Texts are cleared so the next month's rows do not carry this month's wording.
                Zins_Text = ""
                BRSTZ_Text = ""
            Next ZeileNummer
            ' BRSTZ_Datum sits on a month's last day after the loop; moving it one day to the
            ' first of the next month gives the following BRSTZ segment its start.
            If MonateBis_Auszahlungstag > 0 Then
                BRSTZ_Datum = DateAdd(DateInterval.Day, 1, BRSTZ_Datum)
            End If
        End If

        Dim Auszahlung_erfasst As Boolean
        Dim Auszahlungstag_überschritten As Boolean
        Dim Zinsterminnummer As Integer
        Dim BRSTZ_Enddatum As Date
        'Auszahlungen mit ihren Zinsen und Bereitstellungszinsen bis auf die letzte Auszahlung
        For ZeileNummer = 0 To FinPlanAuszahlungenDataGridView.Rows.Count - 1
            If Auszahlungszähler = Auszahlungsanzahl - 1 Then
                Exit For
            End If
            ' Only rows of this component count; the counter grows only when a later payout for it
            ' exists, and NächsteAuszahlung then holds that later date. Without one,
            ' NächsteAuszahlung keeps its earlier value.
            If FinPlanAuszahlungenDataGridView.Item(DGV3_DarlNummer.Index, ZeileNummer).Value = BausteinIndex Then
                DarlText = "Darl. Nr. " & BausteinIndex & " = "
                Auszahlungsdatum = CDate(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungstag.Index, ZeileNummer).Value)
                For ZeileNummer2 = ZeileNummer + 1 To FinPlanAuszahlungenDataGridView.Rows.Count - 1
                    If FinPlanAuszahlungenDataGridView.Item(DGV3_DarlNummer.Index, ZeileNummer2).Value = BausteinIndex Then
                        NächsteAuszahlung = CDate(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungstag.Index, ZeileNummer2).Value)
                        Auszahlungszähler = Auszahlungszähler + 1
                        Exit For
                    End If
                Next ZeileNummer2
                Auszahlung_erfasst = False
                Auszahlungstag_überschritten = False
                ' Walks interest dates from where the earlier phases stopped up to the last one
                ' before repayment, booking the payout, BRSTZ and interest dates along the way.
                For Zinsterminnummer = Zinstermin_Zähler + Zinstermin_Zähler2 To Zinstermine_bis_Tilgung
                    Zinstermin = DateAdd(DateInterval.Month, Zinsterminnummer * 12 / Zinsenanzahl_pa, Erster_Zinstermin)
                    If Zinstermine_am_Monatsende Then
                        AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                        AnzahlTage_in_Monat = AnzahlTage_in_Monat - DatePart(DateInterval.Day, Zinstermin)
                        Zinstermin = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, Zinstermin)
                    End If
                    ' One interest date past the component's payout day is still processed; the
                    ' loop exits at the second one.
                    If Zinstermin > CDate(Finanzierungsbausteine_DataGridView2.Item(DGV2_Auszahlungstag.Index, BausteinIndex).Value) Then
                        If Auszahlungstag_überschritten Then
                            Exit For
                        End If
                        Auszahlungstag_überschritten = True
                    End If
                    ' The payout is booked once, at the first interest date on or after its date.
                    If Auszahlungsdatum <= Zinstermin And Not Auszahlung_erfasst Then
                        BRSTZ_Text = ""
                        If BRSTZ_Zinssatz > 0 Then
                            BRSTZInsen_bisAuszahlung = 0
                            Tage = 0
                            ' BRSTZ for the days of the current month up to the payout: minus the
                            ' BRSTZ day plus the payout day. Example: BRSTZ_Datum 1 June, payout
                            ' 20 June gives 19 days.
                            If DateDiff(DateInterval.Day, BRSTZ_Beginn_Datum, Auszahlungsdatum) > 0 Then
                                If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then
                                    Tage = Tage + 1
                                End If
                                Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                                Tage = Tage + DatePart(DateInterval.Day, Auszahlungsdatum)
                            End If
                            ' BRSTZ are charged only on the part not yet paid out.
                            BRSTZInsen_bisAuszahlung = Math.Round((Kreditbetrag - Auszahlungen_bisher) * BRSTZ_Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                            If BRSTZ_aufschlagen Then
                                BRSTZ_zugeschlagen = BRSTZInsen_bisAuszahlung
                                BRSTZ_zugeschlagen_Gesamt = BRSTZ_zugeschlagen_Gesamt + BRSTZInsen_bisAuszahlung
                                Darlehensstand = Darlehensstand + BRSTZInsen_bisAuszahlung
                            End If
                            If DateDiff(DateInterval.Day, BRSTZ_Beginn_Datum, Auszahlungsdatum) > 0 Then
                                BRSTZ_Datum = Auszahlungsdatum
                                If BRSTZInsen_bisAuszahlung > 0 Then
                                    BRSTZ_Text = FormatCurrency(BRSTZInsen_bisAuszahlung, -1) & " BRSTZ für " & Tage & " Tage auf " & FormatCurrency(Darlehenskapital - Auszahlungen_bisher, -1) & ". "
                                    If BRSTZ_aufschlagen Then
                                        BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                                    End If
                                Else
                                    BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                                End If
                            End If
                            ' The payout is added to Auszahlungen_bisher after its BRSTZ, so those
                            ' BRSTZ still run on the amount before this payout. This happens only
                            ' when a BRSTZ rate is set, the only case where the total is read.
                            Auszahlungen_bisher = Auszahlungen_bisher + FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value
                        End If
                        ' The interest stub never runs past repayment start.
                        If Zinstermin > Tilgungsbeginn_Datum Then
                            Zinstermin = Tilgungsbeginn_Datum
                        End If
                        ' A payout falling exactly on an interest date (but not on repayment
                        ' start) runs to the next interest date, so its stub covers a full period
                        ' instead of zero days.
                        If Zinstermin = Auszahlungsdatum And Auszahlungsdatum <> Tilgungsbeginn_Datum Then
                            Zinstermin = DateAdd(DateInterval.Month, (Zinsterminnummer + 1) * 12 / Zinsenanzahl_pa, Erster_Zinstermin)
                            If Zinstermine_am_Monatsende Then
                                AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, Zinstermin), DatePart(DateInterval.Month, Zinstermin))
                                AnzahlTage_in_Monat = AnzahlTage_in_Monat - DatePart(DateInterval.Day, Zinstermin)
                                Zinstermin = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, Zinstermin)
                            End If
                        End If
                        ' Days from payout to interest date in 30/360. Example: payout 20 June,
                        ' interest date 1 July gives 30 - 20 + 1 = 11 days.
                        Tage = DateDiff(DateInterval.Month, Auszahlungsdatum, Zinstermin) * 30
                        If DatePart(DateInterval.Day, Auszahlungsdatum) = 31 And Tage > 0 Then
                            Tage = Tage + 1
                        End If
                        Tage = Tage - DatePart(DateInterval.Day, Auszahlungsdatum)
                        Tage = Tage + DatePart(DateInterval.Day, Zinstermin)
                        Darlehensstand = Darlehensstand + FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value
                        Auszahlungsbetrag = CDec(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value)
                        ' Zinsbasis is rebuilt from the balance, leaving out capitalized BRSTZ
                        ' unless they bear interest; the stub interest itself uses only this
                        ' payout, plus its BRSTZ when they bear interest.
                        If BRSTZ_verzinsen_Bool Then
                            Zinsbasis = Darlehensstand
                            Auszahlungsbetrag = Auszahlungsbetrag + BRSTZInsen_bisAuszahlung
                        Else
                            Zinsbasis = Darlehensstand - BRSTZ_zugeschlagen_Gesamt
                        End If
                        ' Without interest on interest, capitalized interest is removed from the
                        ' basis again.
                        If Not Zinseszins_Bool Then
                            Zinsbasis = Zinsbasis - Zinsen_zugeschlagen_Gesamt
                        End If
                        ' Stub interest on the payout. Example: 50,000 × 0.03 × 11 / 360 =
                        ' 45.833..., rounded to 45.83.
                        Zinsen = Math.Round(Auszahlungsbetrag * Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                        Zins_Text = "Zinsen bis zum nächsten Zinstermin " & FormatCurrency(Zinsen, -1) & " für " & Tage & " Tage auf " & FormatCurrency(Auszahlungsbetrag, -1)
                        If Zinsen_aufschlagen Then
                            Zinsen_zugeschlagen = Zinsen
                            Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
                            Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen."
                            Darlehensstand = Darlehensstand + Zinsen
                        End If
                        If Zinseszins_Bool Then
                            Zinsbasis = Zinsbasis + Zinsen
                        End If
                        ' Gebühren nur bei der ersten Auszahlung
                        If Gebühren_offen Then
                            ' Each fee is sorted by its setting: "Zusätzlich zahlen" raises the
                            ' extra-payment amount in the total-payment value, anything else is
                            ' deducted from the net payout.
                            Gebühren = Kreditgebühr + Restschuldversicherung
                            If Finanzierungsbausteine_DataGridView2.Item(DGV2_Restschuldversicherungsverrechnung.Index, BausteinIndex).Value = "Zusätzlich zahlen" Then
                                Gebühren_zusätzlich = Gebühren_zusätzlich + Finanzierungsbausteine_DataGridView2.Item(DGV2_RestschuldversicherungBetrag.Index, BausteinIndex).Value
                            Else
                                Gebühren_verrechnet = Gebühren_verrechnet + Finanzierungsbausteine_DataGridView2.Item(DGV2_RestschuldversicherungBetrag.Index, BausteinIndex).Value
                            End If
                            If Finanzierungsbausteine_DataGridView2.Item(DGV2_KreditgebVerrechnung.Index, BausteinIndex).Value = "Zusätzlich zahlen" Then
                                Gebühren_zusätzlich = Gebühren_zusätzlich + Finanzierungsbausteine_DataGridView2.Item(DGV2_Kreditgebührbetrag.Index, BausteinIndex).Value
                            Else
                                Gebühren_verrechnet = Gebühren_verrechnet + Finanzierungsbausteine_DataGridView2.Item(DGV2_Kreditgebührbetrag.Index, BausteinIndex).Value
                            End If
                        End If
                        Gebühren_offen = False
                        ' Disagio is a plain share of the payout; agio treats the payout as
                        ' already including it. Example: 10,000 with agio 0.02 gives 10,000 × 0.02
                        ' / 1.02 = 196.08.
                        Disagio_Betrag = Math.Round(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value * Disagio_Prozent, 2, MidpointRounding.AwayFromZero)
                        Gebühren = Gebühren + Disagio_Betrag
                        Agio_Betrag = Math.Round(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value * Agio_Prozent / (1 + Agio_Prozent), 2, MidpointRounding.AwayFromZero)
                        Gebühren = Gebühren + Agio_Betrag
                        ' Net payout is the gross amount less deducted fees, disagio and agio.
                        ' Example: 50,000 with a deducted fee of 300 and disagio 0.05 gives 50,000
                        ' - 300 - 2,500 = 47,200.
                        Auszahlung_netto = FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value - Gebühren_verrechnet - Disagio_Betrag - Agio_Betrag
                        ' The payout row shows stub interest and this payout's BRSTZ together in
                        ' one interest value.
                        Zinsen = Zinsen + BRSTZInsen_bisAuszahlung
                        ' The total-payment value combines fees paid on top with the negated
                        ' capitalized amounts; the capitalized interest and BRSTZ appear positive
                        ' in a later value.
                        Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                        For Schleifenzähler = 0 To Zeilenanzahl
                            If Schleifenzähler < Zeilenanzahl Then
                                If Auszahlungsdatum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                    GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Auszahlungsdatum, FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value, Auszahlung_netto, Gebühren_zusätzlich - Zinsen_zugeschlagen - BRSTZ_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen + BRSTZ_zugeschlagen, Gebühren, 0, DarlText & BRSTZ_Text & Zins_Text)
                                    Exit For
                                End If
                            Else
                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Auszahlungsdatum, FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value, Auszahlung_netto, Gebühren_zusätzlich - Zinsen_zugeschlagen - BRSTZ_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen + BRSTZ_zugeschlagen, Gebühren, 0, DarlText & BRSTZ_Text & Zins_Text)
                            End If
                        Next Schleifenzähler
                        ' Per-row amounts are cleared after booking so they do not reappear in the
                        ' next row.
                        Zinsen_zugeschlagen = 0
                        Gebühren_zusätzlich = 0
                        Gebühren_verrechnet = 0
                        Gebühren = 0
                        Auszahlung_erfasst = True
                    End If
                    ' Bereitstellungszinsen bis zur nächsten Auszahlung
                    If DateDiff(DateInterval.Month, Auszahlungsdatum, NächsteAuszahlung) <> 0 Then
                        BRSTZ_Text = ""
                        If BRSTZ_Zinssatz > 0 Then
                            BRSTZInsen_bisAuszahlung = 0
                            Tage = 0
                            ' When the next payout is on or after the interest date, BRSTZ stop at
                            ' the first of the interest date's month. Example: interest date 30
                            ' September gives 30 September - 30 + 1 = 1 September; otherwise they
                            ' stop at the next payout.
                            If NächsteAuszahlung >= Zinstermin Then
                                Tage = DatePart(DateInterval.Day, Zinstermin)
                                BRSTZ_Enddatum = DateAdd(DateInterval.Day, -Tage + 1, Zinstermin)
                            Else
                                BRSTZ_Enddatum = NächsteAuszahlung
                            End If
                            If DateDiff(DateInterval.Day, BRSTZ_Beginn_Datum, BRSTZ_Enddatum) > 0 Then
                                ' One pass per calendar month from BRSTZ_Datum to the end date,
                                ' using the same first-month and full-month counting as before the
                                ' first payout.
                                Monate_bis_Zahlung = DateDiff(DateInterval.Month, BRSTZ_Datum, BRSTZ_Enddatum)
                                For Monatszähler = 0 To Monate_bis_Zahlung - 1
                                    If Monatszähler = 0 Then
                                        Tage = 30 - DatePart(DateInterval.Day, BRSTZ_Datum) + 1
                                        AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                                        If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 Then
                                            Tage = Tage + 1
                                        End If
                                        BRSTZ_Datum = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, BRSTZ_Datum)
                                    Else
                                        Tage = 30
                                        BRSTZ_Datum = DateAdd(DateInterval.Month, 1, BRSTZ_Datum)
                                        AnzahlTage_in_Monat = Date.DaysInMonth(DatePart(DateInterval.Year, BRSTZ_Datum), DatePart(DateInterval.Month, BRSTZ_Datum)) - DatePart(DateInterval.Day, BRSTZ_Datum)
                                        BRSTZ_Datum = DateAdd(DateInterval.Day, AnzahlTage_in_Monat, BRSTZ_Datum)
                                    End If
                                    ' Charged only on the amount not yet paid out. Example:
                                    ' 100,000 credit, 50,000 paid out, 30 days at 0.03 gives
                                    ' 50,000 × 0.03 × 30 / 360 = 125.00.
                                    BRSTZInsen_bisAuszahlung = Math.Round((Kreditbetrag - Auszahlungen_bisher) * BRSTZ_Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                                    If BRSTZ_aufschlagen Then
                                        BRSTZ_zugeschlagen = BRSTZInsen_bisAuszahlung
                                        BRSTZ_zugeschlagen_Gesamt = BRSTZ_zugeschlagen_Gesamt + BRSTZInsen_bisAuszahlung
                                        Darlehensstand = Darlehensstand + BRSTZInsen_bisAuszahlung
                                    End If
                                    ' The basis is refreshed each month because capitalized BRSTZ
                                    ' may have just raised the balance.
                                    If BRSTZ_verzinsen_Bool Then
                                        Zinsbasis = Darlehensstand
                                    Else
                                        Zinsbasis = Darlehensstand - BRSTZ_zugeschlagen_Gesamt
                                    End If
                                    If Not Zinseszins_Bool Then
                                        Zinsbasis = Zinsbasis - Zinsen_zugeschlagen_Gesamt
                                    End If
                                    If BRSTZInsen_bisAuszahlung > 0 Then
                                        BRSTZ_Text = FormatCurrency(BRSTZInsen_bisAuszahlung, -1) & " BRSTZ für " & Tage & " Tage auf " & FormatCurrency(Kreditbetrag - Auszahlungen_bisher, -1) & ". "
                                        If BRSTZ_aufschlagen Then
                                            BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                                        End If
                                    Else
                                        BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
                                    End If
                                    Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                                    For Schleifenzähler = 0 To Zeilenanzahl
                                        If Schleifenzähler < Zeilenanzahl Then
                                            If BRSTZ_Datum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -BRSTZ_zugeschlagen, BRSTZInsen_bisAuszahlung, 0, BRSTZ_zugeschlagen, 0, 0, DarlText & BRSTZ_Text)
                                                Exit For
                                            End If
                                        Else
                                            GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -BRSTZ_zugeschlagen, BRSTZInsen_bisAuszahlung, 0, BRSTZ_zugeschlagen, 0, 0, DarlText & BRSTZ_Text)
                                        End If
                                    Next Schleifenzähler
                                    ' Same interest-on-BRSTZ calculation as before the first
                                    ' payout, from the month end to the current interest date.
                                    If BRSTZ_verzinsen_Bool Then
                                        Tage = DateDiff(DateInterval.Month, BRSTZ_Datum, Zinstermin) * 30
                                        If DatePart(DateInterval.Day, BRSTZ_Datum) = 31 And Tage > 0 Then
                                            Tage = Tage + 1
                                        End If
                                        Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
                                        Tage = Tage + DatePart(DateInterval.Day, Zinstermin)
                                        Zinsen = Math.Round(BRSTZInsen_bisAuszahlung * Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
                                        Zins_Text = "Zinsen auf Bereitstellungszinsen bis nächstem Zinstermin " & FormatCurrency(Zinsen, -1) & " für " & Tage & " Tage auf " & FormatCurrency(BRSTZInsen_bisAuszahlung, -1)
                                        If Zinsen_aufschlagen Then
                                            Zins_Text = Zins_Text & " werden dem Darlehen am Zinstermin zugeschlagen. "
                                            Zinsen_zugeschlagen = Zinsen
                                            Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
                                            Darlehensstand = Darlehensstand + Zinsen
                                        End If
                                        If Zinseszins_Bool Then
                                            Zinsbasis = Zinsbasis + Zinsen
                                        End If
                                        Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                                        For Schleifenzähler = 0 To Zeilenanzahl
                                            If Schleifenzähler < Zeilenanzahl Then
                                                If BRSTZ_Datum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                                    GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                                                    Exit For
                                                End If
                                            Else
                                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, BRSTZ_Datum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                                            End If
                                        Next Schleifenzähler
                                        ' Cleared so a later row does not repeat this month's
                                        ' capitalized interest or fees.
                                        Zinsen_zugeschlagen = 0
                                        Gebühren_zusätzlich = 0
                                        Gebühren_verrechnet = 0
                                        Gebühren = 0
                                    End If
                                Next Monatszähler
                                ' Moves from the month's last day to the first of the next month,
                                ' ready for the next segment.
                                If Monate_bis_Zahlung > 0 Then
                                    BRSTZ_Datum = DateAdd(DateInterval.Day, 1, BRSTZ_Datum)
                                End If
                            End If
                        End If
                    End If
                    ' Zinsen am Zinstermin zwischen zwei Auszahlungen
                    If Auszahlungsdatum < Zinstermin And NächsteAuszahlung >= Zinstermin And Zinstermin < Tilgungsbeginn_Datum AndAlso (Zinstermin > LetzterZinstermin And Zinstermin > Auszahlungsdatum) Then
                        Zinsen = Math.Round(Zinsbasis * Zinssatz / Zinsenanzahl_pa, 2, MidpointRounding.AwayFromZero)
                        Zins_Text = "Zinsen am Zinstermin " & FormatCurrency(Zinsen, -1) & " für " & 360 / Zinsenanzahl_pa & " Tage auf " & FormatCurrency(Zinsbasis, -1) & "."
                        If Zinsen_aufschlagen Then
                            Zinsen_zugeschlagen = Zinsen
                            Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
                            Darlehensstand = Darlehensstand + Zinsen
                            Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen."
                        End If
                        If Zinseszins_Bool Then
                            Zinsbasis = Zinsbasis + Zinsen
                        End If
                        Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
                        For Schleifenzähler = 0 To Zeilenanzahl
                            If Schleifenzähler < Zeilenanzahl Then
                                If Zinstermin < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                                    GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Zinstermin, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                                    Exit For
                                End If
                            Else
                                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Zinstermin, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0, DarlText & Zins_Text)
                            End If
                        Next Schleifenzähler
                        ' Remembers this date and advances the resume index so the next payout's
                        ' loop starts after it.
                        LetzterZinstermin = Zinstermin
                        Zinstermin_Zähler2 = Zinstermin_Zähler2 + 1
                    End If
                Next Zinsterminnummer
            End If
        Next ZeileNummer

        'Letzte Auszahlung mit Zinsen bis Ratenbeginn
        Auszahlungsdatum = CDate(Finanzierungsbausteine_DataGridView2.Item(DGV2_Auszahlungstag.Index, BausteinIndex).Value)
        Auszahlungszähler = 0
        ' After the Auszahlungsanzahl-th matching row the loop exits one row later, so ZeileNummer
        ' - 1 is that row. Example: matches at rows 0, 2 and 5 with a count of 3 exit at row 6,
        ' giving row 5; running out of rows gives the last grid row.
        For ZeileNummer = 0 To FinPlanAuszahlungenDataGridView.Rows.Count - 1
            If Auszahlungszähler = Auszahlungsanzahl Then
                Exit For
            End If
            If FinPlanAuszahlungenDataGridView.Item(DGV3_DarlNummer.Index, ZeileNummer).Value = BausteinIndex Then
                Auszahlungszähler = Auszahlungszähler + 1
            End If
        Next ZeileNummer
        ZeileNummer = ZeileNummer - 1
        BRSTZ_Text = ""
        BRSTZInsen_bisAuszahlung = 0
        Tage = 0
        ' BRSTZ for the days of the current month up to the payout. Example: BRSTZ_Datum 1 August,
        ' payout 15 August gives -1 + 15 = 14 days on the amount not yet paid out.
        If BRSTZ_Zinssatz > 0 AndAlso DateDiff(DateInterval.Day, BRSTZ_Beginn_Datum, Auszahlungsdatum) > 0 Then
            Tage = Tage - DatePart(DateInterval.Day, BRSTZ_Datum)
            Tage = Tage + DatePart(DateInterval.Day, Auszahlungsdatum)
            BRSTZInsen_bisAuszahlung = Math.Round((Kreditbetrag - Auszahlungen_bisher) * BRSTZ_Zinssatz * Tage / 360, 2, MidpointRounding.AwayFromZero)
            If BRSTZ_aufschlagen Then
                BRSTZ_zugeschlagen = BRSTZInsen_bisAuszahlung
                BRSTZ_zugeschlagen_Gesamt = BRSTZ_zugeschlagen_Gesamt + BRSTZInsen_bisAuszahlung
                Darlehensstand = Darlehensstand + BRSTZInsen_bisAuszahlung
            End If
            If BRSTZInsen_bisAuszahlung > 0 Then
                BRSTZ_Text = FormatCurrency(BRSTZInsen_bisAuszahlung, -1) & " BRSTZ für " & Tage & " Tage auf " & FormatCurrency(Kreditbetrag - Auszahlungen_bisher, -1) & ". "
                If BRSTZ_aufschlagen Then
                    BRSTZ_Text = BRSTZ_Text & " Werden dem Darlehen zugeschlagen. "
                End If
            Else
                BRSTZ_Text = "Es fallen keine BRSTZ zu diesem Umsatz an. "
            End If
        End If
        Darlehensstand = Darlehensstand + FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value
        Auszahlungsbetrag = CDec(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value)
        If BRSTZ_verzinsen_Bool Then
            Zinsbasis = Darlehensstand
            Auszahlungsbetrag = Auszahlungsbetrag + BRSTZInsen_bisAuszahlung
        Else
            Zinsbasis = Darlehensstand - BRSTZ_zugeschlagen_Gesamt
        End If
        If Not Zinseszins_Bool Then
            Zinsbasis = Zinsbasis - Zinsen_zugeschlagen_Gesamt
        End If
        ' The stub uses Zinstage_Rest, the remainder worked out at the start from payout day to
        ' repayment start. Example: 40,000 × 0.03 × 16 / 360 = 53.33.
        Zinsen = Math.Round(Auszahlungsbetrag * Zinssatz * Zinstage_Rest / 360, 2, MidpointRounding.AwayFromZero)
        Zins_Text = "Zinsen bis Ratenbeginn " & FormatCurrency(Zinsen, -1) & " für " & Zinstage_Rest & " Tage auf " & FormatCurrency(Auszahlungsbetrag, -1)
        ' Unlike the earlier bookings, this capitalized interest is not added to Darlehensstand;
        ' it reaches the balance through Zinsen_zugeschlagen_Gesamt when Kreditbetrag is raised
        ' before the instalments.
        If Zinsen_aufschlagen Then
            Zinsen_zugeschlagen = Zinsen
            Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
            Zins_Text = Zins_Text & " wurden dem Darlehen zugeschlagen. "
        End If
        If Zinseszins_Bool Then
            Zinsbasis = Zinsbasis + Zinsen
        End If
        ' With a single payout the fees were not booked in the loop above.
        If Gebühren_offen Then
            Gebühren = Kreditgebühr + Restschuldversicherung
            ' Same split as in the payout loop: "Zusätzlich zahlen" adds to the amount paid on
            ' top, anything else is deducted from the net payout.
            If Finanzierungsbausteine_DataGridView2.Item(DGV2_Restschuldversicherungsverrechnung.Index, BausteinIndex).Value = "Zusätzlich zahlen" Then Gebühren_zusätzlich += Restschuldversicherung Else Gebühren_verrechnet += Restschuldversicherung
            If Finanzierungsbausteine_DataGridView2.Item(DGV2_KreditgebVerrechnung.Index, BausteinIndex).Value = "Zusätzlich zahlen" Then Gebühren_zusätzlich += Kreditgebühr Else Gebühren_verrechnet += Kreditgebühr
        End If
        ' Disagio, agio and net payout follow the same formulas as for the earlier payouts.
        Disagio_Betrag = Math.Round(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value * Disagio_Prozent, 2, MidpointRounding.AwayFromZero)
        Gebühren = Gebühren + Disagio_Betrag
        Agio_Betrag = Math.Round(FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value * Agio_Prozent / (1 + Agio_Prozent), 2, MidpointRounding.AwayFromZero)
        Gebühren = Gebühren + Agio_Betrag
        Auszahlung_netto = FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value - Gebühren_verrechnet - Disagio_Betrag - Agio_Betrag
        ' Stub interest and BRSTZ are shown together in the last payout's interest value.
        Zinsen = Zinsen + BRSTZInsen_bisAuszahlung
        Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
        For Schleifenzähler = 0 To Zeilenanzahl
            If Schleifenzähler < Zeilenanzahl Then
                If Auszahlungsdatum < CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, Schleifenzähler).Value) Then
                    GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Auszahlungsdatum, FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value, Auszahlung_netto, Gebühren_zusätzlich - Zinsen_zugeschlagen - BRSTZ_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen + BRSTZ_zugeschlagen, Gebühren, 0, DarlText & BRSTZ_Text & Zins_Text)
                    Exit For
                End If
            Else
                GesamtPlanDataGridView3.Rows.Insert(Schleifenzähler, Auszahlungsdatum, FinPlanAuszahlungenDataGridView.Item(DGV3_Auszahlungsbeträge.Index, ZeileNummer).Value, Auszahlung_netto, Gebühren_zusätzlich - Zinsen_zugeschlagen - BRSTZ_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen + BRSTZ_zugeschlagen, Gebühren, 0, DarlText & BRSTZ_Text & Zins_Text)
            End If
        Next Schleifenzähler

        'Zinstermine zwischen letzter Auszahlung und Tilgungsbeginn
        Zinsbeginn_vor_Tilgung = DateAdd(DateInterval.Month, Zinsperioden * 12 / Zinsenanzahl_pa * -1, Tilgungsbeginn_Datum)
        For Monatszähler = 1 To Zinsperioden
            ' Each of these periods charges a full period rate on Zinsbasis; with compounding the
            ' capitalized interest joins the basis for the next period.
            Zinsen = Math.Round(Zinsbasis * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
            If Zinsen_aufschlagen Then
                Zinsen_zugeschlagen = Zinsen
                Zinsen_zugeschlagen_Gesamt = Zinsen_zugeschlagen_Gesamt + Zinsen
            End If
            If Zinseszins_Bool Then
                Zinsbasis = Zinsbasis + Zinsen
            End If
            Zinsdatum = DateAdd(DateInterval.Month, 12 / Zinsenanzahl_pa * (Monatszähler - 1), Zinsbeginn_vor_Tilgung)
            Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
            ' The scan starts at the row index left in Schleifenzähler by the last insert loop,
            ' not at the first row, and compares year and month only.
            For ZeileNummer = Schleifenzähler To Zeilenanzahl
                If ZeileNummer = Zeilenanzahl Then
                    GesamtPlanDataGridView3.Rows.Add(Zinsdatum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0)
                Else
                    If DatePart(DateInterval.Year, Zinsdatum) < DatePart(DateInterval.Year, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                        GesamtPlanDataGridView3.Rows.Insert(ZeileNummer, Zinsdatum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0)
                        Exit For
                    End If
                    If DatePart(DateInterval.Year, Zinsdatum) = DatePart(DateInterval.Year, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                        If DatePart(DateInterval.Month, Zinsdatum) < DatePart(DateInterval.Month, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                            GesamtPlanDataGridView3.Rows.Insert(ZeileNummer, Zinsdatum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0)
                            Exit For
                        End If
                        ' In the same month, a row without a payout takes this interest on top of
                        ' its own values; a payout row dated on or after the interest date gets
                        ' the interest row inserted before it. Any other same-month row is
                        ' skipped.
                        If DatePart(DateInterval.Month, Zinsdatum) = DatePart(DateInterval.Month, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) And GesamtPlanDataGridView3.Item(DGV4_Auszahlungsbetrag.Index, ZeileNummer).Value = 0 Then
                            GesamtPlanDataGridView3.Item(DGV4_Zahlunggesamt.Index, ZeileNummer).Value -= Zinsen_zugeschlagen
                            GesamtPlanDataGridView3.Item(DGV4_Zinszahlungen.Index, ZeileNummer).Value += Zinsen
                            GesamtPlanDataGridView3.Item(DGV4_Restdarlehen.Index, ZeileNummer).Value += Zinsen_zugeschlagen
                            Exit For
                        End If
                        If DatePart(DateInterval.Month, Zinsdatum) = DatePart(DateInterval.Month, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) And GesamtPlanDataGridView3.Item(DGV4_Auszahlungsbetrag.Index, ZeileNummer).Value > 0 AndAlso CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value) >= Zinsdatum Then
                            GesamtPlanDataGridView3.Rows.Insert(ZeileNummer, Zinsdatum, 0, 0, -Zinsen_zugeschlagen, Zinsen, 0, Zinsen_zugeschlagen, 0, 0)
                            Exit For
                        End If
                    End If
                End If
            Next ZeileNummer
        Next Monatszähler

        'Raten ab Tilgungsbeginn
        Kreditbetrag = Kreditbetrag + (Zinsen_zugeschlagen_Gesamt + BRSTZ_zugeschlagen_Gesamt)
        ' 1200 periods is only an upper bound; the loop normally ends when the balance reaches
        ' zero. Without a repayment rate the term sets the count. Example: 10 Jahre monthly gives
        ' 120, 18 Monate quarterly gives 18 / 12 × 4 = 6.
        Ratenanzahl = 1200
        If Tilgungssatz = 0 Then
            Laufzeitintervall = CStr(Finanzierungsbausteine_DataGridView2.Item(DGV2_Laufzeitintervall.Index, BausteinIndex).Value)
            Select Case Laufzeitintervall
                Case "Jahre"
                    Ratenanzahl = Finanzierungsbausteine_DataGridView2.Item(DGV2_Laufzeit.Index, BausteinIndex).Value * Zinsenanzahl_pa
                Case "Monate"
                    Ratenanzahl = Finanzierungsbausteine_DataGridView2.Item(DGV2_Laufzeit.Index, BausteinIndex).Value / 12 * Zinsenanzahl_pa
                Case "Tage"
                    Ratenanzahl = Finanzierungsbausteine_DataGridView2.Item(DGV2_Laufzeit.Index, BausteinIndex).Value / 360 * Zinsenanzahl_pa
            End Select
        End If
        ' For a Tilgungsdarlehen the repayment is fixed at the annuity minus the first period's
        ' interest. Example: annuity 416.67, first interest 100,000 × 0.0025 = 250.00, repayment
        ' 166.67 every period.
        Tilgung_fest = Math.Round(annuität, 2, MidpointRounding.AwayFromZero) - Math.Round(Kreditbetrag * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
        Rückzahlungstext = ""
        Schleifenzähler = 0
        For Ratennummer = 0 To CInt(Ratenanzahl - 1)
            ' Interest each period runs on the balance left after the previous instalment.
            Zinsen = Math.Round(Kreditbetrag * Zinssatz_Intervall, 2, MidpointRounding.AwayFromZero)
            If Darlehensart = "Tilgungsdarlehen" Then
                Tilgung = Tilgung_fest
            Else
                ' For other loan types the annuity stays constant and repayment is what remains
                ' after interest, never below zero.
                Tilgung = Math.Round(annuität, 2, MidpointRounding.AwayFromZero) - Zinsen
                If Tilgung < 0 Then
                    Tilgung = 0
                End If
            End If
            Restschuld = Kreditbetrag - Tilgung
            ' Once the balance after this repayment would fall to or below the agreed residual
            ' loan, everything outstanding is repaid now. Example: residual 20,000, balance
            ' 20,100, repayment 150 gives 19,950, so the full 20,100 is repaid.
            If Restschuld - Restdarlehen_Baustein <= 0 Then
                Restschuld = 0
                Tilgung = Kreditbetrag
                If Restdarlehen_Baustein > 0 Then
                    Rückzahlungstext = "Rückzahlung des Restdarlehens Darlehen Nr. " & BausteinIndex & " von " & FormatCurrency(Restdarlehen_Baustein, -1) & " enthalten. "
                End If
            End If
            ' The last counted instalment always repays the whole remaining balance.
            If Ratennummer = Ratenanzahl - 1 Then
                Restschuld = 0
                Tilgung = Kreditbetrag
                Rückzahlungstext = "Rückzahlung des Restdarlehens Darlehen Nr. " & BausteinIndex & " von " & FormatCurrency(Kreditbetrag, -1) & " enthalten. "
            End If
            Schleifenzähler = Schleifenzähler + 1
            ' Instalment dates step whole periods from repayment start: the first falls on the
            ' start date itself.
            Tilgungsdatum = DateAdd(DateInterval.Month, (Schleifenzähler - 1) * 12 / Zinsenanzahl_pa, Tilgungsbeginn_Datum)
            Zeilenanzahl = GesamtPlanDataGridView3.Rows.Count
            ' Rows are ordered by year and month; a same-month row without a payout takes this
            ' instalment's interest, repayment and text added on, and a same-month payout row is
            ' passed over.
            For ZeileNummer = 0 To Zeilenanzahl
                If ZeileNummer = Zeilenanzahl Then
                    GesamtPlanDataGridView3.Rows.Add(Tilgungsdatum, 0, 0, 0, Zinsen, Tilgung, 0, 0, 0, Rückzahlungstext)
                Else
                    If DatePart(DateInterval.Year, Tilgungsdatum) < DatePart(DateInterval.Year, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                        GesamtPlanDataGridView3.Rows.Insert(ZeileNummer, Tilgungsdatum, 0, 0, 0, Zinsen, Tilgung, 0, 0, 0, Rückzahlungstext)
                        Exit For
                    End If
                    If DatePart(DateInterval.Year, Tilgungsdatum) = DatePart(DateInterval.Year, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                        If DatePart(DateInterval.Month, Tilgungsdatum) < DatePart(DateInterval.Month, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) Then
                            GesamtPlanDataGridView3.Rows.Insert(ZeileNummer, Tilgungsdatum, 0, 0, 0, Zinsen, Tilgung, 0, 0, 0, Rückzahlungstext)
                            Exit For
                        End If
                        If DatePart(DateInterval.Month, Tilgungsdatum) = DatePart(DateInterval.Month, CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)) And GesamtPlanDataGridView3.Item(DGV4_Auszahlungsbetrag.Index, ZeileNummer).Value = 0 Then
                            GesamtPlanDataGridView3.Item(DGV4_Zinszahlungen.Index, ZeileNummer).Value += Zinsen
                            GesamtPlanDataGridView3.Item(DGV4_Tilgung.Index, ZeileNummer).Value += Tilgung
                            GesamtPlanDataGridView3.Item(DGV4_InfoText.Index, ZeileNummer).Value += Rückzahlungstext
                            Exit For
                        End If
                    End If
                End If
            Next ZeileNummer
            ' The remaining balance carries into the next instalment; reaching zero ends the
            ' schedule early.
            Kreditbetrag = Restschuld
            If Kreditbetrag = 0 Then
                Exit For
            End If
        Next Ratennummer

        'Summen und Grafik nach dem letzten Baustein
        Zinsen = 0
        Restschuld = 0
        Tilgung = 0
        ' Only after the last component are cumulative columns recomputed and the chart rebuilt,
        ' since every component's rows must be in the grid first.
        If BausteinIndex = Bausteinanzahl - 1 Then
            ' All four series are cleared and refilled per row with remaining balance, cumulative
            ' interest, interest plus repayment, and cumulative repayment against the row date.
            FinanzierungsplanChart3.Series(0).Points.Clear()
            FinanzierungsplanChart3.Series(1).Points.Clear()
            FinanzierungsplanChart3.Series(2).Points.Clear()
            FinanzierungsplanChart3.Series(3).Points.Clear()
            For ZeileNummer = 0 To GesamtPlanDataGridView3.RowCount - 1
                ' The remaining balance accumulates payouts minus repayments plus capitalized
                ' amounts. Example: a 50,000 payout row with 150 capitalized gives 50,150.
                Restschuld = Restschuld + (GesamtPlanDataGridView3.Item(DGV4_Auszahlungsbetrag.Index, ZeileNummer).Value - GesamtPlanDataGridView3.Item(DGV4_Tilgung.Index, ZeileNummer).Value + GesamtPlanDataGridView3.Item(DGV4_Restdarlehen.Index, ZeileNummer).Value)
                GesamtPlanDataGridView3.Item(DGV4_Restdarlehen.Index, ZeileNummer).Value = Restschuld
                ' Interest and fees accumulate into a running total; the total-payment value grows
                ' by the row's interest and repayment.
                Zinsen = Zinsen + (GesamtPlanDataGridView3.Item(DGV4_Zinszahlungen.Index, ZeileNummer).Value + GesamtPlanDataGridView3.Item(DGV4_GesamtZinsenGebühren.Index, ZeileNummer).Value)
                GesamtPlanDataGridView3.Item(DGV4_GesamtZinsenGebühren.Index, ZeileNummer).Value = Zinsen
                Tilgung = Tilgung + GesamtPlanDataGridView3.Item(DGV4_Tilgung.Index, ZeileNummer).Value
                GesamtPlanDataGridView3.Item(DGV4_Tilgunginsgesamt.Index, ZeileNummer).Value = Tilgung
                GesamtPlanDataGridView3.Item(DGV4_Zahlunggesamt.Index, ZeileNummer).Value += (GesamtPlanDataGridView3.Item(DGV4_Zinszahlungen.Index, ZeileNummer).Value + GesamtPlanDataGridView3.Item(DGV4_Tilgung.Index, ZeileNummer).Value)
                Dim Datum As Date = CDate(GesamtPlanDataGridView3.Item(DGV4_lfdDatum.Index, ZeileNummer).Value)
                FinanzierungsplanChart3.Series(0).Points.AddXY(Datum, Restschuld)
                FinanzierungsplanChart3.Series(1).Points.AddXY(Datum, Zinsen)
                FinanzierungsplanChart3.Series(2).Points.AddXY(Datum, Zinsen + Tilgung)
                FinanzierungsplanChart3.Series(3).Points.AddXY(Datum, Tilgung)
            Next ZeileNummer
        End If
    End Sub

End Class
