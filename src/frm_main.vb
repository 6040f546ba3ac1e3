' Runs an unattended backup from a Windows Forms window: at start-up it loads folder paths and
' schedule settings, checks the folders, works out the first scheduled start and then starts
' BackgroundWorker1. The worker loop writes a heartbeat file and watches for a restart request
' file. Once the scheduled time has passed, it calls BackupExecProc, which copies the ini, Env,
' data, log and storage folders into a folder named by day of month, exports three SQL Server
' tables as TSV files, and writes RkBackup.ini and a CSV log. Steps share state through form
' fields: Continuflag carries "NG" to stop a sequence, and 実行状態, ProcProgress and InfoMsg1text are
' set on the worker thread and copied to the controls by the ProgressChanged handler.
' Get_SystemCommon must run before Get_SystemCtl_ini, and both must run before anything that uses
' a folder path.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Class frm_main

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper objects held for the form's whole life. Several of them (PutErrlog, Rk2Autobackuplog,
    ''' EditBukStartTime and GetBackupini) are also called from BackupExecProc or the worker loop,
    ''' so some are used from both the UI thread and the worker thread.
    ''' </summary>
    Public syscommon As New syscommon.getcommon
    Public ctlini As New Rk2BukSystemCtl.GetSystemCtl
    Public PutErrlog As New Rk2PutErrLog.Rk2PutErrLog
    Public cvtdatetime As New cvtdatetime.cvtdatetime
    Public EditConectionString As New EditConectionString.EditConectStr
    Public Rk2Autobackuplog As New Rk2Autobackuplog.Rk2Autobackuplog
    Public EditBukStartTime As New EditBukStartTime.EditBukStartTime
    Public GetBackupini As New GetBackupini.GetBackupini

    ''' <summary>
    ''' Putmasterlist writes the heartbeat and restart-response files; master reads the heartbeat
    ''' file back in Check_lifeanddeath.
    ''' </summary>
    Public Putmasterlist As New PutMasterlist.PutMasterlist
    Public master As New StackMasterlist.StackMasterlist

    Dim copyright As String = "copyright PRIBERIX SYSTEM SOLUTION"

    ''' <summary>
    ''' Root-relative path with no drive letter, so it resolves against the current drive. It holds
    ''' SystemCtl.ini and is passed to the common-settings, control-file and GetBackupini helpers.
    ''' </summary>
    Dim SysComPath As String = "\Fenvibex\Rk2AutoBackup\ini"
    Dim ConectionStringText As String
    ''' <summary>
    ''' Never reassigned below, so the ini folder that is measured, backed up and holds RkBackup.ini
    ''' is the same folder as SysComPath.
    ''' </summary>
    Dim System_Ini_Folder As String = SysComPath
    ''' <summary>
    ''' Filled by Get_SystemCommon. The heartbeat and restart files live in the Env folder, and
    ''' Put_Log's CSV lives in the log folder.
    ''' </summary>
    Dim System_Env_Folder As String
    Dim System_Log_Folder As String
    Dim System_data_Folder As String

    Dim SQLServerHostName As String
    Dim SaveOpelogDays As String
    Dim StorageRootPath As String
    Dim BackUpRootPath As String
    Dim dbBackupFolder As String
    Dim BackupDDPath As String

    ''' <summary>
    ''' Schedule settings loaded by Get_SystemCtl_ini and passed unchanged to EditBukStartTime for
    ''' the first start and each later one. Set世代数 is also the generation count given to Deletelog
    ''' and DeleteDD.
    ''' </summary>
    Dim Set世代数 As Integer
    Dim Set日週月区分 As String
    Dim Set指定日 As String
    Dim Set曜日 As String
    Dim Set時刻 As String
    ''' <summary>
    ''' Multiplies the worker's 10-second pause and selects the per-file pause in CopyDirectory; a
    ''' value of 0 also hides the progress label.
    ''' </summary>
    Dim SetDilayTime As Integer

    ''' <summary>
    ''' Status passed between steps. Callers test only for "NG", which stops the current sequence.
    ''' Get_SystemCommon sets "OK", a completed Get_SystemCtl_ini sets "", and BackupExecProc clears
    ''' it at the start of each run.
    ''' </summary>
    Dim Continuflag As String
    ''' <summary>
    ''' Two-digit day of month that names the target folder, so a root holds at most 31 backup
    ''' folders and a run on the same day number overwrites files in an earlier month's folder.
    ''' Example: a run on the 7th gives "07" and BackUpRootPath\Backup07.
    ''' </summary>
    Dim StartDD As String
    Dim LastBackupDD As String
    Dim ErrAction As String
    Dim ErrParam1 As String
    Dim ErrParam2 As String

    Dim StartTime As String

    ''' <summary>
    ''' Sizes in megabytes (bytes / 1,048,576) with two decimals, parsed back from Directory_Size's
    ''' text. Create_Backupini and Put_Log write them, so they hold the last measurement, not one
    ''' taken during the run.
    ''' </summary>
    Dim StorageSize As Decimal = 0.00
    Dim DataFolderSize As Decimal = 0.00
    Dim iniFolderSize As Decimal = 0.00
    Dim EnvFolderSize As Decimal = 0.00
    Dim LogFolderSize As Decimal = 0.00
    Dim TotalSize As Decimal = 0.00
    ''' <summary>
    ''' Counts are set in frmShownProc, and StorageFileCount is also set in GetDirectorySize;
    ''' TotalFileCount is summed only in frmShownProc.
    ''' </summary>
    Dim StorageFileCount As Integer = 0
    Dim DataFileCount As Integer = 0
    Dim iniFileCount As Integer = 0
    Dim EnvFileCount As Integer = 0
    Dim LogFileCount As Integer = 0
    Dim TotalFileCount As Integer = 0
    Dim DspSize As String
    ''' <summary>
    ''' Shared ByRef target of Directory_FileCount, reused for each folder in turn and read right
    ''' after each call.
    ''' </summary>
    Dim FileCount As Decimal
    Dim InfoMsg1text As String
    ''' <summary>
    ''' Next scheduled start. The worker compares the clock with it on each pass, and BackupExecProc
    ''' moves it forward before copying anything.
    ''' </summary>
    Dim StartScheduleDateTime As Date

    ''' <summary>
    ''' Status text shown on btn_実行状態; the worker writes it and ProgressChanged maps its four values
    ''' to colours.
    ''' </summary>
    Dim 実行状態 As String = "取得中"

    Dim NowDateTime As DateTime
    Dim StartWaitTimeSpan As TimeSpan
    Dim CrtCommand As String = ""
    Dim DocRegDBCount As Integer
    Dim UserAccountCount As Integer
    Dim LogCount As Integer

    Dim 前回バックアップ開始日時Str As String
    Dim 前回バックアップ終了日時Str As String
    ''' <summary>
    ''' Result code shown on the form: the code treats 3 from GetLastBackupDate as "no backup yet",
    ''' and SetResult_Backupini sets 0 or 1 after a run.
    ''' </summary>
    Dim BkResult As Integer = 10
    Dim ProcProgress As String
    Dim 初回開始日時Str As String
    ''' <summary>
    ''' Stays empty until the first run, so ProgressChanged keeps the first start on the label until
    ''' then.
    ''' </summary>
    Dim 次の開始日時Str As String
    ''' <summary>
    ''' Set to "End" only at the end of a full run and cleared at the top of each worker pass; while
    ''' it is "End", ProgressChanged re-measures the folders.
    ''' </summary>
    Dim BackupEndFlag As String
    ''' <summary>
    ''' Set by SetReuestFile, which must run before the worker starts because each pass tests the
    ''' request path.
    ''' </summary>
    Dim AutoBackupRestartRequestPath As String
    Dim AutoBackupRestartResponsePath As String

    Private Sub frm_main_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' A second copy disposes its own form and leaves the first copy running.
        If PrevInstance() Then
            Me.Dispose()
            Exit Sub
        End If

        Field_Clear()
        btn_実行状態.Text = 実行状態
        btn_実行状態.BackColor = Color.Gray

    End Sub

    ''' <summary>
    ''' The process list includes the current process, so a count above 1 means another process with
    ''' the same name; an unrelated program that shares the name counts too.
    ''' </summary>
    Public Shared Function PrevInstance() As Boolean

        'すでに起動していると判断する
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Return True
        End If

        'まだ起動していないと判断する
        Return False

    End Function

    ''' <summary>
    ''' Empties the display labels and the generation box before frmShownProc fills them.
    ''' </summary>
    Public Sub Field_Clear()

        InfoMsg1.Text = ""
        lb_BackupResult.Text = ""
        ErrMsg1.Text = ""
        lb_222次回バックアップ開始日時.Text = ""
        cbx_世代数.Text = ""
        lb_前回バックアップ開始日時.Text = ""
        lb_前回バックアップ終了日時.Text = ""
        lb_終了コードValue.Text = ""

        lb_1010StoragePath.Text = ""
        lb_1111StorageSize.Text = ""
        lb_2222DocCount.Text = ""
        lb_3030DBFolder_Path.Text = ""
        lb_4040DataFolder_Path.Text = ""
        lb_4444DatafolderSize.Text = ""
        lb_5050EnvFolder_Path.Text = ""
        lb_5555EnvFolderSize.Text = ""
        lb_6060LogFolder_Path.Text = ""
        lb_6666LogFolderSize.Text = ""
        lb_7777TotalSize.Text = ""
        lb_BackUpRootPath.Text = ""
        lb_ProcProgress.Text = ""

    End Sub
    ''' <summary>
    ''' Shown fires after the form is first displayed, so the settings dialog and message boxes from
    ''' the start-up steps open over a visible window.
    ''' </summary>
    Private Sub frm_main_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        frmShownProc()

    End Sub
    ''' <summary>
    ''' Start-up sequence, also rerun by btn_EnvSet_Click after the settings dialog. Each load or
    ''' check step ends it on "NG", and a missing schedule or a start time in the past ends it with
    ''' a message and no worker. Only a full pass reaches btn_AutoExe.PerformClick and the 待機中
    ''' status.
    ''' </summary>
    Public Sub frmShownProc()


        Get_SystemCommon()
        If Continuflag = "NG" Then
            Exit Sub
        End If

        Get_SystemCtl_ini()
        If Continuflag = "NG" Then
            Exit Sub
        End If
        ' Runs only after both loads, so the path labels get the loaded values.
        SetCtliniParam()

        Check_BackupEnv()
        If Continuflag = "NG" Then
            Exit Sub
        End If

        ' Only writes warnings to ErrMsg1 and does not set Continuflag, so start-up goes on.
        Check_lifeanddeath()

        ' Builds the first start from the kind, day, weekday and time settings; the code treats an
        ' empty 初回開始日時Str as failure.
        EditBukStartTime.GetFirstStartTime(Set日週月区分, Set指定日, Set曜日, Set時刻, 初回開始日時Str)
        If 初回開始日時Str = "" Then
            ErrMsg1.Text = "バックアップスケジュールが正しく取得できませんでした"
            Exit Sub
        Else
            lb_222次回バックアップ開始日時.Text = 初回開始日時Str
            ' The new first start replaces the next start that an earlier run worked out.
            次の開始日時Str = ""
        End If

        ' A start that has already passed gives a negative span here; that case is stopped just
        ' below.
        Dim span As TimeSpan = DateTime.Parse(lb_222次回バックアップ開始日時.Text) - Now
        ' Custom TimeSpan format with literal unit text. Example: 1 day, 2 hours and 5 minutes
        ' shows as "1日 02時間 05分".
        lb_111開始までの残り時間.Text = span.ToString("d'日 'hh'時間 'mm'分'") & " 後に起動されます"

        If DateTime.TryParse(初回開始日時Str, StartScheduleDateTime) Then
            ' A schedule that has already passed stops start-up with the red 停止中 status, and no
            ' worker is started.
            If DateTime.Compare(StartScheduleDateTime, Now()) < 0 Then

                ErrMsg1.Text = "バックアップ開始時間が現在日時より過去の日時のため開始できません"
                lb_222次回バックアップ開始日時.Text = 初回開始日時Str
                btn_実行状態.Text = "停止中"
                btn_実行状態.BackColor = Color.Red
                Exit Sub

            End If
            ' Day of the scheduled start, used for the paths shown and read at start-up.
            ' BackupExecProc recomputes StartDD from the day the run actually starts.
            StartDD = StartScheduleDateTime.Day.ToString().PadLeft(2, "0"c)
            BackupDDPath = BackUpRootPath & "\Backup" & StartDD
            lb_3030DBFolder_Path.Text = BackupDDPath & "\DB"
        Else
            ErrMsg1.Text = "設定値の開始時刻が日付の形式ではありません：" & 初回開始日時Str
            Exit Sub
        End If

        lb_222次回バックアップ開始日時.Text = 初回開始日時Str

        ' Reads the previous start and end times and the result code for display, given the backup
        ' root; the code treats BkResult 3 as "no backup yet".
        Rk2Autobackuplog.GetLastBackupDate(BackUpRootPath, 前回バックアップ開始日時Str, 前回バックアップ終了日時Str, BackupDDPath, BkResult)

        If BkResult = 3 Then
            lb_前回バックアップ開始日時.Text = "バックアップはまだ一度も行われていません"
            lb_終了コードLabel.Visible = False
            lb_終了コードValue.Visible = False
        Else
            lb_前回バックアップ開始日時.Text = 前回バックアップ開始日時Str
            lb_前回バックアップ終了日時.Text = 前回バックアップ終了日時Str
            lb_終了コードValue.Text = CStr(BkResult)
            lb_終了コードLabel.Visible = True
            lb_終了コードValue.Visible = True
        End If

        ' Measures sizes first; this also sets StorageFileCount, which the sum below needs.
        GetDirectorySize()

        ' Each folder is counted only when its path is set and exists, so a skipped folder keeps
        ' its earlier count (0 at first start).
        If System_data_Folder <> "" Then
            If Directory.Exists(System_data_Folder) Then
                Directory_FileCount(System_data_Folder, FileCount)
                DataFileCount = Convert.ToInt32(FileCount)
            End If
        End If

        If System_Ini_Folder <> "" Then
            If Directory.Exists(System_Ini_Folder) Then
                Directory_FileCount(System_Ini_Folder, FileCount)
                iniFileCount = Convert.ToInt32(FileCount)
            End If
        End If

        If System_Env_Folder <> "" Then
            If Directory.Exists(System_Env_Folder) Then
                Directory_FileCount(System_Env_Folder, FileCount)
                EnvFileCount = Convert.ToInt32(FileCount)
            End If
        End If

        If System_Log_Folder <> "" Then
            If Directory.Exists(System_Log_Folder) Then
                Directory_FileCount(System_Log_Folder, FileCount)
                LogFileCount = Convert.ToInt32(FileCount)
            End If
        End If

        ' Example: 1200 storage files plus 30 data, 5 ini, 12 Env and 40 log files give 1287;
        ' Create_Backupini writes this figure.
        TotalFileCount = StorageFileCount + DataFileCount + iniFileCount + EnvFileCount + LogFileCount

        ' Builds the SQL Server connection string from the host name. An empty result only shows a
        ' message and start-up goes on; the table steps of each run then report through their own
        ' handlers.
        EditConectionString.ContctionStrings(SQLServerHostName, ConectionStringText)

        If ConectionStringText = "" Then
            ErrMsg1.Text = "SQL Server接続文字列が取得できませんでした"
        End If

        '表示項目
        BackUpRootPath = lb_BackUpRootPath.Text

        ' Must come before the worker starts, because the first pass already tests
        ' AutoBackupRestartRequestPath.
        SetReuestFile()
        ' Starts the worker through the same handler as the button, which also hides the End
        ' buttons while the loop runs.
        btn_AutoExe.PerformClick()
        実行状態 = "待機中"
        btn_実行状態.Text = 実行状態
        btn_実行状態.BackColor = Color.DodgerBlue

    End Sub

    ''' <summary>
    ''' Measures the storage, data, Env, log and ini folders in megabytes, shows all but the ini
    ''' size, and sums all five. Runs at start-up and again on the UI thread after each completed
    ''' run.
    ''' </summary>
    Public Sub GetDirectorySize()

        Directory_Size(StorageRootPath, DspSize)
        lb_1111StorageSize.Text = DspSize
        ' Directory_Size hands back "0" for an empty or missing path and "n.nn" text otherwise, so
        ' the parse gets a number either way.
        StorageSize = Decimal.Parse(DspSize)
        If StorageRootPath <> "" Then
            If Directory.Exists(StorageRootPath) Then
                Directory_FileCount(StorageRootPath, FileCount)
                lb_2222DocCount.Text = CStr(FileCount)
                StorageFileCount = Convert.ToInt32(FileCount)
            End If
        End If

        Directory_Size(System_data_Folder, DspSize)
        lb_4444DatafolderSize.Text = DspSize
        DataFolderSize = Decimal.Parse(DspSize)

        Directory_Size(System_Env_Folder, DspSize)
        lb_5555EnvFolderSize.Text = DspSize
        EnvFolderSize = Decimal.Parse(DspSize)

        Directory_Size(System_Log_Folder, DspSize)
        lb_6666LogFolderSize.Text = DspSize
        LogFolderSize = Decimal.Parse(DspSize)

        ' The ini size has no label of its own but counts in the total.
        Directory_Size(System_Ini_Folder, DspSize)
        iniFolderSize = Decimal.Parse(DspSize)

        ' Example: 120.50 + 3.25 + 0.01 + 0.10 + 1.00 gives 124.86, shown as "124.86".
        TotalSize = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(StorageSize, DataFolderSize), iniFolderSize), EnvFolderSize), LogFolderSize)
        lb_7777TotalSize.Text = TotalSize.ToString("0.00")


    End Sub
    ''' <summary>
    ''' Continuflag becomes "OK" only when the common settings were read, and "NG" when reading fails.
    ''' </summary>
    Public Sub Get_SystemCommon()

        ' Loads the common settings from SysComPath and takes the data, Env and log folders from
        ' them; on error, the message box shows the stack trace and the error is logged.
        Try

            syscommon.Common(SysComPath)
            System_data_Folder = syscommon.sysdata
            System_Env_Folder = syscommon.sysenv
            System_Log_Folder = syscommon.syslog
            Continuflag = "OK"

        Catch ex As Exception
            MessageBox.Show("Systemcommonの取得処理でエラーが発生しました。" & vbCrLf &
            "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
            "行番号　：" & ex.StackTrace & vbCrLf & vbCrLf &
            "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。",
            "Get_SystemCommon", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrAction = "Get_SystemCommon"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub
    ''' <summary>
    ''' Loads SystemCtl.ini into the fields. Continuflag is set to "NG" first and reset to "" only
    ''' at the end of the Try, so a missing file or backup root on a direct call reports failure. If
    ''' the file is missing, the settings dialog opens; once the file exists, the common settings
    ''' are reloaded and this method calls itself, then falls through and reads the file once more.
    ''' </summary>
    Public Sub Get_SystemCtl_ini()

        Continuflag = "NG"
        If File.Exists(SysComPath & "\" & "SystemCtl.ini") = False Then

            ErrMsg1.Text = "環境設定が行なわれていないため環境設定を起動します"
            ' DoEvents lets ErrMsg1 repaint before the one-second pause and the modal dialog.
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            ' Modal, so the file check below runs only after the dialog closes.
            frm_EvtSet.ShowDialog()

            If File.Exists(SysComPath & "\" & "SystemCtl.ini") = False Then

                ErrMsg1.Text = "環境設定を行って設定内容を保存してください"

                Exit Sub

            Else

                ErrMsg1.Text = ""
                Get_SystemCommon()
                If Continuflag = "NG" Then

                    Exit Sub

                End If

                ' The file was just found, so the nested call skips this dialog branch and goes
                ' straight to reading it.
                Get_SystemCtl_ini()

                If Continuflag = "NG" Then

                    Exit Sub

                End If

            End If

        End If

        ' Reads SystemCtl.ini from SysComPath; the properties below are then copied out.
        ctlini.SystemCtl(SysComPath)

        Try

            SQLServerHostName = ctlini.SQLServerHostName
            SaveOpelogDays = ctlini.SaveOpelogDays
            StorageRootPath = ctlini.StorageRootPath
            BackUpRootPath = ctlini.BackUpRootPath

            Set世代数 = ctlini.Set世代数
            cbx_世代数.Text = CStr(Set世代数)
            Set日週月区分 = ctlini.Set日週月区分
            Set指定日 = ctlini.Set指定日
            Set曜日 = ctlini.Set曜日
            Set時刻 = ctlini.Set時刻
            SetDilayTime = ctlini.SetDilayTime

            ' A delay of 0 hides the progress label, so per-file progress shows only when a delay
            ' is set.
            If SetDilayTime = 0 Then
                lb_ProcProgress.Visible = False
            Else
                lb_ProcProgress.Visible = True
            End If

            If Not (IsNumeric(SetDilayTime)) Then
                SetDilayTime = 0
            End If

            'バックアップルートフォルダの確認
            If Not Directory.Exists(BackUpRootPath) Then

                ' The root can vanish when removable media gets another drive letter; the message
                ' box explains that, and Continuflag stays "NG".
                ErrMsg1.Text = "上記のバックアップ先のルートパスが存在しません"

                MessageBox.Show("バックアップ先のルートパスが存在しません。" & vbCrLf & vbCrLf &
                "バックアップ媒体が外付けの場合、ドライブ番号が変更された可能性があります" & vbCrLf &
                "動作環境設定画面を開き、バックアップ先のルートフォルダパスを確認してください。" & vbCrLf &
                "現在装着したバックアップ媒体のフォルダパスを動作環境設定画面で設定をし直してください。", "バックアップドライブの確認",
                MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            ' Success is "" rather than "OK"; callers test only for "NG", so either value lets
            ' them continue.
            Continuflag = ""

        Catch ex As Exception

            MessageBox.Show("SystemCtl.iniの格納処理でエラーが発生しました。" & vbCrLf &
            "エラー内容：" & ex.Message & vbCrLf &
            "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。",
            "Get_SystemCtl_ini", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ErrAction = "Get_SystemCtl_ini"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub

    ''' <summary>
    ''' Copies the loaded paths into the labels; frmShownProc later reads BackUpRootPath back from
    ''' lb_BackUpRootPath.
    ''' </summary>
    Public Sub SetCtliniParam()

        lb_1010StoragePath.Text = StorageRootPath
        lb_4040DataFolder_Path.Text = System_data_Folder
        lb_5050EnvFolder_Path.Text = System_Env_Folder
        lb_6060LogFolder_Path.Text = System_Log_Folder
        lb_BackUpRootPath.Text = BackUpRootPath

    End Sub
    ''' <summary>
    ''' Reads RkBackup.ini from the ini folder as Shift_JIS lines, then shows the last end time and
    ''' a warning when the result was not 0. Result is set to 3 only when the file is missing;
    ''' otherwise it is left as passed in.
    ''' </summary>
    Public Sub Backup_initial_Proc(ByRef Result As Integer)

        Dim FilePath As String = System_Ini_Folder & "\RkBackup.ini"

        Dim fs As FileStream
        Dim sr As StreamReader = Nothing
        Try
            fs = New FileStream(
            FilePath, FileMode.Open)
            sr = New StreamReader(fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As FileNotFoundException
            Result = 3
            lb_前回バックアップ開始日時.Text = "バックアップはまだ一度も行われていません"
            Exit Sub
        Catch ex As IOException
            MessageBox.Show(FilePath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf &
                "エラーの対処を行ってから再度実行してください。", "Backup_initial_Proc", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Disposes the form itself and stops reading.
            Dispose()
            Exit Sub
        End Try

        ' The whole file is read into newData before parsing, so the reader is closed before any
        ' label changes.
        Dim sline As String =
            sr.ReadLine

        Dim newData As New List(Of String)
        Do While Not (sline Is Nothing)

            newData.Add(sline)
            sline =
                sr.ReadLine

        Loop
        sr.Close()
        sr.Dispose()

        Dim Wline As String
        Dim Wpos As Integer
        lb_前回バックアップ開始日時.Text = ""
        For i As Integer = 0 To newData.Count - 1

            Wline = newData(i)
            ' Wpos minus the key length is the value length: "BackupEndTime=" has 14 characters
            ' and "Result=" has 7, so a key with no value is skipped.
            Wpos = Wline.Length

            If Wline.StartsWith("BackupEndTime=") Then
                If Wpos - 14 > 0 Then
                    lb_前回バックアップ開始日時.Text = Wline.Substring(14, Wpos - 14)

                End If
            End If

            ' Example: "Result=1" has length 8, and 8 - 7 = 1 > 0; the value "1" is not "0", so
            ' the abnormal-end text is shown.
            If Wline.StartsWith("Result=") Then
                If Wpos - 7 > 0 Then
                    If Wline.Substring(7, Wpos - 7) <> "0" Then
                        lb_BackupResult.Text = "前回のバックアップは異常終了"
                    End If

                End If
            End If

            ' Checked on every line, so the cancelled text appears while no end time has been
            ' seen, and a later BackupEndTime line replaces it. The label ends with the last
            ' non-empty end time, or the cancelled text if there is none; an empty file leaves it
            ' empty.
            If lb_前回バックアップ開始日時.Text = "" Then
                lb_前回バックアップ開始日時.Text = "直近のバックアップはキャンセルされています"

            End If
        Next

    End Sub

    ''' <summary>
    ''' The folders that a run copies must exist beforehand. A missing one shows in ErrMsg1 and
    ''' sets "NG", which stops start-up before any run.
    ''' </summary>
    Public Sub Check_BackupEnv()

        ' Checked in this order; the first missing folder is named and the rest are not checked.
        ' The ini folder is not in the list.
        For Each chkFolder As String In {StorageRootPath, System_data_Folder, System_Env_Folder, System_Log_Folder}
            If Not Directory.Exists(chkFolder) Then
                ErrMsg1.Text = "バックアップ対象のフォルダが存在しません：" & chkFolder
                Continuflag = "NG"
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reports a missing or empty heartbeat file in ErrMsg1. The program deletes that file on End,
    ''' on a confirmed close and on restart, and this check runs before the worker writes it again,
    ''' so after such a stop the missing-file message is expected at the next start.
    ''' </summary>
    Public Sub Check_lifeanddeath()

        ' Clears earlier start-up messages, so after this only the heartbeat warnings remain.
        ErrMsg1.Text = ""
        Dim chkData As New List(Of String)
        Dim lifeandeathFilePath = System_Env_Folder & "\" & "lifeAutoBackup.txt"
        If Not (File.Exists(lifeandeathFilePath)) Then
            ErrMsg1.Text = "サーバの自動バックアップ死活監視ファイルが存在しません"

        End If
        ' StackDBlist is called even when the file is missing; the count test then decides the
        ' second message.
        master.StackDBlist(lifeandeathFilePath, chkData)
        If chkData.Count = 0 Then
            ErrMsg1.Text = "サーバの自動バックアップ死活監視ファイルが0件です"

        End If

    End Sub

    ''' <summary>
    ''' An empty or missing folder gives the size 0.
    ''' </summary>
    Public Sub Directory_Size(ByVal TargetDir, ByRef DspSize)

        ' DspSize is an untyped ByRef, so the integer 0 set here reaches a String argument as "0".
        ' The size is the recursive byte total divided by 1024 × 1024 and shown with two decimals.
        DspSize = 0
        If TargetDir = "" Then

            Exit Sub

        End If

        If Not Directory.Exists(TargetDir) Then

            Exit Sub

        End If

        Try

            Dim di As New DirectoryInfo(TargetDir)
            Dim TotalByte As Decimal = GetDirectorySize(di)

            If TotalByte > 0 Then

                ' Example: 1,572,864 bytes / 1,048,576 = 1.5, shown as "1.50".
                TotalByte = (TotalByte / (1024.0 * 1024.0))
                DspSize = TotalByte.ToString("0.00")

            Else

                DspSize = 0

            End If

        Catch ex As Exception

            ' A failure inside the size walk shows a message, is logged and sets "NG"; DspSize
            ' keeps the "0" set at the top.
            MessageBox.Show("ディレクトルサイズ算出処理でエラーが発生しました。　" &
                            vbCrLf & "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                            "TargetDir：" + TargetDir & vbCrLf & vbCrLf &
                            "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。", "Directory_Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrAction = "Directory_Size"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub
    ''' <summary>
    ''' Counts every file under strTargetDir, subfolders included. GetFiles throws for a missing
    ''' folder, which is why each caller checks Directory.Exists first.
    ''' </summary>
    Public Sub Directory_FileCount(ByVal strTargetDir, ByRef FileCount)
        Dim FileCountTemp As Integer

        For Each strFile As String In IO.Directory.GetFiles(strTargetDir, "*", IO.SearchOption.AllDirectories)     '指定されたディレクトリ以下のすべてのファイルを列挙する

            FileCountTemp += 1
        Next


        '指定されたディレクトリ以下のすべてのファイル数
        FileCount = FileCountTemp

    End Sub

    ' returns the total size (in bytes) used by the files in dirInfo
    Public Shared Function GetDirectorySize(ByVal dirInfo As DirectoryInfo) As Long

        ' Adds the lengths of the files in this folder, then recurses into each subfolder; an
        ' exception at any level goes up to Directory_Size's handler. A Long holds the byte total,
        ' which Directory_Size converts to Decimal.
        Dim dirTotalSize As Long = 0


        For Each fi As FileInfo In dirInfo.GetFiles()

            dirTotalSize += fi.Length


        Next


        For Each di As DirectoryInfo In dirInfo.GetDirectories()

            dirTotalSize += GetDirectorySize(di)

        Next

        Return dirTotalSize

    End Function
    ''' <summary>
    ''' Both files live in the Env folder. The worker deletes the request file when it finds it, and
    ''' AutoBackupRestartQueue writes one line to the response file.
    ''' </summary>
    Public Sub SetReuestFile()

        AutoBackupRestartRequestPath = System_Env_Folder & "\" & "AutoBackupRestartRequest.txt"
        AutoBackupRestartResponsePath = System_Env_Folder & "\" & "AutoBackupRestartResponse.csv"

    End Sub
    ''' <summary>
    ''' Only changes which buttons are visible.
    ''' </summary>
    Private Sub btn_exec_Click(sender As Object, e As EventArgs) Handles btn_exec.Click

        btn_exec.Visible = False
        btn_Stop.Visible = True
        btn_EnvSet.Visible = True
        btn_End.Visible = True

    End Sub
    ''' <summary>
    ''' Hides End and calls Run, which only swaps button visibility back; neither handler touches
    ''' BackgroundWorker1.
    ''' </summary>
    Private Sub btn_Stop_Click(sender As Object, e As EventArgs) Handles btn_Stop.Click

        btn_End.Visible = False
        Run()

    End Sub

    Public Sub Run()

        btn_exec.Visible = True
        btn_Stop.Visible = False
        btn_EnvSet.Visible = False

    End Sub

    ''' <summary>
    ''' Hovering swaps btn_End for btn_End_m, and leaving btn_End_m swaps them back; only btn_End_m
    ''' handles the click.
    ''' </summary>
    Private Sub btn_End_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_End.MouseMove

        btn_End.Visible = False
        btn_End_m.Visible = True

    End Sub

    Private Sub btn_End_m_MouseLeave(sender As Object, e As EventArgs) Handles btn_End_m.MouseLeave

        btn_End.Visible = True
        btn_End_m.Visible = False

    End Sub

    Private Sub btn_End_m_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_End_m.MouseClick

        Select Case e.Button

            ' Only the left button ends the program; other buttons do nothing.
            Case MouseButtons.Left

                Try

                    ' Deleting the heartbeat file marks that the program has ended; a failed
                    ' delete is ignored, so the exit still goes on.
                    Dim lifeandeathFilePath = System_Env_Folder & "\" & "lifeAutoBackup.txt"

                    If File.Exists(lifeandeathFilePath) Then

                        File.Delete(lifeandeathFilePath)

                    End If

                Catch ex As Exception

                End Try

                Dispose()
                Application.Exit()

        End Select

    End Sub

    ''' <summary>
    ''' Runs after the form has closed, so answering No cannot keep this window; it restarts the
    ''' program through AutoBackupRestartQueue instead. Yes deletes the heartbeat file and exits.
    ''' </summary>
    Private Sub frm_main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


        Dim dr As DialogResult = MessageBox.Show("★★　確認　★★" & vbCrLf & vbCrLf &
        "自動バックアッププログラムが閉じられようとしています" & vbCrLf &
        "プログラムを終了してもよろしいですか？", "終了の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        '==========================================================
        If dr = DialogResult.Yes Then
            Try

                Dim lifeandeathFilePath = System_Env_Folder & "\" & "lifeAutoBackup.txt"

                If File.Exists(lifeandeathFilePath) Then

                    File.Delete(lifeandeathFilePath)

                End If

            Catch ex As Exception

            End Try

            Dispose()
            Application.Exit()

        ElseIf dr = DialogResult.No Then

            AutoBackupRestartQueue()


        End If

    End Sub
    ''' <summary>
    ''' Worker loop on a pool thread. Each pass clears BackupEndFlag, checks for cancellation,
    ''' reports, writes the heartbeat, handles a restart request, runs the backup once the scheduled
    ''' time is reached, reports again and sleeps. Fields set here reach the controls only through
    ''' ReportProgress and the ProgressChanged handler. Cancellation is seen only at the top of a
    ''' pass, so it can wait one full sleep or a whole backup run.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try

            While e.Cancel = False 'キャンセルされてない間、ループ

                BackupEndFlag = ""

                If BackgroundWorker1.CancellationPending = True Then

                    'キャンセルされた場合
                    e.Cancel = True
                    Exit While
                End If

                'Thread.Sleep(10000)メソッドを実行中でも、Stopメソッド実行可能
                BackgroundWorker1.ReportProgress(0)

                '死活監視ファイル更新

                Put_lifeanddeath()

                ' The request file is deleted before the restart so that the new process does not
                ' find it and restart again.
                If System.IO.File.Exists(AutoBackupRestartRequestPath) Then

                    System.IO.File.Delete(AutoBackupRestartRequestPath)
                    AutoBackupRestartQueue()

                End If

                ' IsBusy is True while DoWork runs, so this block runs on every pass.
                If BackgroundWorker1.IsBusy = True Then

                    実行状態 = "待機中"

                    InfoMsg1text = "次回バックアップ開始時間まで待機中"

                    '現在時刻を取得
                    NowDateTime = DateTime.Now

                    'タイムスパンの計算
                    StartWaitTimeSpan = StartScheduleDateTime - NowDateTime

                    ' Zero or negative means the start time has come or passed; a start missed by
                    ' hours still runs at once on the next pass.
                    If StartWaitTimeSpan <= TimeSpan.Zero Then

                        InfoMsg1text = "バックアップしています"
                        実行状態 = "退避中"
                        ' Reported before the long run so that the green 退避中 status shows while it
                        ' works.
                        BackgroundWorker1.ReportProgress(0)
                        ' Runs on this worker thread; the loop, and with it the heartbeat writes,
                        ' pauses until it returns.
                        BackupExecProc()
                        '前回バックアップ日時などの表示
                        GetBackupini.GetBackupini(SysComPath, 前回バックアップ開始日時Str, 前回バックアップ終了日時Str, BkResult)

                    Else

                        実行状態 = "待機中"

                    End If

                End If

                ' Second report of the pass, sent after any run, so the result and BackupEndFlag
                ' reach the UI before the sleep.
                BackgroundWorker1.ReportProgress(0)

                If SetDilayTime > 0 Then

                    ' Example: SetDilayTime 3 sleeps 30,000 ms; 0 or a negative value falls to the
                    ' 10-second default.
                    System.Threading.Thread.Sleep(10000 * SetDilayTime)

                Else

                    System.Threading.Thread.Sleep(10000)

                End If

            End While

        Catch ex As ThreadAbortException
            ' Mono ends this thread with an abort when the program exits: no message then.
        Catch ex As Exception
            MsgBox("BackgroundWorker1_DoWork" & vbCrLf &
                   ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Called from the worker when the request file appears, and from FormClosed when the user
    ''' answers No. Cancels the worker, deletes the heartbeat file, writes a time-stamped
    ''' "AutoBackup Restart" line to the response file and restarts the program; a failure is only
    ''' logged.
    ''' </summary>
    Public Sub AutoBackupRestartQueue()

        Try

            ' CancelAsync only raises the pending flag; the process ends below before the loop
            ' would see it.
            BackgroundWorker1.CancelAsync()

            Dim lifeandeathFilePath = System_Env_Folder & "\" & "lifeAutoBackup.txt"

            If File.Exists(lifeandeathFilePath) Then

                File.Delete(lifeandeathFilePath)

            End If

            Dim ResponseLines As New List(Of String)
            ResponseLines.Add(Now & "," & "AutoBackup Restart")

            ' The response line is written before the restart, so it is on disk when this process
            ' ends.
            Putmasterlist.PutDBlist(AutoBackupRestartResponsePath, ResponseLines)
            Application.Restart()
            ' Restart ends this process also where it is called off the UI thread (under Mono).
            Environment.Exit(0)

        Catch ex As Exception

            ErrAction = "AutoBackup Restart"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)

        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call and copies the worker's fields to the
    ''' controls; every call repaints all of them.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        Try

            ' Maps each status to a colour: 取得中 gray, 待機中 blue, 退避中 green, 停止中 red. Any other text
            ' leaves the button as it is.
            Select Case 実行状態

                Case "取得中"
                    btn_実行状態.Text = 実行状態
                    btn_実行状態.BackColor = Color.Gray

                Case "待機中"
                    btn_実行状態.Text = 実行状態
                    btn_実行状態.BackColor = Color.DodgerBlue

                Case "退避中"
                    btn_実行状態.Text = 実行状態
                    btn_実行状態.BackColor = Color.ForestGreen

                Case "停止中"

                    btn_実行状態.Text = 実行状態
                    btn_実行状態.BackColor = Color.Red

            End Select

            '次回開始時刻　と　残時間
            '現在時刻を取得
            NowDateTime = DateTime.Now

            'タイムスパンの計算
            StartWaitTimeSpan = StartScheduleDateTime - NowDateTime
            ' A formatting error on the span is ignored so that the remaining labels still update.
            Try
                lb_111開始までの残り時間.Text = StartWaitTimeSpan.ToString("d'日 'hh'時間 'mm'分'")
            Catch ex As Exception
            End Try

            If 次の開始日時Str <> "" Then

                lb_222次回バックアップ開始日時.Text = 次の開始日時Str

            End If

            ' These labels are overwritten from the fields on each report, so the texts
            ' frmShownProc set there are replaced once the worker runs.
            lb_前回バックアップ開始日時.Text = 前回バックアップ開始日時Str
            lb_前回バックアップ終了日時.Text = 前回バックアップ終了日時Str
            lb_終了コードLabel.Visible = True
            lb_終了コードValue.Visible = True
            lb_終了コードValue.Text = CStr(BkResult)
            InfoMsg1.Text = InfoMsg1text

            Try
                lb_ProcProgress.Text = ProcProgress
            Catch ex As Exception
            End Try

            ' The worker clears the flag only at the top of its next pass, after its sleep, so the
            ' report sent right after a run finds "End" while the worker sleeps, and the folders
            ' are re-measured here on the UI thread.
            If BackupEndFlag = "End" Then

                GetDirectorySize()

            End If

            Application.DoEvents()

        Catch ex As Exception
            MsgBox("BackgroundWorker1_ProgressChanged" & vbCrLf &
                   ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' These branches only set InfoMsg1text, which ProgressChanged copies to InfoMsg1.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        Try

            If Not (e.Error Is Nothing) Then
                '例外が発生していた場合

                Application.DoEvents()

            ElseIf e.Cancelled Then
                'キャンセルされた場合

                InfoMsg1text = "クライアントからの要求待ちは停止しています"
                Application.DoEvents()

            Else
                '正常に終了した場合

                InfoMsg1text = "正常に終了"
                Application.DoEvents()

            End If
        Catch ex As Exception
            MsgBox("BackgroundWorker1_RunWorkerCompleted" & vbCrLf &
                   ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears messages, hides both End buttons while the loop runs and starts the worker; 実行状態 is
    ''' set first so the first report shows 待機中.
    ''' </summary>
    Private Sub btn_AutoExe_Click(sender As Object, e As EventArgs) Handles btn_AutoExe.Click

        ErrMsg1.Text = ""
        btn_End.Visible = False
        btn_End_m.Visible = False
        実行状態 = "待機中"

        Try

            Exec_BackgroundProcess()


        Catch ex As Exception
            MsgBox("自動実行" & vbCrLf &
                   ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The IsBusy test makes a second start do nothing, since RunWorkerAsync throws while the
    ''' worker runs. Progress reporting and cancellation must be enabled before the start, because
    ''' ReportProgress and CancelAsync throw when they are off.
    ''' </summary>
    Public Sub Exec_BackgroundProcess()

        Try
            If Not BackgroundWorker1.IsBusy Then

                'BackgroundWorker1を唯１稼働するプロセスとする


                'BackgroundWorkerを動作可能にする
                BackgroundWorker1.WorkerReportsProgress = True

                'BackgroundWorkerをキャンセル可能にする
                BackgroundWorker1.WorkerSupportsCancellation = True

                'BackgroundWorkerの処理を開始する
                '(DoWorkが実行される)
                BackgroundWorker1.RunWorkerAsync()

            End If

        Catch ex As Exception
            MsgBox("Exec_BackgroundProcess" & vbCrLf &
                   ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Order matters here. The next start is worked out first, so a run that stops is not started
    ''' again on the next pass. Create_Backupini starts a fresh RkBackup.ini before the ini folder is
    ''' copied, so the copy holds only the input section. SetResult_Backupini then appends the
    ''' output section, and RkBackupini_Copy overwrites that copy with the complete file. The four
    ''' folder copies stop the run on "NG", which each run clears first. Of the database and storage
    ''' steps only a failed table count sets Continuflag, and the result then records it.
    ''' </summary>
    Public Sub BackupExecProc()

        '開始時刻
        StartDD = Today.Day.ToString().PadLeft(2, "0"c)
        ' The run's folder is named by the day the run actually starts, not the scheduled day; for
        ' example, a start scheduled for 23:59 that begins after midnight lands in the next day's
        ' folder.
        BackupDDPath = BackUpRootPath & "\Backup" & StartDD
        ' Cleared so that an "NG" left from an earlier run or from start-up does not stop this
        ' one.
        Continuflag = ""

        '次回開始日
        EditBukStartTime.NextStartTim(Set日週月区分, Set指定日, Set曜日, StartScheduleDateTime.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture), 次の開始日時Str)

        Try
            ' NextStartTim received the current start in invariant yyyy/MM/dd HH:mm:ss form. If
            ' its result does not parse, only a message box shows and StartScheduleDateTime keeps
            ' its old value.
            StartScheduleDateTime = DateTime.Parse(次の開始日時Str)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        Create_Backupini()

        ' ProgressChanged shows ProcProgress; CopyDirectory replaces it with each file path as it
        ' copies.
        ProcProgress = "動作環境をバックアップしています"
        Backup_iniFolder()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        Backup_EnvFolder()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        Backup_Datafolder()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        Backup_LogFolder()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        ProcProgress = "データベースをtsv形式でバックアップしています"
        Backup_DataBase()

        ProcProgress = "ストレージルートフォルダ以下をバックアップしています"
        Backup_Storage()

        SetResult_Backupini()
        Put_Log()
        RkBackupini_Copy()

        ' Records the end time set in SetResult_Backupini, the run's folder and BkResult under the
        ' backup root.
        Rk2Autobackuplog.Putlog(BackUpRootPath, 前回バックアップ終了日時Str, BackupDDPath, BkResult)

        ' Both calls get the backup root together with the generation count from SystemCtl.ini.
        Rk2Autobackuplog.Deletelog(BackUpRootPath, Set世代数)
        Rk2Autobackuplog.DeleteDD(BackUpRootPath, Set世代数)

        ProcProgress = "バックアップが正常に終了しました。"
        ' Reached only by a run that passed all four folder copies. A run stopped on "NG" leaves
        ' the flag empty, so the sizes are not re-measured and ProcProgress keeps the step
        ' message.
        BackupEndFlag = "End"

    End Sub

    ''' <summary>
    ''' FileMode.Create empties any earlier RkBackup.ini, so each run starts with only the input
    ''' section, written as Shift_JIS key=value lines. The sizes and counts are the last measured
    ''' values. dbBackupFolder is the one set by the previous run's export (unset on the first run),
    ''' because Export_DocRegDBTable runs later.
    ''' </summary>
    Public Sub Create_Backupini()

        Dim FilePath As String =
        System_Ini_Folder & "\RkBackup.ini"


        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs =
                New FileStream(FilePath, FileMode.Create)
            sr =
                New StreamWriter(fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As IOException
            MessageBox.Show(FilePath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf &
                "エラーの対処を行ってから再度実行してください。", "Create_Backupini", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dispose()
            Exit Sub
        End Try

        Dim outline As String = ""
        Dim wstring As String = ""
        Dim i As Integer

        outline = "[RkBuckup_Input]"
        sr.WriteLine(outline)

        outline = "HostName=" & Dns.GetHostName()
        sr.WriteLine(outline)

        StartTime = DateTime.Now.ToString
        ' CvtDateTime converts the local time text into wstring for BackupStartTime; its third
        ' argument is not used here.
        cvtdatetime.CvtDateTime(StartTime, wstring, i)
        outline = "BackupStartTime=" & wstring
        sr.WriteLine(outline)

        outline = "StorageRootPath=" & StorageRootPath
        sr.WriteLine(outline)

        outline = "dbBackupFolder=" & dbBackupFolder
        sr.WriteLine(outline)

        outline = "SystemDataFolde=" & System_data_Folder
        sr.WriteLine(outline)

        outline = "SysteminiFolder=" & System_Ini_Folder
        sr.WriteLine(outline)

        outline = "SystemEnvFolder=" & System_Env_Folder
        sr.WriteLine(outline)

        outline = "SystemLogFolder=" & System_Log_Folder
        sr.WriteLine(outline)

        ' The same folder as BackupDDPath, built from the same root and StartDD.
        outline = "BackupFolder=" & BackUpRootPath & "\Backup" & StartDD
        sr.WriteLine(outline)

        outline = "StorageSize=" & StorageSize.ToString
        sr.WriteLine(outline)

        outline = "DataFolderSize=" & DataFolderSize.ToString
        sr.WriteLine(outline)

        outline = "iniFolderSize=" & iniFolderSize.ToString
        sr.WriteLine(outline)

        outline = "EnvFolderSize=" & EnvFolderSize.ToString
        sr.WriteLine(outline)

        outline = "LogFolderSize=" & LogFolderSize.ToString
        sr.WriteLine(outline)

        outline = "TotalSize=" & TotalSize.ToString
        sr.WriteLine(outline)

        outline = "DocumentCount=" & StorageFileCount.ToString
        sr.WriteLine(outline)
        outline = "TotalFileCount=" & TotalFileCount.ToString
        sr.WriteLine(outline)

        sr.Close()

        sr.Dispose()

    End Sub
    ''' <summary>
    ''' Any exception from CopyDirectory shows a message, is logged and sets "NG", which makes
    ''' BackupExecProc stop before the next copy. The Env, data and log copies below follow the same
    ''' pattern.
    ''' </summary>
    Public Sub Backup_iniFolder()

        Try

            'iniフォルダの退避先バックアップフォルダへの複写
            CopyDirectory(System_Ini_Folder, BackupDDPath & "\ini")

        Catch ex As Exception
            MessageBox.Show("iniフォルダの退避処理でエラーが発生しました。 　" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                "エラー原因を降り除き、再度実行してください。", "Backup_iniFolder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrAction = "Backup_iniFolder"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub
    ''' <summary>
    ''' Recursive copy that overwrites existing files and deletes nothing, so files gone from the
    ''' source stay in a backup folder reused from an earlier month. Each copied file is reported to
    ''' the UI, which needs the progress reporting switched on in Exec_BackgroundProcess, and is
    ''' followed by a short pause.
    ''' </summary>
    Public Sub CopyDirectory(ByVal sourceDirName As String, ByVal destDirName As String)

        'ディレクトリが存在しない時は、ディレクトリをコピー先に作成する
        If Not System.IO.Directory.Exists(destDirName) Then
            System.IO.Directory.CreateDirectory(destDirName)
            ' Attributes are copied only when the folder is created; an existing target keeps its
            ' own.
            System.IO.File.SetAttributes(destDirName, System.IO.File.GetAttributes(sourceDirName))
        End If


        'ディレクトリの末尾に\がない時は付ける
        If Not destDirName(destDirName.Length - 1) = System.IO.Path.DirectorySeparatorChar Then
            ' The trailing separator lets file and folder names be appended directly.
            destDirName = destDirName + System.IO.Path.DirectorySeparatorChar
        End If


        'ディレクトリ内のファイルをコピーする
        '---------------------------------------------------------------------------
        Dim fPath As String
        For Each fPath In System.IO.Directory.GetFiles(sourceDirName)
            System.IO.File.Copy(fPath, destDirName + System.IO.Path.GetFileName(fPath), True)
            ProcProgress = fPath
            ' ReportProgress does not wait for the UI, so when files copy quickly the label can
            ' show a later path than this one.
            BackgroundWorker1.ReportProgress(0)

            ' Pause per file: 10, 12 or 14 ms for delays 0, 1 and 2, and none for any other delay.
            ' Example: 5,000 files with delay 0 add at least 50 seconds.
            Select Case SetDilayTime

                Case 0

                    System.Threading.Thread.Sleep(10)

                Case 1

                    System.Threading.Thread.Sleep(12)

                Case 2

                    System.Threading.Thread.Sleep(14)

                Case Else

            End Select

        Next fPath


        'ディレクトリ内のディレクトリをコピーする（再帰）
        '---------------------------------------------------------------------------
        Dim dPath As String
        For Each dPath In System.IO.Directory.GetDirectories(sourceDirName)
            ' Subfolders are copied after the files of the current folder, depth first.
            CopyDirectory(dPath, destDirName + System.IO.Path.GetFileName(dPath))
        Next dPath

    End Sub


    Public Sub Backup_EnvFolder()

        Try

            'Envフォルダの退避先バックアップフォルダへの複写
            CopyDirectory(System_Env_Folder, BackupDDPath & "\Env")

        Catch ex As Exception
            MessageBox.Show("Envフォルダの退避処理でエラーが発生しました。 　" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                "エラー原因を降り除き、再度実行してください。", "Backup_EnvFolder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrAction = "Backup_EnvFolder"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub

    Public Sub Backup_Datafolder()


        '退避元のデータフォルダ
        '退避先のバックアップフォルダのデータフォルダにコピー
        Try

            'データフォルダの退避先バックアップフォルダへの複写

            CopyDirectory(System_data_Folder, BackupDDPath & "\Data")

        Catch ex As Exception
            MessageBox.Show("データフォルダの退避処理でエラーが発生しました 。　" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                "エラー原因を降り除き、再度実行してください。", "Backup_Datafolder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrAction = "Backup_Datafolder"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try


    End Sub

    Public Sub Backup_LogFolder()

        'Log フォルダの退避

        Try


            'ログフォルダの退避先バックアップフォルダへの複写
            CopyDirectory(System_Log_Folder, BackupDDPath & "\Log")

        Catch ex As Exception
            MessageBox.Show("Envフォルダの退避処理でエラーが発生しました。 　" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                "エラー原因を降り除き、再度実行してください。", "Backup_LogFolder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrAction = "Backup_LogFolder"
            ErrParam1 = ex.Message
            ErrParam2 = ex.StackTrace
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)
            Continuflag = "NG"

        End Try

    End Sub
    ''' <summary>
    ''' Copies the whole storage tree into DocumentRoot in the run's folder; during the copy,
    ''' ProcProgress shows the per-file paths from CopyDirectory, then the end message.
    ''' </summary>
    Public Sub Backup_Storage()

        '文書の保存先ルートフォルダの配下のフォルダとファイルを退避先バックアップフォルダにコピー


        ProcProgress = "文書データのバックアップ中です。"

        CopyDirectory(StorageRootPath, BackupDDPath & "\DocumentRoot")

        ProcProgress = "文書のバックアップが終了しました。"


    End Sub
    ''' <summary>
    ''' FileMode.Append adds the output section after the input section that Create_Backupini wrote
    ''' in this run. The end time set here is also the one that Put_Log and the backup log record.
    ''' </summary>
    Public Sub SetResult_Backupini()

        Dim FilePath As String =
        System_Ini_Folder & "\RkBackup.ini"

        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs =
                New FileStream(FilePath, FileMode.Append)
            sr =
                New StreamWriter(fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As IOException
            MessageBox.Show(FilePath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf &
                "エラーの対処を行ってから再度実行してください。", "Result_Backupini", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dispose()
            Exit Sub
        End Try

        Dim outline As String = ""

        outline = "[RkBuckup_Output]"
        sr.WriteLine(outline)

        前回バックアップ終了日時Str = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")
        outline = "BackupEndTime=" & 前回バックアップ終了日時Str
        sr.WriteLine(outline)

        ' This is reached only after the four folder copies ended without "NG", so "NG" here is a
        ' failed table count, and the result is then 1.
        BkResult = If(Continuflag = "NG", 1, 0)
        outline = "Result=" & BkResult.ToString
        sr.WriteLine(outline)

        sr.Close()

        sr.Dispose()

    End Sub
    ''' <summary>
    ''' Appends one comma-separated line per run to RkBackuplog.csv in the log folder: end time,
    ''' result, host name, backup folder, storage root, data folder, then the storage, data and
    ''' total sizes, with a trailing comma.
    ''' </summary>
    Public Sub Put_Log()

        Dim loadLogfile = System_Log_Folder & "\RkBackuplog.csv"
        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs = New FileStream(loadLogfile, FileMode.Append)
            sr = New StreamWriter(fs, System.Text.Encoding.GetEncoding("shift_jis"))

        Catch ex As IOException
            MessageBox.Show(loadLogfile & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                "エラー内容：" & ex.Message & vbCrLf &
                "エラーの対処を行ってから再度実行してください。", "Put_Log", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dispose()
            Exit Sub

        End Try

        Dim outline As String = ""
        outline = 前回バックアップ終了日時Str & "," & BkResult.ToString & "," & Dns.GetHostName() & "," & BackUpRootPath & "\Backup" & StartDD & "," & StorageRootPath & "," & System_data_Folder & "," & StorageSize.ToString & "," & DataFolderSize.ToString & "," & TotalSize.ToString & ","
        sr.WriteLine(outline)

        sr.Close()

        sr.Dispose()

    End Sub

    Public Sub RkBackupini_Copy()

        System.IO.File.Copy(System_Ini_Folder & "\RkBackup.ini", BackupDDPath & "\RkBackup.ini", True)

    End Sub
    ''' <summary>
    ''' Writes one time-stamped "alive" line to lifeAutoBackup.txt in the Env folder on each worker
    ''' pass. Errors are only logged, with the message and stack trace wrapped in double quotes,
    ''' unlike the other handlers.
    ''' </summary>
    Public Sub Put_lifeanddeath()

        '自動バックアップ死活確認ファイル更新（直近の状態に出力
        Try

            Dim lifeandeathFilePath = System_Env_Folder & "\" & "lifeAutoBackup.txt"
            Dim PutDataArray As New List(Of String)
            PutDataArray.Add(Now & "," & "alive")

            Putmasterlist.PutDBlist(lifeandeathFilePath, PutDataArray)

        Catch ex As Exception

            ErrAction = "Put_lifeanddeath"
            ErrParam1 = """" & ex.Message & """"
            ErrParam2 = """" & ex.StackTrace & """"
            PutErrlog.Putlog(System_Log_Folder, ErrAction, ErrParam1, ErrParam2)

        End Try

    End Sub
    ''' <summary>
    ''' Each count comes first because the matching export sizes its arrays from it.
    ''' </summary>
    Public Sub Backup_DataBase()

        Get_TableCount("tbl_DocRegdb", DocRegDBCount)
        Export_DocRegDBTable()

        Get_TableCount("tbl_UserAccount", UserAccountCount)
        Export_UserAccountTable()

        Get_TableCount("tbl_Log", LogCount)
        Export_LogTable()

    End Sub
    ''' <summary>
    ''' The table name is joined into the SQL text. It is called only with the fixed names in
    ''' Backup_DataBase. On failure a message box shows, TableCount becomes 0 and Continuflag "NG".
    ''' </summary>
    Public Sub Get_TableCount(ByVal targetTable, ByRef TableCount)

        ' ExecuteScalar returns the COUNT(*) value. TableCount is an untyped ByRef, so the Integer
        ' field passed in receives the value by conversion. The command timeout is 120 seconds.
        Try


            Using Con As New SqlConnection
                'パラメータ設定
                Con.ConnectionString = ConectionStringText
                'DBコマンド
                Dim ComTable As SqlCommand = Con.CreateCommand
                'DB接続
                Con.Open()
                'タイムアウトをSQLServerオブジェクト(Transact-SQLオブジェクト)にコピーする。
                ComTable.CommandTimeout = 120
                'SQL文を作成する
                ComTable.CommandText = "SELECT COUNT(*) FROM " & targetTable
                'DB登録
                ComTable.ExecuteNonQuery()
                'データ読込
                TableCount = ComTable.ExecuteScalar
                'DB切断
                Con.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            TableCount = 0
            Continuflag = "NG"
        End Try


    End Sub
    ''' <summary>
    ''' Reads all of tbl_DocRegdb into parallel arrays, one per column, and writes them as
    ''' tab-separated lines to DocRegDB_Backup.tsv in the run's DB folder. Also sets dbBackupFolder,
    ''' which the next run's Create_Backupini writes.
    ''' </summary>
    Public Sub Export_DocRegDBTable()

        'SQLSERVER　バックアップDBからテーブル内容を読み込み配列に格納(csv相当)
        'tsv形式でバックアップ先のDBフォルダにファイル保存


        '格納データ変数を件数分用意Defalt1000件
        dbBackupFolder = BackupDDPath & "\DB"
        ' The DB folder is created here when needed; the three exports share it.
        Dim exportfilefullpath As String = dbBackupFolder & "\DocRegDB_Backup.tsv"
        Dim exportfiledir As String = Path.GetDirectoryName(exportfilefullpath)
        'ディレクトリ存在しない場合ディレクトリ作成
        If Not Directory.Exists(exportfiledir) Then
            Directory.CreateDirectory(exportfiledir)
        End If

        '1行(レコード)の要素の数だけ変数を用意
        'TimeStamp,DocKind,登録者,Accessria,StorageDetetion,
        'Keyitem1,2,3,4,5,6,7,8,Regfilepath

        Dim tbl_TimeStamp(0 To 1000) As String
        Dim tbl_DocKind(0 To 1000) As String
        Dim tbl_登録者(0 To 1000) As String
        Dim tbl_アクセス権(0 To 1000) As String
        Dim tbl_保存期限(0 To 1000) As String
        Dim tbl_KeyItem1(0 To 1000) As String
        Dim tbl_KeyItem2(0 To 1000) As String
        Dim tbl_KeyItem3(0 To 1000) As String
        Dim tbl_KeyItem4(0 To 1000) As String
        Dim tbl_KeyItem5(0 To 1000) As String
        Dim tbl_KeyItem6(0 To 1000) As String
        Dim tbl_KeyItem7(0 To 1000) As String
        Dim tbl_KeyItem8(0 To 1000) As String
        Dim tbl_regfilepath(0 To 1000) As String

        ' The arrays are resized to DocRegDBCount + 1 slots. If more rows are read than were
        ' counted, the index passes the end, the Catch shows its message and no TSV is written.
        ReDim tbl_TimeStamp(0 To DocRegDBCount)
        ReDim tbl_DocKind(0 To DocRegDBCount)
        ReDim tbl_登録者(0 To DocRegDBCount)
        ReDim tbl_アクセス権(0 To DocRegDBCount)
        ReDim tbl_保存期限(0 To DocRegDBCount)
        ReDim tbl_KeyItem1(0 To DocRegDBCount)
        ReDim tbl_KeyItem2(0 To DocRegDBCount)
        ReDim tbl_KeyItem3(0 To DocRegDBCount)
        ReDim tbl_KeyItem4(0 To DocRegDBCount)
        ReDim tbl_KeyItem5(0 To DocRegDBCount)
        ReDim tbl_KeyItem6(0 To DocRegDBCount)
        ReDim tbl_KeyItem7(0 To DocRegDBCount)
        ReDim tbl_KeyItem8(0 To DocRegDBCount)
        ReDim tbl_regfilepath(0 To DocRegDBCount)

        Try

            Using Con As New SqlConnection
                'パラメータ設定
                Con.ConnectionString = ConectionStringText
                'DBコマンド
                Dim Com As SqlCommand = Con.CreateCommand
                'DB接続
                Con.Open()
                'SQL文を作成する
                Com.CommandText = "SELECT * FROM dbo.tbl_DocRegdb"
                CrtCommand = ""
                'DB登録
                Com.ExecuteNonQuery()
                'タイムアウトをSQLServerオブジェクト(Transact-SQLオブジェクト)にコピーする。
                Com.CommandTimeout = 120
                'データ読込
                Dim Dr As SqlDataReader = Com.ExecuteReader()
                Dim I As Integer
                Do While Dr.Read()
                    'データ読込
                    tbl_TimeStamp(I) = ""
                    ' A DBNull column prints as "", so this test keeps "" for nulls instead of
                    ' assigning the DBNull value.
                    If Dr.Item("tbl_TimeStamp").ToString() <> "" Then
                        tbl_TimeStamp(I) = Dr.Item("tbl_TimeStamp")
                    End If
                    tbl_DocKind(I) = ""
                    If Dr.Item("tbl_DocKind").ToString() <> "" Then
                        tbl_DocKind(I) = Dr.Item("tbl_DocKind")
                    End If
                    tbl_登録者(I) = ""
                    If Dr.Item("tbl_登録者").ToString() <> "" Then
                        tbl_登録者(I) = Dr.Item("tbl_登録者")
                    End If
                    tbl_アクセス権(I) = ""
                    If Dr.Item("tbl_アクセス権").ToString() <> "" Then
                        tbl_アクセス権(I) = Dr.Item("tbl_アクセス権")
                    End If
                    tbl_保存期限(I) = ""
                    If Dr.Item("tbl_保存期限").ToString() <> "" Then
                        tbl_保存期限(I) = Dr.Item("tbl_保存期限")
                    End If
                    tbl_KeyItem1(I) = ""
                    If Dr.Item("tbl_KeyItem1").ToString() <> "" Then
                        tbl_KeyItem1(I) = Dr.Item("tbl_KeyItem1")
                    End If
                    tbl_KeyItem2(I) = ""
                    If Dr.Item("tbl_KeyItem2").ToString() <> "" Then
                        tbl_KeyItem2(I) = Dr.Item("tbl_KeyItem2")
                    End If
                    tbl_KeyItem3(I) = ""
                    If Dr.Item("tbl_KeyItem3").ToString() <> "" Then
                        tbl_KeyItem3(I) = Dr.Item("tbl_KeyItem3")
                    End If
                    tbl_KeyItem4(I) = ""
                    If Dr.Item("tbl_KeyItem4").ToString() <> "" Then
                        tbl_KeyItem4(I) = Dr.Item("tbl_KeyItem4")
                    End If
                    tbl_KeyItem5(I) = ""
                    If Dr.Item("tbl_KeyItem5").ToString() <> "" Then
                        tbl_KeyItem5(I) = Dr.Item("tbl_KeyItem5")
                    End If
                    tbl_KeyItem6(I) = ""
                    If Dr.Item("tbl_KeyItem6").ToString() <> "" Then
                        tbl_KeyItem6(I) = Dr.Item("tbl_KeyItem6")
                    End If
                    tbl_KeyItem7(I) = ""
                    If Dr.Item("tbl_KeyItem7").ToString() <> "" Then
                        tbl_KeyItem7(I) = Dr.Item("tbl_KeyItem7")
                    End If
                    tbl_KeyItem8(I) = ""
                    If Dr.Item("tbl_KeyItem8").ToString() <> "" Then
                        tbl_KeyItem8(I) = Dr.Item("tbl_KeyItem8")
                    End If
                    tbl_regfilepath(I) = ""
                    If Dr.Item("tbl_regfilepath").ToString() <> "" Then
                        tbl_regfilepath(I) = Dr.Item("tbl_regfilepath")
                    End If
                    I += 1

                Loop
                'DB切断
                Con.Close()

            End Using

        Catch ex As Exception
            MessageBox.Show("検索用データベーステーブルの格納処理でエラーが発生しました。" & vbCrLf &
                   "エラー内容：" & ex.Message & vbCrLf &
                   "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。", " Export_DocRegDBTable", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End Try


        '格納データ変数に格納されている内容をtsv形式でファイル保存

        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs =
            New FileStream(
            exportfilefullpath, FileMode.Create)
            sr =
            New StreamWriter(
            fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As IOException
            MessageBox.Show(exportfilefullpath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                            "エラー内容：" & ex.Message & vbCrLf &
                            "エラーの対処を行ってから再度実行してください", "IOException",
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim outline As String

        ' Exactly DocRegDBCount lines are written, each with fourteen fields and a trailing tab;
        ' counted rows that were not read come out as lines of empty fields.
        For Record As Integer = 0 To DocRegDBCount - 1

            outline = tbl_TimeStamp(Record) & vbTab &
             tbl_DocKind(Record) & vbTab &
             tbl_登録者(Record) & vbTab &
            tbl_アクセス権(Record) & vbTab &
            tbl_保存期限(Record) & vbTab &
            tbl_KeyItem1(Record) & vbTab &
            tbl_KeyItem2(Record) & vbTab &
            tbl_KeyItem3(Record) & vbTab &
            tbl_KeyItem4(Record) & vbTab &
            tbl_KeyItem5(Record) & vbTab &
            tbl_KeyItem6(Record) & vbTab &
            tbl_KeyItem7(Record) & vbTab &
            tbl_KeyItem8(Record) & vbTab &
            tbl_regfilepath(Record) & vbTab

            sr.WriteLine(outline)

        Next

        ' Closing the writer also closes the FileStream underneath.
        sr.Close()

    End Sub
    ''' <summary>
    ''' Same pattern as Export_DocRegDBTable for tbl_UserAccount, writing 利用者情報テーブルBackup.tsv. Its
    ''' arrays are sized from UserAccountCount directly, and null columns leave the slot as Nothing.
    ''' </summary>
    Public Sub Export_UserAccountTable()

        'SQLSERVER　バックアップDBからテーブル内容を読み込み配列に格納(csv相当)
        'tsv形式でバックアップ先のDBフォルダにファイル保存

        Dim exportfilefullpath As String = BackupDDPath & "\DB\利用者情報テーブルBackup.tsv"
        Dim exportfiledir As String = Path.GetDirectoryName(exportfilefullpath)
        'ディレクトリ存在しない場合ディレクトリ作成
        If Not Directory.Exists(exportfiledir) Then
            Directory.CreateDirectory(exportfiledir)
        End If

        Dim tbl_UserID(0 To UserAccountCount) As String
        Dim tbl_Password(0 To UserAccountCount) As String
        Dim tbl_利用者名(0 To UserAccountCount) As String
        Dim tbl_利用者資格(0 To UserAccountCount) As String
        Dim tbl_登録日(0 To UserAccountCount) As String
        Dim tbl_所属(0 To UserAccountCount) As String
        Dim tbl_登録(0 To UserAccountCount) As String
        Dim tbl_検索(0 To UserAccountCount) As String
        Dim tbl_閲覧(0 To UserAccountCount) As String
        Dim tbl_修正(0 To UserAccountCount) As String
        Dim tbl_移動(0 To UserAccountCount) As String
        Dim tbl_削除(0 To UserAccountCount) As String
        Dim tbl_退避(0 To UserAccountCount) As String
        Dim tbl_復元(0 To UserAccountCount) As String
        Dim tbl_管理(0 To UserAccountCount) As String

        Try

            Using Con As New SqlConnection
                'パラメータ設定
                Con.ConnectionString = ConectionStringText
                'DBコマンド
                Dim Com As SqlCommand = Con.CreateCommand
                'DB接続
                Con.Open()
                'SQL文を作成する
                Com.CommandText = "SELECT * FROM dbo.tbl_UserAccount"
                CrtCommand = ""
                'DB登録
                Com.ExecuteNonQuery()
                'データ読込
                Dim Dr As SqlDataReader = Com.ExecuteReader()
                Dim I As Integer
                Do While Dr.Read()
                    'データ読込
                    If Dr.Item("UserID").ToString() <> "" Then
                        tbl_UserID(I) = Dr.Item("UserID")
                    End If

                    If Dr.Item("Password").ToString() <> "" Then
                        tbl_Password(I) = Dr.Item("Password")
                    End If

                    If Dr.Item("利用者名").ToString() <> "" Then
                        tbl_利用者名(I) = Dr.Item("利用者名")
                    End If

                    If Dr.Item("利用者資格").ToString() <> "" Then
                        tbl_利用者資格(I) = Dr.Item("利用者資格")
                    End If

                    If Dr.Item("登録日").ToString() <> "" Then
                        tbl_登録日(I) = Dr.Item("登録日")
                    End If

                    If Dr.Item("所属").ToString() <> "" Then
                        tbl_所属(I) = Dr.Item("所属")
                    End If

                    If Dr.Item("登録").ToString() <> "" Then
                        tbl_登録(I) = Dr.Item("登録")
                    End If

                    If Dr.Item("検索").ToString() <> "" Then
                        tbl_検索(I) = Dr.Item("検索")
                    End If

                    If Dr.Item("閲覧").ToString() <> "" Then
                        tbl_閲覧(I) = Dr.Item("閲覧")
                    End If

                    If Dr.Item("修正").ToString() <> "" Then
                        tbl_修正(I) = Dr.Item("修正")
                    End If

                    If Dr.Item("移動").ToString() <> "" Then
                        tbl_移動(I) = Dr.Item("移動")
                    End If

                    If Dr.Item("削除").ToString() <> "" Then
                        tbl_削除(I) = Dr.Item("削除")
                    End If

                    If Dr.Item("退避").ToString() <> "" Then
                        tbl_退避(I) = Dr.Item("退避")
                    End If

                    If Dr.Item("復元").ToString() <> "" Then
                        tbl_復元(I) = Dr.Item("復元")
                    End If

                    If Dr.Item("管理").ToString() <> "" Then
                        tbl_管理(I) = Dr.Item("管理")
                    End If

                    I += 1

                Loop
                'DB切断
                Con.Close()

            End Using

        Catch ex As Exception
            MessageBox.Show("利用者情報テーブルの格納処理でエラーが発生しました。" & vbCrLf &
                   "エラー内容：" & ex.Message & vbCrLf &
                    "行番号　：" & ex.StackTrace & vbCrLf & vbCrLf &
                              "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。", " Export_UserAccountTable", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End Try


        '格納データ変数に格納されている内容をtsv形式でファイル保存

        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs =
            New FileStream(
            exportfilefullpath, FileMode.Create)
            sr =
            New StreamWriter(
            fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As IOException
            MessageBox.Show(exportfilefullpath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                            "エラー内容：" & ex.Message & vbCrLf &
                            "エラーの対処を行ってから再度実行してください", "IOException",
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim outline As String

        ' Writing stops at the first row whose UserID is empty or null, since Nothing = "" is True
        ' in Visual Basic. Example: with a count of 5 and an empty third UserID, two lines are
        ' written.
        For Record As Integer = 0 To UserAccountCount - 1

            If tbl_UserID(Record) = "" Then
                Exit For

            End If

            ' Fifteen tab-separated fields per line, with a trailing tab.
            outline = tbl_UserID(Record) & vbTab &
            tbl_Password(Record) & vbTab &
            tbl_利用者名(Record) & vbTab &
            tbl_利用者資格(Record) & vbTab &
            tbl_登録日(Record) & vbTab &
            tbl_所属(Record) & vbTab &
            tbl_登録(Record) & vbTab &
            tbl_検索(Record) & vbTab &
            tbl_閲覧(Record) & vbTab &
            tbl_修正(Record) & vbTab &
            tbl_移動(Record) & vbTab &
            tbl_削除(Record) & vbTab &
            tbl_退避(Record) & vbTab &
            tbl_復元(Record) & vbTab &
            tbl_管理(Record) & vbTab

            sr.WriteLine(outline)

        Next

        sr.Close()

    End Sub
    ''' <summary>
    ''' Same pattern for tbl_Log into 操作ログBackup.tsv, with the arrays sized from LogCount.
    ''' </summary>
    Public Sub Export_LogTable()

        'SQLSERVER　バックアップDBからテーブル内容を読み込み配列に格納(csv相当)
        'tsv形式でバックアップ先のDBフォルダにファイル保存

        Dim exportfilefullpath As String = BackupDDPath & "\DB\操作ログBackup.tsv"
        Dim exportfiledir As String = Path.GetDirectoryName(exportfilefullpath)
        'ディレクトリ存在しない場合ディレクトリ作成
        If Not Directory.Exists(exportfiledir) Then
            Directory.CreateDirectory(exportfiledir)
        End If

        Dim log_日時(0 To LogCount) As String
        Dim log_種別(0 To LogCount) As String
        Dim log_WinloginID(0 To LogCount) As String
        Dim log_HostName(0 To LogCount) As String
        Dim log_IPアドレス(0 To LogCount) As String
        Dim log_文書の種類(0 To LogCount) As String
        Dim log_文書ファイル名(0 To LogCount) As String
        Dim log_OpeParam1(0 To LogCount) As String
        Dim log_OpeParam2(0 To LogCount) As String
        Dim log_OpeParam3(0 To LogCount) As String

        Try

            Using Con As New SqlConnection
                'パラメータ設定
                Con.ConnectionString = ConectionStringText
                'DBコマンド
                Dim Com As SqlCommand = Con.CreateCommand
                'DB接続
                Con.Open()
                'SQL文を作成する

                Com.CommandText = "SELECT * FROM dbo.tbl_Log"
                CrtCommand = ""
                'DB登録
                Com.ExecuteNonQuery()
                'データ読込
                Dim Dr As SqlDataReader = Com.ExecuteReader()
                Dim I As Integer
                Do While Dr.Read()
                    'データ読込
                    If Dr.Item("log_日時").ToString() <> "" Then
                        log_日時(I) = Dr.Item("log_日時")
                    End If

                    If Dr.Item("log_種別").ToString() <> "" Then
                        log_種別(I) = Dr.Item("log_種別")
                    End If

                    If Dr.Item("log_WinloginID").ToString() <> "" Then
                        log_WinloginID(I) = Dr.Item("log_WinloginID")
                    End If

                    If Dr.Item("log_HostName").ToString() <> "" Then
                        log_HostName(I) = Dr.Item("log_HostName")
                    End If

                    If Dr.Item("log_IPアドレス").ToString() <> "" Then
                        log_IPアドレス(I) = Dr.Item("log_IPアドレス")
                    End If

                    If Dr.Item("log_文書の種類").ToString() <> "" Then
                        log_文書の種類(I) = Dr.Item("log_文書の種類")
                    End If

                    If Dr.Item("log_文書ファイル名").ToString() <> "" Then
                        log_文書ファイル名(I) = Dr.Item("log_文書ファイル名")
                    End If

                    If Dr.Item("log_OpeParam1").ToString() <> "" Then
                        log_OpeParam1(I) = Dr.Item("log_OpeParam1")
                    End If

                    If Dr.Item("log_OpeParam2").ToString() <> "" Then
                        log_OpeParam2(I) = Dr.Item("log_OpeParam2")
                    End If

                    If Dr.Item("log_OpeParam3").ToString() <> "" Then
                        log_OpeParam3(I) = Dr.Item("log_OpeParam3")
                    End If

                    I += 1

                Loop
                'DB切断
                Dr.Close()
                Con.Close()

            End Using

        Catch ex As Exception
            MessageBox.Show("ログテーブルの格納処理でエラーが発生しました。" & vbCrLf &
                   "エラー内容：" & ex.Message & vbCrLf &
                   "行番号　：" & ex.StackTrace & vbCrLf & vbCrLf &
                    "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。", " Export_LogTable", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End Try


        '格納データ変数に格納されている内容をtsv形式でファイル保存

        Dim fs As FileStream
        Dim sr As StreamWriter = Nothing
        Try
            fs =
            New FileStream(
            exportfilefullpath, FileMode.Create)
            sr =
            New StreamWriter(
            fs, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As IOException
            MessageBox.Show(exportfilefullpath & "　のOpen処理でエラーが発生しました。" & vbCrLf &
                            "エラー内容：" & ex.Message & vbCrLf &
                            "エラーの対処を行ってから再度実行してください", "IOException",
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim outline As String

        ' Stops at the first row with an empty or null log_日時. Each line has ten fields and no
        ' trailing tab.
        For Record As Integer = 0 To LogCount - 1

            If log_日時(Record) = "" Then
                Exit For

            End If

            'IPは改めて取得したIPを使用するため除外！！
            outline = log_日時(Record) & vbTab &
            log_種別(Record) & vbTab &
            log_WinloginID(Record) & vbTab &
             log_HostName(Record) & vbTab &
            log_IPアドレス(Record) & vbTab &
           log_文書の種類(Record) & vbTab &
            log_文書ファイル名(Record) & vbTab &
            log_OpeParam1(Record) & vbTab &
            log_OpeParam2(Record) & vbTab &
            log_OpeParam3(Record)

            sr.WriteLine(outline)

        Next

        sr.Close()

    End Sub
    ''' <summary>
    ''' Opens the settings dialog, reloads both settings files and reruns frmShownProc. A worker
    ''' that is already running keeps looping: frmShownProc's start finds it busy, and the loop then
    ''' uses the new schedule and paths through the shared fields.
    ''' </summary>
    Private Sub btn_EnvSet_Click(sender As Object, e As EventArgs) Handles btn_EnvSet.Click

        frm_EvtSet.ShowDialog()

        Get_SystemCommon()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        Get_SystemCtl_ini()
        If Continuflag = "NG" Then
            Exit Sub

        End If

        frmShownProc()
        ' Shows End again, after btn_AutoExe_Click hid it.
        btn_End.Visible = True

    End Sub
End Class
