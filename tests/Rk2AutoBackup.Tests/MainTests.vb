Imports System.Diagnostics
Imports System.Globalization
Imports System.Net

''' <summary>
''' The main window from its start: the display, the schedule loop, a backup run, restart and exit.
''' </summary>
<Collection("UI")>
Public Class MainTests
    Inherits EnvTests

    Private Function Liveness() As String
        Return Path.Combine(env.EnvFolder, "lifeAutoBackup.txt")
    End Function

    <Fact>
    Public Sub Startup_shows_the_sources_the_next_start_and_waits()
        File.WriteAllBytes(Path.Combine(env.LogFolder, "操作履歴.log"), New Byte(1024 * 1024 - 1) {})
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()

        Assert.Equal("待機中", main.btn_実行状態.Text)
        Assert.Equal(env.StorageRoot, main.lb_1010StoragePath.Text)
        Assert.Equal("1", main.lb_2222DocCount.Text)
        Assert.Equal("1.00", main.lb_6666LogFolderSize.Text)
        Assert.Equal("1.00", main.lb_7777TotalSize.Text)
        Dim first As String = Nothing
        Call New EditBukStartTime.EditBukStartTime().GetFirstStartTime("毎日", "", "", TestEnv.FarTime, first)
        Assert.Equal(first, main.lb_222次回バックアップ開始日時.Text)
        Assert.Equal(env.BackupRoot & "\Backup" & first.Substring(8, 2) & "\DB", main.lb_3030DBFolder_Path.Text)
        Assert.Equal("バックアップはまだ一度も行われていません", main.lb_前回バックアップ開始日時.Text)
    End Sub

    <Fact>
    Public Sub Missing_liveness_file_reads_as_none()
        Using main As New frm_main
            main.Check_lifeanddeath()
            Assert.Equal("サーバの自動バックアップ死活監視ファイルが0件です", main.ErrMsg1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Each_pass_of_the_loop_writes_the_liveness_file()
        env.SaveSettings()
        env.StartMain()
        ' ファイルは作られてから書かれるので、中身が揃うまで待つ
        Assert.True(TestEnv.Pump(Function() File.Exists(Liveness()) AndAlso env.ReadSJis(Liveness()).TrimEnd().EndsWith(",alive"), 10))
    End Sub

    <Fact>
    Public Sub Scheduled_run_backs_up_everything_into_the_day_folder()
        Dim main As frm_main = env.StartMainAndRun()

        Dim dayFolder As String = Path.Combine(env.BackupRoot, "Backup" & Today.Day.ToString("00"))
        Assert.True(File.Exists(Path.Combine(dayFolder, "ini", "SystemCtl.ini")))
        Assert.True(File.Exists(Path.Combine(dayFolder, "Data", "data.txt")))
        Assert.True(Directory.Exists(Path.Combine(dayFolder, "Env")))
        Assert.True(Directory.Exists(Path.Combine(dayFolder, "Log")))
        Assert.True(File.Exists(Path.Combine(dayFolder, "DocumentRoot", "書庫", "文書1.txt")))
        Assert.Equal(3, Directory.GetFiles(Path.Combine(dayFolder, "DB")).Length)
        Assert.Contains("Result=0", env.ReadSJis(dayFolder, "RkBackup.ini"))
        Assert.Contains(",0," & Dns.GetHostName() & "," & env.BackupRoot & "\Backup" & Today.Day.ToString("00") & ",", env.ReadSJis(env.LogFolder, "RkBackuplog.csv"))

        Dim lastStart As String = Nothing, lastEnd As String = Nothing, result As Integer
        Call New Rk2Autobackuplog.Rk2Autobackuplog().GetLastBackupDate(env.BackupRoot, lastStart, lastEnd, "", result)
        Assert.Equal(0, result)
        Assert.Equal(lastEnd, main.lb_前回バックアップ終了日時.Text)
        Assert.Equal("0", main.lb_終了コードValue.Text)
        Dim first As DateTime = DateTime.Parse(TestEnv.FarTime)
        If first < Now Then first = first.AddDays(1)
        Assert.Equal(first.AddDays(1).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture), main.lb_222次回バックアップ開始日時.Text)
    End Sub

    <Fact>
    Public Sub Run_stopped_by_a_copy_error_waits_for_the_next_start_and_the_next_run_goes_through()
        SqlTables.WriteTables()
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()
        Dim first As DateTime = DateTime.Parse(main.lb_222次回バックアップ開始日時.Text)
        Directory.Delete(env.DataFolder, True)
        Dim captions As List(Of String) = TestEnv.ClosingBoxes(Sub() main.BackupExecProc())
        TestEnv.Pump(Function() False, 1)

        Assert.Equal({"Backup_Datafolder"}, captions)
        Assert.Equal(first.AddDays(1).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture), main.lb_222次回バックアップ開始日時.Text)
        Directory.CreateDirectory(env.DataFolder)
        File.WriteAllText(Path.Combine(env.DataFolder, "data.txt"), "data")
        main.BackupExecProc()
        Dim dayFolder As String = Path.Combine(env.BackupRoot, "Backup" & Today.Day.ToString("00"))
        Assert.True(File.Exists(Path.Combine(dayFolder, "Data", "data.txt")))
        Assert.Contains("Result=0", env.ReadSJis(dayFolder, "RkBackup.ini"))
    End Sub

    <Fact>
    Public Sub Missing_source_folder_stops_startup()
        env.SaveSettings()
        Directory.Delete(env.LogFolder)
        Dim main As frm_main = env.StartMain()

        Assert.Equal("バックアップ対象のフォルダが存在しません：" & env.LogFolder, main.ErrMsg1.Text)
        Assert.Equal("取得中", main.btn_実行状態.Text)
        Assert.False(main.BackgroundWorker1.IsBusy)
    End Sub

    <Fact>
    Public Sub Restart_request_restarts_the_program()
        env.SaveSettings()
        File.WriteAllText(Path.Combine(env.EnvFolder, "AutoBackupRestartRequest.txt"), "")
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Rk2AutoBackup.exe")
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Try
                Dim response As String = Path.Combine(env.EnvFolder, "AutoBackupRestartResponse.csv")
                Assert.True(TestEnv.Pump(Function() File.Exists(response) AndAlso env.ReadSJis(response).TrimEnd().EndsWith(",AutoBackup Restart"), 30))
                Assert.False(File.Exists(Path.Combine(env.EnvFolder, "AutoBackupRestartRequest.txt")))
                ' 再起動したプログラムが死活監視ファイルを書き直す
                Assert.True(TestEnv.Pump(Function() File.Exists(Liveness()), 30))
                Assert.True(program.HasExited)
            Finally
                ' 再起動したプログラムは別のプロセス（Mono ではプロセス名で探せない）
                Process.Start("pkill", "-f """ & exe & """").WaitForExit()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Second_start_ends_and_the_first_goes_on()
        env.SaveSettings()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Rk2AutoBackup.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        Using first As Process = Process.Start(info)
            Try
                Assert.True(TestEnv.Pump(Function() File.Exists(Liveness()), 30))
                Using second As Process = Process.Start(info)
                    Assert.True(second.WaitForExit(15000))
                End Using
                Assert.False(first.HasExited)
            Finally
                first.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Exit_image_deletes_the_liveness_file_and_ends()
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()
        Assert.True(TestEnv.Pump(Function() File.Exists(Liveness()), 10))
        TestEnv.Press(main, "btn_exec_Click")
        Assert.True(main.btn_End.Visible)
        TestEnv.Press(main, "btn_End_MouseMove")
        Assert.True(main.btn_End_m.Visible)
        TestEnv.Press(main, "btn_End_m_MouseClick")

        Assert.True(main.IsDisposed)
        Assert.False(File.Exists(Liveness()))
    End Sub

    <Fact>
    Public Sub Caught_errors_go_to_the_error_log()
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()
        Directory.Delete(env.EnvFolder, True)
        main.Put_lifeanddeath()
        Assert.Contains(",Put_lifeanddeath,", env.ReadSJis(env.LogFolder, "Rk2AutoBackupErr.log"))
    End Sub

End Class
