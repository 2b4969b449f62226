' Reads operating system facts for the log header. The name and install date come from WMI queries
' against Win32_OperatingSystem. The architecture comes from processor environment variables. Each
' call runs its own query, and nothing is cached between calls.
Imports System
Imports System.Management
Public Class SystemInfoClass
    Public Shared Function GetOperationSystemName() As String

        Dim strOSName As String
        Dim strSQL As New WqlObjectQuery("select * from win32_OperatingSystem")
        Dim query As New ManagementObjectSearcher(strSQL)
        Dim info As ManagementObject
        Dim myVar As String
        strOSName = ""

        ' When several instances come back, the last one wins. When none come back, an empty
        ' string is returned.
        For Each info In query.Get()
            myVar = CStr(info("Name"))
            ' The WMI Name value is pipe-separated, so only the part before the first "|" is kept.
            Dim MYRESULT() As String = Split(myVar, "|")
            strOSName = MYRESULT(0)
        Next info

        Return strOSName

    End Function
    Public Shared Function GetOperationSystemInstallDate() As DateTime

        Dim DTInstallDate As String
        Dim strSQL As New WqlObjectQuery("select * from win32_OperatingSystem")
        Dim query As New ManagementObjectSearcher(strSQL)
        Dim info As ManagementObject
        Dim myVar As String
        DTInstallDate = ""
        myVar = ""
        ' When no instance is returned, myVar stays empty and is still handed to the converter.
        For Each info In query.Get()
            myVar = CStr(info("InstallDate"))
        Next info


        ' Converts the DMTF datetime string from WMI into a local DateTime.
        Return ManagementDateTimeConverter.ToDateTime(myVar)


    End Function
    Public Shared Function CheckIf64Bit() As Boolean
        Dim strProcessorArchitecture As String
        ' A 32-bit process on a 64-bit OS sees the OS architecture in PROCESSOR_ARCHITEW6432.
        strProcessorArchitecture = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")
        If String.IsNullOrEmpty(strProcessorArchitecture) Then
            strProcessorArchitecture = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        End If
        ' Values such as "AMD64" or "IA64" contain "64" and give True, while "x86" gives False.
        If strProcessorArchitecture.Contains("64") = True Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
