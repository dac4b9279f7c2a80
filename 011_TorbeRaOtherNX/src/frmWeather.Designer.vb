<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeather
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWeather))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture1_29 = New System.Windows.Forms.PictureBox()
        Me.Picture1_28 = New System.Windows.Forms.PictureBox()
        Me.Picture1_27 = New System.Windows.Forms.PictureBox()
        Me.Picture1_26 = New System.Windows.Forms.PictureBox()
        Me.Picture1_25 = New System.Windows.Forms.PictureBox()
        Me.Picture1_24 = New System.Windows.Forms.PictureBox()
        Me.Picture1_11 = New System.Windows.Forms.PictureBox()
        Me.Picture1_10 = New System.Windows.Forms.PictureBox()
        Me.Picture1_9 = New System.Windows.Forms.PictureBox()
        Me.Picture1_23 = New System.Windows.Forms.PictureBox()
        Me.Picture1_22 = New System.Windows.Forms.PictureBox()
        Me.Picture1_21 = New System.Windows.Forms.PictureBox()
        Me.Picture1_20 = New System.Windows.Forms.PictureBox()
        Me.Picture1_8 = New System.Windows.Forms.PictureBox()
        Me.Picture1_7 = New System.Windows.Forms.PictureBox()
        Me.Picture1_6 = New System.Windows.Forms.PictureBox()
        Me.Picture1_5 = New System.Windows.Forms.PictureBox()
        Me.Picture1_4 = New System.Windows.Forms.PictureBox()
        Me.Picture1_3 = New System.Windows.Forms.PictureBox()
        Me.Picture1_2 = New System.Windows.Forms.PictureBox()
        Me.Picture1_1 = New System.Windows.Forms.PictureBox()
        Me.Picture1_0 = New System.Windows.Forms.PictureBox()
        Me.Picture1_19 = New System.Windows.Forms.PictureBox()
        Me.Picture1_18 = New System.Windows.Forms.PictureBox()
        Me.Picture1_17 = New System.Windows.Forms.PictureBox()
        Me.Picture1_16 = New System.Windows.Forms.PictureBox()
        Me.Picture1_15 = New System.Windows.Forms.PictureBox()
        Me.Picture1_14 = New System.Windows.Forms.PictureBox()
        Me.Picture1_13 = New System.Windows.Forms.PictureBox()
        Me.Picture1_12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsClose = New System.Windows.Forms.ToolStripButton()
        Me.TsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsNext = New System.Windows.Forms.ToolStripButton()
        Me.TsBack = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsWeatherList = New System.Windows.Forms.ToolStripButton()
        Me.TsTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.Picture1_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(481, 72)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "お天気と気温を記録することができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1)最低気温、最高気温、コメント、及びお天気マークを記録するこ" & _
    "とができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2)最低気温・最高気温、コメント、及びお天気マークの入力は任意です" & _
    "。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(3)最低気温と最高気温に入力できる値の範囲は環境設定ダイアログから指定できま" & _
    "す。"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Picture1_29
        '
        Me.Picture1_29.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_29.Image = CType(resources.GetObject("Picture1_29.Image"), System.Drawing.Image)
        Me.Picture1_29.InitialImage = CType(resources.GetObject("Picture1_29.InitialImage"), System.Drawing.Image)
        Me.Picture1_29.Location = New System.Drawing.Point(372, 212)
        Me.Picture1_29.Name = "Picture1_29"
        Me.Picture1_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_29.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_29.TabIndex = 67
        Me.Picture1_29.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_29, "雪時々雨")
        '
        'Picture1_28
        '
        Me.Picture1_28.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_28.Image = CType(resources.GetObject("Picture1_28.Image"), System.Drawing.Image)
        Me.Picture1_28.Location = New System.Drawing.Point(372, 140)
        Me.Picture1_28.Name = "Picture1_28"
        Me.Picture1_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_28.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_28.TabIndex = 66
        Me.Picture1_28.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_28, "雪時々曇り")
        '
        'Picture1_27
        '
        Me.Picture1_27.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_27.Image = CType(resources.GetObject("Picture1_27.Image"), System.Drawing.Image)
        Me.Picture1_27.Location = New System.Drawing.Point(372, 68)
        Me.Picture1_27.Name = "Picture1_27"
        Me.Picture1_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_27.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_27.TabIndex = 65
        Me.Picture1_27.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_27, "雪時々晴れ")
        '
        'Picture1_26
        '
        Me.Picture1_26.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_26.Image = CType(resources.GetObject("Picture1_26.Image"), System.Drawing.Image)
        Me.Picture1_26.InitialImage = CType(resources.GetObject("Picture1_26.InitialImage"), System.Drawing.Image)
        Me.Picture1_26.Location = New System.Drawing.Point(299, 212)
        Me.Picture1_26.Name = "Picture1_26"
        Me.Picture1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_26.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_26.TabIndex = 64
        Me.Picture1_26.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_26, "雨時々曇り")
        '
        'Picture1_25
        '
        Me.Picture1_25.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_25.Image = CType(resources.GetObject("Picture1_25.Image"), System.Drawing.Image)
        Me.Picture1_25.Location = New System.Drawing.Point(299, 140)
        Me.Picture1_25.Name = "Picture1_25"
        Me.Picture1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_25.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_25.TabIndex = 63
        Me.Picture1_25.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_25, "雨時々晴れ")
        '
        'Picture1_24
        '
        Me.Picture1_24.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_24.Image = CType(resources.GetObject("Picture1_24.Image"), System.Drawing.Image)
        Me.Picture1_24.Location = New System.Drawing.Point(300, 68)
        Me.Picture1_24.Name = "Picture1_24"
        Me.Picture1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_24.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_24.TabIndex = 62
        Me.Picture1_24.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_24, "曇り時々晴れ")
        '
        'Picture1_11
        '
        Me.Picture1_11.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_11.Image = CType(resources.GetObject("Picture1_11.Image"), System.Drawing.Image)
        Me.Picture1_11.InitialImage = CType(resources.GetObject("Picture1_11.InitialImage"), System.Drawing.Image)
        Me.Picture1_11.Location = New System.Drawing.Point(228, 212)
        Me.Picture1_11.Name = "Picture1_11"
        Me.Picture1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_11.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_11.TabIndex = 61
        Me.Picture1_11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_11, "雨時々雪")
        '
        'Picture1_10
        '
        Me.Picture1_10.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_10.Image = CType(resources.GetObject("Picture1_10.Image"), System.Drawing.Image)
        Me.Picture1_10.Location = New System.Drawing.Point(228, 140)
        Me.Picture1_10.Name = "Picture1_10"
        Me.Picture1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_10.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_10.TabIndex = 60
        Me.Picture1_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_10, "曇り時々雪")
        '
        'Picture1_9
        '
        Me.Picture1_9.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_9.Image = CType(resources.GetObject("Picture1_9.Image"), System.Drawing.Image)
        Me.Picture1_9.Location = New System.Drawing.Point(228, 68)
        Me.Picture1_9.Name = "Picture1_9"
        Me.Picture1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_9.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_9.TabIndex = 59
        Me.Picture1_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_9, "曇り時々雨")
        '
        'Picture1_23
        '
        Me.Picture1_23.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_23.Image = CType(resources.GetObject("Picture1_23.Image"), System.Drawing.Image)
        Me.Picture1_23.InitialImage = CType(resources.GetObject("Picture1_23.InitialImage"), System.Drawing.Image)
        Me.Picture1_23.Location = New System.Drawing.Point(660, 212)
        Me.Picture1_23.Name = "Picture1_23"
        Me.Picture1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_23.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_23.TabIndex = 58
        Me.Picture1_23.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_23, "雪のち雨")
        '
        'Picture1_22
        '
        Me.Picture1_22.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_22.Image = CType(resources.GetObject("Picture1_22.Image"), System.Drawing.Image)
        Me.Picture1_22.InitialImage = CType(resources.GetObject("Picture1_22.InitialImage"), System.Drawing.Image)
        Me.Picture1_22.Location = New System.Drawing.Point(660, 140)
        Me.Picture1_22.Name = "Picture1_22"
        Me.Picture1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_22.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_22.TabIndex = 57
        Me.Picture1_22.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_22, "雪のち晴れ")
        '
        'Picture1_21
        '
        Me.Picture1_21.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_21.Image = CType(resources.GetObject("Picture1_21.Image"), System.Drawing.Image)
        Me.Picture1_21.Location = New System.Drawing.Point(660, 68)
        Me.Picture1_21.Name = "Picture1_21"
        Me.Picture1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_21.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_21.TabIndex = 56
        Me.Picture1_21.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_21, "雪のち曇り")
        '
        'Picture1_20
        '
        Me.Picture1_20.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_20.Image = CType(resources.GetObject("Picture1_20.Image"), System.Drawing.Image)
        Me.Picture1_20.InitialImage = CType(resources.GetObject("Picture1_20.InitialImage"), System.Drawing.Image)
        Me.Picture1_20.Location = New System.Drawing.Point(588, 212)
        Me.Picture1_20.Name = "Picture1_20"
        Me.Picture1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_20.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_20.TabIndex = 55
        Me.Picture1_20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_20, "雨のち雪")
        '
        'Picture1_8
        '
        Me.Picture1_8.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_8.Image = CType(resources.GetObject("Picture1_8.Image"), System.Drawing.Image)
        Me.Picture1_8.InitialImage = CType(resources.GetObject("Picture1_8.InitialImage"), System.Drawing.Image)
        Me.Picture1_8.Location = New System.Drawing.Point(156, 212)
        Me.Picture1_8.Name = "Picture1_8"
        Me.Picture1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_8.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_8.TabIndex = 46
        Me.Picture1_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_8, "晴れ時々雪")
        '
        'Picture1_7
        '
        Me.Picture1_7.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_7.Image = CType(resources.GetObject("Picture1_7.Image"), System.Drawing.Image)
        Me.Picture1_7.Location = New System.Drawing.Point(156, 140)
        Me.Picture1_7.Name = "Picture1_7"
        Me.Picture1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_7.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_7.TabIndex = 45
        Me.Picture1_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_7, "晴れ時々雨")
        '
        'Picture1_6
        '
        Me.Picture1_6.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_6.Image = CType(resources.GetObject("Picture1_6.Image"), System.Drawing.Image)
        Me.Picture1_6.Location = New System.Drawing.Point(156, 68)
        Me.Picture1_6.Name = "Picture1_6"
        Me.Picture1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_6.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_6.TabIndex = 44
        Me.Picture1_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_6, "晴れ時々曇り")
        '
        'Picture1_5
        '
        Me.Picture1_5.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_5.Image = CType(resources.GetObject("Picture1_5.Image"), System.Drawing.Image)
        Me.Picture1_5.InitialImage = CType(resources.GetObject("Picture1_5.InitialImage"), System.Drawing.Image)
        Me.Picture1_5.Location = New System.Drawing.Point(84, 212)
        Me.Picture1_5.Name = "Picture1_5"
        Me.Picture1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_5.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_5.TabIndex = 41
        Me.Picture1_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_5, "雪降り")
        '
        'Picture1_4
        '
        Me.Picture1_4.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_4.Image = CType(resources.GetObject("Picture1_4.Image"), System.Drawing.Image)
        Me.Picture1_4.Location = New System.Drawing.Point(84, 140)
        Me.Picture1_4.Name = "Picture1_4"
        Me.Picture1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_4.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_4.TabIndex = 40
        Me.Picture1_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_4, "雨降り")
        '
        'Picture1_3
        '
        Me.Picture1_3.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_3.Image = CType(resources.GetObject("Picture1_3.Image"), System.Drawing.Image)
        Me.Picture1_3.Location = New System.Drawing.Point(84, 68)
        Me.Picture1_3.Name = "Picture1_3"
        Me.Picture1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_3.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_3.TabIndex = 39
        Me.Picture1_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_3, "小雨")
        '
        'Picture1_2
        '
        Me.Picture1_2.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_2.Image = CType(resources.GetObject("Picture1_2.Image"), System.Drawing.Image)
        Me.Picture1_2.InitialImage = CType(resources.GetObject("Picture1_2.InitialImage"), System.Drawing.Image)
        Me.Picture1_2.Location = New System.Drawing.Point(12, 212)
        Me.Picture1_2.Name = "Picture1_2"
        Me.Picture1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_2.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_2.TabIndex = 38
        Me.Picture1_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_2, "曇り")
        '
        'Picture1_1
        '
        Me.Picture1_1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_1.Image = CType(resources.GetObject("Picture1_1.Image"), System.Drawing.Image)
        Me.Picture1_1.InitialImage = CType(resources.GetObject("Picture1_1.InitialImage"), System.Drawing.Image)
        Me.Picture1_1.Location = New System.Drawing.Point(12, 140)
        Me.Picture1_1.Name = "Picture1_1"
        Me.Picture1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_1.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_1.TabIndex = 37
        Me.Picture1_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_1, "晴れ")
        '
        'Picture1_0
        '
        Me.Picture1_0.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_0.Image = CType(resources.GetObject("Picture1_0.Image"), System.Drawing.Image)
        Me.Picture1_0.Location = New System.Drawing.Point(12, 68)
        Me.Picture1_0.Name = "Picture1_0"
        Me.Picture1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_0.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_0.TabIndex = 36
        Me.Picture1_0.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_0, "快晴")
        '
        'Picture1_19
        '
        Me.Picture1_19.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_19.Image = CType(resources.GetObject("Picture1_19.Image"), System.Drawing.Image)
        Me.Picture1_19.Location = New System.Drawing.Point(588, 140)
        Me.Picture1_19.Name = "Picture1_19"
        Me.Picture1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_19.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_19.TabIndex = 54
        Me.Picture1_19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_19, "雨のち晴れ")
        '
        'Picture1_18
        '
        Me.Picture1_18.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_18.Image = CType(resources.GetObject("Picture1_18.Image"), System.Drawing.Image)
        Me.Picture1_18.Location = New System.Drawing.Point(588, 68)
        Me.Picture1_18.Name = "Picture1_18"
        Me.Picture1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_18.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_18.TabIndex = 53
        Me.Picture1_18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_18, "雨のち曇り")
        '
        'Picture1_17
        '
        Me.Picture1_17.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_17.Image = CType(resources.GetObject("Picture1_17.Image"), System.Drawing.Image)
        Me.Picture1_17.InitialImage = CType(resources.GetObject("Picture1_17.InitialImage"), System.Drawing.Image)
        Me.Picture1_17.Location = New System.Drawing.Point(516, 212)
        Me.Picture1_17.Name = "Picture1_17"
        Me.Picture1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_17.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_17.TabIndex = 52
        Me.Picture1_17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_17, "曇りのち雪")
        '
        'Picture1_16
        '
        Me.Picture1_16.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_16.Image = CType(resources.GetObject("Picture1_16.Image"), System.Drawing.Image)
        Me.Picture1_16.Location = New System.Drawing.Point(516, 140)
        Me.Picture1_16.Name = "Picture1_16"
        Me.Picture1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_16.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_16.TabIndex = 51
        Me.Picture1_16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_16, "曇りのち雨")
        '
        'Picture1_15
        '
        Me.Picture1_15.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_15.Image = CType(resources.GetObject("Picture1_15.Image"), System.Drawing.Image)
        Me.Picture1_15.Location = New System.Drawing.Point(516, 68)
        Me.Picture1_15.Name = "Picture1_15"
        Me.Picture1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_15.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_15.TabIndex = 50
        Me.Picture1_15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_15, "曇りのち晴れ")
        '
        'Picture1_14
        '
        Me.Picture1_14.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_14.Image = CType(resources.GetObject("Picture1_14.Image"), System.Drawing.Image)
        Me.Picture1_14.InitialImage = CType(resources.GetObject("Picture1_14.InitialImage"), System.Drawing.Image)
        Me.Picture1_14.Location = New System.Drawing.Point(444, 212)
        Me.Picture1_14.Name = "Picture1_14"
        Me.Picture1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_14.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_14.TabIndex = 49
        Me.Picture1_14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_14, "晴れのち雪")
        '
        'Picture1_13
        '
        Me.Picture1_13.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_13.Image = CType(resources.GetObject("Picture1_13.Image"), System.Drawing.Image)
        Me.Picture1_13.Location = New System.Drawing.Point(444, 140)
        Me.Picture1_13.Name = "Picture1_13"
        Me.Picture1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_13.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_13.TabIndex = 48
        Me.Picture1_13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_13, "晴れのち雨")
        '
        'Picture1_12
        '
        Me.Picture1_12.BackColor = System.Drawing.Color.Transparent
        Me.Picture1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1_12.Image = CType(resources.GetObject("Picture1_12.Image"), System.Drawing.Image)
        Me.Picture1_12.Location = New System.Drawing.Point(444, 68)
        Me.Picture1_12.Name = "Picture1_12"
        Me.Picture1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1_12.Size = New System.Drawing.Size(66, 66)
        Me.Picture1_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1_12.TabIndex = 47
        Me.Picture1_12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1_12, "晴れのち曇り")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(497, 387)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 69
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 18)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "最低気温"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(159, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 18)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "最高気温"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(84, 31)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(60, 26)
        Me.ComboBox1.TabIndex = 1
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(218, 32)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(60, 26)
        Me.ComboBox2.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Picture1_0)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Picture1_12)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Picture1_13)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Picture1_14)
        Me.GroupBox1.Controls.Add(Me.Picture1_15)
        Me.GroupBox1.Controls.Add(Me.Picture1_16)
        Me.GroupBox1.Controls.Add(Me.Picture1_17)
        Me.GroupBox1.Controls.Add(Me.Picture1_18)
        Me.GroupBox1.Controls.Add(Me.Picture1_29)
        Me.GroupBox1.Controls.Add(Me.Picture1_19)
        Me.GroupBox1.Controls.Add(Me.Picture1_28)
        Me.GroupBox1.Controls.Add(Me.Picture1_1)
        Me.GroupBox1.Controls.Add(Me.Picture1_27)
        Me.GroupBox1.Controls.Add(Me.Picture1_2)
        Me.GroupBox1.Controls.Add(Me.Picture1_26)
        Me.GroupBox1.Controls.Add(Me.Picture1_3)
        Me.GroupBox1.Controls.Add(Me.Picture1_25)
        Me.GroupBox1.Controls.Add(Me.Picture1_4)
        Me.GroupBox1.Controls.Add(Me.Picture1_24)
        Me.GroupBox1.Controls.Add(Me.Picture1_5)
        Me.GroupBox1.Controls.Add(Me.Picture1_11)
        Me.GroupBox1.Controls.Add(Me.Picture1_6)
        Me.GroupBox1.Controls.Add(Me.Picture1_10)
        Me.GroupBox1.Controls.Add(Me.Picture1_7)
        Me.GroupBox1.Controls.Add(Me.Picture1_9)
        Me.GroupBox1.Controls.Add(Me.Picture1_8)
        Me.GroupBox1.Controls.Add(Me.Picture1_23)
        Me.GroupBox1.Controls.Add(Me.Picture1_20)
        Me.GroupBox1.Controls.Add(Me.Picture1_22)
        Me.GroupBox1.Controls.Add(Me.Picture1_21)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(46, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(740, 290)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1.Location = New System.Drawing.Point(424, 31)
        Me.TextBox1.MaxLength = 30
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 27)
        Me.TextBox1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(298, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 18)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "コメント（30字以内）"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(30, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(768, 85)
        Me.Panel1.TabIndex = 76
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsClose, Me.TsSave, Me.ToolStripSeparator1, Me.TsClear, Me.ToolStripSeparator2, Me.TsNext, Me.TsBack, Me.ToolStripSeparator3, Me.TsWeatherList, Me.TsTool, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 380)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 30)
        Me.ToolStrip1.TabIndex = 78
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsClose
        '
        Me.TsClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsClose.Image = CType(resources.GetObject("TsClose.Image"), System.Drawing.Image)
        Me.TsClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsClose.Margin = New System.Windows.Forms.Padding(0, 1, 80, 2)
        Me.TsClose.Name = "TsClose"
        Me.TsClose.Size = New System.Drawing.Size(23, 27)
        '
        'TsSave
        '
        Me.TsSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSave.Image = CType(resources.GetObject("TsSave.Image"), System.Drawing.Image)
        Me.TsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSave.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.TsSave.Name = "TsSave"
        Me.TsSave.Size = New System.Drawing.Size(23, 27)
        Me.TsSave.ToolTipText = "保存する"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'TsClear
        '
        Me.TsClear.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsClear.Image = CType(resources.GetObject("TsClear.Image"), System.Drawing.Image)
        Me.TsClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsClear.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.TsClear.Name = "TsClear"
        Me.TsClear.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'TsNext
        '
        Me.TsNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNext.Image = CType(resources.GetObject("TsNext.Image"), System.Drawing.Image)
        Me.TsNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNext.Name = "TsNext"
        Me.TsNext.Size = New System.Drawing.Size(23, 27)
        '
        'TsBack
        '
        Me.TsBack.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBack.BackColor = System.Drawing.Color.Transparent
        Me.TsBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBack.Image = CType(resources.GetObject("TsBack.Image"), System.Drawing.Image)
        Me.TsBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBack.Name = "TsBack"
        Me.TsBack.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 30)
        '
        'TsWeatherList
        '
        Me.TsWeatherList.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsWeatherList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsWeatherList.Image = CType(resources.GetObject("TsWeatherList.Image"), System.Drawing.Image)
        Me.TsWeatherList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsWeatherList.Margin = New System.Windows.Forms.Padding(0, 1, 3, 2)
        Me.TsWeatherList.Name = "TsWeatherList"
        Me.TsWeatherList.Size = New System.Drawing.Size(23, 27)
        '
        'TsTool
        '
        Me.TsTool.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTool.Image = CType(resources.GetObject("TsTool.Image"), System.Drawing.Image)
        Me.TsTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTool.Name = "TsTool"
        Me.TsTool.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(293, 27)
        Me.ToolStripLabel1.Text = "[Esc]閉じる   [Shift+Enter]保存   [↓]前日へ  [↑]翌日へ"
        '
        'frmWeather
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(800, 410)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWeather"
        Me.ShowInTaskbar = False
        CType(Me.Picture1_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Picture1_29 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_28 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_27 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_26 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_25 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_24 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_11 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_10 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_9 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_23 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_22 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_21 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_20 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_8 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_7 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_6 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_5 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_4 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_3 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_1 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_0 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_19 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_18 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_17 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_16 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_15 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_14 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_13 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1_12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TsNext As ToolStripButton
    Friend WithEvents TsBack As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents TsWeatherList As ToolStripButton
End Class
