''' <summary>
''' Plain data holder with no logic: DovizRef is a property, and the other three are public fields.
''' </summary>
Public Class InfoDovizTurleri
    Public Property DovizRef As String
    Public DovizAd As String
    Public DovizAdInt As String
    Public DovizKodWelveto As String
End Class
