<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_main))
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.InfoMsg1 = New System.Windows.Forms.Label()
        Me.btn_AutoExe = New System.Windows.Forms.Button()
        Me.btn_実行状態 = New System.Windows.Forms.Button()
        Me.btn_End_m = New System.Windows.Forms.PictureBox()
        Me.btn_End = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lb_111開始までの残り時間 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lb_222次回バックアップ開始日時 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lb_7777TotalSize = New System.Windows.Forms.TextBox()
        Me.lb_6666LogFolderSize = New System.Windows.Forms.TextBox()
        Me.lb_5555EnvFolderSize = New System.Windows.Forms.TextBox()
        Me.lb_4444DatafolderSize = New System.Windows.Forms.TextBox()
        Me.lb_1111StorageSize = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lb_6060LogFolder_Path = New System.Windows.Forms.Label()
        Me.lb_5050EnvFolder_Path = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lb_BackupResult = New System.Windows.Forms.Label()
        Me.lb_前回バックアップ開始日時 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lb_2222DocCount = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lb_3030DBFolder_Path = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lb_4040DataFolder_Path = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_1010StoragePath = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lb_BackUpRootPath = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lb_ProcProgress = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btn_exec = New System.Windows.Forms.PictureBox()
        Me.btn_Stop = New System.Windows.Forms.PictureBox()
        Me.btn_EnvSet = New System.Windows.Forms.Button()
        Me.cbx_世代数 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lb_終了コードValue = New System.Windows.Forms.Label()
        Me.lb_終了コードLabel = New System.Windows.Forms.Label()
        Me.lb_前回バックアップ終了日時 = New System.Windows.Forms.Label()
        Me.lb_BKEndTime = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ErrMsg1 = New System.Windows.Forms.Label()
        CType(Me.btn_End_m, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_End, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_exec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Stop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InfoMsg1
        '
        Me.InfoMsg1.AutoSize = True
        Me.InfoMsg1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InfoMsg1.ForeColor = System.Drawing.Color.Blue
        Me.InfoMsg1.Location = New System.Drawing.Point(572, 239)
        Me.InfoMsg1.Name = "InfoMsg1"
        Me.InfoMsg1.Size = New System.Drawing.Size(282, 24)
        Me.InfoMsg1.TabIndex = 0
        Me.InfoMsg1.Text = "次回バックアップ開始時間まで待機中"
        '
        'btn_AutoExe
        '
        Me.btn_AutoExe.Location = New System.Drawing.Point(893, 62)
        Me.btn_AutoExe.Name = "btn_AutoExe"
        Me.btn_AutoExe.Size = New System.Drawing.Size(60, 29)
        Me.btn_AutoExe.TabIndex = 330
        Me.btn_AutoExe.Text = "AutoExc"
        Me.btn_AutoExe.UseVisualStyleBackColor = True
        '
        'btn_実行状態
        '
        Me.btn_実行状態.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_実行状態.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_実行状態.ForeColor = System.Drawing.Color.Transparent
        Me.btn_実行状態.Location = New System.Drawing.Point(631, 166)
        Me.btn_実行状態.Name = "btn_実行状態"
        Me.btn_実行状態.Size = New System.Drawing.Size(160, 70)
        Me.btn_実行状態.TabIndex = 331
        Me.btn_実行状態.Text = "実行状態"
        Me.btn_実行状態.UseVisualStyleBackColor = False
        '
        'btn_End_m
        '
        Me.btn_End_m.BackColor = System.Drawing.Color.Transparent
        Me.btn_End_m.Image = CType(resources.GetObject("btn_End_m.Image"), System.Drawing.Image)
        Me.btn_End_m.Location = New System.Drawing.Point(892, 247)
        Me.btn_End_m.Name = "btn_End_m"
        Me.btn_End_m.Size = New System.Drawing.Size(65, 65)
        Me.btn_End_m.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btn_End_m.TabIndex = 333
        Me.btn_End_m.TabStop = False
        Me.btn_End_m.Visible = False
        '
        'btn_End
        '
        Me.btn_End.BackColor = System.Drawing.Color.Transparent
        Me.btn_End.Image = CType(resources.GetObject("btn_End.Image"), System.Drawing.Image)
        Me.btn_End.Location = New System.Drawing.Point(892, 247)
        Me.btn_End.Name = "btn_End"
        Me.btn_End.Size = New System.Drawing.Size(65, 65)
        Me.btn_End.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btn_End.TabIndex = 332
        Me.btn_End.TabStop = False
        Me.btn_End.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button4.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Transparent
        Me.Button4.Location = New System.Drawing.Point(101, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 46)
        Me.Button4.TabIndex = 627
        Me.Button4.Text = "待機中"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Red
        Me.Button3.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Transparent
        Me.Button3.Location = New System.Drawing.Point(281, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 46)
        Me.Button3.TabIndex = 626
        Me.Button3.Text = "停止中"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.ForestGreen
        Me.Button2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Transparent
        Me.Button2.Location = New System.Drawing.Point(191, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 46)
        Me.Button2.TabIndex = 625
        Me.Button2.Text = "退避中"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(11, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 46)
        Me.Button1.TabIndex = 624
        Me.Button1.Text = "取得中"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'lb_111開始までの残り時間
        '
        Me.lb_111開始までの残り時間.AutoSize = True
        Me.lb_111開始までの残り時間.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_111開始までの残り時間.ForeColor = System.Drawing.Color.Navy
        Me.lb_111開始までの残り時間.Location = New System.Drawing.Point(492, 95)
        Me.lb_111開始までの残り時間.Name = "lb_111開始までの残り時間"
        Me.lb_111開始までの残り時間.Size = New System.Drawing.Size(223, 31)
        Me.lb_111開始までの残り時間.TabIndex = 631
        Me.lb_111開始までの残り時間.Text = "99日99時間99分99秒"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(147, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(350, 31)
        Me.Label5.TabIndex = 630
        Me.Label5.Text = "バックアップ開始までの残り時間："
        '
        'lb_222次回バックアップ開始日時
        '
        Me.lb_222次回バックアップ開始日時.AutoSize = True
        Me.lb_222次回バックアップ開始日時.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_222次回バックアップ開始日時.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_222次回バックアップ開始日時.Location = New System.Drawing.Point(258, 161)
        Me.lb_222次回バックアップ開始日時.Name = "lb_222次回バックアップ開始日時"
        Me.lb_222次回バックアップ開始日時.Size = New System.Drawing.Size(183, 24)
        Me.lb_222次回バックアップ開始日時.TabIndex = 629
        Me.lb_222次回バックアップ開始日時.Text = "2026/01/10 01:00:00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(50, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 24)
        Me.Label2.TabIndex = 628
        Me.Label2.Text = "次回バックアップ開始日時："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(475, 515)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(380, 18)
        Me.Label14.TabIndex = 661
        Me.Label14.Text = "上記容量には、テーブルのバックアップサイズは含まれておりません"
        '
        'lb_7777TotalSize
        '
        Me.lb_7777TotalSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lb_7777TotalSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_7777TotalSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_7777TotalSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_7777TotalSize.Location = New System.Drawing.Point(745, 491)
        Me.lb_7777TotalSize.Name = "lb_7777TotalSize"
        Me.lb_7777TotalSize.ReadOnly = True
        Me.lb_7777TotalSize.Size = New System.Drawing.Size(100, 24)
        Me.lb_7777TotalSize.TabIndex = 660
        Me.lb_7777TotalSize.TabStop = False
        Me.lb_7777TotalSize.Text = "999916.05"
        Me.lb_7777TotalSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lb_6666LogFolderSize
        '
        Me.lb_6666LogFolderSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lb_6666LogFolderSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_6666LogFolderSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_6666LogFolderSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_6666LogFolderSize.Location = New System.Drawing.Point(743, 450)
        Me.lb_6666LogFolderSize.Name = "lb_6666LogFolderSize"
        Me.lb_6666LogFolderSize.ReadOnly = True
        Me.lb_6666LogFolderSize.Size = New System.Drawing.Size(100, 24)
        Me.lb_6666LogFolderSize.TabIndex = 659
        Me.lb_6666LogFolderSize.TabStop = False
        Me.lb_6666LogFolderSize.Text = "9916.05"
        Me.lb_6666LogFolderSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lb_5555EnvFolderSize
        '
        Me.lb_5555EnvFolderSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lb_5555EnvFolderSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_5555EnvFolderSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_5555EnvFolderSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_5555EnvFolderSize.Location = New System.Drawing.Point(743, 420)
        Me.lb_5555EnvFolderSize.Name = "lb_5555EnvFolderSize"
        Me.lb_5555EnvFolderSize.ReadOnly = True
        Me.lb_5555EnvFolderSize.Size = New System.Drawing.Size(100, 24)
        Me.lb_5555EnvFolderSize.TabIndex = 658
        Me.lb_5555EnvFolderSize.TabStop = False
        Me.lb_5555EnvFolderSize.Text = "9916.05"
        Me.lb_5555EnvFolderSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lb_4444DatafolderSize
        '
        Me.lb_4444DatafolderSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lb_4444DatafolderSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_4444DatafolderSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_4444DatafolderSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_4444DatafolderSize.Location = New System.Drawing.Point(743, 390)
        Me.lb_4444DatafolderSize.Name = "lb_4444DatafolderSize"
        Me.lb_4444DatafolderSize.ReadOnly = True
        Me.lb_4444DatafolderSize.Size = New System.Drawing.Size(100, 24)
        Me.lb_4444DatafolderSize.TabIndex = 656
        Me.lb_4444DatafolderSize.TabStop = False
        Me.lb_4444DatafolderSize.Text = "9916.05"
        Me.lb_4444DatafolderSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lb_1111StorageSize
        '
        Me.lb_1111StorageSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lb_1111StorageSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_1111StorageSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_1111StorageSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_1111StorageSize.Location = New System.Drawing.Point(743, 304)
        Me.lb_1111StorageSize.Name = "lb_1111StorageSize"
        Me.lb_1111StorageSize.ReadOnly = True
        Me.lb_1111StorageSize.Size = New System.Drawing.Size(100, 24)
        Me.lb_1111StorageSize.TabIndex = 655
        Me.lb_1111StorageSize.TabStop = False
        Me.lb_1111StorageSize.Text = "9916.05"
        Me.lb_1111StorageSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(338, 326)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 24)
        Me.Label9.TabIndex = 642
        Me.Label9.Text = "個"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(89, 420)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 24)
        Me.Label12.TabIndex = 654
        Me.Label12.Text = "動作環境格納フォルダ"
        '
        'lb_6060LogFolder_Path
        '
        Me.lb_6060LogFolder_Path.AutoSize = True
        Me.lb_6060LogFolder_Path.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_6060LogFolder_Path.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_6060LogFolder_Path.Location = New System.Drawing.Point(263, 450)
        Me.lb_6060LogFolder_Path.Name = "lb_6060LogFolder_Path"
        Me.lb_6060LogFolder_Path.Size = New System.Drawing.Size(272, 24)
        Me.lb_6060LogFolder_Path.TabIndex = 653
        Me.lb_6060LogFolder_Path.Text = "\\Server\Fenvibex\DocSearch\\Log"
        '
        'lb_5050EnvFolder_Path
        '
        Me.lb_5050EnvFolder_Path.AutoSize = True
        Me.lb_5050EnvFolder_Path.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_5050EnvFolder_Path.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_5050EnvFolder_Path.Location = New System.Drawing.Point(263, 420)
        Me.lb_5050EnvFolder_Path.Name = "lb_5050EnvFolder_Path"
        Me.lb_5050EnvFolder_Path.Size = New System.Drawing.Size(262, 24)
        Me.lb_5050EnvFolder_Path.TabIndex = 652
        Me.lb_5050EnvFolder_Path.Text = "\\Server\Fenvibex\DocSearch\Env"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(89, 450)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 24)
        Me.Label17.TabIndex = 651
        Me.Label17.Text = "操作履歴格納フォルダ"
        '
        'lb_BackupResult
        '
        Me.lb_BackupResult.AutoSize = True
        Me.lb_BackupResult.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_BackupResult.ForeColor = System.Drawing.Color.Red
        Me.lb_BackupResult.Location = New System.Drawing.Point(48, 234)
        Me.lb_BackupResult.Name = "lb_BackupResult"
        Me.lb_BackupResult.Size = New System.Drawing.Size(191, 20)
        Me.lb_BackupResult.TabIndex = 650
        Me.lb_BackupResult.Text = "前回のバックアップは異常終了"
        '
        'lb_前回バックアップ開始日時
        '
        Me.lb_前回バックアップ開始日時.AutoSize = True
        Me.lb_前回バックアップ開始日時.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_前回バックアップ開始日時.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_前回バックアップ開始日時.Location = New System.Drawing.Point(258, 186)
        Me.lb_前回バックアップ開始日時.Name = "lb_前回バックアップ開始日時"
        Me.lb_前回バックアップ開始日時.Size = New System.Drawing.Size(183, 24)
        Me.lb_前回バックアップ開始日時.TabIndex = 649
        Me.lb_前回バックアップ開始日時.Text = "2026/01/10 01:00:00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(50, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(218, 24)
        Me.Label15.TabIndex = 648
        Me.Label15.Text = "前回バックアップ開始日時："
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Silver
        Me.PictureBox2.Location = New System.Drawing.Point(45, 268)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(830, 1)
        Me.PictureBox2.TabIndex = 647
        Me.PictureBox2.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(861, 492)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(34, 24)
        Me.Label11.TabIndex = 646
        Me.Label11.Text = "MB"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(634, 491)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 24)
        Me.Label10.TabIndex = 645
        Me.Label10.Text = "合計サイズ"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Silver
        Me.PictureBox1.Location = New System.Drawing.Point(45, 480)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(830, 1)
        Me.PictureBox1.TabIndex = 644
        Me.PictureBox1.TabStop = False
        '
        'lb_2222DocCount
        '
        Me.lb_2222DocCount.AutoSize = True
        Me.lb_2222DocCount.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_2222DocCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_2222DocCount.Location = New System.Drawing.Point(284, 326)
        Me.lb_2222DocCount.Name = "lb_2222DocCount"
        Me.lb_2222DocCount.Size = New System.Drawing.Size(60, 24)
        Me.lb_2222DocCount.TabIndex = 643
        Me.lb_2222DocCount.Text = "99999"
        Me.lb_2222DocCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(87, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 24)
        Me.Label8.TabIndex = 641
        Me.Label8.Text = "登録済文書の総個数"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(764, 277)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 24)
        Me.Label7.TabIndex = 640
        Me.Label7.Text = "サイズ (MB)"
        '
        'lb_3030DBFolder_Path
        '
        Me.lb_3030DBFolder_Path.AutoSize = True
        Me.lb_3030DBFolder_Path.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_3030DBFolder_Path.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_3030DBFolder_Path.Location = New System.Drawing.Point(263, 360)
        Me.lb_3030DBFolder_Path.Name = "lb_3030DBFolder_Path"
        Me.lb_3030DBFolder_Path.Size = New System.Drawing.Size(217, 24)
        Me.lb_3030DBFolder_Path.TabIndex = 639
        Me.lb_3030DBFolder_Path.Text = "E:\Backup\backupDD\DB"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(221, 277)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 24)
        Me.Label6.TabIndex = 638
        Me.Label6.Text = "退避元のフルパス"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(81, 277)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 24)
        Me.Label4.TabIndex = 637
        Me.Label4.Text = "バックアップ対象"
        '
        'lb_4040DataFolder_Path
        '
        Me.lb_4040DataFolder_Path.AutoSize = True
        Me.lb_4040DataFolder_Path.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_4040DataFolder_Path.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_4040DataFolder_Path.Location = New System.Drawing.Point(263, 390)
        Me.lb_4040DataFolder_Path.MaximumSize = New System.Drawing.Size(400, 0)
        Me.lb_4040DataFolder_Path.Name = "lb_4040DataFolder_Path"
        Me.lb_4040DataFolder_Path.Size = New System.Drawing.Size(269, 24)
        Me.lb_4040DataFolder_Path.TabIndex = 635
        Me.lb_4040DataFolder_Path.Text = "\\Server\Fenvibex\DocSearch\Data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(135, 390)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 24)
        Me.Label1.TabIndex = 634
        Me.Label1.Text = "データフォルダ"
        '
        'lb_1010StoragePath
        '
        Me.lb_1010StoragePath.AutoSize = True
        Me.lb_1010StoragePath.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_1010StoragePath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_1010StoragePath.Location = New System.Drawing.Point(263, 304)
        Me.lb_1010StoragePath.MaximumSize = New System.Drawing.Size(500, 0)
        Me.lb_1010StoragePath.Name = "lb_1010StoragePath"
        Me.lb_1010StoragePath.Size = New System.Drawing.Size(350, 24)
        Me.lb_1010StoragePath.TabIndex = 633
        Me.lb_1010StoragePath.Text = "\\Server\Fenvibex\DocSearch\DocumentRoot"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(101, 304)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 24)
        Me.Label13.TabIndex = 632
        Me.Label13.Text = "文書格納フォルダ"
        '
        'lb_BackUpRootPath
        '
        Me.lb_BackUpRootPath.AutoSize = True
        Me.lb_BackUpRootPath.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_BackUpRootPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_BackUpRootPath.Location = New System.Drawing.Point(325, 551)
        Me.lb_BackUpRootPath.Name = "lb_BackUpRootPath"
        Me.lb_BackUpRootPath.Size = New System.Drawing.Size(224, 24)
        Me.lb_BackUpRootPath.TabIndex = 663
        Me.lb_BackUpRootPath.Text = "\\xxx.xxx.xxx.xx\Backup\"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(114, 552)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(205, 23)
        Me.Label18.TabIndex = 662
        Me.Label18.Text = "バックアップ先のルートパス"
        '
        'lb_ProcProgress
        '
        Me.lb_ProcProgress.AutoSize = True
        Me.lb_ProcProgress.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_ProcProgress.ForeColor = System.Drawing.Color.Navy
        Me.lb_ProcProgress.Location = New System.Drawing.Point(117, 574)
        Me.lb_ProcProgress.Name = "lb_ProcProgress"
        Me.lb_ProcProgress.Size = New System.Drawing.Size(94, 17)
        Me.lb_ProcProgress.TabIndex = 665
        Me.lb_ProcProgress.Text = "b_ProcProgress"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(474, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(234, 41)
        Me.Label16.TabIndex = 667
        Me.Label16.Text = "自動バックアップ"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(225, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(259, 28)
        Me.Label19.TabIndex = 666
        Me.Label19.Text = "らくらくドキュメントサーチ"
        '
        'btn_exec
        '
        Me.btn_exec.BackColor = System.Drawing.Color.Transparent
        Me.btn_exec.Image = CType(resources.GetObject("btn_exec.Image"), System.Drawing.Image)
        Me.btn_exec.Location = New System.Drawing.Point(892, 49)
        Me.btn_exec.Name = "btn_exec"
        Me.btn_exec.Size = New System.Drawing.Size(65, 65)
        Me.btn_exec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btn_exec.TabIndex = 669
        Me.btn_exec.TabStop = False
        '
        'btn_Stop
        '
        Me.btn_Stop.BackColor = System.Drawing.Color.Transparent
        Me.btn_Stop.Image = CType(resources.GetObject("btn_Stop.Image"), System.Drawing.Image)
        Me.btn_Stop.Location = New System.Drawing.Point(892, 49)
        Me.btn_Stop.Name = "btn_Stop"
        Me.btn_Stop.Size = New System.Drawing.Size(65, 65)
        Me.btn_Stop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btn_Stop.TabIndex = 670
        Me.btn_Stop.TabStop = False
        Me.btn_Stop.Visible = False
        '
        'btn_EnvSet
        '
        Me.btn_EnvSet.BackColor = System.Drawing.Color.Navy
        Me.btn_EnvSet.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_EnvSet.ForeColor = System.Drawing.Color.White
        Me.btn_EnvSet.Location = New System.Drawing.Point(863, 129)
        Me.btn_EnvSet.Name = "btn_EnvSet"
        Me.btn_EnvSet.Size = New System.Drawing.Size(120, 55)
        Me.btn_EnvSet.TabIndex = 672
        Me.btn_EnvSet.TabStop = False
        Me.btn_EnvSet.Text = "動作環境" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定"
        Me.btn_EnvSet.UseVisualStyleBackColor = False
        Me.btn_EnvSet.Visible = False
        '
        'cbx_世代数
        '
        Me.cbx_世代数.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbx_世代数.FormattingEnabled = True
        Me.cbx_世代数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbx_世代数.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cbx_世代数.Location = New System.Drawing.Point(522, 158)
        Me.cbx_世代数.Name = "cbx_世代数"
        Me.cbx_世代数.Size = New System.Drawing.Size(33, 32)
        Me.cbx_世代数.TabIndex = 1294
        Me.cbx_世代数.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(564, 162)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 24)
        Me.Label20.TabIndex = 1295
        Me.Label20.Text = "世代"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(463, 162)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 24)
        Me.Label21.TabIndex = 1293
        Me.Label21.Text = "世代数"
        '
        'lb_終了コードValue
        '
        Me.lb_終了コードValue.AutoSize = True
        Me.lb_終了コードValue.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_終了コードValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_終了コードValue.Location = New System.Drawing.Point(558, 212)
        Me.lb_終了コードValue.Name = "lb_終了コードValue"
        Me.lb_終了コードValue.Size = New System.Drawing.Size(30, 24)
        Me.lb_終了コードValue.TabIndex = 1299
        Me.lb_終了コードValue.Text = "99"
        '
        'lb_終了コードLabel
        '
        Me.lb_終了コードLabel.AutoSize = True
        Me.lb_終了コードLabel.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_終了コードLabel.Location = New System.Drawing.Point(463, 211)
        Me.lb_終了コードLabel.Name = "lb_終了コードLabel"
        Me.lb_終了コードLabel.Size = New System.Drawing.Size(106, 24)
        Me.lb_終了コードLabel.TabIndex = 1298
        Me.lb_終了コードLabel.Text = "終了コード："
        '
        'lb_前回バックアップ終了日時
        '
        Me.lb_前回バックアップ終了日時.AutoSize = True
        Me.lb_前回バックアップ終了日時.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_前回バックアップ終了日時.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_前回バックアップ終了日時.Location = New System.Drawing.Point(258, 211)
        Me.lb_前回バックアップ終了日時.Name = "lb_前回バックアップ終了日時"
        Me.lb_前回バックアップ終了日時.Size = New System.Drawing.Size(183, 24)
        Me.lb_前回バックアップ終了日時.TabIndex = 1297
        Me.lb_前回バックアップ終了日時.Text = "2026/01/10 05:42:36"
        '
        'lb_BKEndTime
        '
        Me.lb_BKEndTime.AutoSize = True
        Me.lb_BKEndTime.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_BKEndTime.Location = New System.Drawing.Point(50, 210)
        Me.lb_BKEndTime.Name = "lb_BKEndTime"
        Me.lb_BKEndTime.Size = New System.Drawing.Size(218, 24)
        Me.lb_BKEndTime.TabIndex = 1296
        Me.lb_BKEndTime.Text = "前回バックアップ終了日時："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(81, 360)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(176, 24)
        Me.Label23.TabIndex = 1300
        Me.Label23.Text = "SQLDBバックアップ先"
        '
        'ErrMsg1
        '
        Me.ErrMsg1.AutoSize = True
        Me.ErrMsg1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrMsg1.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg1.Location = New System.Drawing.Point(333, 129)
        Me.ErrMsg1.Name = "ErrMsg1"
        Me.ErrMsg1.Size = New System.Drawing.Size(522, 24)
        Me.ErrMsg1.TabIndex = 1301
        Me.ErrMsg1.Text = "バックアップ開始時間が現在日時より過去の日時のため開始できません"
        '
        'frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 651)
        Me.Controls.Add(Me.cbx_世代数)
        Me.Controls.Add(Me.lb_終了コードValue)
        Me.Controls.Add(Me.lb_前回バックアップ開始日時)
        Me.Controls.Add(Me.ErrMsg1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.lb_終了コードLabel)
        Me.Controls.Add(Me.lb_前回バックアップ終了日時)
        Me.Controls.Add(Me.lb_BKEndTime)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btn_EnvSet)
        Me.Controls.Add(Me.btn_exec)
        Me.Controls.Add(Me.btn_Stop)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lb_ProcProgress)
        Me.Controls.Add(Me.lb_BackUpRootPath)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lb_7777TotalSize)
        Me.Controls.Add(Me.lb_6666LogFolderSize)
        Me.Controls.Add(Me.lb_5555EnvFolderSize)
        Me.Controls.Add(Me.lb_4444DatafolderSize)
        Me.Controls.Add(Me.lb_1111StorageSize)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lb_6060LogFolder_Path)
        Me.Controls.Add(Me.lb_5050EnvFolder_Path)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lb_BackupResult)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lb_2222DocCount)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lb_3030DBFolder_Path)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lb_4040DataFolder_Path)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lb_1010StoragePath)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lb_111開始までの残り時間)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lb_222次回バックアップ開始日時)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_End_m)
        Me.Controls.Add(Me.btn_End)
        Me.Controls.Add(Me.btn_実行状態)
        Me.Controls.Add(Me.btn_AutoExe)
        Me.Controls.Add(Me.InfoMsg1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自動バックアップV1L10R01"
        CType(Me.btn_End_m, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_End, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_exec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Stop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents InfoMsg1 As Label
    Friend WithEvents btn_AutoExe As Button
    Friend WithEvents btn_実行状態 As Button
    Friend WithEvents btn_End_m As PictureBox
    Friend WithEvents btn_End As PictureBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents lb_111開始までの残り時間 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lb_222次回バックアップ開始日時 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lb_7777TotalSize As TextBox
    Friend WithEvents lb_6666LogFolderSize As TextBox
    Friend WithEvents lb_5555EnvFolderSize As TextBox
    Friend WithEvents lb_4444DatafolderSize As TextBox
    Friend WithEvents lb_1111StorageSize As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lb_6060LogFolder_Path As Label
    Friend WithEvents lb_5050EnvFolder_Path As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lb_BackupResult As Label
    Friend WithEvents lb_前回バックアップ開始日時 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lb_2222DocCount As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lb_3030DBFolder_Path As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lb_4040DataFolder_Path As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lb_1010StoragePath As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents lb_BackUpRootPath As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lb_ProcProgress As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents btn_exec As PictureBox
    Friend WithEvents btn_Stop As PictureBox
    Friend WithEvents btn_EnvSet As Button
    Friend WithEvents cbx_世代数 As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lb_終了コードValue As Label
    Friend WithEvents lb_終了コードLabel As Label
    Friend WithEvents lb_前回バックアップ終了日時 As Label
    Friend WithEvents lb_BKEndTime As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents ErrMsg1 As Label
End Class
