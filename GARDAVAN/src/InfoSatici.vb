''' <summary>
''' Carries three strings with no logic; only SaticiRef is a property, and the rest are plain
''' fields.
''' </summary>
Public Class InfoSatici
    Public Property SaticiRef As String
    Public SaticiCode As String
    Public Unvan As String
End Class
