' Stub: stands in for WMI (System.Management throws NotImplementedException under Mono), with
' only what CysaRo's SystemInfoClass calls. A query on Win32_OperatingSystem answers from
' this machine: Name from /etc/os-release (else Environment.OSVersion) in WMI's
' "name|folder|device" form, InstallDate from the creation time of /etc as a WMI (DMTF)
' datetime string.
Imports System.Globalization
Imports System.IO

Namespace System.Management

    Public Class WqlObjectQuery
        Friend ReadOnly QueryString As String

        Public Sub New(ByVal query As String)
            QueryString = query
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly sorgu As WqlObjectQuery

        Public Sub New(ByVal query As WqlObjectQuery)
            sorgu = query
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim liste As New List(Of ManagementObject)
            If sorgu.QueryString.IndexOf("win32_OperatingSystem", StringComparison.OrdinalIgnoreCase) < 0 Then Return liste
            Dim ad As String = Environment.OSVersion.VersionString
            If File.Exists("/etc/os-release") Then
                For Each satir As String In File.ReadAllLines("/etc/os-release")
                    If satir.StartsWith("PRETTY_NAME=") Then ad = satir.Substring(12).Trim(""""c)
                Next
            End If
            Dim kurulum As DateTime = Directory.GetCreationTime("/etc")
            Dim nesne As New ManagementObject
            nesne.Ozellikler("Name") = ad & "|" & Environment.SystemDirectory & "|"
            nesne.Ozellikler("InstallDate") = ManagementDateTimeConverter.ToDmtfDateTime(kurulum)
            liste.Add(nesne)
            Return liste
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Ozellikler As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Ozellikler(propertyName)
            End Get
        End Property
    End Class

    ' WMI's datetime text: yyyyMMddHHmmss.ffffff then the offset from UTC in minutes (+180).
    Public NotInheritable Class ManagementDateTimeConverter
        Public Shared Function ToDateTime(ByVal dmtfDate As String) As DateTime
            Dim t As DateTime = DateTime.ParseExact(dmtfDate.Substring(0, 21), "yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture)
            Dim dakika As Integer = Integer.Parse(dmtfDate.Substring(21), CultureInfo.InvariantCulture)
            Return DateTime.SpecifyKind(t.AddMinutes(-dakika), DateTimeKind.Utc).ToLocalTime()
        End Function

        Friend Shared Function ToDmtfDateTime(ByVal t As DateTime) As String
            Dim dakika As Integer = CInt(TimeZoneInfo.Local.GetUtcOffset(t).TotalMinutes)
            Return t.ToString("yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture) & If(dakika < 0, "-", "+") & Math.Abs(dakika).ToString("000")
        End Function
    End Class

End Namespace
