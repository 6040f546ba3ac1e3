<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EvtSet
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EvtSet))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Rtn_m = New System.Windows.Forms.PictureBox()
        Me.btn_Rtn = New System.Windows.Forms.PictureBox()
        Me.txb_dataFolder = New System.Windows.Forms.TextBox()
        Me.btn_DataFolder = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txb_SaveOpelogDays = New System.Windows.Forms.TextBox()
        Me.btn_StorageRootPath = New System.Windows.Forms.Button()
        Me.btn_logfolder = New System.Windows.Forms.Button()
        Me.btn_envfolder = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txb_envfolder = New System.Windows.Forms.TextBox()
        Me.txb_logfolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txb_StorageRootPath = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btn_Set_m = New System.Windows.Forms.PictureBox()
        Me.btn_Set = New System.Windows.Forms.PictureBox()
        Me.InfoMsg1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txb_SQLServerHostName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbt_RoboCopy = New System.Windows.Forms.RadioButton()
        Me.rbt_FullBackup = New System.Windows.Forms.RadioButton()
        Me.ErrMsg2 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.lb_BackupStartTime = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbx_DilayTime = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbx_指定日 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbx_時刻 = New System.Windows.Forms.ComboBox()
        Me.cbx_曜日 = New System.Windows.Forms.ComboBox()
        Me.cbx_日週月区分 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbx_世代数 = New System.Windows.Forms.ComboBox()
        Me.txb_BackUpRootPath = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btn_BackUpRootPath = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ErrMsg1 = New System.Windows.Forms.Label()
        CType(Me.btn_Rtn_m, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Rtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Set_m, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Set, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(246, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(369, 41)
        Me.Label1.TabIndex = 1040
        Me.Label1.Text = "バックアップの動作環境設定"
        '
        'btn_Rtn_m
        '
        Me.btn_Rtn_m.BackColor = System.Drawing.Color.Transparent
        Me.btn_Rtn_m.Image = CType(resources.GetObject("btn_Rtn_m.Image"), System.Drawing.Image)
        Me.btn_Rtn_m.Location = New System.Drawing.Point(1168, 12)
        Me.btn_Rtn_m.Name = "btn_Rtn_m"
        Me.btn_Rtn_m.Size = New System.Drawing.Size(84, 30)
        Me.btn_Rtn_m.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Rtn_m.TabIndex = 1090
        Me.btn_Rtn_m.TabStop = False
        Me.btn_Rtn_m.Visible = False
        '
        'btn_Rtn
        '
        Me.btn_Rtn.BackColor = System.Drawing.Color.Transparent
        Me.btn_Rtn.Image = CType(resources.GetObject("btn_Rtn.Image"), System.Drawing.Image)
        Me.btn_Rtn.Location = New System.Drawing.Point(1168, 12)
        Me.btn_Rtn.Name = "btn_Rtn"
        Me.btn_Rtn.Size = New System.Drawing.Size(83, 31)
        Me.btn_Rtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_Rtn.TabIndex = 1089
        Me.btn_Rtn.TabStop = False
        '
        'txb_dataFolder
        '
        Me.txb_dataFolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_dataFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_dataFolder.Location = New System.Drawing.Point(207, 118)
        Me.txb_dataFolder.Name = "txb_dataFolder"
        Me.txb_dataFolder.Size = New System.Drawing.Size(462, 27)
        Me.txb_dataFolder.TabIndex = 1230
        '
        'btn_DataFolder
        '
        Me.btn_DataFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.btn_DataFolder.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_DataFolder.ForeColor = System.Drawing.Color.White
        Me.btn_DataFolder.Location = New System.Drawing.Point(672, 117)
        Me.btn_DataFolder.Name = "btn_DataFolder"
        Me.btn_DataFolder.Size = New System.Drawing.Size(50, 30)
        Me.btn_DataFolder.TabIndex = 1231
        Me.btn_DataFolder.Text = "変更"
        Me.btn_DataFolder.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(87, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 23)
        Me.Label19.TabIndex = 1250
        Me.Label19.Text = "データフォルダ"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(424, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(153, 17)
        Me.Label10.TabIndex = 1249
        Me.Label10.Text = "0～9999の範囲で指定します"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(203, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 23)
        Me.Label13.TabIndex = 1248
        Me.Label13.Text = "操作履歴の保存日数"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(397, 181)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 1247
        Me.Label14.Text = "日"
        '
        'txb_SaveOpelogDays
        '
        Me.txb_SaveOpelogDays.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_SaveOpelogDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_SaveOpelogDays.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txb_SaveOpelogDays.Location = New System.Drawing.Point(351, 177)
        Me.txb_SaveOpelogDays.MaxLength = 4
        Me.txb_SaveOpelogDays.Name = "txb_SaveOpelogDays"
        Me.txb_SaveOpelogDays.Size = New System.Drawing.Size(44, 30)
        Me.txb_SaveOpelogDays.TabIndex = 1227
        Me.txb_SaveOpelogDays.Text = "2560"
        Me.txb_SaveOpelogDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_StorageRootPath
        '
        Me.btn_StorageRootPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.btn_StorageRootPath.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_StorageRootPath.ForeColor = System.Drawing.Color.White
        Me.btn_StorageRootPath.Location = New System.Drawing.Point(672, 210)
        Me.btn_StorageRootPath.Name = "btn_StorageRootPath"
        Me.btn_StorageRootPath.Size = New System.Drawing.Size(50, 30)
        Me.btn_StorageRootPath.TabIndex = 1229
        Me.btn_StorageRootPath.Text = "変更"
        Me.btn_StorageRootPath.UseVisualStyleBackColor = False
        '
        'btn_logfolder
        '
        Me.btn_logfolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.btn_logfolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_logfolder.ForeColor = System.Drawing.Color.White
        Me.btn_logfolder.Location = New System.Drawing.Point(672, 146)
        Me.btn_logfolder.Name = "btn_logfolder"
        Me.btn_logfolder.Size = New System.Drawing.Size(50, 30)
        Me.btn_logfolder.TabIndex = 1226
        Me.btn_logfolder.Text = "変更"
        Me.btn_logfolder.UseVisualStyleBackColor = False
        '
        'btn_envfolder
        '
        Me.btn_envfolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.btn_envfolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_envfolder.ForeColor = System.Drawing.Color.White
        Me.btn_envfolder.Location = New System.Drawing.Point(672, 87)
        Me.btn_envfolder.Name = "btn_envfolder"
        Me.btn_envfolder.Size = New System.Drawing.Size(50, 30)
        Me.btn_envfolder.TabIndex = 1224
        Me.btn_envfolder.Text = "変更"
        Me.btn_envfolder.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label8.Location = New System.Drawing.Point(728, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(372, 18)
        Me.Label8.TabIndex = 1245
        Me.Label8.Text = "設定例　C:\MFPScan\Log　　フォルダは事前に作成しておきます"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label7.Location = New System.Drawing.Point(728, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(372, 18)
        Me.Label7.TabIndex = 1244
        Me.Label7.Text = "設定例　C:\MFPScan\Env　　フォルダは事前に作成しておきます"
        '
        'txb_envfolder
        '
        Me.txb_envfolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_envfolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_envfolder.Location = New System.Drawing.Point(207, 88)
        Me.txb_envfolder.Name = "txb_envfolder"
        Me.txb_envfolder.Size = New System.Drawing.Size(462, 27)
        Me.txb_envfolder.TabIndex = 1223
        '
        'txb_logfolder
        '
        Me.txb_logfolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_logfolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_logfolder.Location = New System.Drawing.Point(207, 147)
        Me.txb_logfolder.Name = "txb_logfolder"
        Me.txb_logfolder.Size = New System.Drawing.Size(462, 27)
        Me.txb_logfolder.TabIndex = 1225
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(42, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 23)
        Me.Label3.TabIndex = 1242
        Me.Label3.Text = "動作環境格納フォルダ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(728, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(239, 17)
        Me.Label4.TabIndex = 1241
        Me.Label4.Text = "サーバの任意のローカルフォルダを指定します"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(42, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 23)
        Me.Label5.TabIndex = 1240
        Me.Label5.Text = "操作履歴格納フォルダ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(728, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(451, 17)
        Me.Label11.TabIndex = 1239
        Me.Label11.Text = "文書を格納するルートフォルダで、この直下に書庫\キャビネット\フォルダを作成します"
        '
        'txb_StorageRootPath
        '
        Me.txb_StorageRootPath.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_StorageRootPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_StorageRootPath.Location = New System.Drawing.Point(223, 211)
        Me.txb_StorageRootPath.Name = "txb_StorageRootPath"
        Me.txb_StorageRootPath.Size = New System.Drawing.Size(446, 27)
        Me.txb_StorageRootPath.TabIndex = 1228
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(42, 215)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(175, 23)
        Me.Label18.TabIndex = 1238
        Me.Label18.Text = "文書格納ルートフォルダ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label9.Location = New System.Drawing.Point(728, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(298, 18)
        Me.Label9.TabIndex = 1258
        Me.Label9.Text = "設定例　C:\Fenvibex\DocSearchsqldb\DocumentRoot"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(728, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(260, 18)
        Me.Label12.TabIndex = 1259
        Me.Label12.Text = "サーバの任意のローカルフォルダを指定します"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(728, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 18)
        Me.Label15.TabIndex = 1260
        Me.Label15.Text = "サーバの任意のローカルフォルダを指定します"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label16.Location = New System.Drawing.Point(728, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(371, 18)
        Me.Label16.TabIndex = 1261
        Me.Label16.Text = "設定例　C:\MFPScan\Data　 フォルダは事前に作成しておきます"
        '
        'btn_Set_m
        '
        Me.btn_Set_m.Image = CType(resources.GetObject("btn_Set_m.Image"), System.Drawing.Image)
        Me.btn_Set_m.Location = New System.Drawing.Point(964, 598)
        Me.btn_Set_m.Name = "btn_Set_m"
        Me.btn_Set_m.Size = New System.Drawing.Size(96, 48)
        Me.btn_Set_m.TabIndex = 1278
        Me.btn_Set_m.TabStop = False
        Me.btn_Set_m.Visible = False
        '
        'btn_Set
        '
        Me.btn_Set.Image = CType(resources.GetObject("btn_Set.Image"), System.Drawing.Image)
        Me.btn_Set.Location = New System.Drawing.Point(964, 598)
        Me.btn_Set.Name = "btn_Set"
        Me.btn_Set.Size = New System.Drawing.Size(96, 48)
        Me.btn_Set.TabIndex = 1279
        Me.btn_Set.TabStop = False
        '
        'InfoMsg1
        '
        Me.InfoMsg1.AutoSize = True
        Me.InfoMsg1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InfoMsg1.ForeColor = System.Drawing.Color.Navy
        Me.InfoMsg1.Location = New System.Drawing.Point(430, 611)
        Me.InfoMsg1.Name = "InfoMsg1"
        Me.InfoMsg1.Size = New System.Drawing.Size(520, 23)
        Me.InfoMsg1.TabIndex = 1280
        Me.InfoMsg1.Text = "設定内容を変更した場合は、設定内容を保存ボタンをクリックしてください"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(727, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(167, 23)
        Me.Label22.TabIndex = 1286
        Me.Label22.Text = "SQL Serverのホスト名"
        '
        'txb_SQLServerHostName
        '
        Me.txb_SQLServerHostName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_SQLServerHostName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_SQLServerHostName.Location = New System.Drawing.Point(896, 52)
        Me.txb_SQLServerHostName.Name = "txb_SQLServerHostName"
        Me.txb_SQLServerHostName.Size = New System.Drawing.Size(100, 27)
        Me.txb_SQLServerHostName.TabIndex = 1285
        Me.txb_SQLServerHostName.Text = "localhost"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(25, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 23)
        Me.Label2.TabIndex = 1287
        Me.Label2.Text = "世代数"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ErrMsg2)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.btn_Reset)
        Me.GroupBox1.Controls.Add(Me.lb_BackupStartTime)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cbx_DilayTime)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.cbx_指定日)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cbx_時刻)
        Me.GroupBox1.Controls.Add(Me.cbx_曜日)
        Me.GroupBox1.Controls.Add(Me.cbx_日週月区分)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cbx_世代数)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(46, 355)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1116, 233)
        Me.GroupBox1.TabIndex = 1288
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "バックアップ設定"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.GroupBox2.Controls.Add(Me.rbt_RoboCopy)
        Me.GroupBox2.Controls.Add(Me.rbt_FullBackup)
        Me.GroupBox2.Location = New System.Drawing.Point(411, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 52)
        Me.GroupBox2.TabIndex = 1308
        Me.GroupBox2.TabStop = False
        '
        'rbt_RoboCopy
        '
        Me.rbt_RoboCopy.AutoSize = True
        Me.rbt_RoboCopy.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbt_RoboCopy.Location = New System.Drawing.Point(194, 15)
        Me.rbt_RoboCopy.Name = "rbt_RoboCopy"
        Me.rbt_RoboCopy.Size = New System.Drawing.Size(148, 27)
        Me.rbt_RoboCopy.TabIndex = 1
        Me.rbt_RoboCopy.Text = "差分バックアップ"
        Me.rbt_RoboCopy.UseVisualStyleBackColor = True
        '
        'rbt_FullBackup
        '
        Me.rbt_FullBackup.AutoSize = True
        Me.rbt_FullBackup.Checked = True
        Me.rbt_FullBackup.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbt_FullBackup.Location = New System.Drawing.Point(23, 15)
        Me.rbt_FullBackup.Name = "rbt_FullBackup"
        Me.rbt_FullBackup.Size = New System.Drawing.Size(148, 27)
        Me.rbt_FullBackup.TabIndex = 0
        Me.rbt_FullBackup.TabStop = True
        Me.rbt_FullBackup.Text = "フルバックアップ"
        Me.rbt_FullBackup.UseVisualStyleBackColor = True
        '
        'ErrMsg2
        '
        Me.ErrMsg2.AutoSize = True
        Me.ErrMsg2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrMsg2.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg2.Location = New System.Drawing.Point(25, 167)
        Me.ErrMsg2.Name = "ErrMsg2"
        Me.ErrMsg2.Size = New System.Drawing.Size(60, 20)
        Me.ErrMsg2.TabIndex = 1307
        Me.ErrMsg2.Text = "ErrMsg2"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label31.Location = New System.Drawing.Point(587, 31)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 18)
        Me.Label31.TabIndex = 1306
        Me.Label31.Text = "初期設定に戻す"
        '
        'btn_Reset
        '
        Me.btn_Reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.btn_Reset.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Reset.ForeColor = System.Drawing.Color.White
        Me.btn_Reset.Location = New System.Drawing.Point(493, 25)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(88, 30)
        Me.btn_Reset.TabIndex = 1289
        Me.btn_Reset.Text = "初期設定"
        Me.btn_Reset.UseVisualStyleBackColor = False
        '
        'lb_BackupStartTime
        '
        Me.lb_BackupStartTime.AutoSize = True
        Me.lb_BackupStartTime.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lb_BackupStartTime.ForeColor = System.Drawing.Color.Navy
        Me.lb_BackupStartTime.Location = New System.Drawing.Point(765, 80)
        Me.lb_BackupStartTime.Name = "lb_BackupStartTime"
        Me.lb_BackupStartTime.Size = New System.Drawing.Size(207, 31)
        Me.lb_BackupStartTime.TabIndex = 1305
        Me.lb_BackupStartTime.Text = "2026/1/10 00:00"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(512, 82)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(259, 28)
        Me.Label29.TabIndex = 1304
        Me.Label29.Text = "次回バックアップ開始日時："
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label28.Location = New System.Drawing.Point(333, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(425, 18)
        Me.Label28.TabIndex = 1303
        Me.Label28.Text = "バックアップ中に他の業務への影響を抑える目的でWaite時間を秒単位で指定"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(308, 129)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 17)
        Me.Label27.TabIndex = 1302
        Me.Label27.Text = "秒"
        '
        'cbx_DilayTime
        '
        Me.cbx_DilayTime.FormattingEnabled = True
        Me.cbx_DilayTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbx_DilayTime.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cbx_DilayTime.Location = New System.Drawing.Point(256, 124)
        Me.cbx_DilayTime.MaxLength = 1
        Me.cbx_DilayTime.Name = "cbx_DilayTime"
        Me.cbx_DilayTime.Size = New System.Drawing.Size(46, 28)
        Me.cbx_DilayTime.TabIndex = 1301
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(25, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(220, 23)
        Me.Label26.TabIndex = 1300
        Me.Label26.Text = "バックアップ時のディレイ時間"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(301, 60)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 17)
        Me.Label25.TabIndex = 1299
        Me.Label25.Text = "指定日"
        '
        'cbx_指定日
        '
        Me.cbx_指定日.FormattingEnabled = True
        Me.cbx_指定日.Items.AddRange(New Object() {"月初", "5", "10", "月末"})
        Me.cbx_指定日.Location = New System.Drawing.Point(300, 80)
        Me.cbx_指定日.Name = "cbx_指定日"
        Me.cbx_指定日.Size = New System.Drawing.Size(59, 28)
        Me.cbx_指定日.TabIndex = 1298
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(436, 60)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 17)
        Me.Label24.TabIndex = 1297
        Me.Label24.Text = "時刻"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(381, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 17)
        Me.Label23.TabIndex = 1296
        Me.Label23.Text = "曜日"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(233, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 17)
        Me.Label21.TabIndex = 1295
        Me.Label21.Text = "日/週/月"
        '
        'cbx_時刻
        '
        Me.cbx_時刻.FormattingEnabled = True
        Me.cbx_時刻.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbx_時刻.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.cbx_時刻.Location = New System.Drawing.Point(430, 80)
        Me.cbx_時刻.MaxLength = 8
        Me.cbx_時刻.Name = "cbx_時刻"
        Me.cbx_時刻.Size = New System.Drawing.Size(76, 28)
        Me.cbx_時刻.TabIndex = 1294
        '
        'cbx_曜日
        '
        Me.cbx_曜日.FormattingEnabled = True
        Me.cbx_曜日.Items.AddRange(New Object() {"月", "火", "水", "木", "金", "土", "日"})
        Me.cbx_曜日.Location = New System.Drawing.Point(377, 80)
        Me.cbx_曜日.Name = "cbx_曜日"
        Me.cbx_曜日.Size = New System.Drawing.Size(35, 28)
        Me.cbx_曜日.TabIndex = 1293
        '
        'cbx_日週月区分
        '
        Me.cbx_日週月区分.FormattingEnabled = True
        Me.cbx_日週月区分.Items.AddRange(New Object() {"毎日", "毎週", "隔週", "毎月"})
        Me.cbx_日週月区分.Location = New System.Drawing.Point(235, 81)
        Me.cbx_日週月区分.Name = "cbx_日週月区分"
        Me.cbx_日週月区分.Size = New System.Drawing.Size(49, 28)
        Me.cbx_日週月区分.TabIndex = 1292
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(25, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(190, 23)
        Me.Label20.TabIndex = 1291
        Me.Label20.Text = "バックアップスケジュール"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label17.Location = New System.Drawing.Point(186, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(214, 18)
        Me.Label17.TabIndex = 1290
        Me.Label17.Text = "世代管理数を1～7の範囲で指定します"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(121, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 23)
        Me.Label6.TabIndex = 1289
        Me.Label6.Text = "世代"
        '
        'cbx_世代数
        '
        Me.cbx_世代数.FormattingEnabled = True
        Me.cbx_世代数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbx_世代数.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cbx_世代数.Location = New System.Drawing.Point(88, 27)
        Me.cbx_世代数.MaxLength = 1
        Me.cbx_世代数.Name = "cbx_世代数"
        Me.cbx_世代数.Size = New System.Drawing.Size(32, 28)
        Me.cbx_世代数.TabIndex = 1288
        Me.cbx_世代数.Text = "1"
        '
        'txb_BackUpRootPath
        '
        Me.txb_BackUpRootPath.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txb_BackUpRootPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txb_BackUpRootPath.Location = New System.Drawing.Point(280, 241)
        Me.txb_BackUpRootPath.Name = "txb_BackUpRootPath"
        Me.txb_BackUpRootPath.Size = New System.Drawing.Size(388, 27)
        Me.txb_BackUpRootPath.TabIndex = 1289
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(729, 246)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(152, 18)
        Me.Label32.TabIndex = 1291
        Me.Label32.Text = "バックアップと復元で使用"
        '
        'btn_BackUpRootPath
        '
        Me.btn_BackUpRootPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.btn_BackUpRootPath.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BackUpRootPath.ForeColor = System.Drawing.Color.White
        Me.btn_BackUpRootPath.Location = New System.Drawing.Point(672, 240)
        Me.btn_BackUpRootPath.Name = "btn_BackUpRootPath"
        Me.btn_BackUpRootPath.Size = New System.Drawing.Size(50, 30)
        Me.btn_BackUpRootPath.TabIndex = 1292
        Me.btn_BackUpRootPath.TabStop = False
        Me.btn_BackUpRootPath.Text = "変更"
        Me.btn_BackUpRootPath.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(42, 245)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(235, 23)
        Me.Label33.TabIndex = 1290
        Me.Label33.Text = "バックアップ先のルートフォルダ"
        '
        'ErrMsg1
        '
        Me.ErrMsg1.AutoSize = True
        Me.ErrMsg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrMsg1.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg1.Location = New System.Drawing.Point(56, 283)
        Me.ErrMsg1.Name = "ErrMsg1"
        Me.ErrMsg1.Size = New System.Drawing.Size(60, 20)
        Me.ErrMsg1.TabIndex = 1293
        Me.ErrMsg1.Text = "ErrMsg1"
        '
        'frm_EvtSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 743)
        Me.Controls.Add(Me.ErrMsg1)
        Me.Controls.Add(Me.txb_BackUpRootPath)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.btn_BackUpRootPath)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txb_SQLServerHostName)
        Me.Controls.Add(Me.InfoMsg1)
        Me.Controls.Add(Me.btn_Set_m)
        Me.Controls.Add(Me.btn_Set)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txb_dataFolder)
        Me.Controls.Add(Me.btn_DataFolder)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txb_SaveOpelogDays)
        Me.Controls.Add(Me.btn_StorageRootPath)
        Me.Controls.Add(Me.btn_logfolder)
        Me.Controls.Add(Me.btn_envfolder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txb_envfolder)
        Me.Controls.Add(Me.txb_logfolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txb_StorageRootPath)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btn_Rtn_m)
        Me.Controls.Add(Me.btn_Rtn)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_EvtSet"
        Me.Text = "frm_Event1"
        CType(Me.btn_Rtn_m, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Rtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Set_m, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Set, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_Rtn_m As PictureBox
    Friend WithEvents btn_Rtn As PictureBox
    Friend WithEvents txb_dataFolder As TextBox
    Friend WithEvents btn_DataFolder As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txb_SaveOpelogDays As TextBox
    Friend WithEvents btn_StorageRootPath As Button
    Friend WithEvents btn_logfolder As Button
    Friend WithEvents btn_envfolder As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txb_envfolder As TextBox
    Friend WithEvents txb_logfolder As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txb_StorageRootPath As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents btn_Set_m As PictureBox
    Friend WithEvents btn_Set As PictureBox
    Friend WithEvents InfoMsg1 As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Label22 As Label
    Friend WithEvents txb_SQLServerHostName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cbx_世代数 As ComboBox
    Friend WithEvents cbx_時刻 As ComboBox
    Friend WithEvents cbx_曜日 As ComboBox
    Friend WithEvents cbx_日週月区分 As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents cbx_指定日 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents cbx_DilayTime As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents lb_BackupStartTime As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents btn_Reset As Button
    Friend WithEvents txb_BackUpRootPath As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents btn_BackUpRootPath As Button
    Friend WithEvents Label33 As Label
    Friend WithEvents ErrMsg2 As Label
    Friend WithEvents ErrMsg1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rbt_RoboCopy As RadioButton
    Friend WithEvents rbt_FullBackup As RadioButton
End Class
