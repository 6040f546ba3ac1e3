Imports System.Globalization

''' <summary>
''' The settings: the dialog frm_EvtSet, the two ini files and the first run.
''' </summary>
<Collection("UI")>
Public Class SettingsTests
    Inherits EnvTests

    ''' <summary>
    ''' The dialog is shown modeless and tracked, so the test's TestEnv disposes it. Pumping for the
    ''' full second lets its Load handlers fill the fields.
    ''' </summary>
    Private Function ShowDialog() As frm_EvtSet
        Dim dlg As frm_EvtSet = env.Track(New frm_EvtSet)
        dlg.Show()
        TestEnv.Pump(Function() False, 1)
        Return dlg
    End Function

    ''' <summary>
    ''' TestEnv's constructor leaves the ini folder empty, so the main window finds no settings,
    ''' shows its notice and opens the dialog modally. The answer fills, saves and returns from
    ''' inside that modal loop.
    ''' </summary>
    <Fact>
    Public Sub First_run_opens_the_settings_and_then_starts()
        Dim main As frm_main = Nothing
        TestEnv.WhileAnswering(
            Sub(dlg)
                Assert.Equal("環境設定が行なわれていないため環境設定を起動します", Application.OpenForms.OfType(Of frm_main)().Single().ErrMsg1.Text)
                env.Fill(dlg)
                TestEnv.Press(dlg, "btn_Set_m_MouseClick")
                TestEnv.Press(dlg, "btn_Rtn_m_MouseClick")
            End Sub,
            Sub() main = env.StartMain())

        Assert.Equal("待機中", main.btn_実行状態.Text)
        ' 戻った後、メイン画面は操作でき、スケジュールのループが動く
        Assert.True(main.Enabled)
        Assert.True(main.BackgroundWorker1.IsBusy)
        ' The labels show the folders that were just saved in the dialog.
        Assert.Equal(env.StorageRoot, main.lb_1010StoragePath.Text)
        Assert.Equal(env.LogFolder, main.lb_6060LogFolder_Path.Text)
        Assert.NotEqual("", main.lb_222次回バックアップ開始日時.Text)
    End Sub

    <Fact>
    Public Sub Saved_settings_show_when_the_dialog_opens()
        ' The delay is the only field changed from Fill's values, so a reopened dialog showing 2
        ' proves that it loads what was saved.
        env.SaveSettings(Sub(dlg) dlg.cbx_DilayTime.Text = "2")

        ' SystemCtl.ini is read as Shift-JIS, and it holds the storage root in double quotes.
        Assert.Contains("StorageRootPath=""" & env.StorageRoot & """", env.ReadSJis(TestEnv.IniFolder, "SystemCtl.ini"))
        Dim shown As frm_EvtSet = ShowDialog()
        Assert.Equal(env.EnvFolder, shown.txb_envfolder.Text)
        Assert.Equal(env.LogFolder, shown.txb_logfolder.Text)
        Assert.Equal(env.BackupRoot, shown.txb_BackUpRootPath.Text)
        Assert.Equal("localhost", shown.txb_SQLServerHostName.Text)
        Assert.Equal("3", shown.cbx_世代数.Text)
        Assert.Equal("毎日", shown.cbx_日週月区分.Text)
        Assert.Equal(TestEnv.FarTime, shown.cbx_時刻.Text)
        Assert.Equal("2", shown.cbx_DilayTime.Text)
    End Sub

    ''' <summary>
    ''' Each row starts from Fill's valid values and breaks one field. The weekday and day rows
    ''' first switch to biweekly or monthly, where that field is required.
    ''' </summary>
    <Theory>
    <InlineData("host", "", "SQL Serverのホスト名が設定されていません")>
    <InlineData("days", "10000", "操作履歴の保存日数が9999以内で指定します")>
    <InlineData("days", "1.5", "SaveOpelogDaysが数値ではありません")>
    <InlineData("storage", "/nonexistent/DocumentRoot", "設定されている文書格納ルートフォルダが存在しません")>
    <InlineData("generations", "8", "世代数は 0～7 の範囲で指定します")>
    <InlineData("weekday", "", "曜日が選択されていません")>
    <InlineData("day", "", "指定日が選択されていません")>
    <InlineData("day", "15", "指定日の指定に誤りがあります")>
    <InlineData("time", "01:00:00", "時刻の指定はHH:MMで指定します")>
    <InlineData("time", "24:00", "時刻のHHは 0～23 の範囲で指定します")>
    <InlineData("delay", "3", "バックアップ時のDelay時刻は 0～2 の範囲で指定します")>
    Public Sub Wrong_entries_are_refused_and_nothing_is_written(ByVal field As String, ByVal value As String, ByVal message As String)
        Using dlg As New frm_EvtSet
            env.Fill(dlg)
            Select Case field
                Case "host" : dlg.txb_SQLServerHostName.Text = value
                Case "days" : dlg.txb_SaveOpelogDays.Text = value
                Case "storage" : dlg.txb_StorageRootPath.Text = value
                Case "generations" : dlg.cbx_世代数.Text = value
                Case "weekday" : dlg.cbx_日週月区分.Text = "隔週" : dlg.cbx_曜日.Text = value
                Case "day" : dlg.cbx_日週月区分.Text = "毎月" : dlg.cbx_指定日.Text = value
                Case "time" : dlg.cbx_時刻.Text = value
                Case "delay" : dlg.cbx_DilayTime.Text = value
            End Select
            ' The handler is called by reflection on a dialog that is never shown.
            TestEnv.Press(dlg, "btn_Set_m_MouseClick")

            ' The message may run over both error labels, so they are joined before comparing.
            Assert.Equal(message, dlg.ErrMsg1.Text & dlg.ErrMsg2.Text)
            Assert.Equal("", dlg.InfoMsg1.Text)
        End Using
        ' The ini folder was emptied when TestEnv was made, so any file here would mean a refused
        ' entry was partly written.
        Assert.Empty(Directory.GetFiles(TestEnv.IniFolder))
    End Sub

    <Fact>
    Public Sub Reset_fills_the_defaults_and_the_preview()
        Dim dlg As frm_EvtSet = ShowDialog()
        TestEnv.Press(dlg, "btn_Reset_MouseClick")

        Assert.Equal("localhost", dlg.txb_SQLServerHostName.Text)
        Assert.Equal("3", dlg.cbx_世代数.Text)
        Assert.Equal("01:00", dlg.cbx_時刻.Text)
        ' The preview for the default 01:00 daily schedule is today at 01:00, or tomorrow once
        ' that time has passed, shown without seconds.
        Dim first As DateTime = Today.AddHours(1)
        If first < Now Then first = first.AddDays(1)
        Assert.Equal(first.ToString("yyyy/MM/dd HH:mm"), dlg.lb_BackupStartTime.Text)
    End Sub

    <Fact>
    Public Sub Preview_follows_the_schedule()
        Dim dlg As frm_EvtSet = ShowDialog()
        ' A weekday chosen while there is no kind yet gives no preview.
        dlg.cbx_曜日.SelectedItem = "水"
        Assert.Equal("", dlg.lb_BackupStartTime.Text)
        dlg.cbx_時刻.Text = "23:00"
        dlg.cbx_日週月区分.SelectedItem = "毎日"
        Dim daily As String = dlg.lb_BackupStartTime.Text
        Assert.EndsWith("23:00", daily)

        ' 曜日がまだない毎週は "" になり、表示はそのまま
        dlg.cbx_日週月区分.SelectedItem = "毎週"
        Assert.Equal(daily, dlg.lb_BackupStartTime.Text)
        dlg.cbx_曜日.SelectedItem = "水"
        Assert.Equal(DayOfWeek.Wednesday, ParsePreview(dlg).DayOfWeek)

        ' The day is set before the kind, so the month end is already chosen when the kind change
        ' recomputes the preview. The result must be the last day of its month and lie in the
        ' future.
        dlg.cbx_指定日.SelectedItem = "月末"
        dlg.cbx_日週月区分.SelectedItem = "毎月"
        Dim monthly As DateTime = ParsePreview(dlg)
        Assert.Equal(DateTime.DaysInMonth(monthly.Year, monthly.Month), monthly.Day)
        Assert.True(monthly > Now)
    End Sub

    ''' <summary>
    ''' The preview omits seconds, unlike the main window's next-start label.
    ''' </summary>
    Private Shared Function ParsePreview(ByVal dlg As frm_EvtSet) As DateTime
        Return DateTime.ParseExact(dlg.lb_BackupStartTime.Text, "yyyy/MM/dd HH:mm", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub EnvSet_after_a_run_reopens_the_settings_and_the_main_window_follows_them()
        Dim main As frm_main = env.StartMainAndRun()
        Dim otherRoot As String = Path.Combine(env.Root, "DocumentRoot2")
        Directory.CreateDirectory(otherRoot)
        ' Thirteen hours ahead differs from FarTime's twelve, so the change is visible and no run
        ' comes due. At 10:xx this gives 23:00, against FarTime's 22:00.
        Dim newTime As String = ((Now.Hour + 13) Mod 24).ToString("00") & ":00"
        ' Pressing exec after the run makes btn_EnvSet visible, which reopening the settings
        ' needs.
        TestEnv.Press(main, "btn_exec_Click")
        Assert.True(main.btn_EnvSet.Visible)

        Dim reopened As frm_EvtSet = Nothing
        ' PerformClick opens the dialog modally, so the answer edits the storage root and the time
        ' from inside that loop, then returns.
        TestEnv.WhileAnswering(
            Sub(dlg)
                reopened = dlg
                Assert.Equal(env.StorageRoot, reopened.txb_StorageRootPath.Text)
                reopened.txb_StorageRootPath.Text = otherRoot
                reopened.cbx_時刻.Text = newTime
                TestEnv.Press(dlg, "btn_Set_m_MouseClick")
                TestEnv.Press(dlg, "btn_Rtn_m_MouseClick")
            End Sub,
            Sub() main.btn_EnvSet.PerformClick())

        Assert.True(reopened.IsDisposed)
        Assert.True(main.Enabled)
        Assert.Equal(otherRoot, main.lb_1010StoragePath.Text)
        ' 新しい時刻は、ループの次の報告の後も、次の実行の後も続く
        Dim reports As Integer = 0
        ' Counting progress reports waits, up to 15 seconds, for one pass of the schedule loop, so
        ' the next start is checked after the loop has rewritten it.
        AddHandler main.BackgroundWorker1.ProgressChanged, Sub() reports += 1
        Assert.True(TestEnv.Pump(Function() reports > 0, 15))
        ' DateTime.Parse of HH:00 gives that time today, and a time already past moves to
        ' tomorrow.
        Dim first As DateTime = DateTime.Parse(newTime)
        If first < Now Then first = first.AddDays(1)
        Assert.Equal(first.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture), main.lb_222次回バックアップ開始日時.Text)
        ' A direct run moves the next start one day on from the new time, which shows the new time
        ' still holds after a run.
        main.BackupExecProc()
        TestEnv.Pump(Function() False, 1)
        Assert.Equal(first.AddDays(1).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture), main.lb_222次回バックアップ開始日時.Text)
    End Sub

End Class
