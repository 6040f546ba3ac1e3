''' <summary>
''' The rules that a run's record rests on: RkBackup.ini, the history in the backup root and the
''' generations kept.
''' </summary>
<Collection("UI")>
Public Class HistoryTests
    Inherits EnvTests

    <Fact>
    Public Sub History_keeps_the_newest_generations()
        Dim history As New Rk2Autobackuplog.Rk2Autobackuplog
        Dim lastStart As String = Nothing, lastEnd As String = Nothing, lastFolder As String = "", result As Integer
        history.GetLastBackupDate(env.BackupRoot, lastStart, lastEnd, lastFolder, result)
        Assert.Equal(3, result)

        Directory.CreateDirectory(Path.Combine(env.BackupRoot, "BackupMemo"))
        For day As Integer = 1 To 5
            Dim folder As String = Path.Combine(env.BackupRoot, "Backup0" & day)
            Directory.CreateDirectory(folder)
            File.WriteAllLines(Path.Combine(folder, "RkBackup.ini"), {"BackupStartTime=2026/12/0" & day & " 01:00:00"})
            history.Putlog(env.BackupRoot, "2026/12/0" & day & " 01:30:00", env.BackupRoot & "\Backup0" & day, day Mod 2)
        Next
        history.Deletelog(env.BackupRoot, 3)
        history.DeleteDD(env.BackupRoot, 3)

        Assert.Equal({"Backup03", "Backup04", "Backup05", "BackupMemo"}, Directory.GetDirectories(env.BackupRoot).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(n) n))
        history.GetLastBackupDate(env.BackupRoot, lastStart, lastEnd, lastFolder, result)
        Assert.Equal("2026/12/05 01:00:00", lastStart)
        Assert.Equal("2026/12/05 01:30:00", lastEnd)
        Assert.Equal(1, result)
    End Sub

    <Fact>
    Public Sub Run_stopped_before_its_result_reads_as_abnormal()
        Using main As New frm_main
            main.Create_Backupini()
        End Using
        Dim startText As String = Nothing, endText As String = Nothing, result As Integer
        Call New GetBackupini.GetBackupini().GetBackupini(TestEnv.IniFolder, startText, endText, result)
        Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d$", startText)
        Assert.Equal("", endText)
        Assert.Equal(2, result)

        Dim converted As String = Nothing, rc As Integer
        Call New cvtdatetime.cvtdatetime().CvtDateTime("不明", converted, rc)
        Assert.NotEqual(0, rc)
        Assert.Equal("", converted)
    End Sub

End Class
