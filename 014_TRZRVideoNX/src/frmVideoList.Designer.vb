<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVideoList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVideoList))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1_0 = New System.Windows.Forms.GroupBox()
        Me.Button2_000 = New System.Windows.Forms.Button()
        Me.Button1_000 = New System.Windows.Forms.Button()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.TextBox1_0 = New System.Windows.Forms.TextBox()
        Me.PictureBox2_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1_000 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SelBtn = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.StopBtn = New System.Windows.Forms.Button()
        Me.KeywordBtn = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsHelp = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.OpeBtn = New System.Windows.Forms.Button()
        Me.wmp = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox1_0.SuspendLayout()
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox1_0)
        Me.Panel1.Location = New System.Drawing.Point(706, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 627)
        Me.Panel1.TabIndex = 4
        '
        'GroupBox1_0
        '
        Me.GroupBox1_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1_0.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1_0.Controls.Add(Me.Button2_000)
        Me.GroupBox1_0.Controls.Add(Me.Button1_000)
        Me.GroupBox1_0.Controls.Add(Me.Label1_0)
        Me.GroupBox1_0.Controls.Add(Me.TextBox1_0)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox2_000)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox3_000)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox1_000)
        Me.GroupBox1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1_0.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1_0.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox1_0.Name = "GroupBox1_0"
        Me.GroupBox1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1_0.Size = New System.Drawing.Size(429, 132)
        Me.GroupBox1_0.TabIndex = 15
        Me.GroupBox1_0.TabStop = False
        Me.GroupBox1_0.Text = "GroupBox1"
        '
        'Button2_000
        '
        Me.Button2_000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2_000.Image = CType(resources.GetObject("Button2_000.Image"), System.Drawing.Image)
        Me.Button2_000.Location = New System.Drawing.Point(11, 54)
        Me.Button2_000.Name = "Button2_000"
        Me.Button2_000.Size = New System.Drawing.Size(24, 24)
        Me.Button2_000.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.Button2_000, "動画情報を削除する")
        Me.Button2_000.UseVisualStyleBackColor = True
        '
        'Button1_000
        '
        Me.Button1_000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_000.Image = CType(resources.GetObject("Button1_000.Image"), System.Drawing.Image)
        Me.Button1_000.Location = New System.Drawing.Point(11, 30)
        Me.Button1_000.Name = "Button1_000"
        Me.Button1_000.Size = New System.Drawing.Size(24, 24)
        Me.Button1_000.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button1_000, "動画情報を修正する")
        Me.Button1_000.UseVisualStyleBackColor = True
        '
        'Label1_0
        '
        Me.Label1_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1_0.AutoEllipsis = True
        Me.Label1_0.ForeColor = System.Drawing.Color.Black
        Me.Label1_0.Location = New System.Drawing.Point(198, 25)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(213, 15)
        Me.Label1_0.TabIndex = 14
        Me.Label1_0.Text = "Label1"
        '
        'TextBox1_0
        '
        Me.TextBox1_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1_0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox1_0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1_0.ForeColor = System.Drawing.Color.Black
        Me.TextBox1_0.Location = New System.Drawing.Point(199, 45)
        Me.TextBox1_0.Multiline = True
        Me.TextBox1_0.Name = "TextBox1_0"
        Me.TextBox1_0.ReadOnly = True
        Me.TextBox1_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1_0.ShortcutsEnabled = False
        Me.TextBox1_0.Size = New System.Drawing.Size(220, 70)
        Me.TextBox1_0.TabIndex = 8
        Me.TextBox1_0.TabStop = False
        Me.TextBox1_0.Text = "TextBox1"
        '
        'PictureBox2_000
        '
        Me.PictureBox2_000.BackgroundImage = CType(resources.GetObject("PictureBox2_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2_000.Location = New System.Drawing.Point(171, 33)
        Me.PictureBox2_000.Name = "PictureBox2_000"
        Me.PictureBox2_000.Size = New System.Drawing.Size(4, 38)
        Me.PictureBox2_000.TabIndex = 7
        Me.PictureBox2_000.TabStop = False
        '
        'PictureBox3_000
        '
        Me.PictureBox3_000.BackgroundImage = CType(resources.GetObject("PictureBox3_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3_000.Location = New System.Drawing.Point(48, 118)
        Me.PictureBox3_000.Name = "PictureBox3_000"
        Me.PictureBox3_000.Size = New System.Drawing.Size(38, 4)
        Me.PictureBox3_000.TabIndex = 6
        Me.PictureBox3_000.TabStop = False
        '
        'PictureBox1_000
        '
        Me.PictureBox1_000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1_000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1_000.Location = New System.Drawing.Point(44, 28)
        Me.PictureBox1_000.Name = "PictureBox1_000"
        Me.PictureBox1_000.Size = New System.Drawing.Size(123, 87)
        Me.PictureBox1_000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1_000.TabIndex = 0
        Me.PictureBox1_000.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.tsLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 690)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1159, 28)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripStatusLabel2.Margin = New System.Windows.Forms.Padding(30, 3, 0, 2)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(66, 23)
        Me.ToolStripStatusLabel2.Text = "[Esc]閉じる"
        '
        'tsLabel1
        '
        Me.tsLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel1.ForeColor = System.Drawing.Color.Black
        Me.tsLabel1.Margin = New System.Windows.Forms.Padding(50, 3, 0, 2)
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(56, 23)
        Me.tsLabel1.Text = "tsLabel1"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'SelBtn
        '
        Me.SelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelBtn.Image = CType(resources.GetObject("SelBtn.Image"), System.Drawing.Image)
        Me.SelBtn.Location = New System.Drawing.Point(294, 58)
        Me.SelBtn.Name = "SelBtn"
        Me.SelBtn.Size = New System.Drawing.Size(70, 28)
        Me.SelBtn.TabIndex = 12
        Me.SelBtn.Text = "選択"
        Me.SelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.SelBtn, "新たに取り込む動画ファイルを選択する")
        Me.SelBtn.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.BackColor = System.Drawing.Color.White
        Me.TrackBar1.LargeChange = 10
        Me.TrackBar1.Location = New System.Drawing.Point(94, 341)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(200, 24)
        Me.TrackBar1.TabIndex = 16
        Me.TrackBar1.TabStop = False
        Me.TrackBar1.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.TrackBar1, "スライダーを動かして再生位置を変更できる")
        '
        'StopBtn
        '
        Me.StopBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StopBtn.Image = CType(resources.GetObject("StopBtn.Image"), System.Drawing.Image)
        Me.StopBtn.Location = New System.Drawing.Point(62, 342)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(26, 23)
        Me.StopBtn.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.StopBtn, "動画の再生を停止する")
        Me.StopBtn.UseVisualStyleBackColor = True
        '
        'KeywordBtn
        '
        Me.KeywordBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KeywordBtn.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KeywordBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeywordBtn.Image = CType(resources.GetObject("KeywordBtn.Image"), System.Drawing.Image)
        Me.KeywordBtn.Location = New System.Drawing.Point(112, 162)
        Me.KeywordBtn.Name = "KeywordBtn"
        Me.KeywordBtn.Size = New System.Drawing.Size(100, 30)
        Me.KeywordBtn.TabIndex = 23
        Me.KeywordBtn.Text = "キーワード登録"
        Me.KeywordBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.KeywordBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.KeywordBtn, "キーワードを登録するウィンドウを開く")
        Me.KeywordBtn.UseVisualStyleBackColor = True
        '
        'SaveBtn
        '
        Me.SaveBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveBtn.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SaveBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveBtn.Image = CType(resources.GetObject("SaveBtn.Image"), System.Drawing.Image)
        Me.SaveBtn.Location = New System.Drawing.Point(93, 388)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(110, 30)
        Me.SaveBtn.TabIndex = 22
        Me.SaveBtn.Text = " 登 録"
        Me.SaveBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.SaveBtn, "動画の情報を登録する")
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelBtn.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelBtn.Image = CType(resources.GetObject("CancelBtn.Image"), System.Drawing.Image)
        Me.CancelBtn.Location = New System.Drawing.Point(206, 388)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(110, 30)
        Me.CancelBtn.TabIndex = 21
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.CancelBtn, "動画の取り込みをキャンセルする")
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.KeywordBtn)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox4.Location = New System.Drawing.Point(375, 212)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(294, 200)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "キーワード（ｸﾘｯｸするとｺﾒﾝﾄに追加）"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 18)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(282, 140)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsClose, Me.ToolStripSeparator1, Me.tsSave, Me.ToolStripSeparator2, Me.tsHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1159, 28)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsClose
        '
        Me.tsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsClose.Image = CType(resources.GetObject("tsClose.Image"), System.Drawing.Image)
        Me.tsClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsClose.Margin = New System.Windows.Forms.Padding(20, 1, 5, 2)
        Me.tsClose.Name = "tsClose"
        Me.tsClose.Size = New System.Drawing.Size(23, 25)
        Me.tsClose.ToolTipText = "ウィンドウを閉じる"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 25)
        Me.tsSave.ToolTipText = "保存してウィンドウを閉じる"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHelp.Image = CType(resources.GetObject("tsHelp.Image"), System.Drawing.Image)
        Me.tsHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHelp.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Size = New System.Drawing.Size(23, 25)
        Me.tsHelp.ToolTipText = "操作説明書を開く"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 28)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(1159, 35)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 18
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(554, 30)
        Me.ToolStripStatusLabel1.Text = "動画に関する情報を記録します。動画ファイルは、取り込むのではなく､原ファイルをリンクし" &
    "ます。"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(416, 30)
        Me.ToolStripStatusLabel3.Text = "選択、修正、削除のいずれかのボタンをクリックして処理を始めて下さい。"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.SaveBtn)
        Me.GroupBox2.Controls.Add(Me.CancelBtn)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.OpeBtn)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.StopBtn)
        Me.GroupBox2.Controls.Add(Me.wmp)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.SelBtn)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(13, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(687, 430)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "動画取り込み域（新規、及び修正用）"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(375, 55)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(305, 152)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "タイトル＆コメント"
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox3.Location = New System.Drawing.Point(12, 53)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(280, 88)
        Me.TextBox3.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox2.Location = New System.Drawing.Point(12, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(265, 25)
        Me.TextBox2.TabIndex = 1
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(313, 341)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(47, 26)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 18
        Me.PictureBox4.TabStop = False
        '
        'OpeBtn
        '
        Me.OpeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OpeBtn.Image = CType(resources.GetObject("OpeBtn.Image"), System.Drawing.Image)
        Me.OpeBtn.Location = New System.Drawing.Point(33, 342)
        Me.OpeBtn.Name = "OpeBtn"
        Me.OpeBtn.Size = New System.Drawing.Size(27, 23)
        Me.OpeBtn.TabIndex = 17
        Me.OpeBtn.UseVisualStyleBackColor = True
        '
        'wmp
        '
        Me.wmp.Enabled = True
        Me.wmp.Location = New System.Drawing.Point(19, 89)
        Me.wmp.Name = "wmp"
        Me.wmp.OcxState = CType(resources.GetObject("wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmp.Size = New System.Drawing.Size(345, 242)
        Me.wmp.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(273, 22)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "動画ファイル、動画のタイトル、及びコメント（説明）を入力できます。"
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'frmVideoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1159, 718)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVideoList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "動画情報の記録"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1_0.ResumeLayout(False)
        Me.GroupBox1_0.PerformLayout()
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents StatusStrip1 As StatusStrip
    Public WithEvents GroupBox1_0 As GroupBox
    Friend WithEvents PictureBox2_000 As PictureBox
    Friend WithEvents PictureBox3_000 As PictureBox
    Friend WithEvents PictureBox1_000 As PictureBox
    Friend WithEvents tsLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1_0 As Label
    Friend WithEvents TextBox1_0 As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsClose As ToolStripButton
    Friend WithEvents tsSave As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents SelBtn As Button
    Friend WithEvents wmp As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents OpeBtn As Button
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents StopBtn As Button
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents KeywordBtn As Button
    Friend WithEvents SaveBtn As Button
    Friend WithEvents CancelBtn As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer2 As Timer
    Friend WithEvents Button2_000 As Button
    Friend WithEvents Button1_000 As Button
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents tsHelp As ToolStripButton
End Class
