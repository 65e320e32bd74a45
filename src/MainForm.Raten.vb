' Holds the loan-calculation part of the main form: it derives payments per year from the
' repayment interval, then computes the periodic rate, the yearly repayment percentage for a
' target term, the number of payments until repayment, and the balance after a chosen payment. The
' methods share form fields (Darlehenskapital, Zins, Tilgung, Rate, Restdarlehen, the surcharges)
' and read or write the rate and repayment controls, so each result depends on those fields being
' current. Raten_bis_Tilgung calls RechneRate first and uses the rate it writes. The constructor
' also wires an update check whose result callback asks the user to download or install and can
' close the form.
Imports Microsoft.Win32
Imports System.Math

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True; Raten_bis_Tilgung sets it True while it writes TilgungUpDown2 and RateUpDown1
    ''' and back to False afterwards.
    ''' </summary>
    Public isLoading As Boolean = True
    Public isKapitalchange As Boolean = True
    Public isFinBausteine_dirty As Boolean = False
    Public Laufzeitintervall_Auswahl_alt As String = ""
    Public Kreditgebühr_Auswahl_alt As String = ""

    ''' <summary>
    ''' VB bounds are inclusive, so this array has 11 elements, indices 0 to 10.
    ''' </summary>
    Private Ausz_Backup(10) As Auszahlungen_Datas
    Private FB_bearb As Boolean = False

    Public Sub New()
        ' Uc and the result delegate are created before InitializeComponent, so they already exist
        ' while the designer code runs.
        Uc = New UpdateCheck(m_lKeyID, m_nProgramID, m_lKeyIDEx1, "")
        UpdateResProc = New UpdateCheck.evResultProc(AddressOf UpdateResultProc)
        InitializeComponent()
    End Sub

    Private Sub UpdateResultProc(nType As Integer, nMode As Integer, strUpdateFolder As String)

        Select Case nMode
            Case UpdateCheck.MODE_UP_TO_DATE
                MessageBox.Show(Uc.Title & " V " & Uc.VersionStr & " ist aktuell.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case UpdateCheck.MODE_READY_TO_DOWNLOAD
                ' DownloadSize is divided by 1024², so 5242880 shows as 5; ToString applies no
                ' fixed number of decimals.
                If MessageBox.Show(Uc.Title & " V " & Uc.VersionStr & " neue Version verfügbar (Größe: " & (Uc.DownloadSize / (1024.0 * 1024.0)).ToString & " Veröffentlicht am: " & Uc.ReleaseDateStr & "). Wollen Sie den Download starten?", "Bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Uc.SetAction(UpdateCheck.ACTION_DOWNLOAD_UPDATE_FILE)
                End If
            Case UpdateCheck.MODE_READY_TO_INSTALL
                If MessageBox.Show(Uc.Title & " V " & Uc.VersionStr & " kann installiert werden. Das Programm wird vorher geschlossen. ", "Bitte bestätigen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
                    ' Close returns control to this method, so SetAction still runs after the
                    ' form has closed.
                    Me.Close()
                    Uc.SetAction(UpdateCheck.ACTION_EXECUTE_UPDATE_FILE)
                End If
            Case UpdateCheck.MODE_FORCE_TO_TERMINATE
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Any interval string other than these five leaves the default 0, and every caller here
    ''' divides by this result.
    ''' </summary>
    Public Function Ratenanzahl() As Integer
        'Anzahl der Monatsraten im Jahr ermitteln

        Select Case Tilgungsintervall
            Case "monatlich"
                Ratenanzahl = 12
            Case "zweimonatlich"
                Ratenanzahl = 6
            Case "vierteljährlich"
                Ratenanzahl = 4
            Case "halbjährlich"
                Ratenanzahl = 2
            Case "jährlich"
                Ratenanzahl = 1
        End Select
    End Function

    ''' <summary>
    ''' The result may be fractional, e.g. 277.95, and is capped at 1200. The first two checks read
    ''' the Kapital and Tilgungssatz parameters, but the later checks read the Tilgung, Zins and
    ''' Restdarlehen fields.
    ''' </summary>
    Public Function Raten_bis_Tilgung(ByVal Kapital As Decimal, ByVal Zinssatz As Decimal, ByVal Tilgungssatz As Decimal, Optional ByVal Restkapital As Decimal = 0) As Decimal
        'Berechnung der Laufzeit in Raten bis zur gewünschten Tilgung des Darlehens oder der Restschuldzeit bei Zinszahlungsdarlehen

        Dim Ratenanzahl As Integer = Me.Ratenanzahl()
        Dim Laufzeit_in_Jahren As Decimal
        Dim Laufzeit_in_Raten As Decimal
        Dim Rate As Decimal

        'Laufzeit in Jahren aus schon ermittelter Laufzeit Intervall ermitteln
        Select Case Laufzeitintervall
            Case "Jahre"
                Laufzeit_in_Jahren = gewünschte_Laufzeit
            Case "Monate"
                Laufzeit_in_Jahren = gewünschte_Laufzeit / 12
            Case "Tage"
                ' Days are converted with a 360-day year, so 720 Tage give 2 years. An unknown
                ' interval leaves 0.
                Laufzeit_in_Jahren = gewünschte_Laufzeit / 360
        End Select

        'Berechnen der Rate
        RechneRate()
        Rate = Me.RateUpDown1.Value

        'Prüfen ob alles zusammenpasst
        If Kapital <= 0 Then
            MsgBox("Fehler in Rate/Tilgung. Darlehenskapital <=0", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Kritischer Fehler")
            Raten_bis_Tilgung = 0
        ElseIf Tilgungssatz = 0 Then    'Tilgung ist Null!
            If Darlehensart <> "Zinszahlungsdarlehen" Then
                MsgBox("Tilgung ist 0. Laufzeit wird unendlich!" & vbCr & "Setze die Laufzeit auf gewünschte Tilgungszeit" & vbCrLf & _
                       "Ändern Sie ggf. die Darlehensart in ein Zinszahlungsdarlehen", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hinweis")
                isLoading = True
                TilgungUpDown2.Value = 0    'sichergehen dass Tilgung auch wirklich Null ist
                Tilgung = 0
                ' The rate becomes interest only, e.g. Zins 6 on 100000 monthly gives 6 × 100000 /
                ' 100 / 12 = 500.
                RateUpDown1.Value = Round(Zins * Kapital / 100 / Ratenanzahl, 2, MidpointRounding.AwayFromZero)
                Me.Rate = RateUpDown1.Value
                isLoading = False
            End If
            ' With no repayment the term is just the desired one, e.g. 10 years monthly gives 120
            ' payments.
            Laufzeit_in_Raten = Laufzeit_in_Jahren * Ratenanzahl

            If Laufzeit_in_Raten > 1200 Then
                MsgBox("Die Anzahl der Raten zur gewünschten Tilgungszeit ist" & vbCr & _
                        "größer als die maximale Ratenanzahl von 1.200." & vbCrLf & _
                        "Setze die Ratenanzahl auf 1.200", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hinweis")
                Laufzeit_in_Raten = 1200
            End If
            Raten_bis_Tilgung = Laufzeit_in_Raten
        Else 'Tilgung > 0
            If Zinssatz <= 0 Then
                MsgBox("Zinssatz ist 0!" & vbCr & "Zinsloses Darlehen?", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hinweis")
                ' Without interest the whole rate repays principal, e.g. (12000 − 0) / 100 = 120
                ' payments.
                Raten_bis_Tilgung = (Kapital - Restkapital) / Rate
            ElseIf Round(Tilgung * Kapital / 100 / Ratenanzahl, 2, MidpointRounding.AwayFromZero) = 0 And Darlehensart <> "Zinszahlungsdarlehen" Then
                MsgBox("Fehler in Rate/Tilgung." & vbCr & "Tilgungsanteil ist gerundet 0,00." & vbCr & "Bitte ggf. ändern. Laufzeit 0 Raten gesezt!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Warnung")
                Raten_bis_Tilgung = 0
            ElseIf Kapital <= Restdarlehen Then
                MsgBox("Fehler in Rate/Tilgung." & vbCr & " Restdardalehen entspricht Anfangsdarlehen." & vbCr & "Bitte gegebenenfalls ändern. Laufzeit 1 Rate gesezt", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hinweis")
                Raten_bis_Tilgung = 1
            Else    'Berechnung nach Formel
                Dim ZiZ_Rate As Decimal
                Dim faktor_p As Decimal
                If Darlehensart = "Tilgungsdarlehen" Then
                    ' Constant principal per payment: Kapital 120000, Zins 6, Tilgung 2 monthly
                    ' gives rate 800, interest 600, so 120000 / 200 = 600 payments.
                    Laufzeit_in_Raten = (Kapital - Restkapital) / (Rate - Round((Zins * Kapital / 100 / (Ratenanzahl)), 2, MidpointRounding.AwayFromZero))
                Else
                    faktor_p = (Zinssatz / 100 / Ratenanzahl) + 1
                    ZiZ_Rate = Rate / ((faktor_p - 1) * Kapital)
                    Dim ZiZ_Restdarlehenfactor As Decimal = Restkapital / Kapital
                    ' Solves Kapital·qⁿ − Rate·(qⁿ−1)/(q−1) = Restkapital for qⁿ, with both sides
                    ' scaled by interest per period and Kapital. For example, 100000 at 6% monthly
                    ' with rate 666.67 gives a = 1.3333, r = 0, and qⁿ = 4.
                    Dim Restnenner As Decimal = (ZiZ_Rate - ZiZ_Restdarlehenfactor) / (ZiZ_Rate - 1)
                    ' The Decimals are passed as Doubles. log base 1.005 of 4 gives about 277.95
                    ' payments.
                    Laufzeit_in_Raten = Math.Log(Restnenner, faktor_p)
                End If
                If Laufzeit_in_Raten > 1200 Then
                    MsgBox("Die Anzahl der Raten zur gewünschten Tilgungszeit ist" & vbCr & _
                            "größer als die maximale Ratenanzahl von 1.200." & vbCrLf & _
                            "Setze die Ratenanzahl auf 1.200", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hinweis")
                    Laufzeit_in_Raten = 1200
                End If
                Raten_bis_Tilgung = Laufzeit_in_Raten

            End If
        End If
    End Function

    Public Sub RechneRate()
        Dim Ratenanzahl As Integer = Me.Ratenanzahl()
        ' This is true only when one period's principal share would exceed the whole capital, i.e.
        ' Tilgung above 100 × Ratenanzahl percent (above 1200 for monthly).
        If Darlehenskapital * Tilgung / 100 / Ratenanzahl > Darlehenskapital Then
            'Rate bei sehr niedriger Tilgung begrenzen
            RateUpDown1.Value = Round(Darlehenskapital + (Darlehenskapital * Zins / 100 / Ratenanzahl), 2, MidpointRounding.AwayFromZero)
        Else
            ' For example, 10000 at Zins 6 and Tilgung 2 quarterly gives 10000 × 8 / 100 / 4 =
            ' 200.
            RateUpDown1.Value = Round(Darlehenskapital * (Zins + Tilgung) / 100 / (Ratenanzahl), 2, MidpointRounding.AwayFromZero)
        End If
        Rate = RateUpDown1.Value

    End Sub

    ''' <summary>
    ''' Returns the yearly repayment percentage of Kapital that brings the loan, including added
    ''' interest and surcharge amounts, down to Restkapital at the desired term.
    ''' </summary>
    Public Function RechneTilgung(ByVal Kapital As Decimal, ByVal Zinssatz As Decimal, Optional ByVal Restkapital As Decimal = 0) As Decimal
        'Berechnung des Tilgungsanteiles der Rate aus Darlehen, Zinssatz, Restkapital je nach Darlehensart 
        '(zB. bei Zinszahlungsdarlehen Tilgung 0, oder nach Formel für Tilgungs und Annuitätendarlehen
        Dim Ratenanzahl As Integer = Me.Ratenanzahl()

        Dim Laufzeit_in_Jahren As Decimal
        Dim Laufzeit_in_Raten As Decimal
        'Laufzeit in Jahren aus schon ermittelter Laufzeit Intervall ermitteln
        Select Case Laufzeitintervall
            Case "Jahre"
                Laufzeit_in_Jahren = gewünschte_Laufzeit
            Case "Monate"
                Laufzeit_in_Jahren = gewünschte_Laufzeit / 12
            Case "Tage"
                Laufzeit_in_Jahren = gewünschte_Laufzeit / 360
        End Select

        Dim faktor_p As Decimal
        Dim Tilgungsanteil As Decimal
        Dim RateDa As Decimal
        Dim Tilg As Decimal

        If Darlehensart = "Tilgungsdarlehen" Then
            ' Straight-line share per year plus the yearly interest on the added amounts as a
            ' percent of Kapital, e.g. 100000 over 10 years with nothing added gives 10.
            Tilg = (((Kapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen - Restkapital) * 100 / Kapital) / Laufzeit_in_Jahren) + ((Zins_Zuzuschlagen + BRSZ_Zuzuschlagen) * Zins / Kapital)
        Else
            faktor_p = (Zinssatz / 100 / (Ratenanzahl)) + 1
            Laufzeit_in_Raten = Laufzeit_in_Jahren * (Ratenanzahl)

            If faktor_p > 1 Then    'Annuitätendarlehen oder Zinszahlungsdarlehen mit Ratentilgung
                'Berechnung des Ratenanteiles für gewünschte Laufzeit
                RateDa = ((Kapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen) * faktor_p ^ Laufzeit_in_Raten - Restkapital) / ((faktor_p ^ Laufzeit_in_Raten - 1) / (faktor_p - 1))
                ' Interest here is taken on Kapital alone, e.g. 500, leaving about 610.21 of
                ' principal.
                Tilgungsanteil = RateDa - Kapital * Zins / (100 * (Ratenanzahl))
                'Berechnung der Tilgung in % für gewünschte Laufzeit
                If Kapital > 0 Then
                    ' Scales the period principal to a yearly percentage, e.g. 610.21 × 12 × 100 /
                    ' 100000 ≈ 7.32. If Kapital is 0, Tilg stays 0.
                    Tilg = Tilgungsanteil * (Ratenanzahl) * 100 / Kapital
                    'Falls Null oder negativ festsetzen
                    If Tilg < 0 Then Tilg = 0
                End If
            Else    'Zinszahlungsdarlehen?
                ' Without interest the rate spreads the principal evenly, e.g. 12000 over 12
                ' payments gives 1000.
                RateDa = (Kapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen - Restkapital) / Laufzeit_in_Raten
                If Darlehenskapital > 0 Then
                    ' 1000 × 1200 / 12000 = 100 percent per year. The guard checks the
                    ' Darlehenskapital field, while the divisor uses the parameter plus the added
                    ' amounts.
                    Tilg = RateDa * (Ratenanzahl * 100) / (Kapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen)
                    'Falls Null oder negativ festsetzen
                    If Tilg < 0 Then Tilg = 0
                End If
            End If
        End If
        Return Tilg
    End Function

    ''' <summary>
    ''' Shows the balance after the payment number chosen in LaufzeitRateNummerNumericUpDown1. If
    ''' Rate is 0 or less, the label text is left unchanged.
    ''' </summary>
    Public Sub RechneRestdarlehen()
        Dim Ratenanzahl As Integer = Me.Ratenanzahl
        Dim Zahlungsart As String = "Tilgungen"
        Dim Darlehensrest As Decimal
        Dim faktor_p As Decimal
        Dim Raten_dauer As Integer = LaufzeitRateNummerNumericUpDown1.Value

        If Raten_dauer > 0 Then
            If Rate > 0 Then
                If TilgungUpDown2.Value = 0 Then
                    Darlehensrest = Darlehenskapital
                ElseIf ZinsUpDown1.Value = 0 Then
                    ' A negative result becomes 0 before the Restdarlehen floor is checked, so the
                    ' floor applies only to results between 0 and Restdarlehen; the same order
                    ' holds in the branches below.
                    Darlehensrest = Darlehenskapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen - (Round(Rate, 2, MidpointRounding.AwayFromZero) * Raten_dauer)
                    If Darlehensrest < 0 Then
                        Darlehensrest = 0
                    ElseIf Darlehensrest < Me.Restdarlehen Then
                        Darlehensrest = Me.Restdarlehen
                    End If
                ElseIf Darlehensart = "Tilgungsdarlehen" Then
                    ' Rounded rate minus rounded interest on the full amount is the principal per
                    ' payment, e.g. 800 − 600 = 200, so after 24 payments 120000 − 4800 = 115200
                    ' remains.
                    Darlehensrest = Darlehenskapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen - ((Round(RateUpDown1.Value, 2, MidpointRounding.AwayFromZero) - Round(((Darlehenskapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen) * Zins / 100 / Ratenanzahl), 2, MidpointRounding.AwayFromZero)) * Raten_dauer)
                    If Darlehensrest < 0 Then
                        Darlehensrest = 0
                    ElseIf Darlehensrest < Me.Restdarlehen Then
                        Darlehensrest = Me.Restdarlehen
                    End If
                ElseIf Darlehensart = "Zinszahlungsdarlehen" Then
                    Darlehensrest = Darlehenskapital
                    Zahlungsart = "Zinszahlungen"
                Else    '(Darlehensart = "Annuitätendarlehen")
                    faktor_p = (Zins / 100 / (Ratenanzahl)) + 1
                    ' Closed-form annuity balance, e.g. 100000 at 6% monthly with rate 666.67
                    ' after 12 payments gives about 106167.8 − 8223.7 ≈ 97944.1.
                    Darlehensrest = (Darlehenskapital + Zins_Zuzuschlagen + BRSZ_Zuzuschlagen) * faktor_p ^ Raten_dauer - Round(Rate, 2, MidpointRounding.AwayFromZero) * ((faktor_p ^ Raten_dauer - 1) / (faktor_p - 1))
                    If Darlehensrest < 0 Then
                        Darlehensrest = 0
                    ElseIf Darlehensrest < Me.Restdarlehen Then
                        Darlehensrest = Me.Restdarlehen
                    End If
                End If

                LaufzeitRestdarlehenLabel20.Text = FormatCurrency(Darlehensrest) & "  Darlehensrest nach " & Raten_dauer & " " & Zahlungsart & " von insgesamt " & Round(Laufzeit_bis_Tilgung, 4, MidpointRounding.AwayFromZero)
            End If
        Else    'Auszahlungsphase
            ' A payment number of 0 or less reads the balance from the schedule grid at row
            ' Raten_dauer + TilgungsplanOffset − 1, e.g. payment 0 with offset 3 reads row 2.
            LaufzeitRestdarlehenLabel20.Text = "Auszahlungsphase Darlehensstand " & FormatCurrency(Me.DataGridView1.Item(DGV0_DarlStand.Index, (Raten_dauer + TilgungsplanOffset - 1)).Value)
        End If
        ' Forces the label to repaint at once instead of waiting for the message loop.
        LaufzeitRestdarlehenLabel20.Update()
    End Sub

End Class
