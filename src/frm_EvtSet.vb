' Lets an operator view, reset, check and save backup settings kept in two ini files under
' SysComPath. On Load the fields are cleared first. SystemCommon.ini then supplies the
' environment, data and log folders through getcommon, and SystemCtl.ini supplies the host, paths
' and schedule through GetSystemCtl. The schedule combos call EditBukStartTime.GetFirstStartTime
' to preview the first backup start in lb_BackupStartTime, sharing the 開始日時Str field. Saving runs
' Check_SetParam, and Put_SetParam rewrites both files through PutMasterlist only when both error
' labels stay empty.
Imports System.IO
Imports syscommon
Imports Rk2BukSystemCtl
Imports Rk2PutErrLog
Imports PutMasterlist
Imports EditBukStartTime
Public Class frm_EvtSet
    Public syscommon As New getcommon
    Public ctlini As New GetSystemCtl
    Public PutMasterlist As New PutMasterlist.PutMasterlist
    Public EditBukStartTime As New EditBukStartTime.EditBukStartTime
    Dim copyright As String = "copyright PRIBERIX SYSTEM SOLUTION"
    ''' <summary>
    ''' The path starts with a backslash and has no drive letter, so it resolves against the root of
    ''' the current drive. Both ini files are read from and written to this folder.
    ''' </summary>
    Dim SysComPath As String = "\Fenvibex\Rk2AutoBackup\ini"
    Dim BackupLogPath As String = "C:\Fenvibex\Rk2AutoBackup\Log"
    ''' <summary>
    ''' Get_SystemCtl overwrites this with "NG" when copying its values fails. After Load it can
    ''' therefore be "", "OK" or "NG".
    ''' </summary>
    Dim Continuflag As String = ""
    ''' <summary>
    ''' Stays False throughout Load and becomes True in Shown. Handlers that test it skip the
    ''' start-time preview while Load is still filling the controls.
    ''' </summary>
    Dim frmShowCompleted As Boolean = False

    ''' <summary>
    ''' clear_field runs first so that any field the ini files do not supply is left blank rather
    ''' than keeping its designer text.
    ''' </summary>
    Private Sub frm_EvtSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call clear_field()
        Call Get_SystemCommon()
        Call Get_SystemCtl()
    End Sub
    Private Sub frm_EvtSet_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        frmShowCompleted = True
    End Sub
    Public Sub clear_field()
        InfoMsg1.Text = ""
        ErrMsg1.Text = ""
        ErrMsg2.Text = ""
        txb_SQLServerHostName.Text = ""
        txb_envfolder.Text = ""
        txb_dataFolder.Text = ""
        txb_logfolder.Text = ""
        txb_SaveOpelogDays.Text = ""
        txb_StorageRootPath.Text = ""
        txb_BackUpRootPath.Text = ""
        cbx_世代数.Text = ""
        cbx_日週月区分.Text = ""
        cbx_指定日.Text = ""
        cbx_曜日.Text = ""
        cbx_時刻.Text = ""
        lb_BackupStartTime.Text = ""
        cbx_DilayTime.Text = ""
    End Sub
    ''' <summary>
    ''' These hold the folders as last loaded or saved. The folder dialogs open at these values
    ''' rather than at the current text box contents.
    ''' </summary>
    Dim System_data_Folder As String
    Dim System_Env_Folder As String
    Dim System_Log_Folder As String
    Public Sub Get_SystemCommon()
        ErrMsg2.Text = ""
        Try
            ' If SystemCommon.ini is missing, the three folder fields stay blank and Continuflag
            ' stays "". It becomes "OK" only after a successful read.
            If File.Exists(SysComPath & "\SystemCommon.ini") Then
                ' Common reads the ini under the folder passed in. Its sysenv, sysdata and syslog
                ' values are then copied into both the fields and the text boxes.
                Call syscommon.Common(SysComPath)
                System_Env_Folder = syscommon.sysenv
                txb_envfolder.Text = System_Env_Folder
                System_data_Folder = syscommon.sysdata
                txb_dataFolder.Text = System_data_Folder
                System_Log_Folder = syscommon.syslog
                txb_logfolder.Text = System_Log_Folder
                Continuflag = "OK"
            End If
        Catch ex As Exception
            MessageBox.Show("Systemcommonの取得処理でエラーが発生しました。" & vbCrLf &
                        "エラー内容：" & ex.Message & vbCrLf & vbCrLf &
                        "行番号　：" & ex.StackTrace & vbCrLf & vbCrLf &
                        "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。",
                        "Get_SystemCommon",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors of the GetSystemCtl values. StorageRootPath and BackUpRootPath also give the
    ''' starting folder for their browse dialogs, and they are assigned only in Get_SystemCtl.
    ''' </summary>
    Dim SQLServerHostName As String
    Dim SaveOpelogDays As String
    Dim StorageRootPath As String
    Dim BackUpRootPath As String
    Dim Set世代数 As Integer
    Dim Set日週月区分 As String
    Dim Set指定日 As String
    Dim Set曜日 As String
    Dim Set時刻 As String
    Dim SetDilayTime As Integer
    Public Sub Get_SystemCtl()
        ' SystemCtl is called before the Try, so only failures while copying its properties reach
        ' the handler below.
        ctlini.SystemCtl(SysComPath)
        Try
            SQLServerHostName = ctlini.SQLServerHostName
            txb_SQLServerHostName.Text = SQLServerHostName
            SaveOpelogDays = ctlini.SaveOpelogDays
            txb_SaveOpelogDays.Text = SaveOpelogDays
            StorageRootPath = ctlini.StorageRootPath
            txb_StorageRootPath.Text = StorageRootPath
            BackUpRootPath = ctlini.BackUpRootPath
            txb_BackUpRootPath.Text = BackUpRootPath
            Set世代数 = ctlini.Set世代数
            ' Set世代数 and SetDilayTime are Integer fields, so they are converted to text when put
            ' into the combos; for example, 3 becomes "3".
            cbx_世代数.Text = Set世代数
            Set日週月区分 = ctlini.Set日週月区分
            cbx_日週月区分.Text = Set日週月区分
            Set指定日 = ctlini.Set指定日
            cbx_指定日.Text = Set指定日
            Set曜日 = ctlini.Set曜日
            cbx_曜日.Text = Set曜日
            Set時刻 = ctlini.Set時刻
            cbx_時刻.Text = Set時刻
            SetDilayTime = ctlini.SetDilayTime
            cbx_DilayTime.Text = SetDilayTime
        Catch ex As Exception
            MessageBox.Show("SystemCtl.iniの格納処理でエラーが発生しました。" & vbCrLf &
                            "エラー内容：" & ex.Message & vbCrLf &
                            "プログラムの問題が考えられます。恐れ入りますが開発元にお問い合わせ願います。",
                            "Get_SystemCtl_ini",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            ' The flag is set only after the user dismisses the message box.
            Continuflag = "NG"
        End Try
    End Sub
    '<左クリック>	MouseClick, Click	ユーザーがマウスの左ボタンを押して離したとき
    '<右クリック>	MouseClick, MouseUp(※条件付き)	マウスの右ボタンが押されて離されたとき
    '	MouseDown	ボタンが押された瞬間（状態を問わず）
    '	MouseUp	ボタンが離された瞬間（状態を問わず）
    '	MouseMove	マウスポインタがコントロール上を移動したとき


    Private Sub btn_Rtn_m_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_Rtn_m.MouseClick
        '   LeftClick	MouseClick	ボタンを離したときのクリックイベント
        If e.Button = MouseButtons.Left Then
            ' Close ends the dialog and enables its owner again (under Mono Dispose alone leaves
            ' the owner disabled); Dispose then releases this form on a left click of the hover image.
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Each folder button and the Reset button use the same hover pair. MouseMove sets the hover
    ''' colour and MouseLeave restores the base colour.
    ''' </summary>
    Private Sub btn_envfolder_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_envfolder.MouseMove
        btn_envfolder.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_envfolder_MouseLeave(sender As Object, e As EventArgs) Handles btn_envfolder.MouseLeave
        btn_envfolder.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    Private Sub btn_DataFolder_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_DataFolder.MouseMove
        btn_DataFolder.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_DataFolder_MouseLeave(sender As Object, e As EventArgs) Handles btn_DataFolder.MouseLeave
        btn_DataFolder.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    Private Sub btn_logfolder_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_logfolder.MouseMove
        btn_logfolder.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_logfolder_MouseLeave(sender As Object, e As EventArgs) Handles btn_logfolder.MouseLeave
        btn_logfolder.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    Private Sub btn_StorageRootPath_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_StorageRootPath.MouseMove
        btn_StorageRootPath.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_StorageRootPath_MouseLeave(sender As Object, e As EventArgs) Handles btn_StorageRootPath.MouseLeave
        btn_StorageRootPath.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    Private Sub btn_BackUpRootPath_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_BackUpRootPath.MouseMove
        btn_BackUpRootPath.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_BackUpRootPath_MouseLeave(sender As Object, e As EventArgs) Handles btn_BackUpRootPath.MouseLeave
        btn_BackUpRootPath.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    Private Sub btn_Reset_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_Reset.MouseMove
        btn_Reset.BackColor = Color.FromArgb(&H3C, &H75, &HAA)
    End Sub
    Private Sub btn_Reset_MouseLeave(sender As Object, e As EventArgs) Handles btn_Reset.MouseLeave
        btn_Reset.BackColor = Color.FromArgb(150, 172, 206)
    End Sub
    ''' <summary>
    ''' Reset only fills the controls with defaults. Nothing reaches the ini files until a save
    ''' passes Check_SetParam.
    ''' </summary>
    Private Sub btn_Reset_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_Reset.MouseClick
        Call Set_InitialValue()
    End Sub

    ''' <summary>
    ''' 開始日時Str is read back after each GetFirstStartTime call, which fills it with the computed
    ''' start. The other two fields hold its parsed form and its display form.
    ''' </summary>
    Private 開始日時Str As String
    Private 開始日時Datetime As DateTime
    Private formattedDate As String

    ''' <summary>
    ''' The weekday and day combos are disabled because the default schedule 毎日 needs neither of
    ''' them.
    ''' </summary>
    Public Sub Set_InitialValue()
        txb_SQLServerHostName.Text = "localhost"
        txb_envfolder.Text = "D:\Fenvibex\docsearchsqldb\Env"
        txb_dataFolder.Text = "D:\Fenvibex\docsearchsqldb\Data"
        txb_logfolder.Text = "D:\Fenvibex\docsearchsqldb\Log"
        txb_SaveOpelogDays.Text = "60"
        txb_StorageRootPath.Text = "D:\Fenvibex\docsearchsqldb\DocumentRoot"
        txb_BackUpRootPath.Text = "D:\Fenvibex\docsearchsqldb\BackUp"
        cbx_世代数.Text = "3"
        cbx_日週月区分.Text = "毎日"
        cbx_指定日.Text = ""
        cbx_指定日.Enabled = False
        cbx_曜日.Text = ""
        cbx_曜日.Enabled = False
        cbx_時刻.Text = "01:00"
        If frmShowCompleted Then
            ' The preview, the delay reset and the full-backup radio change happen only after
            ' Shown. ParseExact needs exactly yyyy/MM/dd HH:mm:ss, and the label drops the
            ' seconds, so a value ending in 01:00:00 is shown ending in 01:00.
            EditBukStartTime.GetFirstStartTime(cbx_日週月区分.Text, cbx_指定日.Text, cbx_曜日.Text, cbx_時刻.Text, 開始日時Str)
            開始日時Datetime = DateTime.ParseExact(開始日時Str, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
            formattedDate = 開始日時Datetime.ToString("yyyy/MM/dd HH:mm")
            lb_BackupStartTime.Text = formattedDate
            cbx_DilayTime.Text = "0"
            rbt_FullBackup.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' btn_Rtn and btn_Rtn_m swap in place. Moving over btn_Rtn hides it and shows btn_Rtn_m, and
    ''' leaving btn_Rtn_m swaps them back. The click is therefore handled on btn_Rtn_m, which is the
    ''' one visible under the pointer.
    ''' </summary>
    Private Sub btn_Rtn_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_Rtn.MouseMove
        btn_Rtn.Visible = False
        btn_Rtn_m.Visible = True
    End Sub
    Private Sub btn_Rtn_m_MouseLeave(sender As Object, e As EventArgs) Handles btn_Rtn_m.MouseLeave
        btn_Rtn.Visible = True
        btn_Rtn_m.Visible = False
    End Sub
    ''' <summary>
    ''' Any mouse button opens the dialog. It starts at System_Env_Folder, the loaded or last saved
    ''' path, not at the text box. Only a result other than Cancel copies the chosen path back.
    ''' </summary>
    Private Sub btn_envfolder_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_envfolder.MouseClick
        ErrMsg2.Text = ""
        InfoMsg1.Text = "設定内容を変更した場合は、[設定内容を保存]ボタンをクリックしてください"
        Dim folderbrowserdia As New FolderBrowserDialog
        folderbrowserdia.SelectedPath = System_Env_Folder
        folderbrowserdia.ShowNewFolderButton = True
        If folderbrowserdia.ShowDialog(Me) <> DialogResult.Cancel Then
            txb_envfolder.Text = folderbrowserdia.SelectedPath
        End If
    End Sub
    Private Sub btn_DataFolder_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_DataFolder.MouseClick
        ErrMsg2.Text = ""
        InfoMsg1.Text = "設定内容を変更した場合は、[設定内容を保存]ボタンをクリックしてください"
        Dim folderbrowserdia As New FolderBrowserDialog
        folderbrowserdia.SelectedPath = System_data_Folder
        folderbrowserdia.ShowNewFolderButton = True
        If folderbrowserdia.ShowDialog(Me) <> DialogResult.Cancel Then
            txb_dataFolder.Text = folderbrowserdia.SelectedPath
        End If
    End Sub
    Private Sub btn_logfolder_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_logfolder.MouseClick
        ' Unlike the other folder buttons, this one reacts only to the left button.
        If e.Button = MouseButtons.Left Then
            ErrMsg2.Text = ""
            InfoMsg1.Text = "設定内容を変更した場合は、[設定内容を保存]ボタンをクリックしてください"
            Dim folderbrowserdia As New FolderBrowserDialog
            folderbrowserdia.SelectedPath = System_Log_Folder
            folderbrowserdia.ShowNewFolderButton = True
            If folderbrowserdia.ShowDialog(Me) <> DialogResult.Cancel Then
                txb_logfolder.Text = folderbrowserdia.SelectedPath
            End If
        End If
    End Sub
    Private Sub btn_StorageRootPath_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_StorageRootPath.MouseClick
        ErrMsg2.Text = ""
        InfoMsg1.Text = "設定内容を変更した場合は、[設定内容を保存]ボタンをクリックしてください"
        Dim folderbrowserdia As New FolderBrowserDialog
        ' StorageRootPath is assigned only in Get_SystemCtl, so the dialog still opens at the path
        ' loaded at startup even after a save.
        folderbrowserdia.SelectedPath = StorageRootPath
        folderbrowserdia.ShowNewFolderButton = True
        If folderbrowserdia.ShowDialog(Me) <> DialogResult.Cancel Then
            txb_StorageRootPath.Text = folderbrowserdia.SelectedPath
        End If
    End Sub
    Private Sub btn_BackUpRootPath_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_BackUpRootPath.MouseClick
        ErrMsg2.Text = ""
        InfoMsg1.Text = "設定内容を変更した場合は、[設定内容を保存]ボタンをクリックしてください"
        Dim folderbrowserdia As New FolderBrowserDialog
        folderbrowserdia.SelectedPath = BackUpRootPath
        folderbrowserdia.ShowNewFolderButton = True
        If folderbrowserdia.ShowDialog(Me) <> DialogResult.Cancel Then
            txb_BackUpRootPath.Text = folderbrowserdia.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Uses the same visible-image swap as the return button; the click is handled on btn_Set_m.
    ''' </summary>
    Private Sub btn_Set_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_Set.MouseMove
        btn_Set.Visible = False
        btn_Set_m.Visible = True
    End Sub
    Private Sub btn_Set_m_MouseLeave(sender As Object, e As EventArgs) Handles btn_Set_m.MouseLeave
        btn_Set.Visible = True
        btn_Set_m.Visible = False
    End Sub
    Private Sub btn_Set_m_MouseClick(sender As Object, e As MouseEventArgs) Handles btn_Set_m.MouseClick
        Call Check_SetParam()
        ' Put_SetParam runs only when ErrMsg1 and ErrMsg2 were left empty by Check_SetParam.
        If ErrMsg1.Text = "" And ErrMsg2.Text = "" Then
            Call Put_SetParam()
        End If
    End Sub
    ''' <summary>
    ''' Checks run top to bottom and stop at the first failure, leaving a single message. Host,
    ''' folder and retention errors go to ErrMsg1 and schedule errors to ErrMsg2. InfoMsg1 is
    ''' cleared first so an old message such as the save notice does not remain.
    ''' </summary>
    Public Sub Check_SetParam()
        InfoMsg1.Text = ""
        ErrMsg1.Text = ""
        ErrMsg2.Text = ""
        If txb_SQLServerHostName.Text = "" Then
            ErrMsg1.Text = "SQL Serverのホスト名が設定されていません"
            Exit Sub
        End If
        If txb_envfolder.Text = "" Then
            ErrMsg1.Text = "動作環境格納フォルダが設定されていません"
            Exit Sub
        End If
        If txb_dataFolder.Text = "" Then
            ErrMsg1.Text = "データフォルダが設定されていません"
            Exit Sub
        End If
        If txb_logfolder.Text = "" Then
            ErrMsg1.Text = "操作履歴格納フォルダが設定されていません"
            Exit Sub
        End If
        If txb_SaveOpelogDays.Text = "" Then
            ErrMsg1.Text = "操作履歴の保存日数が設定されていません"
            Exit Sub
        Else
            Dim 保存日数 As Integer
            ' TryParse rejects text that is not a whole number, such as "1.5". A parsed 10000 then
            ' fails the upper-bound check.
            If Not Integer.TryParse(txb_SaveOpelogDays.Text, 保存日数) Then
                ErrMsg1.Text = "SaveOpelogDaysが数値ではありません"
                Exit Sub
            End If
            If 保存日数 > 9999 Then
                ErrMsg1.Text = "操作履歴の保存日数が9999以内で指定します"
                Exit Sub
            End If
        End If
        If txb_StorageRootPath.Text = "" Then
            ErrMsg1.Text = "文書格納ルートフォルダが設定されていません"
            Exit Sub
        Else
            ' Only the storage and backup roots must exist on disk. The environment, data and log
            ' folders are checked only for being non-empty.
            If Not IO.Directory.Exists(txb_StorageRootPath.Text) Then
                ErrMsg1.Text = "設定されている文書格納ルートフォルダが存在しません"
                Exit Sub
            End If
        End If
        If txb_BackUpRootPath.Text = "" Then
            ErrMsg1.Text = "バックアップ先のルートフォルダが設定されていません"
            Exit Sub
        Else
            If Not IO.Directory.Exists(txb_BackUpRootPath.Text) Then
                ErrMsg1.Text = "設定されているバックアップ先のルートフォルダが存在しません"
                Exit Sub
            End If
        End If
        If cbx_世代数.Text = "" Then
            ErrMsg2.Text = "世代数が指定されていません"
            Exit Sub
        Else
            Dim 世代数 As Integer
            If Not Integer.TryParse(cbx_世代数.Text, 世代数) Then
                ErrMsg2.Text = "世代数は数値で指定します"
                Exit Sub
            Else
                ' The combo lists 1 to 7, and the check rejects anything outside 0 to 7.
                If 世代数 < 0 Or 世代数 > 7 Then
                    ErrMsg2.Text = "世代数は 0～7 の範囲で指定します"
                    Exit Sub
                End If
            End If
        End If
        If cbx_日週月区分.Text = "" Then
            ErrMsg2.Text = "日週月区分が選択されていません"
            Exit Sub
        Else
            ' An empty Case body means the value is accepted. Only the four schedule words get
            ' past this Select.
            Select Case cbx_日週月区分.Text
                Case "毎日"
                Case "毎週"
                Case "隔週"
                Case "毎月"
                Case Else
                    ErrMsg2.Text = "日週月区分に誤りがあります"
                    Exit Sub
            End Select
            ' A weekday is required only for 毎週 and 隔週, and a day only for 毎月. For 毎日 neither is
            ' checked.
            Select Case cbx_日週月区分.Text
                Case "毎週", "隔週"
                    If cbx_曜日.Text = "" Then
                        ErrMsg2.Text = "曜日が選択されていません"
                        Exit Sub
                    Else
                        Select Case cbx_曜日.Text
                            Case "月"
                            Case "火"
                            Case "水"
                            Case "木"
                            Case "金"
                            Case "土"
                            Case "日"
                            Case Else
                                ErrMsg2.Text = "曜日の指定に誤りがあります"
                                Exit Sub
                        End Select
                    End If
                Case "毎月"
                    If cbx_指定日.Text = "" Then
                        ErrMsg2.Text = "指定日が選択されていません"
                        Exit Sub
                    Else
                        ' Only these four values are accepted, compared as text.
                        Select Case cbx_指定日.Text
                            Case "月初", "5", "10", "月末"
                            Case Else
                                ErrMsg2.Text = "指定日の指定に誤りがあります"
                                Exit Sub
                        End Select
                    End If
            End Select
        End If
        If cbx_時刻.Text = "" Then
            ErrMsg2.Text = "時刻が指定されていません"
            Exit Sub
        Else
            ' Splitting "08:30" gives "08" and "30". "8:30:00" gives three parts and is rejected.
            Dim parts As String() = cbx_時刻.Text.Split(":")
            If parts.Length <> 2 Then
                ErrMsg2.Text = "時刻の指定はHH:MMで指定します"
                Exit Sub
            End If
            If Not IsNumeric(parts(0)) Then
                ErrMsg2.Text = "時刻の指定はHH:MMで数値で指定します"
                Exit Sub
            End If
            If Not IsNumeric(parts(1)) Then
                ErrMsg2.Text = "時刻の指定はHH:MMで数値で指定します"
                Exit Sub
            End If
            ' The numeric text is converted implicitly to Integer, so "08" becomes 8. "24:00" then
            ' fails the HH > 23 check and "01:60" fails the MM > 59 check.
            Dim HH As Integer = parts(0)
            Dim MM As Integer = parts(1)
            If Not IsNumeric(HH) Then
                ErrMsg2.Text = "時刻のHHは数値で指定します"
                Exit Sub
            Else
                If HH > 23 Then
                    ErrMsg2.Text = "時刻のHHは 0～23 の範囲で指定します"
                    Exit Sub
                End If
            End If
            If Not IsNumeric(MM) Then
                ErrMsg2.Text = "分のMMは数値で指定します"
                Exit Sub
            Else
                If MM > 59 Then
                    ErrMsg2.Text = "分のMMは 0～59 の範囲で指定します"
                    Exit Sub
                End If
            End If
        End If
        If cbx_DilayTime.Text = "" Then
            ErrMsg2.Text = "バックアップ時のDelay時刻が選択されていません"
            Exit Sub
        Else
            If Not IsNumeric(cbx_DilayTime.Text) Then
                ErrMsg2.Text = "バックアップ時のDelay時刻は数値で指定します"
                Exit Sub
            Else
                ' The comparison is on text, so only exactly "0", "1" or "2" pass. For example,
                ' "00" passes IsNumeric but is rejected here.
                Select Case cbx_DilayTime.Text
                    Case "0"
                    Case "1"
                    Case "2"
                    Case Else
                        ErrMsg2.Text = "バックアップ時のDelay時刻は 0～2 の範囲で指定します"
                        Exit Sub
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Called only after Check_SetParam leaves both error labels empty. Each file is built as a
    ''' list of lines, a section header followed by key=value entries. SystemCommon.ini is written
    ''' first, then SystemCtl.ini, and the saved message appears only after both PutDBlist calls
    ''' return.
    ''' </summary>
    Public Sub Put_SetParam()
        Dim iniLine As String
        Dim iniData As New List(Of String)()
        iniLine = "[RkSystemCommon_Input]"
        iniData.Add(iniLine)
        ' Updating the field here makes later folder dialogs open at the saved path.
        System_Env_Folder = txb_envfolder.Text
        ' Folder paths are wrapped in double quotes, for example
        ' SystemEnvFolder="D:\Fenvibex\docsearchsqldb\Env".
        iniLine = "SystemEnvFolder=""" & System_Env_Folder & """"
        iniData.Add(iniLine)
        System_data_Folder = txb_dataFolder.Text
        iniLine = "SystemDataFolder=""" & System_data_Folder & """"
        iniData.Add(iniLine)
        System_Log_Folder = txb_logfolder.Text
        iniLine = "SystemLogFolder=""" & System_Log_Folder & """"
        iniData.Add(iniLine)
        Call PutMasterlist.PutDBlist(SysComPath & "\SystemCommon.ini", iniData)
        '
        iniData = New List(Of String)()
        iniLine = "[RkMFPScanCtl_Input]"
        iniData.Add(iniLine)
        ' The host, day count and schedule values are written unquoted; only the folder paths get
        ' double quotes.
        iniLine = "SQLServerHostName=" & txb_SQLServerHostName.Text
        iniData.Add(iniLine)

        iniLine = "SaveOpelogDays=" & txb_SaveOpelogDays.Text
        iniData.Add(iniLine)
        iniLine = "StorageRootPath=""" & txb_StorageRootPath.Text & """"
        iniData.Add(iniLine)
        iniLine = "BackUpRootPath=""" & txb_BackUpRootPath.Text & """"
        iniData.Add(iniLine)
        iniLine = "世代数=" & cbx_世代数.Text
        iniData.Add(iniLine)
        iniLine = "日週月区分=" & cbx_日週月区分.Text
        iniData.Add(iniLine)
        ' A disabled combo is still written with whatever text it holds. For example, under 毎週 the
        ' 指定日 entry keeps its old value.
        iniLine = "指定日=" & cbx_指定日.Text
        iniData.Add(iniLine)
        iniLine = "曜日=" & cbx_曜日.Text
        iniData.Add(iniLine)
        iniLine = "時刻=" & cbx_時刻.Text
        iniData.Add(iniLine)
        iniLine = "DilayTime=" & cbx_DilayTime.Text
        iniData.Add(iniLine)
        Call PutMasterlist.PutDBlist(SysComPath & "\SystemCtl.ini", iniData)
        InfoMsg1.Text = "設定内容を保存しました"
    End Sub

    ''' <summary>
    ''' Enables only the combo that the chosen schedule uses; the text of a disabled combo is kept.
    ''' Unlike the weekday handler, the preview below is not guarded by frmShowCompleted.
    ''' </summary>
    Private Sub cbx_日週月区分_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx_日週月区分.SelectedIndexChanged
        Select Case cbx_日週月区分.Text
            Case "毎日"
                cbx_指定日.Enabled = False
                cbx_曜日.Enabled = False
            Case "毎週"
                cbx_指定日.Enabled = False
                cbx_曜日.Enabled = True
            Case "隔週"
                cbx_指定日.Enabled = False
                cbx_曜日.Enabled = True
            Case "毎月"
                cbx_指定日.Enabled = True
                cbx_曜日.Enabled = False
        End Select
        EditBukStartTime.GetFirstStartTime(cbx_日週月区分.Text, cbx_指定日.Text, cbx_曜日.Text, cbx_時刻.Text, 開始日時Str)
        If 開始日時Str <> "" Then
            開始日時Datetime = DateTime.Parse(開始日時Str)
            formattedDate = 開始日時Datetime.ToString("yyyy/MM/dd HH:mm")
            lb_BackupStartTime.Text = formattedDate
        End If
    End Sub

    Private Sub cbx_時刻_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx_時刻.SelectedIndexChanged
        Call Edit_時刻設定()
    End Sub
    Private Sub cbx_時刻_TextChanged(sender As Object, e As EventArgs) Handles cbx_時刻.TextChanged
        ' CDate is used only as a validity test and its result is discarded. Partial or
        ' out-of-range input such as "1:" or "25:00" throws, so the preview waits until the text
        ' forms a valid time.
        If cbx_時刻.Text <> "" Then
            Try
                Dim result As DateTime = CDate(Today.Date & " " & cbx_時刻.Text)
            Catch ex As Exception
                Exit Sub
            End Try
            Call Edit_時刻設定()
        End If
    End Sub
    ''' <summary>
    ''' Shared by both 時刻 handlers. An empty time skips the call, and an empty result leaves the
    ''' label as it was.
    ''' </summary>
    Sub Edit_時刻設定()
        If cbx_時刻.Text <> "" Then
            EditBukStartTime.GetFirstStartTime(cbx_日週月区分.Text, cbx_指定日.Text, cbx_曜日.Text, cbx_時刻.Text, 開始日時Str)
            If 開始日時Str <> "" Then
                開始日時Datetime = DateTime.ParseExact(開始日時Str, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                formattedDate = 開始日時Datetime.ToString("yyyy/MM/dd HH:mm")
                lb_BackupStartTime.Text = formattedDate
            End If
        End If
    End Sub
    Private Sub cbx_曜日_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx_曜日.SelectedIndexChanged
        ' Values set while Load fills the combo are ignored, because frmShowCompleted becomes True
        ' only in Shown. An empty result exits and leaves the label unchanged.
        If frmShowCompleted Then
            EditBukStartTime.GetFirstStartTime(cbx_日週月区分.Text, cbx_指定日.Text, cbx_曜日.Text, cbx_時刻.Text, 開始日時Str)
            If 開始日時Str = "" Then Exit Sub
            開始日時Datetime = DateTime.ParseExact(開始日時Str, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
            formattedDate = 開始日時Datetime.ToString("yyyy/MM/dd HH:mm")
            lb_BackupStartTime.Text = formattedDate
        End If
    End Sub

End Class
