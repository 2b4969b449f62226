Imports CysaRo

Public Class LogManagerTests

    <Fact>
    Public Sub FirstLineOfTheDayComesAfterTheHeader()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cysaro_" & Guid.NewGuid().ToString("N"))
        ' The arguments give the folder, under which a LOG subfolder is written, and the program,
        ' version, firm and codes for the header. Log is then called as a shared method.
        Dim lm As New LogManager(dir, "GARDAVAN", "3.7.0", "DEMO", "URF1", "0212")
        LogManager.Log("frmTest", "ilk satir", LogManager.LogType.Error)
        LogManager.Log("frmTest", "ikinci satir")

        Dim files As String() = Directory.GetFiles(Path.Combine(dir, "LOG"))
        Assert.Single(files)
        ' There is one file per day, named after the program with the date as ddMMyyyy.
        Assert.EndsWith("GARDAVANWelvetoLog" & Date.Now.ToString("ddMMyyyy") & ".txt", files(0))
        Dim lines As String() = File.ReadAllLines(files(0))
        Assert.StartsWith("GARDAVAN 3.7.0", lines(0))
        Assert.Contains("Firma Unvan: DEMO URF: URF1 0212", lines(1))
        Assert.Contains("Installed at ", lines(2))
        ' The header fills the first lines, and the first entry is at index 4. A given LogType
        ' shows in the first bracket; an entry with no type shows LogError.
        Assert.Contains("[Error][LogMessage : frmTest ilk satir]", lines(4))
        Assert.Contains("[LogError][LogMessage : frmTest ikinci satir]", lines(5))
    End Sub
End Class
