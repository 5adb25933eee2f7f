<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.平行移動 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TateTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.HeikoIdoButton = New System.Windows.Forms.Button
        Me.YokoTextBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.回転移動 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.KaitenIdoButton = New System.Windows.Forms.Button
        Me.KaitenTextBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.拡大縮小 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.BunboTextBox = New System.Windows.Forms.TextBox
        Me.BunshiTextBox = New System.Windows.Forms.TextBox
        Me.KakuSyukuButton = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.反転移動 = New System.Windows.Forms.TabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.左右反転 = New System.Windows.Forms.Button
        Me.上下反転 = New System.Windows.Forms.Button
        Me.線分順に表示 = New System.Windows.Forms.TabPage
        Me.JunBanHyoji = New System.Windows.Forms.Label
        Me.LastButton = New System.Windows.Forms.Button
        Me.TugiButton = New System.Windows.Forms.Button
        Me.MaeButton = New System.Windows.Forms.Button
        Me.TopButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.NextLine = New System.Windows.Forms.Button
        Me.DrawButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ColorBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.y2 = New System.Windows.Forms.TextBox
        Me.x2 = New System.Windows.Forms.TextBox
        Me.y1 = New System.Windows.Forms.TextBox
        Me.x1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.FormatButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ReadButton = New System.Windows.Forms.Button
        Me.ENDButton = New System.Windows.Forms.Button
        Me.HelpWebButton = New System.Windows.Forms.Button
        Me.ModeListBox = New System.Windows.Forms.ListBox
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.平行移動.SuspendLayout()
        Me.回転移動.SuspendLayout()
        Me.拡大縮小.SuspendLayout()
        Me.反転移動.SuspendLayout()
        Me.線分順に表示.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(50, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(255, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "図形名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(28, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "操作内容"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.DeleteButton)
        Me.GroupBox1.Controls.Add(Me.NextLine)
        Me.GroupBox1.Controls.Add(Me.DrawButton)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ColorBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.y2)
        Me.GroupBox1.Controls.Add(Me.x2)
        Me.GroupBox1.Controls.Add(Me.y1)
        Me.GroupBox1.Controls.Add(Me.x1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(14, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 194)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "画像操作卓"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.平行移動)
        Me.TabControl1.Controls.Add(Me.回転移動)
        Me.TabControl1.Controls.Add(Me.拡大縮小)
        Me.TabControl1.Controls.Add(Me.反転移動)
        Me.TabControl1.Controls.Add(Me.線分順に表示)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(6, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(308, 170)
        Me.TabControl1.TabIndex = 13
        Me.TabControl1.TabStop = False
        '
        '平行移動
        '
        Me.平行移動.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.平行移動.Controls.Add(Me.Label17)
        Me.平行移動.Controls.Add(Me.Label11)
        Me.平行移動.Controls.Add(Me.Label10)
        Me.平行移動.Controls.Add(Me.TateTextBox)
        Me.平行移動.Controls.Add(Me.Label9)
        Me.平行移動.Controls.Add(Me.HeikoIdoButton)
        Me.平行移動.Controls.Add(Me.YokoTextBox)
        Me.平行移動.Controls.Add(Me.Label8)
        Me.平行移動.Location = New System.Drawing.Point(4, 22)
        Me.平行移動.Name = "平行移動"
        Me.平行移動.Padding = New System.Windows.Forms.Padding(3)
        Me.平行移動.Size = New System.Drawing.Size(300, 144)
        Me.平行移動.TabIndex = 0
        Me.平行移動.Text = "ずらす"
        Me.平行移動.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label17.Location = New System.Drawing.Point(20, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(196, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "設定数値は小数第一位まで有効"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label11.Location = New System.Drawing.Point(20, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(253, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "縦方向を -15 から +15 の範囲で指定する"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label10.Location = New System.Drawing.Point(20, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "横方向を -20 から +20 "
        '
        'TateTextBox
        '
        Me.TateTextBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TateTextBox.Location = New System.Drawing.Point(125, 32)
        Me.TateTextBox.Name = "TateTextBox"
        Me.TateTextBox.Size = New System.Drawing.Size(67, 23)
        Me.TateTextBox.TabIndex = 2
        Me.TateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(129, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "縦方向"
        '
        'HeikoIdoButton
        '
        Me.HeikoIdoButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HeikoIdoButton.Location = New System.Drawing.Point(181, 69)
        Me.HeikoIdoButton.Name = "HeikoIdoButton"
        Me.HeikoIdoButton.Size = New System.Drawing.Size(107, 30)
        Me.HeikoIdoButton.TabIndex = 3
        Me.HeikoIdoButton.TabStop = False
        Me.HeikoIdoButton.Text = "移動の実行"
        Me.HeikoIdoButton.UseVisualStyleBackColor = True
        '
        'YokoTextBox
        '
        Me.YokoTextBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YokoTextBox.Location = New System.Drawing.Point(31, 32)
        Me.YokoTextBox.Name = "YokoTextBox"
        Me.YokoTextBox.Size = New System.Drawing.Size(67, 23)
        Me.YokoTextBox.TabIndex = 1
        Me.YokoTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(34, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "横方向"
        '
        '回転移動
        '
        Me.回転移動.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.回転移動.Controls.Add(Me.Label15)
        Me.回転移動.Controls.Add(Me.Label14)
        Me.回転移動.Controls.Add(Me.KaitenIdoButton)
        Me.回転移動.Controls.Add(Me.KaitenTextBox)
        Me.回転移動.Controls.Add(Me.Label12)
        Me.回転移動.Location = New System.Drawing.Point(4, 22)
        Me.回転移動.Name = "回転移動"
        Me.回転移動.Padding = New System.Windows.Forms.Padding(3)
        Me.回転移動.Size = New System.Drawing.Size(300, 144)
        Me.回転移動.TabIndex = 1
        Me.回転移動.Text = " 回 す"
        Me.回転移動.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label15.Location = New System.Drawing.Point(35, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(183, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "右回り、360度で一周する設定"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.Location = New System.Drawing.Point(35, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(161, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "画面の真中（0,0）を中心に"
        '
        'KaitenIdoButton
        '
        Me.KaitenIdoButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaitenIdoButton.Location = New System.Drawing.Point(162, 54)
        Me.KaitenIdoButton.Name = "KaitenIdoButton"
        Me.KaitenIdoButton.Size = New System.Drawing.Size(115, 30)
        Me.KaitenIdoButton.TabIndex = 5
        Me.KaitenIdoButton.TabStop = False
        Me.KaitenIdoButton.Text = "回転の実行"
        Me.KaitenIdoButton.UseVisualStyleBackColor = True
        '
        'KaitenTextBox
        '
        Me.KaitenTextBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaitenTextBox.Location = New System.Drawing.Point(48, 23)
        Me.KaitenTextBox.Name = "KaitenTextBox"
        Me.KaitenTextBox.Size = New System.Drawing.Size(67, 23)
        Me.KaitenTextBox.TabIndex = 4
        Me.KaitenTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(121, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "度回転する"
        '
        '拡大縮小
        '
        Me.拡大縮小.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.拡大縮小.Controls.Add(Me.Label16)
        Me.拡大縮小.Controls.Add(Me.BunboTextBox)
        Me.拡大縮小.Controls.Add(Me.BunshiTextBox)
        Me.拡大縮小.Controls.Add(Me.KakuSyukuButton)
        Me.拡大縮小.Controls.Add(Me.Label13)
        Me.拡大縮小.Location = New System.Drawing.Point(4, 22)
        Me.拡大縮小.Name = "拡大縮小"
        Me.拡大縮小.Size = New System.Drawing.Size(300, 144)
        Me.拡大縮小.TabIndex = 2
        Me.拡大縮小.Text = " 大 小"
        Me.拡大縮小.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label16.Location = New System.Drawing.Point(45, 110)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(225, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "縮小するときは、真分数にしてください。"
        '
        'BunboTextBox
        '
        Me.BunboTextBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BunboTextBox.Location = New System.Drawing.Point(59, 42)
        Me.BunboTextBox.Name = "BunboTextBox"
        Me.BunboTextBox.Size = New System.Drawing.Size(53, 23)
        Me.BunboTextBox.TabIndex = 7
        Me.BunboTextBox.Text = "1"
        Me.BunboTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BunshiTextBox
        '
        Me.BunshiTextBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BunshiTextBox.Location = New System.Drawing.Point(59, 15)
        Me.BunshiTextBox.Name = "BunshiTextBox"
        Me.BunshiTextBox.Size = New System.Drawing.Size(53, 23)
        Me.BunshiTextBox.TabIndex = 6
        Me.BunshiTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KakuSyukuButton
        '
        Me.KakuSyukuButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KakuSyukuButton.Location = New System.Drawing.Point(164, 62)
        Me.KakuSyukuButton.Name = "KakuSyukuButton"
        Me.KakuSyukuButton.Size = New System.Drawing.Size(115, 30)
        Me.KakuSyukuButton.TabIndex = 8
        Me.KakuSyukuButton.TabStop = False
        Me.KakuSyukuButton.Text = "拡大縮小の実行"
        Me.KakuSyukuButton.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(56, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(158, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "――― 倍に拡大する"
        '
        '反転移動
        '
        Me.反転移動.Controls.Add(Me.Label19)
        Me.反転移動.Controls.Add(Me.Label18)
        Me.反転移動.Controls.Add(Me.左右反転)
        Me.反転移動.Controls.Add(Me.上下反転)
        Me.反転移動.Location = New System.Drawing.Point(4, 22)
        Me.反転移動.Name = "反転移動"
        Me.反転移動.Size = New System.Drawing.Size(300, 144)
        Me.反転移動.TabIndex = 4
        Me.反転移動.Text = "裏返す"
        Me.反転移動.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(72, 109)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(207, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "y軸を軸にして 左右方向に裏返す。"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label18.Location = New System.Drawing.Point(41, 83)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(207, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "x軸を軸にして 上下方向に裏返す。"
        '
        '左右反転
        '
        Me.左右反転.Location = New System.Drawing.Point(175, 26)
        Me.左右反転.Name = "左右反転"
        Me.左右反転.Size = New System.Drawing.Size(97, 34)
        Me.左右反転.TabIndex = 1
        Me.左右反転.Text = "左右 に"
        Me.左右反転.UseVisualStyleBackColor = True
        '
        '上下反転
        '
        Me.上下反転.Location = New System.Drawing.Point(39, 26)
        Me.上下反転.Name = "上下反転"
        Me.上下反転.Size = New System.Drawing.Size(97, 34)
        Me.上下反転.TabIndex = 0
        Me.上下反転.Text = "上下 に"
        Me.上下反転.UseVisualStyleBackColor = True
        '
        '線分順に表示
        '
        Me.線分順に表示.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.線分順に表示.Controls.Add(Me.JunBanHyoji)
        Me.線分順に表示.Controls.Add(Me.LastButton)
        Me.線分順に表示.Controls.Add(Me.TugiButton)
        Me.線分順に表示.Controls.Add(Me.MaeButton)
        Me.線分順に表示.Controls.Add(Me.TopButton)
        Me.線分順に表示.Location = New System.Drawing.Point(4, 22)
        Me.線分順に表示.Name = "線分順に表示"
        Me.線分順に表示.Size = New System.Drawing.Size(300, 144)
        Me.線分順に表示.TabIndex = 3
        Me.線分順に表示.Text = "線分順に表示"
        Me.線分順に表示.UseVisualStyleBackColor = True
        '
        'JunBanHyoji
        '
        Me.JunBanHyoji.AutoSize = True
        Me.JunBanHyoji.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JunBanHyoji.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.JunBanHyoji.Location = New System.Drawing.Point(42, 109)
        Me.JunBanHyoji.Name = "JunBanHyoji"
        Me.JunBanHyoji.Size = New System.Drawing.Size(217, 13)
        Me.JunBanHyoji.TabIndex = 4
        Me.JunBanHyoji.Text = "図形データの線分の順に表示します。"
        '
        'LastButton
        '
        Me.LastButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LastButton.Location = New System.Drawing.Point(236, 21)
        Me.LastButton.Name = "LastButton"
        Me.LastButton.Size = New System.Drawing.Size(54, 30)
        Me.LastButton.TabIndex = 12
        Me.LastButton.Text = "Last"
        Me.LastButton.UseVisualStyleBackColor = True
        '
        'TugiButton
        '
        Me.TugiButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TugiButton.Location = New System.Drawing.Point(156, 43)
        Me.TugiButton.Name = "TugiButton"
        Me.TugiButton.Size = New System.Drawing.Size(67, 35)
        Me.TugiButton.TabIndex = 11
        Me.TugiButton.Text = "＞"
        Me.TugiButton.UseVisualStyleBackColor = True
        '
        'MaeButton
        '
        Me.MaeButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaeButton.Location = New System.Drawing.Point(76, 43)
        Me.MaeButton.Name = "MaeButton"
        Me.MaeButton.Size = New System.Drawing.Size(67, 35)
        Me.MaeButton.TabIndex = 10
        Me.MaeButton.Text = "＜"
        Me.MaeButton.UseVisualStyleBackColor = True
        '
        'TopButton
        '
        Me.TopButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TopButton.Location = New System.Drawing.Point(11, 21)
        Me.TopButton.Name = "TopButton"
        Me.TopButton.Size = New System.Drawing.Size(54, 30)
        Me.TopButton.TabIndex = 9
        Me.TopButton.Text = "Top"
        Me.TopButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DeleteButton.Location = New System.Drawing.Point(191, 152)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(96, 31)
        Me.DeleteButton.TabIndex = 12
        Me.DeleteButton.TabStop = False
        Me.DeleteButton.Text = "削 除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'NextLine
        '
        Me.NextLine.Location = New System.Drawing.Point(191, 103)
        Me.NextLine.Name = "NextLine"
        Me.NextLine.Size = New System.Drawing.Size(96, 79)
        Me.NextLine.TabIndex = 11
        Me.NextLine.TabStop = False
        Me.NextLine.Text = "次の線分"
        Me.NextLine.UseVisualStyleBackColor = True
        '
        'DrawButton
        '
        Me.DrawButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DrawButton.Location = New System.Drawing.Point(16, 103)
        Me.DrawButton.Name = "DrawButton"
        Me.DrawButton.Size = New System.Drawing.Size(150, 80)
        Me.DrawButton.TabIndex = 10
        Me.DrawButton.TabStop = False
        Me.DrawButton.Text = "描　画"
        Me.DrawButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label7.Location = New System.Drawing.Point(63, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "線分の"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label6.Location = New System.Drawing.Point(104, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "色"
        '
        'ColorBox
        '
        Me.ColorBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColorBox.FormattingEnabled = True
        Me.ColorBox.Items.AddRange(New Object() {"赤色", "黄色", "緑色", "青色", "水色", "茶色", "紫色", "橙色", "黒色"})
        Me.ColorBox.Location = New System.Drawing.Point(135, 71)
        Me.ColorBox.Name = "ColorBox"
        Me.ColorBox.Size = New System.Drawing.Size(74, 24)
        Me.ColorBox.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.Location = New System.Drawing.Point(83, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "( 始点 )　－　( 終点 )"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(34, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "線分の"
        '
        'y2
        '
        Me.y2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.y2.Location = New System.Drawing.Point(250, 42)
        Me.y2.Name = "y2"
        Me.y2.Size = New System.Drawing.Size(53, 23)
        Me.y2.TabIndex = 3
        Me.y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'x2
        '
        Me.x2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.x2.Location = New System.Drawing.Point(191, 42)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(53, 23)
        Me.x2.TabIndex = 2
        Me.x2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'y1
        '
        Me.y1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.y1.Location = New System.Drawing.Point(84, 42)
        Me.y1.Name = "y1"
        Me.y1.Size = New System.Drawing.Size(53, 23)
        Me.y1.TabIndex = 1
        Me.y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'x1
        '
        Me.x1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.x1.Location = New System.Drawing.Point(26, 42)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(53, 23)
        Me.x1.TabIndex = 0
        Me.x1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(297, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "(         ,         )　－　(         ,         )"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox2.Controls.Add(Me.FormatButton)
        Me.GroupBox2.Controls.Add(Me.SaveButton)
        Me.GroupBox2.Controls.Add(Me.ReadButton)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox2.Location = New System.Drawing.Point(340, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(104, 196)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "File操作卓"
        '
        'FormatButton
        '
        Me.FormatButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormatButton.Location = New System.Drawing.Point(9, 153)
        Me.FormatButton.Name = "FormatButton"
        Me.FormatButton.Size = New System.Drawing.Size(89, 28)
        Me.FormatButton.TabIndex = 2
        Me.FormatButton.TabStop = False
        Me.FormatButton.Text = "画像の初期化"
        Me.FormatButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(9, 87)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(88, 51)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.TabStop = False
        Me.SaveButton.Text = "保 存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ReadButton
        '
        Me.ReadButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ReadButton.Location = New System.Drawing.Point(9, 21)
        Me.ReadButton.Name = "ReadButton"
        Me.ReadButton.Size = New System.Drawing.Size(88, 51)
        Me.ReadButton.TabIndex = 0
        Me.ReadButton.TabStop = False
        Me.ReadButton.Text = "読 込"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'ENDButton
        '
        Me.ENDButton.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ENDButton.ForeColor = System.Drawing.Color.Maroon
        Me.ENDButton.Location = New System.Drawing.Point(349, 224)
        Me.ENDButton.Name = "ENDButton"
        Me.ENDButton.Size = New System.Drawing.Size(88, 31)
        Me.ENDButton.TabIndex = 6
        Me.ENDButton.TabStop = False
        Me.ENDButton.Text = "終 了"
        Me.ENDButton.UseVisualStyleBackColor = True
        '
        'HelpWebButton
        '
        Me.HelpWebButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpWebButton.ForeColor = System.Drawing.Color.Green
        Me.HelpWebButton.Location = New System.Drawing.Point(267, 41)
        Me.HelpWebButton.Name = "HelpWebButton"
        Me.HelpWebButton.Size = New System.Drawing.Size(67, 26)
        Me.HelpWebButton.TabIndex = 7
        Me.HelpWebButton.TabStop = False
        Me.HelpWebButton.Text = "Help"
        Me.HelpWebButton.UseVisualStyleBackColor = True
        '
        'ModeListBox
        '
        Me.ModeListBox.ColumnWidth = 80
        Me.ModeListBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ModeListBox.FormattingEnabled = True
        Me.ModeListBox.ItemHeight = 15
        Me.ModeListBox.Items.AddRange(New Object() {"　線分を消す", "　画像を作る", "　画像を変形する"})
        Me.ModeListBox.Location = New System.Drawing.Point(91, 33)
        Me.ModeListBox.Name = "ModeListBox"
        Me.ModeListBox.Size = New System.Drawing.Size(167, 34)
        Me.ModeListBox.TabIndex = 8
        Me.ModeListBox.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 273)
        Me.Controls.Add(Me.ModeListBox)
        Me.Controls.Add(Me.HelpWebButton)
        Me.Controls.Add(Me.ENDButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.MaximumSize = New System.Drawing.Size(465, 311)
        Me.MinimumSize = New System.Drawing.Size(465, 311)
        Me.Name = "Form1"
        Me.Text = "　操 作 卓"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.平行移動.ResumeLayout(False)
        Me.平行移動.PerformLayout()
        Me.回転移動.ResumeLayout(False)
        Me.回転移動.PerformLayout()
        Me.拡大縮小.ResumeLayout(False)
        Me.拡大縮小.PerformLayout()
        Me.反転移動.ResumeLayout(False)
        Me.反転移動.PerformLayout()
        Me.線分順に表示.ResumeLayout(False)
        Me.線分順に表示.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents y2 As System.Windows.Forms.TextBox
    Friend WithEvents x2 As System.Windows.Forms.TextBox
    Friend WithEvents y1 As System.Windows.Forms.TextBox
    Friend WithEvents x1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColorBox As System.Windows.Forms.ComboBox
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents NextLine As System.Windows.Forms.Button
    Friend WithEvents DrawButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ReadButton As System.Windows.Forms.Button
    Friend WithEvents FormatButton As System.Windows.Forms.Button
    Friend WithEvents ENDButton As System.Windows.Forms.Button
    Friend WithEvents HelpWebButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents 平行移動 As System.Windows.Forms.TabPage
    Friend WithEvents 回転移動 As System.Windows.Forms.TabPage
    Friend WithEvents 拡大縮小 As System.Windows.Forms.TabPage
    Friend WithEvents TateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents HeikoIdoButton As System.Windows.Forms.Button
    Friend WithEvents YokoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents KaitenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents KaitenIdoButton As System.Windows.Forms.Button
    Friend WithEvents BunboTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BunshiTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KakuSyukuButton As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 線分順に表示 As System.Windows.Forms.TabPage
    Friend WithEvents TugiButton As System.Windows.Forms.Button
    Friend WithEvents MaeButton As System.Windows.Forms.Button
    Friend WithEvents TopButton As System.Windows.Forms.Button
    Friend WithEvents LastButton As System.Windows.Forms.Button
    Friend WithEvents JunBanHyoji As System.Windows.Forms.Label
    Friend WithEvents ModeListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents 反転移動 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents 左右反転 As System.Windows.Forms.Button
    Friend WithEvents 上下反転 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
