<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotoAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhotoAdd))
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.tsInputSize = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsSizeOrg = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSize1024 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSize1536 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSize2048 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSizeDialog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSizeDialog1024 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSizeDialog1536 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSizeDialog2048 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsOnePoint = New System.Windows.Forms.ToolStripButton()
        Me.selectBtn = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SortBtn2 = New System.Windows.Forms.Button()
        Me.SortBtn1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BottomShadow = New System.Windows.Forms.PictureBox()
        Me.RightShadow = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.BottomShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(172, 672)
        Me.TreeView1.TabIndex = 51
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ssLabel1, Me.ssLabel2, Me.ssLabel3, Me.ssLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 732)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 15, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1079, 30)
        Me.StatusStrip1.TabIndex = 52
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 0)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(66, 27)
        Me.ToolStripStatusLabel1.Text = "[Esc]閉じる"
        '
        'ssLabel1
        '
        Me.ssLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ssLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel1.ForeColor = System.Drawing.Color.Black
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(30, 3, 0, 0)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel1.Size = New System.Drawing.Size(67, 27)
        Me.ssLabel1.Text = "ssLabel1"
        '
        'ssLabel2
        '
        Me.ssLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ssLabel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel2.ForeColor = System.Drawing.Color.Black
        Me.ssLabel2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel2.Size = New System.Drawing.Size(67, 27)
        Me.ssLabel2.Text = "ssLabel2"
        '
        'ssLabel3
        '
        Me.ssLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ssLabel3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel3.ForeColor = System.Drawing.Color.Black
        Me.ssLabel3.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel3.Size = New System.Drawing.Size(67, 27)
        Me.ssLabel3.Text = "ssLabel3"
        '
        'ssLabel4
        '
        Me.ssLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ssLabel4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel4.ForeColor = System.Drawing.Color.Black
        Me.ssLabel4.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ssLabel4.Name = "ssLabel4"
        Me.ssLabel4.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel4.Size = New System.Drawing.Size(746, 27)
        Me.ssLabel4.Spring = True
        Me.ssLabel4.Text = "ssLabel4"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.tsSave, Me.ToolStripSeparator2, Me.tsInputSize, Me.ToolStripLabel2, Me.tsComboBox, Me.ToolStripLabel1, Me.tsOnePoint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1079, 27)
        Me.ToolStrip1.TabIndex = 53
        Me.ToolStrip1.TabStop = True
        '
        'tsExit
        '
        Me.tsExit.BackColor = System.Drawing.Color.Transparent
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(30, 1, 0, 2)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 24)
        Me.tsExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 24)
        Me.tsSave.ToolTipText = "保存する"
        '
        'tsInputSize
        '
        Me.tsInputSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInputSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSizeOrg, Me.tsSize1024, Me.tsSize1536, Me.tsSize2048, Me.ToolStripSeparator5, Me.tsSizeDialog, Me.tsSizeDialog1024, Me.tsSizeDialog1536, Me.tsSizeDialog2048})
        Me.tsInputSize.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsInputSize.Image = CType(resources.GetObject("tsInputSize.Image"), System.Drawing.Image)
        Me.tsInputSize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsInputSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInputSize.Name = "tsInputSize"
        Me.tsInputSize.Size = New System.Drawing.Size(29, 24)
        '
        'tsSizeOrg
        '
        Me.tsSizeOrg.Name = "tsSizeOrg"
        Me.tsSizeOrg.Size = New System.Drawing.Size(515, 22)
        Me.tsSizeOrg.Text = "取り込み画面を開かずに、原サイズのまま取り込む"
        '
        'tsSize1024
        '
        Me.tsSize1024.Name = "tsSize1024"
        Me.tsSize1024.Size = New System.Drawing.Size(515, 22)
        Me.tsSize1024.Text = "取り込み画面を開かずに、縦横大きい方のサイズを最大1024pixel以下で取り込む"
        '
        'tsSize1536
        '
        Me.tsSize1536.Name = "tsSize1536"
        Me.tsSize1536.Size = New System.Drawing.Size(515, 22)
        Me.tsSize1536.Text = "取り込み画面を開かずに、縦横大きい方のサイズを最大1536pixel以下で取り込む"
        '
        'tsSize2048
        '
        Me.tsSize2048.Name = "tsSize2048"
        Me.tsSize2048.Size = New System.Drawing.Size(515, 22)
        Me.tsSize2048.Text = "取り込み画面を開かずに、縦横大きい方のサイズを最大2048pixel以下で取り込む"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(512, 6)
        '
        'tsSizeDialog
        '
        Me.tsSizeDialog.Name = "tsSizeDialog"
        Me.tsSizeDialog.Size = New System.Drawing.Size(515, 22)
        Me.tsSizeDialog.Text = "取り込み画面を開き、都度、サイズを指定する"
        '
        'tsSizeDialog1024
        '
        Me.tsSizeDialog1024.Name = "tsSizeDialog1024"
        Me.tsSizeDialog1024.Size = New System.Drawing.Size(515, 22)
        Me.tsSizeDialog1024.Text = "取り込み画面を開き、デフォルトのサイズを1024Pixelとする"
        '
        'tsSizeDialog1536
        '
        Me.tsSizeDialog1536.Name = "tsSizeDialog1536"
        Me.tsSizeDialog1536.Size = New System.Drawing.Size(515, 22)
        Me.tsSizeDialog1536.Text = "取り込み画面を開き、デフォルトのサイズを1536Pixelとする"
        '
        'tsSizeDialog2048
        '
        Me.tsSizeDialog2048.Name = "tsSizeDialog2048"
        Me.tsSizeDialog2048.Size = New System.Drawing.Size(515, 22)
        Me.tsSizeDialog2048.Text = "取り込み画面を開き、デフォルトのサイズを2048Pixelとする"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(20, 1, 8, 2)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(67, 24)
        Me.ToolStripLabel2.Text = "最大表示数"
        '
        'tsComboBox
        '
        Me.tsComboBox.AutoSize = False
        Me.tsComboBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsComboBox.Items.AddRange(New Object() {"100", "200", "300", "400", "500", "上限なし"})
        Me.tsComboBox.Name = "tsComboBox"
        Me.tsComboBox.Size = New System.Drawing.Size(70, 24)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripLabel1.Text = "  "
        '
        'tsOnePoint
        '
        Me.tsOnePoint.BackColor = System.Drawing.Color.Transparent
        Me.tsOnePoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOnePoint.Image = CType(resources.GetObject("tsOnePoint.Image"), System.Drawing.Image)
        Me.tsOnePoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsOnePoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOnePoint.Name = "tsOnePoint"
        Me.tsOnePoint.Size = New System.Drawing.Size(23, 24)
        '
        'selectBtn
        '
        Me.selectBtn.BackColor = System.Drawing.Color.White
        Me.selectBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.selectBtn.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.selectBtn.Location = New System.Drawing.Point(449, 5)
        Me.selectBtn.Name = "selectBtn"
        Me.selectBtn.Size = New System.Drawing.Size(143, 28)
        Me.selectBtn.TabIndex = 45
        Me.selectBtn.Text = "取り込み元フォルダの選択"
        Me.selectBtn.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.BackColor = System.Drawing.Color.Gray
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(668, 7)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(157, 30)
        Me.TrackBar1.SmallChange = 0
        Me.TrackBar1.TabIndex = 200
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folderclose_16.ico")
        Me.ImageList1.Images.SetKeyName(1, "folderopen_16.ico")
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(443, 25)
        Me.TextBox1.TabIndex = 49
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.ForeColor = System.Drawing.Color.Black
        Me.SplitContainer1.Location = New System.Drawing.Point(9, 30)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SortBtn2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SortBtn1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TrackBar1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.selectBtn)
        Me.SplitContainer1.Size = New System.Drawing.Size(1066, 702)
        Me.SplitContainer1.SplitterDistance = 172
        Me.SplitContainer1.SplitterWidth = 8
        Me.SplitContainer1.TabIndex = 54
        '
        'SortBtn2
        '
        Me.SortBtn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SortBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SortBtn2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SortBtn2.ForeColor = System.Drawing.Color.Gray
        Me.SortBtn2.Location = New System.Drawing.Point(68, 680)
        Me.SortBtn2.Name = "SortBtn2"
        Me.SortBtn2.Size = New System.Drawing.Size(65, 18)
        Me.SortBtn2.TabIndex = 53
        Me.SortBtn2.Text = "▽"
        Me.SortBtn2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SortBtn2.UseVisualStyleBackColor = True
        '
        'SortBtn1
        '
        Me.SortBtn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SortBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SortBtn1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SortBtn1.ForeColor = System.Drawing.Color.Gray
        Me.SortBtn1.Location = New System.Drawing.Point(0, 680)
        Me.SortBtn1.Name = "SortBtn1"
        Me.SortBtn1.Size = New System.Drawing.Size(65, 18)
        Me.SortBtn1.TabIndex = 52
        Me.SortBtn1.Text = "△"
        Me.SortBtn1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SortBtn1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.BottomShadow)
        Me.Panel1.Controls.Add(Me.RightShadow)
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(850, 657)
        Me.Panel1.TabIndex = 201
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(319, 217)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(166, 88)
        Me.Panel2.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BottomShadow
        '
        Me.BottomShadow.BackgroundImage = CType(resources.GetObject("BottomShadow.BackgroundImage"), System.Drawing.Image)
        Me.BottomShadow.Location = New System.Drawing.Point(60, 87)
        Me.BottomShadow.Name = "BottomShadow"
        Me.BottomShadow.Size = New System.Drawing.Size(41, 5)
        Me.BottomShadow.TabIndex = 8
        Me.BottomShadow.TabStop = False
        Me.BottomShadow.Visible = False
        '
        'RightShadow
        '
        Me.RightShadow.BackgroundImage = CType(resources.GetObject("RightShadow.BackgroundImage"), System.Drawing.Image)
        Me.RightShadow.Location = New System.Drawing.Point(121, 54)
        Me.RightShadow.Name = "RightShadow"
        Me.RightShadow.Size = New System.Drawing.Size(6, 38)
        Me.RightShadow.TabIndex = 9
        Me.RightShadow.TabStop = False
        Me.RightShadow.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(456, 4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 161
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(434, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 161
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(412, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 161
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'frmPhotoAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1079, 762)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(801, 557)
        Me.Name = "frmPhotoAdd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "写真の取り込み"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.BottomShadow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightShadow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsInputSize As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsSizeDialog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSizeOrg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSize1024 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSize1536 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSize2048 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents selectBtn As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SortBtn1 As System.Windows.Forms.Button
    Friend WithEvents SortBtn2 As System.Windows.Forms.Button
    Friend WithEvents RightShadow As System.Windows.Forms.PictureBox
    Friend WithEvents BottomShadow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsOnePoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents tsComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tsSizeDialog1024 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSizeDialog1536 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSizeDialog2048 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
