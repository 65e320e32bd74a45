' Keeps the loan form's main figures consistent: term, capital, installment and repayment rate.
' CheckLaufzeit converts the desired term when its unit changes, clamps it between one installment
' period and 100 years, and writes it to the term control. RechneKapital derives the capital from
' installment, interest and repayment rate. RechneTilgungssatz derives the repayment rate from
' installment, capital and interest. Each method takes its installment count from Ratenanzahl and
' pushes its result into an up-down control.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Sub CheckLaufzeit()
        Dim Laufzeit_in_Tage As Decimal
        Dim LaufzeitChanged As Boolean
        Dim Anzahl_Raten As Integer = Ratenanzahl()

        ' The unit changed since the last call, so the term is converted via days using a 360-day
        ' year and a 30-day month. For example, 2.5 Jahre becomes 900 days, which is 30 Monate.
        If Laufzeitintervall <> Laufzeitintervall_Auswahl_alt Then
            Select Case Laufzeitintervall_Auswahl_alt
                Case "Jahre"
                    Laufzeit_in_Tage = gewünschte_Laufzeit * 360   'Jahr zu Tage
                Case "Monate"
                    Laufzeit_in_Tage = gewünschte_Laufzeit * 30  'Monate zu Tage
                Case "Tage"
                    Laufzeit_in_Tage = gewünschte_Laufzeit
            End Select

            Select Case Laufzeitintervall
                Case "Jahre"
                    gewünschte_Laufzeit = Laufzeit_in_Tage / 360
                Case "Monate"
                    gewünschte_Laufzeit = Laufzeit_in_Tage / 30
                Case "Tage"
                    gewünschte_Laufzeit = Laufzeit_in_Tage
            End Select


        End If

        ' The minimum term is one installment period in the current unit: 12 installments need one
        ' month, 6 need two, 4 need three, 2 need six and 1 needs twelve. Other counts get no
        ' minimum here.
        Select Case Laufzeitintervall
            Case "Jahre"
                If Anzahl_Raten = 12 And gewünschte_Laufzeit < 1 / 12 Then
                    gewünschte_Laufzeit = 1 / 12
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 6 And gewünschte_Laufzeit < 1 / 6 Then
                    gewünschte_Laufzeit = 1 / 6
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 4 And gewünschte_Laufzeit < 1 / 4 Then
                    gewünschte_Laufzeit = 1 / 4
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 2 And gewünschte_Laufzeit < 1 / 2 Then
                    gewünschte_Laufzeit = 1 / 2
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 1 And gewünschte_Laufzeit < 1 Then
                    gewünschte_Laufzeit = 1
                    LaufzeitChanged = True
                End If
            Case "Monate"
                If Anzahl_Raten = 12 And gewünschte_Laufzeit < 1 Then
                    gewünschte_Laufzeit = 1
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 6 And gewünschte_Laufzeit < 2 Then
                    gewünschte_Laufzeit = 2
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 4 And gewünschte_Laufzeit < 3 Then
                    gewünschte_Laufzeit = 3
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 2 And gewünschte_Laufzeit < 6 Then
                    gewünschte_Laufzeit = 6
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 1 And gewünschte_Laufzeit < 12 Then
                    gewünschte_Laufzeit = 12
                    LaufzeitChanged = True
                End If
            Case "Tage"
                If Anzahl_Raten = 12 And gewünschte_Laufzeit < 30 Then
                    gewünschte_Laufzeit = 30
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 6 And gewünschte_Laufzeit < 60 Then
                    gewünschte_Laufzeit = 60
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 4 And gewünschte_Laufzeit < 90 Then
                    gewünschte_Laufzeit = 90
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 2 And gewünschte_Laufzeit < 180 Then
                    gewünschte_Laufzeit = 180
                    LaufzeitChanged = True
                End If
                If Anzahl_Raten = 1 And gewünschte_Laufzeit < 360 Then
                    gewünschte_Laufzeit = 360
                    LaufzeitChanged = True
                End If
        End Select

        ' One message covers any of the raises above.
        If LaufzeitChanged Then
            MsgBox("Laufzeit geprüft!" & vbCr & "Die Mindestlaufzeit bei dem gewählten" & vbCr & "Tilgungsintervall wird unterschritten!" & vbCr & "Die Laufzeit wurde berichtigt.", MsgBoxStyle.Information, "Hinweis")
        End If

        ' Stores the unit now so the next call converts from it.
        Laufzeitintervall_Auswahl_alt = Laufzeitintervall

        ' Days get a silent floor of 30 for any installment count. This affects only counts not
        ' listed above, since the listed ones already give at least 30.
        If Laufzeitintervall = "Tage" Then
            If gewünschte_Laufzeit < 30 Then gewünschte_Laufzeit = 30
        End If


        ' Caps the term at 100 years in every unit, using the same 360-day and 30-day convention
        ' for months and days.
        Select Case Laufzeitintervall
            Case "Jahre"
                If gewünschte_Laufzeit > 100 Then
                    MsgBox("Laufzeit geprüft! Diese wurde auf die maximale Laufzeit" & vbCr & "von 100 Jahren gesetzt", MsgBoxStyle.Information, "Hinweis")
                    gewünschte_Laufzeit = 100
                End If
            Case "Monate"
                If gewünschte_Laufzeit > 1200 Then
                    MsgBox("Laufzeit geprüft! Diese wurde auf die maximale Laufzeit" & vbCr & "von 1.200 Monaten gesetzt", MsgBoxStyle.Information, "Hinweis")
                    gewünschte_Laufzeit = 1200
                End If
            Case "Tage"
                If gewünschte_Laufzeit > 36000 Then
                    MsgBox("Laufzeit geprüft! Diese wurde auf die maximale Laufzeit" & vbCr & "von 36.000 Tagen gesetzt", MsgBoxStyle.Information, "Hinweis")
                    gewünschte_Laufzeit = 36000
                End If
        End Select

        LaufzeitUpDown1.Value = gewünschte_Laufzeit

    End Sub

    Sub RechneKapital()
        Dim Anzahl_Raten As Integer = Ratenanzahl()

        ' Zins plus Tilgung is the divisor below. When both are at or below zero, a message is
        ' shown and the capital stays unchanged.
        If Zins <= 0 And Tilgung <= 0 Then
            MsgBox("Darlehen kann nicht ermittelt werden," & vbCr & "da Zins und Tilgung 0 sind!", MsgBoxStyle.Information, "Hinweis")
        Else
            ' The capital is the yearly payment divided by the combined percent, rounded to two
            ' decimals away from zero. For example, 12 × 500 × 100 ÷ (3 + 2) gives 120,000.
            Dim tmpKapital As Decimal = Math.Round(100 * Anzahl_Raten * Rate / (Zins + Tilgung), 2, MidpointRounding.AwayFromZero)

            If tmpKapital < 0 Then tmpKapital = 0
            ' Above the control's maximum, the capital is capped and the installment is recomputed
            ' backwards from the capped value, so installment and capital stay consistent.
            If tmpKapital > KapitalUpDown1.Maximum Then
                tmpKapital = KapitalUpDown1.Maximum
                RateUpDown1.Value = (tmpKapital * (Zins + Tilgung) / 100) / Anzahl_Raten
                MsgBox("Die maximale Darlehenshöhe wird überschritten.", MsgBoxStyle.Information, "Hinweis")
            End If

            KapitalUpDown1.Value = tmpKapital
        End If
    End Sub

    Sub RechneTilgungssatz()
        Dim Anzahl_Raten As Integer = Ratenanzahl()

        If Darlehenskapital > 0 Then
            ' Inverse of RechneKapital: the yearly payment as a percent of capital, minus
            ' interest. For example, 500 × 12 × 100 ÷ 120,000 − 3 gives 2. If the capital is not
            ' positive, Tilgung keeps its previous value but is still clamped below.
            Tilgung = (Rate * Anzahl_Raten * 100 / Darlehenskapital) - Zins
        End If

        ' Clamps Tilgung into the range from 0 to the control's Maximum before it is written to
        ' the control.
        If Tilgung < 0 Then
            Tilgung = 0
        ElseIf Tilgung > TilgungUpDown2.Maximum Then
            Tilgung = TilgungUpDown2.Maximum
        End If

        TilgungUpDown2.Value = Tilgung
    End Sub


End Class
