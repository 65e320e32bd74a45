''' <summary>
''' One loan's main data and fees, as a project file, the standard loan and a Baustein of the
''' financing plan hold it. The payouts are kept apart in Auszahlungen_Datas.
''' </summary>
Public Class Darlehen_Datas
    Public Kontobezeichnung, Darlehensart, Tilgungsintervall, Laufzeitintervall As String
    Public Darlehenskapital, Zins, Tilgung, Rate, gewünschte_Laufzeit, Restdarlehen As Decimal
    Public Datum_Vollauszahlung, Tilgungsbeginn, BRSTZins_Datum As Date
    Public Tilgung_ändern, TilgungVerrechnungSofort, Disagio_finanziert, BRSZ_verzinsen, Zinseszins_berechnen As Boolean
    Public Disagio, Disagiobetrag, Agio, Agiobetrag, Kreditgebühr_Prozent, Kreditgebührbetrag, Restschuldvers_Prozent, Restschuldvers_Betrag, BRSTZins As Decimal
    Public Kreditgebühr_Auswahl, Restschuldvers_Auswahl, BRSTZins_Zahlung, ZinsenbisTilgung_Zahlung, Erste_Rate_Zahlung As String
End Class
