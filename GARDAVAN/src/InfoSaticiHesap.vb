''' <summary>
''' Holds eight strings with no checks; SaticiHspRef alone is a property, and the other seven are
''' public fields.
''' </summary>
Public Class InfoSaticiHesap
    Public SaticiRef As String
    Public BankaKod As String
    Public SubeKod As String
    Public HesapNo As String
    Public DovizAd As String
    Public HesapTip As String
    Public Property SaticiHspRef As String
    Public DovizRef As String
End Class
