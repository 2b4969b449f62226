' Keeps a daily text log for the application under a LOG subfolder. The constructor stores the
' application and firm details in shared fields and creates the folder, so it must run before any
' call to the shared Log method. Log picks the file for the current day. When that file does not
' exist yet, it creates it and has LogVersion write a header from those fields and from
' SystemInfoClass. It then appends one bracketed line per call. Any exception inside Log is
' swallowed.
Imports System.IO
Imports System.Text
Public Class LogManager
    Private Shared LogPath As String = ""
    Private Shared AppName As String = ""
    Private Shared AppVersion As String = ""
    Private Shared FirmName As String = ""
    Private Shared FirmURF As String = ""
    Private Shared FirmTel As String = ""
    Public Sub New(ByVal StrLogPath As String, ByVal ApplicationName As String, ByVal ApplicationVersion As String, ByVal _firmName As String, ByVal URF As String, ByVal FirmTelephon As String)

        ' The path always gets "\LOG" appended, so "C:\App" becomes "C:\App\LOG".
        LogPath = StrLogPath & "\LOG"
        AppName = ApplicationName
        AppVersion = ApplicationVersion
        FirmName = _firmName
        FirmURF = URF
        FirmTel = FirmTelephon
        If System.IO.Directory.Exists(LogPath) = False Then
            System.IO.Directory.CreateDirectory(LogPath)
        End If


    End Sub
    ''' <summary>
    ''' Writes the header block into the freshly created file. Closing the StreamWriter also closes
    ''' the FileStream passed in.
    ''' </summary>
    Private Shared Sub LogVersion(ByVal FO As FileStream)
        Dim SW As StreamWriter
        SW = New StreamWriter(FO)
        Dim SBVersion As New StringBuilder()
        SBVersion.Append(AppName)
        SBVersion.Append(" " & AppVersion)
        SBVersion.Append(Environment.NewLine.ToString())
        SBVersion.Append("Firma Unvan: " & FirmName & " ")
        SBVersion.Append("URF: " & FirmURF)
        SBVersion.Append(" " & FirmTel)
        SBVersion.Append(Environment.NewLine.ToString())
        SBVersion.Append(SystemInfoClass.GetOperationSystemName() & " ")
        ' Reports the architecture of the operating system, not of the current process, as decided
        ' by CheckIf64Bit.
        If SystemInfoClass.CheckIf64Bit = True Then
            SBVersion.Append("64 Bit ")
        Else
            SBVersion.Append("32 Bit ")
        End If
        SBVersion.Append("Installed at " & SystemInfoClass.GetOperationSystemInstallDate().ToString("dd.MM.yyyy HH:mm:ss"))
        SBVersion.Append(Environment.NewLine.ToString())
        SW.WriteLine(SBVersion)
        SW.Close()


    End Sub


    ''' <summary>
    ''' Log writes the member name of the chosen value into the line, so LogType.HATA shows as
    ''' "[HATA]".
    ''' </summary>
    Public Enum LogType
        LogError
        LogInfo
        [Error]
        Err
        Errors
        ErrorLog
        Exception
        Bug
        Critical
        DB
        Medium
        Path
        HATA
        WinForm
        Application
    End Enum

    ''' <summary>
    ''' Writes one line: timestamp, then the type's name, then class name and
    ''' message.
    ''' </summary>
    Public Shared Sub Log(ByVal ClassName As String, ByVal Message As String, Optional ByVal LogTypes As LogType = LogType.LogError)
        Dim FO As FileStream = Nothing
        Dim SW As StreamWriter = Nothing
        Try
            Dim LogFileName As String = ""
            Dim LogFileFullName As String = ""
            ' The date part uses ddMMyyyy, giving one file per calendar day. An AppName of "App"
            ' yields "AppWelvetoLog", then eight digits, then ".txt".
            LogFileName = AppName & "WelvetoLog" & DateTime.Now.ToString("ddMMyyyy") & ".txt"
            LogFileFullName = LogPath & "\" & LogFileName
            Dim sb As New StringBuilder()
            ' The header is written only when the day's file is first created, so each daily file
            ' starts with it once.
            If File.Exists(LogFileFullName) = False Then
                FO = File.Create(LogFileFullName)
                LogVersion(FO)
                FO.Close()
            End If
            ' The True argument opens the file in append mode, so earlier lines of the day are
            ' kept.
            SW = New StreamWriter(LogFileFullName, True)
            sb.Append(DateTime.Now.ToString("[dd:MM:yyyy HH:mm:ss] "))
            sb.Append("[" & LogTypes.ToString() & "]")
            sb.Append("[LogMessage : " & ClassName & " " & Message & "]")
            SW.WriteLine(sb.ToString())
            SW.Close()

        Catch ppp As Exception
            Try
                If Not SW Is Nothing Then
                    SW.Close()
                End If
                If Not FO Is Nothing Then
                    FO.Close()
                End If
            Catch pppp As Exception
            End Try
        End Try

    End Sub
End Class
