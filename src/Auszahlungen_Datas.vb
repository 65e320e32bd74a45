''' <summary>
''' One payout of a loan: a row of the payouts grid without the figures derived from the loan.
''' </summary>
Public Class Auszahlungen_Datas
    Public Auszahlungstag As Date
    Public Auszahlungstext As String
    Public Auszahlungsbetrag As Decimal
End Class
