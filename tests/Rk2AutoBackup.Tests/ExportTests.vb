''' <summary>
''' The export of the three tables (frm_main.Backup_DataBase) against the SQL Server stand-in.
''' </summary>
<Collection("UI")>
Public Class ExportTests
    Inherits EnvTests

    <Fact>
    Public Sub Export_writes_the_three_tables()
        SqlTables.WriteTables()
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()
        main.Backup_DataBase()

        Dim dbFolder As String = main.lb_3030DBFolder_Path.Text
        Assert.Equal(
            {"2026/12/01 10:00:00	請求書	山田太郎	全員	2030/12/31	株式会社テスト	1000	k3	k4	k5	k6	k7	k8	D:\DocumentRoot\書庫\請求書.pdf	",
             "2026/12/02 11:00:00	見積書	佐藤花子		2031/03/31	取引先	2000							D:\DocumentRoot\書庫\見積書.pdf	"},
            File.ReadAllLines(dbFolder & "\DocRegDB_Backup.tsv", TestEnv.SJis))
        Assert.Equal({SqlTables.UserAccount(1) & vbTab}, File.ReadAllLines(dbFolder & "\利用者情報テーブルBackup.tsv", TestEnv.SJis))
        Assert.Equal({"2026/12/01 10:00:00	登録	yamada	PC01	127.0.0.1	請求書	請求書.pdf	p1		p3"}, File.ReadAllLines(dbFolder & "\操作ログBackup.tsv", TestEnv.SJis))
    End Sub

    <Fact>
    Public Sub Missing_table_shows_the_export_error_and_the_run_goes_on_as_abnormal()
        SqlTables.WriteTables(missing:="tbl_Log")
        env.SaveSettings()
        Dim main As frm_main = env.StartMain()
        Dim captions As List(Of String) = TestEnv.ClosingBoxes(Sub() main.BackupExecProc())

        Assert.Contains(" Export_LogTable", captions)
        Dim dayFolder As String = Path.Combine(env.BackupRoot, "Backup" & Today.Day.ToString("00"))
        Assert.True(File.Exists(Path.Combine(dayFolder, "DB", "DocRegDB_Backup.tsv")))
        Assert.True(File.Exists(Path.Combine(dayFolder, "DocumentRoot", "書庫", "文書1.txt")))
        Assert.Contains("Result=1", env.ReadSJis(dayFolder, "RkBackup.ini"))
    End Sub

End Class
