Imports TALNOREL_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox3_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1_000 = New System.Windows.Forms.PictureBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsToOriginal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTo90 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSlideStop = New System.Windows.Forms.ToolStripButton()
        Me.tsSlide = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsOnePoint = New System.Windows.Forms.ToolStripButton()
        Me.tsLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SsLabel0 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel16 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.Controls.Add(Me.PictureBox3_000)
        Me.Panel2.Controls.Add(Me.PictureBox2_000)
        Me.Panel2.Controls.Add(Me.PictureBox1_000)
        Me.Panel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.Location = New System.Drawing.Point(916, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(137, 496)
        Me.Panel2.TabIndex = 15
        '
        'PictureBox3_000
        '
        Me.PictureBox3_000.BackgroundImage = CType(resources.GetObject("PictureBox3_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3_000.Location = New System.Drawing.Point(37, 60)
        Me.PictureBox3_000.Name = "PictureBox3_000"
        Me.PictureBox3_000.Size = New System.Drawing.Size(38, 5)
        Me.PictureBox3_000.TabIndex = 13
        Me.PictureBox3_000.TabStop = False
        '
        'PictureBox2_000
        '
        Me.PictureBox2_000.BackgroundImage = CType(resources.GetObject("PictureBox2_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2_000.Location = New System.Drawing.Point(94, 20)
        Me.PictureBox2_000.Name = "PictureBox2_000"
        Me.PictureBox2_000.Size = New System.Drawing.Size(5, 38)
        Me.PictureBox2_000.TabIndex = 12
        Me.PictureBox2_000.TabStop = False
        '
        'PictureBox1_000
        '
        Me.PictureBox1_000.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1_000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1_000.Location = New System.Drawing.Point(12, 6)
        Me.PictureBox1_000.Name = "PictureBox1_000"
        Me.PictureBox1_000.Size = New System.Drawing.Size(72, 54)
        Me.PictureBox1_000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1_000.TabIndex = 11
        Me.PictureBox1_000.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(916, 466)
        Me.Panel1.TabIndex = 12
        Me.Panel1.TabStop = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(570, 385)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Label2.Size = New System.Drawing.Size(99, 26)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Label2"
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(12, 248)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 60)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 6
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "戻る")
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(887, 248)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 60)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 7
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "進む")
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Gray
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox6.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox6.Size = New System.Drawing.Size(99, 103)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightGray
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.tsToOriginal, Me.ToolStripSeparator2, Me.tsTo90, Me.ToolStripSeparator4, Me.tsSlideStop, Me.tsSlide, Me.ToolStripSeparator5, Me.tsPrint, Me.ToolStripSeparator6, Me.tsTool, Me.ToolStripLabel1, Me.tsOnePoint, Me.tsLabel8, Me.tsLabel7, Me.tsLabel1, Me.tsLabel2, Me.tsLabel3, Me.tsLabel4, Me.tsLabel5, Me.tsLabel6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 522)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1053, 40)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsExit
        '
        Me.tsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsExit.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'tsToOriginal
        '
        Me.tsToOriginal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsToOriginal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsToOriginal.Image = CType(resources.GetObject("tsToOriginal.Image"), System.Drawing.Image)
        Me.tsToOriginal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsToOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsToOriginal.Name = "tsToOriginal"
        Me.tsToOriginal.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsToOriginal.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'tsTo90
        '
        Me.tsTo90.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTo90.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTo90.Image = CType(resources.GetObject("tsTo90.Image"), System.Drawing.Image)
        Me.tsTo90.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTo90.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTo90.Name = "tsTo90"
        Me.tsTo90.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsTo90.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'tsSlideStop
        '
        Me.tsSlideStop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSlideStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlideStop.Image = CType(resources.GetObject("tsSlideStop.Image"), System.Drawing.Image)
        Me.tsSlideStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSlideStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlideStop.Name = "tsSlideStop"
        Me.tsSlideStop.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsSlideStop.Size = New System.Drawing.Size(30, 37)
        '
        'tsSlide
        '
        Me.tsSlide.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSlide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlide.Image = CType(resources.GetObject("tsSlide.Image"), System.Drawing.Image)
        Me.tsSlide.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSlide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlide.Name = "tsSlide"
        Me.tsSlide.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsSlide.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
        '
        'tsPrint
        '
        Me.tsPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPrint.Image = CType(resources.GetObject("tsPrint.Image"), System.Drawing.Image)
        Me.tsPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPrint.Name = "tsPrint"
        Me.tsPrint.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsPrint.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
        '
        'tsTool
        '
        Me.tsTool.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTool.Image = CType(resources.GetObject("tsTool.Image"), System.Drawing.Image)
        Me.tsTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTool.Name = "tsTool"
        Me.tsTool.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tsTool.Size = New System.Drawing.Size(30, 37)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(10, 24)
        '
        'tsOnePoint
        '
        Me.tsOnePoint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsOnePoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOnePoint.Image = CType(resources.GetObject("tsOnePoint.Image"), System.Drawing.Image)
        Me.tsOnePoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsOnePoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOnePoint.Name = "tsOnePoint"
        Me.tsOnePoint.Size = New System.Drawing.Size(23, 37)
        '
        'tsLabel8
        '
        Me.tsLabel8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsLabel8.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel8.ForeColor = System.Drawing.Color.Red
        Me.tsLabel8.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.tsLabel8.Name = "tsLabel8"
        Me.tsLabel8.Size = New System.Drawing.Size(74, 37)
        Me.tsLabel8.Text = "tsLabel8"
        '
        'tsLabel7
        '
        Me.tsLabel7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel7.ForeColor = System.Drawing.Color.Black
        Me.tsLabel7.Margin = New System.Windows.Forms.Padding(10, 5, 10, 2)
        Me.tsLabel7.Name = "tsLabel7"
        Me.tsLabel7.Size = New System.Drawing.Size(207, 33)
        Me.tsLabel7.Text = "[Esc]閉じる [←]前に戻る [→]次へ進む"
        '
        'tsLabel1
        '
        Me.tsLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsLabel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel1.ForeColor = System.Drawing.Color.Black
        Me.tsLabel1.Margin = New System.Windows.Forms.Padding(10, 5, 0, 2)
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel1.Text = "tsLabel1"
        Me.tsLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsLabel2
        '
        Me.tsLabel2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel2.ForeColor = System.Drawing.Color.Black
        Me.tsLabel2.Margin = New System.Windows.Forms.Padding(5, 5, 0, 2)
        Me.tsLabel2.Name = "tsLabel2"
        Me.tsLabel2.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel2.Text = "tsLabel2"
        '
        'tsLabel3
        '
        Me.tsLabel3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel3.ForeColor = System.Drawing.Color.Black
        Me.tsLabel3.Margin = New System.Windows.Forms.Padding(5, 5, 0, 2)
        Me.tsLabel3.Name = "tsLabel3"
        Me.tsLabel3.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel3.Text = "tsLabel3"
        '
        'tsLabel4
        '
        Me.tsLabel4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel4.ForeColor = System.Drawing.Color.Black
        Me.tsLabel4.Margin = New System.Windows.Forms.Padding(5, 5, 0, 2)
        Me.tsLabel4.Name = "tsLabel4"
        Me.tsLabel4.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel4.Text = "tsLabel4"
        '
        'tsLabel5
        '
        Me.tsLabel5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel5.ForeColor = System.Drawing.Color.Black
        Me.tsLabel5.Margin = New System.Windows.Forms.Padding(5, 5, 0, 2)
        Me.tsLabel5.Name = "tsLabel5"
        Me.tsLabel5.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel5.Text = "tsLabel5"
        '
        'tsLabel6
        '
        Me.tsLabel6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel6.ForeColor = System.Drawing.Color.Black
        Me.tsLabel6.Margin = New System.Windows.Forms.Padding(5, 5, 0, 2)
        Me.tsLabel6.Name = "tsLabel6"
        Me.tsLabel6.Size = New System.Drawing.Size(57, 33)
        Me.tsLabel6.Text = "tsLabel6"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Gray
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SsLabel0, Me.ssLabel1, Me.ssLabel2, Me.ssLabel3, Me.ssLabel4, Me.ssLabel5, Me.ssLabel16})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(1053, 28)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SsLabel0
        '
        Me.SsLabel0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SsLabel0.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.SsLabel0.Name = "SsLabel0"
        Me.SsLabel0.Size = New System.Drawing.Size(60, 23)
        Me.SsLabel0.Text = "SsLabel0"
        '
        'ssLabel1
        '
        Me.ssLabel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel1.ForeColor = System.Drawing.Color.Black
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel1.Text = "ssLabel1"
        '
        'ssLabel2
        '
        Me.ssLabel2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel2.ForeColor = System.Drawing.Color.Black
        Me.ssLabel2.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel2.Text = "ssLabel2"
        '
        'ssLabel3
        '
        Me.ssLabel3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel3.ForeColor = System.Drawing.Color.Black
        Me.ssLabel3.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel3.Text = "ssLabel3"
        '
        'ssLabel4
        '
        Me.ssLabel4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel4.ForeColor = System.Drawing.Color.Black
        Me.ssLabel4.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel4.Name = "ssLabel4"
        Me.ssLabel4.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel4.Text = "ssLabel4"
        '
        'ssLabel5
        '
        Me.ssLabel5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel5.ForeColor = System.Drawing.Color.Black
        Me.ssLabel5.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel5.Name = "ssLabel5"
        Me.ssLabel5.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel5.Text = "ssLabel5"
        '
        'ssLabel16
        '
        Me.ssLabel16.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel16.ForeColor = System.Drawing.Color.Black
        Me.ssLabel16.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel16.Name = "ssLabel16"
        Me.ssLabel16.Size = New System.Drawing.Size(58, 23)
        Me.ssLabel16.Text = "ssLabel6"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 497)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(916, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer4
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1053, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "写真の拡大表示"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1_000 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsToOriginal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsTo90 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSlide As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox3_000 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2_000 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsSlideStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssLabel16 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsOnePoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents SsLabel0 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents tsLabel8 As System.Windows.Forms.ToolStripLabel
End Class
