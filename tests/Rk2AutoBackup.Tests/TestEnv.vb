Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>
''' What the tests share: the fixed settings folder, a fresh set of server folders for each test, the
''' settings saved through the dialog's own code, the main window started as the program starts it,
''' and a message pump, since a WinForms event only runs while messages are handled.
''' </summary>
Public Class TestEnv
    Implements IDisposable

    ''' <summary>frm_main's SysComPath "\Fenvibex\Rk2AutoBackup\ini" as MONO_IOMAP maps it.</summary>
    Public Const IniFolder As String = "/Fenvibex/Rk2AutoBackup/ini"
    Public Shared ReadOnly SJis As Encoding = Encoding.GetEncoding("shift_jis")

    ''' <summary>The schedule loops still to end: a loop left in its sleep at exit shows a message box.</summary>
    Public Shared ReadOnly PendingWorkers As New List(Of WaitHandle)

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "rk2test-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly EnvFolder As String = Path.Combine(Root, "Env")
    Public ReadOnly DataFolder As String = Path.Combine(Root, "Data")
    Public ReadOnly LogFolder As String = Path.Combine(Root, "Log")
    Public ReadOnly StorageRoot As String = Path.Combine(Root, "DocumentRoot")
    Public ReadOnly BackupRoot As String = Path.Combine(Root, "BackUp")
    Private ReadOnly forms As New List(Of Form)
    Private ReadOnly workersDone As New Dictionary(Of frm_main, ManualResetEvent)

    Public Sub New()
        If Directory.Exists(IniFolder) Then Directory.Delete(IniFolder, True)
        Directory.CreateDirectory(IniFolder)
        For Each folder As String In {EnvFolder, DataFolder, LogFolder, Path.Combine(StorageRoot, "書庫"), BackupRoot}
            Directory.CreateDirectory(folder)
        Next
        File.WriteAllText(Path.Combine(StorageRoot, "書庫", "文書1.txt"), New String("a"c, 2048))
        File.WriteAllText(Path.Combine(DataFolder, "data.txt"), "data")
    End Sub

    ''' <summary>A daily time half a day away, so no scheduled run starts during a test.</summary>
    Public Shared ReadOnly FarTime As String = ((Now.Hour + 12) Mod 24).ToString("00") & ":00"

    ''' <summary>Fills the dialog's fields with this test's folders and a daily schedule.</summary>
    Public Sub Fill(ByVal dlg As frm_EvtSet)
        dlg.txb_SQLServerHostName.Text = "localhost"
        dlg.txb_envfolder.Text = EnvFolder
        dlg.txb_dataFolder.Text = DataFolder
        dlg.txb_logfolder.Text = LogFolder
        dlg.txb_SaveOpelogDays.Text = "60"
        dlg.txb_StorageRootPath.Text = StorageRoot
        dlg.txb_BackUpRootPath.Text = BackupRoot
        dlg.cbx_世代数.Text = "3"
        dlg.cbx_日週月区分.Text = "毎日"
        dlg.cbx_時刻.Text = FarTime
        dlg.cbx_DilayTime.Text = "0"
    End Sub

    ''' <summary>Saves the settings with the dialog's save image, as a user does.</summary>
    Public Sub SaveSettings(Optional ByVal change As Action(Of frm_EvtSet) = Nothing)
        Using dlg As New frm_EvtSet
            Fill(dlg)
            If change IsNot Nothing Then change(dlg)
            Press(dlg, "btn_Set_m_MouseClick")
            Assert.Equal("設定内容を保存しました", dlg.InfoMsg1.Text)
        End Using
    End Sub

    ''' <summary>Opens the main window as the program does: its Load and Shown handlers run.</summary>
    Public Function StartMain() As frm_main
        Dim main As New frm_main
        forms.Add(main)
        Dim done As New ManualResetEvent(False)
        workersDone(main) = done
        AddHandler main.BackgroundWorker1.DoWork, Sub() done.Set()
        main.Show()
        Pump(Function() main.btn_実行状態.Text = "待機中" OrElse main.ErrMsg1.Text <> "", 20)
        Return main
    End Function

    ''' <summary>Serves the tables, saves the settings, opens the main window and runs one backup.</summary>
    Public Function StartMainAndRun() As frm_main
        SqlTables.WriteTables()
        SaveSettings()
        Dim main As frm_main = StartMain()
        main.BackupExecProc()
        Pump(Function() False, 1)
        Return main
    End Function

    Public Function Track(Of T As Form)(ByVal f As T) As T
        forms.Add(f)
        Return f
    End Function

    ''' <summary>Handles window messages until the condition holds; False when time runs out.</summary>
    Public Shared Function Pump(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim limit As DateTime = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Calls a form's own private event handler, as a left click or a plain event.</summary>
    Public Shared Sub Press(ByVal f As Form, ByVal handler As String)
        Dim method As MethodInfo = f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim args As Object = If(method.GetParameters()(1).ParameterType Is GetType(MouseEventArgs), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), EventArgs.Empty)
        method.Invoke(f, {f, args})
    End Sub

    ''' <summary>
    ''' Runs the action while a WinForms timer on this thread answers whatever modal window opens:
    ''' answer gets each new one (a settings dialog or a message box) and must close it.
    ''' </summary>
    Public Shared Sub WhileAnswering(ByVal answer As Action(Of Form), ByVal action As Action)
        Dim seen As New HashSet(Of Form)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.Modal AndAlso seen.Add(f) Then answer(f)
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>Runs the action, closes each message box that it opens and gives their captions.</summary>
    Public Shared Function ClosingBoxes(ByVal action As Action) As List(Of String)
        Dim captions As New List(Of String)
        WhileAnswering(
            Sub(box)
                captions.Add(box.Text)
                box.Close()
            End Sub, action)
        Return captions
    End Function

    Public Function ReadSJis(ParamArray parts As String()) As String
        Return File.ReadAllText(Path.Combine(parts), SJis)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In forms
            Dim main As frm_main = TryCast(f, frm_main)
            If main IsNot Nothing AndAlso main.BackgroundWorker1.IsBusy Then
                main.BackgroundWorker1.CancelAsync()
                PendingWorkers.Add(workersDone(main))
            End If
            If Not f.IsDisposed Then f.Dispose()
        Next
        Directory.Delete(Root, True)
    End Sub

End Class

''' <summary>A test class whose every test gets its own TestEnv.</summary>
Public MustInherit Class EnvTests
    Implements IDisposable

    Protected ReadOnly env As New TestEnv

    Public Sub Dispose() Implements IDisposable.Dispose
        env.Dispose()
    End Sub
End Class

''' <summary>Every test class is in this one collection, which waits at its end for the schedule loops.</summary>
<CollectionDefinition("UI")>
Public Class UiCollection
    Implements ICollectionFixture(Of WorkerWait)
End Class

Public Class WorkerWait
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each done As WaitHandle In TestEnv.PendingWorkers
            done.WaitOne(TimeSpan.FromSeconds(30))
        Next
    End Sub
End Class

''' <summary>
''' The tables that the SQL Server stand-in serves, as &lt;table&gt;.tsv files in its data folder
''' (RK2_SQL_DATA, set where the stand-in is started). An empty cell is NULL.
''' </summary>
Public Module SqlTables

    Public ReadOnly DocRegdb As String() = {
        "tbl_TimeStamp	tbl_DocKind	tbl_登録者	tbl_アクセス権	tbl_保存期限	tbl_KeyItem1	tbl_KeyItem2	tbl_KeyItem3	tbl_KeyItem4	tbl_KeyItem5	tbl_KeyItem6	tbl_KeyItem7	tbl_KeyItem8	tbl_regfilepath",
        "2026/12/01 10:00:00	請求書	山田太郎	全員	2030/12/31	株式会社テスト	1000	k3	k4	k5	k6	k7	k8	D:\DocumentRoot\書庫\請求書.pdf",
        "2026/12/02 11:00:00	見積書	佐藤花子		2031/03/31	取引先	2000							D:\DocumentRoot\書庫\見積書.pdf"}
    Public ReadOnly UserAccount As String() = {
        "UserID	Password	利用者名	利用者資格	登録日	所属	登録	検索	閲覧	修正	移動	削除	退避	復元	管理",
        "user01	pw01	山田太郎	管理者	2026/01/01	総務部	1	1	1	1	1	1	1	1	1"}
    Public ReadOnly LogTable As String() = {
        "log_日時	log_種別	log_WinloginID	log_HostName	log_IPアドレス	log_文書の種類	log_文書ファイル名	log_OpeParam1	log_OpeParam2	log_OpeParam3",
        "2026/12/01 10:00:00	登録	yamada	PC01	127.0.0.1	請求書	請求書.pdf	p1		p3"}

    Public Sub WriteTables(Optional ByVal missing As String = "")
        Dim folder As String = Environment.GetEnvironmentVariable("RK2_SQL_DATA")
        Assert.False(String.IsNullOrEmpty(folder), "RK2_SQL_DATA names the SQL Server stand-in's data folder")
        For Each table As KeyValuePair(Of String, String()) In {New KeyValuePair(Of String, String())("tbl_DocRegdb", DocRegdb),
                                                                New KeyValuePair(Of String, String())("tbl_UserAccount", UserAccount),
                                                                New KeyValuePair(Of String, String())("tbl_Log", LogTable)}
            Dim tableFile As String = Path.Combine(folder, table.Key & ".tsv")
            If table.Key = missing Then
                File.Delete(tableFile)
            Else
                File.WriteAllLines(tableFile, table.Value)
            End If
        Next
    End Sub

End Module
