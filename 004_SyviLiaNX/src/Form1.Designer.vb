Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Picture6 = New System.Windows.Forms.PictureBox()
        Me.Picture7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFdClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFdOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPageSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHensyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHojo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnShortCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSettei = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsClose = New System.Windows.Forms.ToolStripButton()
        Me.tsOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsPageSet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsRedo = New System.Windows.Forms.ToolStripButton()
        Me.tsGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsWordInsert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsFaceMark = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsIconImage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsEditor = New System.Windows.Forms.ToolStripButton()
        Me.tsShortCut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSettei = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsOnePoint = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmFolderAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmMemoAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmHenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmFirstOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmPhotoPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPhotoPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPhotoPaste3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmAll_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmFontColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.csBullet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBulletReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmDateAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDateAdd1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDateAdd2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDateAdd3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDateAdd4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDateAdd5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTimeAdd6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmDelete2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCancel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmPhotoDrop1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPhotoDrop2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPhotoDrop3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCancel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNotifyReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmNotifyMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmNotifyClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(80, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(58, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.DarkGray
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(486, 2)
        Me.Label3.TabIndex = 3
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(486, 2)
        Me.Label2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 452)
        Me.Panel1.TabIndex = 146
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.RichTextBox1)
        Me.Panel2.Controls.Add(Me.Picture6)
        Me.Panel2.Controls.Add(Me.Picture7)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(146, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(518, 452)
        Me.Panel2.TabIndex = 76
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(16, 52)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox1.Size = New System.Drawing.Size(478, 359)
        Me.RichTextBox1.TabIndex = 79
        Me.RichTextBox1.Text = ""
        '
        'Picture6
        '
        Me.Picture6.BackColor = System.Drawing.Color.Transparent
        Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture6.Image = CType(resources.GetObject("Picture6.Image"), System.Drawing.Image)
        Me.Picture6.Location = New System.Drawing.Point(20, 12)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.Size = New System.Drawing.Size(24, 24)
        Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture6.TabIndex = 78
        Me.Picture6.TabStop = False
        '
        'Picture7
        '
        Me.Picture7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture7.BackColor = System.Drawing.Color.Transparent
        Me.Picture7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture7.Image = CType(resources.GetObject("Picture7.Image"), System.Drawing.Image)
        Me.Picture7.Location = New System.Drawing.Point(466, 12)
        Me.Picture7.Name = "Picture7"
        Me.Picture7.Size = New System.Drawing.Size(24, 24)
        Me.Picture7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture7.TabIndex = 66
        Me.Picture7.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(492, 426)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(144, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 452)
        Me.Splitter1.TabIndex = 75
        Me.Splitter1.TabStop = False
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.ItemHeight = 19
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(144, 452)
        Me.TreeView1.TabIndex = 74
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "folderclose_16.ico")
        Me.ImageList2.Images.SetKeyName(1, "folderopen_16.ico")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnHensyu, Me.mnHojo, Me.mnSettei})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(664, 24)
        Me.MenuStrip1.TabIndex = 150
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFdClose, Me.mnFdOpen, Me.ToolStripSeparator1, Me.mnPreview, Me.mnPageSet, Me.ToolStripSeparator2, Me.mnEnd})
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Size = New System.Drawing.Size(67, 20)
        Me.mnFile.Text = "ファイル(&F)"
        '
        'mnFdClose
        '
        Me.mnFdClose.Image = CType(resources.GetObject("mnFdClose.Image"), System.Drawing.Image)
        Me.mnFdClose.Name = "mnFdClose"
        Me.mnFdClose.Size = New System.Drawing.Size(168, 22)
        Me.mnFdClose.Text = "フォルダを閉じる"
        '
        'mnFdOpen
        '
        Me.mnFdOpen.Image = CType(resources.GetObject("mnFdOpen.Image"), System.Drawing.Image)
        Me.mnFdOpen.Name = "mnFdOpen"
        Me.mnFdOpen.Size = New System.Drawing.Size(168, 22)
        Me.mnFdOpen.Text = "全てのフォルダを開く"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'mnPreview
        '
        Me.mnPreview.Image = CType(resources.GetObject("mnPreview.Image"), System.Drawing.Image)
        Me.mnPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnPreview.Name = "mnPreview"
        Me.mnPreview.Size = New System.Drawing.Size(168, 22)
        Me.mnPreview.Text = "プレビュー(&P)"
        '
        'mnPageSet
        '
        Me.mnPageSet.Image = CType(resources.GetObject("mnPageSet.Image"), System.Drawing.Image)
        Me.mnPageSet.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnPageSet.Name = "mnPageSet"
        Me.mnPageSet.Size = New System.Drawing.Size(168, 22)
        Me.mnPageSet.Text = "ページ設定"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(165, 6)
        '
        'mnEnd
        '
        Me.mnEnd.Image = CType(resources.GetObject("mnEnd.Image"), System.Drawing.Image)
        Me.mnEnd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnEnd.Name = "mnEnd"
        Me.mnEnd.Size = New System.Drawing.Size(168, 22)
        Me.mnEnd.Text = "終了(&X)"
        '
        'mnHensyu
        '
        Me.mnHensyu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnUndo, Me.mnRedo, Me.ToolStripSeparator3, Me.mnGrid})
        Me.mnHensyu.Name = "mnHensyu"
        Me.mnHensyu.Size = New System.Drawing.Size(57, 20)
        Me.mnHensyu.Text = "編集(&E)"
        '
        'mnUndo
        '
        Me.mnUndo.Image = CType(resources.GetObject("mnUndo.Image"), System.Drawing.Image)
        Me.mnUndo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnUndo.Name = "mnUndo"
        Me.mnUndo.Size = New System.Drawing.Size(260, 22)
        Me.mnUndo.Text = "Undo(元に戻す)(&U)"
        '
        'mnRedo
        '
        Me.mnRedo.Image = CType(resources.GetObject("mnRedo.Image"), System.Drawing.Image)
        Me.mnRedo.Name = "mnRedo"
        Me.mnRedo.Size = New System.Drawing.Size(260, 22)
        Me.mnRedo.Text = "Redo（やり直す）(&R)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(257, 6)
        '
        'mnGrid
        '
        Me.mnGrid.Image = CType(resources.GetObject("mnGrid.Image"), System.Drawing.Image)
        Me.mnGrid.Name = "mnGrid"
        Me.mnGrid.Size = New System.Drawing.Size(260, 22)
        Me.mnGrid.Text = "横罫線の表示・非表示を切り替える(&Z)"
        '
        'mnHojo
        '
        Me.mnHojo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSearch, Me.mnEditor, Me.mnShortCut})
        Me.mnHojo.Name = "mnHojo"
        Me.mnHojo.Size = New System.Drawing.Size(60, 20)
        Me.mnHojo.Text = "補助(&O)"
        '
        'mnSearch
        '
        Me.mnSearch.Image = CType(resources.GetObject("mnSearch.Image"), System.Drawing.Image)
        Me.mnSearch.Name = "mnSearch"
        Me.mnSearch.Size = New System.Drawing.Size(235, 22)
        Me.mnSearch.Text = "全文検索"
        '
        'mnEditor
        '
        Me.mnEditor.Image = CType(resources.GetObject("mnEditor.Image"), System.Drawing.Image)
        Me.mnEditor.Name = "mnEditor"
        Me.mnEditor.Size = New System.Drawing.Size(235, 22)
        Me.mnEditor.Text = "エデイタで開く"
        '
        'mnShortCut
        '
        Me.mnShortCut.Image = CType(resources.GetObject("mnShortCut.Image"), System.Drawing.Image)
        Me.mnShortCut.Name = "mnShortCut"
        Me.mnShortCut.Size = New System.Drawing.Size(235, 22)
        Me.mnShortCut.Text = "徒然メモのショートカットを作成する"
        '
        'mnSettei
        '
        Me.mnSettei.Name = "mnSettei"
        Me.mnSettei.Size = New System.Drawing.Size(81, 20)
        Me.mnSettei.Text = "環境設定(&T)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator6, Me.tsClose, Me.tsOpen, Me.ToolStripSeparator7, Me.tsPreview, Me.tsPageSet, Me.ToolStripSeparator8, Me.tsUndo, Me.tsRedo, Me.tsGrid, Me.ToolStripSeparator5, Me.tsWordInsert, Me.tsFaceMark, Me.tsIconImage, Me.ToolStripSeparator9, Me.tsSearch, Me.tsEditor, Me.tsShortCut, Me.ToolStripSeparator10, Me.tsSettei, Me.ToolStripLabel1, Me.tsOnePoint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(664, 25)
        Me.ToolStrip1.TabIndex = 151
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.Text = "このウィンドウを閉じる"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsClose
        '
        Me.tsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsClose.Image = CType(resources.GetObject("tsClose.Image"), System.Drawing.Image)
        Me.tsClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsClose.Name = "tsClose"
        Me.tsClose.Size = New System.Drawing.Size(23, 22)
        Me.tsClose.Text = "フォルダを閉じる"
        '
        'tsOpen
        '
        Me.tsOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOpen.Image = CType(resources.GetObject("tsOpen.Image"), System.Drawing.Image)
        Me.tsOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOpen.Name = "tsOpen"
        Me.tsOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsOpen.Text = "全てのフォルダを開く"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsPreview
        '
        Me.tsPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPreview.Image = CType(resources.GetObject("tsPreview.Image"), System.Drawing.Image)
        Me.tsPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPreview.Name = "tsPreview"
        Me.tsPreview.Size = New System.Drawing.Size(23, 22)
        Me.tsPreview.Text = "開いているメモをプレビューする"
        '
        'tsPageSet
        '
        Me.tsPageSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPageSet.Image = CType(resources.GetObject("tsPageSet.Image"), System.Drawing.Image)
        Me.tsPageSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPageSet.Name = "tsPageSet"
        Me.tsPageSet.Size = New System.Drawing.Size(23, 22)
        Me.tsPageSet.Text = "印刷用にページ設定する"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tsUndo
        '
        Me.tsUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUndo.Image = CType(resources.GetObject("tsUndo.Image"), System.Drawing.Image)
        Me.tsUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Size = New System.Drawing.Size(23, 22)
        Me.tsUndo.Text = "直前の操作を無視してもとに戻る"
        '
        'tsRedo
        '
        Me.tsRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRedo.Image = CType(resources.GetObject("tsRedo.Image"), System.Drawing.Image)
        Me.tsRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Size = New System.Drawing.Size(23, 22)
        Me.tsRedo.Text = "操作をやり直す"
        '
        'tsGrid
        '
        Me.tsGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsGrid.Image = CType(resources.GetObject("tsGrid.Image"), System.Drawing.Image)
        Me.tsGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(23, 22)
        Me.tsGrid.Text = "横罫線の表示・非表示を切り替える"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsWordInsert
        '
        Me.tsWordInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWordInsert.Image = CType(resources.GetObject("tsWordInsert.Image"), System.Drawing.Image)
        Me.tsWordInsert.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsWordInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWordInsert.Name = "tsWordInsert"
        Me.tsWordInsert.Size = New System.Drawing.Size(29, 22)
        Me.tsWordInsert.Tag = "単語ストア"
        Me.tsWordInsert.ToolTipText = "単語ストアから挿入する"
        '
        'tsFaceMark
        '
        Me.tsFaceMark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFaceMark.Image = CType(resources.GetObject("tsFaceMark.Image"), System.Drawing.Image)
        Me.tsFaceMark.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsFaceMark.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFaceMark.Name = "tsFaceMark"
        Me.tsFaceMark.Size = New System.Drawing.Size(29, 22)
        Me.tsFaceMark.Tag = "顔文字"
        Me.tsFaceMark.ToolTipText = "顔文字を挿入する"
        '
        'tsIconImage
        '
        Me.tsIconImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsIconImage.Image = CType(resources.GetObject("tsIconImage.Image"), System.Drawing.Image)
        Me.tsIconImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsIconImage.Name = "tsIconImage"
        Me.tsIconImage.Size = New System.Drawing.Size(29, 22)
        Me.tsIconImage.Tag = "アイコン画像"
        Me.tsIconImage.ToolTipText = "アイコン画像を挿入する"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsSearch
        '
        Me.tsSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSearch.Image = CType(resources.GetObject("tsSearch.Image"), System.Drawing.Image)
        Me.tsSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Size = New System.Drawing.Size(23, 22)
        Me.tsSearch.ToolTipText = "全文検索を行う"
        '
        'tsEditor
        '
        Me.tsEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEditor.Image = CType(resources.GetObject("tsEditor.Image"), System.Drawing.Image)
        Me.tsEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEditor.Name = "tsEditor"
        Me.tsEditor.Size = New System.Drawing.Size(23, 22)
        Me.tsEditor.Text = "開いているメモをエディタで開く"
        '
        'tsShortCut
        '
        Me.tsShortCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsShortCut.Image = CType(resources.GetObject("tsShortCut.Image"), System.Drawing.Image)
        Me.tsShortCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsShortCut.Name = "tsShortCut"
        Me.tsShortCut.Size = New System.Drawing.Size(23, 22)
        Me.tsShortCut.Text = "徒然メモのショートカットキーを作成する"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsSettei
        '
        Me.tsSettei.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSettei.Image = CType(resources.GetObject("tsSettei.Image"), System.Drawing.Image)
        Me.tsSettei.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSettei.Name = "tsSettei"
        Me.tsSettei.Size = New System.Drawing.Size(23, 22)
        Me.tsSettei.Text = "環境設定ダイアログを開く"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(50, 22)
        '
        'tsOnePoint
        '
        Me.tsOnePoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOnePoint.Image = CType(resources.GetObject("tsOnePoint.Image"), System.Drawing.Image)
        Me.tsOnePoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsOnePoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOnePoint.Name = "tsOnePoint"
        Me.tsOnePoint.Size = New System.Drawing.Size(23, 22)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmFolderAdd, Me.ToolStripSeparator12, Me.cmMemoAdd, Me.ToolStripSeparator13, Me.cmHenko, Me.cmDelete, Me.ToolStripSeparator14, Me.cmFirstOpen, Me.cmReset, Me.ToolStripSeparator15, Me.cmCancel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 182)
        '
        'cmFolderAdd
        '
        Me.cmFolderAdd.Image = CType(resources.GetObject("cmFolderAdd.Image"), System.Drawing.Image)
        Me.cmFolderAdd.Name = "cmFolderAdd"
        Me.cmFolderAdd.Size = New System.Drawing.Size(186, 22)
        Me.cmFolderAdd.Text = "新規フォルダ"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(183, 6)
        '
        'cmMemoAdd
        '
        Me.cmMemoAdd.Image = CType(resources.GetObject("cmMemoAdd.Image"), System.Drawing.Image)
        Me.cmMemoAdd.Name = "cmMemoAdd"
        Me.cmMemoAdd.Size = New System.Drawing.Size(186, 22)
        Me.cmMemoAdd.Text = "新規メモ"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(183, 6)
        '
        'cmHenko
        '
        Me.cmHenko.Name = "cmHenko"
        Me.cmHenko.Size = New System.Drawing.Size(186, 22)
        Me.cmHenko.Text = "名前の変更"
        '
        'cmDelete
        '
        Me.cmDelete.Image = CType(resources.GetObject("cmDelete.Image"), System.Drawing.Image)
        Me.cmDelete.Name = "cmDelete"
        Me.cmDelete.Size = New System.Drawing.Size(186, 22)
        Me.cmDelete.Text = "削除"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(183, 6)
        '
        'cmFirstOpen
        '
        Me.cmFirstOpen.Image = CType(resources.GetObject("cmFirstOpen.Image"), System.Drawing.Image)
        Me.cmFirstOpen.Name = "cmFirstOpen"
        Me.cmFirstOpen.Size = New System.Drawing.Size(186, 22)
        Me.cmFirstOpen.Text = "最初にこのメモを開く"
        '
        'cmReset
        '
        Me.cmReset.Name = "cmReset"
        Me.cmReset.Size = New System.Drawing.Size(186, 22)
        Me.cmReset.Text = "最初に開くメモをリセット"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(183, 6)
        '
        'cmCancel
        '
        Me.cmCancel.Name = "cmCancel"
        Me.cmCancel.Size = New System.Drawing.Size(186, 22)
        Me.cmCancel.Text = "キャンセル"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCopy, Me.cmCut, Me.cmPaste, Me.ToolStripSeparator16, Me.cmPhotoPaste1, Me.cmPhotoPaste2, Me.cmPhotoPaste3, Me.ToolStripSeparator17, Me.cmAll_Select, Me.ToolStripSeparator18, Me.cmFont, Me.cmFontColor, Me.ToolStripSeparator19, Me.csBullet, Me.ToolStripSeparator11, Me.cmDateAdd, Me.cmTimeAdd, Me.ToolStripSeparator23, Me.cmDelete2, Me.ToolStripSeparator20, Me.cmCancel2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(187, 354)
        '
        'cmCopy
        '
        Me.cmCopy.Image = CType(resources.GetObject("cmCopy.Image"), System.Drawing.Image)
        Me.cmCopy.Name = "cmCopy"
        Me.cmCopy.Size = New System.Drawing.Size(186, 22)
        Me.cmCopy.Text = "コピー"
        '
        'cmCut
        '
        Me.cmCut.Image = CType(resources.GetObject("cmCut.Image"), System.Drawing.Image)
        Me.cmCut.Name = "cmCut"
        Me.cmCut.Size = New System.Drawing.Size(186, 22)
        Me.cmCut.Text = "切り取り"
        '
        'cmPaste
        '
        Me.cmPaste.Image = CType(resources.GetObject("cmPaste.Image"), System.Drawing.Image)
        Me.cmPaste.Name = "cmPaste"
        Me.cmPaste.Size = New System.Drawing.Size(186, 22)
        Me.cmPaste.Text = "貼り付け"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(183, 6)
        '
        'cmPhotoPaste1
        '
        Me.cmPhotoPaste1.Image = CType(resources.GetObject("cmPhotoPaste1.Image"), System.Drawing.Image)
        Me.cmPhotoPaste1.Name = "cmPhotoPaste1"
        Me.cmPhotoPaste1.Size = New System.Drawing.Size(186, 22)
        Me.cmPhotoPaste1.Text = "写真の貼り付け（小）"
        '
        'cmPhotoPaste2
        '
        Me.cmPhotoPaste2.Image = CType(resources.GetObject("cmPhotoPaste2.Image"), System.Drawing.Image)
        Me.cmPhotoPaste2.Name = "cmPhotoPaste2"
        Me.cmPhotoPaste2.Size = New System.Drawing.Size(186, 22)
        Me.cmPhotoPaste2.Text = "写真の貼り付け（中）"
        '
        'cmPhotoPaste3
        '
        Me.cmPhotoPaste3.Image = CType(resources.GetObject("cmPhotoPaste3.Image"), System.Drawing.Image)
        Me.cmPhotoPaste3.Name = "cmPhotoPaste3"
        Me.cmPhotoPaste3.Size = New System.Drawing.Size(186, 22)
        Me.cmPhotoPaste3.Text = "写真の貼り付け（大）"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(183, 6)
        '
        'cmAll_Select
        '
        Me.cmAll_Select.Image = CType(resources.GetObject("cmAll_Select.Image"), System.Drawing.Image)
        Me.cmAll_Select.Name = "cmAll_Select"
        Me.cmAll_Select.Size = New System.Drawing.Size(186, 22)
        Me.cmAll_Select.Text = "すべて選択"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(183, 6)
        '
        'cmFont
        '
        Me.cmFont.Image = CType(resources.GetObject("cmFont.Image"), System.Drawing.Image)
        Me.cmFont.Name = "cmFont"
        Me.cmFont.Size = New System.Drawing.Size(186, 22)
        Me.cmFont.Text = "フォント変更"
        '
        'cmFontColor
        '
        Me.cmFontColor.Image = CType(resources.GetObject("cmFontColor.Image"), System.Drawing.Image)
        Me.cmFontColor.Name = "cmFontColor"
        Me.cmFontColor.Size = New System.Drawing.Size(186, 22)
        Me.cmFontColor.Text = "フォントカラー変更"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(183, 6)
        '
        'csBullet
        '
        Me.csBullet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csBullet1000, Me.csBullet2000, Me.csBullet2100, Me.csBullet2200, Me.csBullet3000, Me.csBullet3100, Me.csBullet3200, Me.csBulletReset})
        Me.csBullet.Image = CType(resources.GetObject("csBullet.Image"), System.Drawing.Image)
        Me.csBullet.Name = "csBullet"
        Me.csBullet.Size = New System.Drawing.Size(186, 22)
        Me.csBullet.Text = "箇条書きの設定と解除"
        '
        'csBullet1000
        '
        Me.csBullet1000.Name = "csBullet1000"
        Me.csBullet1000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet1000.Text = "行頭●"
        '
        'csBullet2000
        '
        Me.csBullet2000.Name = "csBullet2000"
        Me.csBullet2000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2000.Text = "行頭 1)"
        Me.csBullet2000.Visible = False
        '
        'csBullet2100
        '
        Me.csBullet2100.Name = "csBullet2100"
        Me.csBullet2100.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2100.Text = "行頭 (1)"
        Me.csBullet2100.Visible = False
        '
        'csBullet2200
        '
        Me.csBullet2200.Name = "csBullet2200"
        Me.csBullet2200.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2200.Text = "行頭 1."
        Me.csBullet2200.Visible = False
        '
        'csBullet3000
        '
        Me.csBullet3000.Name = "csBullet3000"
        Me.csBullet3000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3000.Text = "行頭 a)"
        Me.csBullet3000.Visible = False
        '
        'csBullet3100
        '
        Me.csBullet3100.Name = "csBullet3100"
        Me.csBullet3100.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3100.Text = "行頭 (a)"
        Me.csBullet3100.Visible = False
        '
        'csBullet3200
        '
        Me.csBullet3200.Name = "csBullet3200"
        Me.csBullet3200.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3200.Text = "行頭 a."
        Me.csBullet3200.Visible = False
        '
        'csBulletReset
        '
        Me.csBulletReset.Image = CType(resources.GetObject("csBulletReset.Image"), System.Drawing.Image)
        Me.csBulletReset.Name = "csBulletReset"
        Me.csBulletReset.Size = New System.Drawing.Size(153, 22)
        Me.csBulletReset.Text = "箇条書きの解除"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(183, 6)
        '
        'cmDateAdd
        '
        Me.cmDateAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmDateAdd1, Me.cmDateAdd2, Me.cmDateAdd3, Me.cmDateAdd4, Me.cmDateAdd5})
        Me.cmDateAdd.Name = "cmDateAdd"
        Me.cmDateAdd.Size = New System.Drawing.Size(186, 22)
        Me.cmDateAdd.Text = "今日の日付の挿入"
        '
        'cmDateAdd1
        '
        Me.cmDateAdd1.Name = "cmDateAdd1"
        Me.cmDateAdd1.Size = New System.Drawing.Size(180, 22)
        Me.cmDateAdd1.Text = "ToolStripMenuItem1"
        '
        'cmDateAdd2
        '
        Me.cmDateAdd2.Name = "cmDateAdd2"
        Me.cmDateAdd2.Size = New System.Drawing.Size(180, 22)
        Me.cmDateAdd2.Text = "ToolStripMenuItem2"
        '
        'cmDateAdd3
        '
        Me.cmDateAdd3.Name = "cmDateAdd3"
        Me.cmDateAdd3.Size = New System.Drawing.Size(180, 22)
        Me.cmDateAdd3.Text = "ToolStripMenuItem3"
        '
        'cmDateAdd4
        '
        Me.cmDateAdd4.Name = "cmDateAdd4"
        Me.cmDateAdd4.Size = New System.Drawing.Size(180, 22)
        Me.cmDateAdd4.Text = "ToolStripMenuItem4"
        '
        'cmDateAdd5
        '
        Me.cmDateAdd5.Name = "cmDateAdd5"
        Me.cmDateAdd5.Size = New System.Drawing.Size(180, 22)
        Me.cmDateAdd5.Text = "ToolStripMenuItem5"
        '
        'cmTimeAdd
        '
        Me.cmTimeAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTimeAdd1, Me.cmTimeAdd2, Me.cmTimeAdd3, Me.cmTimeAdd4, Me.cmTimeAdd5, Me.cmTimeAdd6})
        Me.cmTimeAdd.Name = "cmTimeAdd"
        Me.cmTimeAdd.Size = New System.Drawing.Size(186, 22)
        Me.cmTimeAdd.Text = "現在の時刻の挿入"
        '
        'cmTimeAdd1
        '
        Me.cmTimeAdd1.Name = "cmTimeAdd1"
        Me.cmTimeAdd1.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd1.Text = "ToolStripMenuItem1"
        '
        'cmTimeAdd2
        '
        Me.cmTimeAdd2.Name = "cmTimeAdd2"
        Me.cmTimeAdd2.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd2.Text = "ToolStripMenuItem2"
        '
        'cmTimeAdd3
        '
        Me.cmTimeAdd3.Name = "cmTimeAdd3"
        Me.cmTimeAdd3.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd3.Text = "ToolStripMenuItem3"
        '
        'cmTimeAdd4
        '
        Me.cmTimeAdd4.Name = "cmTimeAdd4"
        Me.cmTimeAdd4.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd4.Text = "ToolStripMenuItem4"
        '
        'cmTimeAdd5
        '
        Me.cmTimeAdd5.Name = "cmTimeAdd5"
        Me.cmTimeAdd5.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd5.Text = "ToolStripMenuItem5"
        '
        'cmTimeAdd6
        '
        Me.cmTimeAdd6.Name = "cmTimeAdd6"
        Me.cmTimeAdd6.Size = New System.Drawing.Size(180, 22)
        Me.cmTimeAdd6.Text = "ToolStripMenuItem6"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(183, 6)
        '
        'cmDelete2
        '
        Me.cmDelete2.Image = CType(resources.GetObject("cmDelete2.Image"), System.Drawing.Image)
        Me.cmDelete2.Name = "cmDelete2"
        Me.cmDelete2.Size = New System.Drawing.Size(186, 22)
        Me.cmDelete2.Text = "削除"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(183, 6)
        '
        'cmCancel2
        '
        Me.cmCancel2.Name = "cmCancel2"
        Me.cmCancel2.Size = New System.Drawing.Size(186, 22)
        Me.cmCancel2.Text = "キャンセル"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmPhotoDrop1, Me.cmPhotoDrop2, Me.cmPhotoDrop3, Me.ToolStripSeparator21, Me.cmCancel3})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(179, 98)
        '
        'cmPhotoDrop1
        '
        Me.cmPhotoDrop1.Image = CType(resources.GetObject("cmPhotoDrop1.Image"), System.Drawing.Image)
        Me.cmPhotoDrop1.Name = "cmPhotoDrop1"
        Me.cmPhotoDrop1.Size = New System.Drawing.Size(178, 22)
        Me.cmPhotoDrop1.Text = "写真のドロップ（小）"
        '
        'cmPhotoDrop2
        '
        Me.cmPhotoDrop2.Image = CType(resources.GetObject("cmPhotoDrop2.Image"), System.Drawing.Image)
        Me.cmPhotoDrop2.Name = "cmPhotoDrop2"
        Me.cmPhotoDrop2.Size = New System.Drawing.Size(178, 22)
        Me.cmPhotoDrop2.Text = "写真のドロップ（中）"
        '
        'cmPhotoDrop3
        '
        Me.cmPhotoDrop3.Image = CType(resources.GetObject("cmPhotoDrop3.Image"), System.Drawing.Image)
        Me.cmPhotoDrop3.Name = "cmPhotoDrop3"
        Me.cmPhotoDrop3.Size = New System.Drawing.Size(178, 22)
        Me.cmPhotoDrop3.Text = "写真のドロップ（大）"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(175, 6)
        '
        'cmCancel3
        '
        Me.cmCancel3.Name = "cmCancel3"
        Me.cmCancel3.Size = New System.Drawing.Size(178, 22)
        Me.cmCancel3.Text = "キャンセル"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNotifyReturn, Me.cmNotifyMax, Me.ToolStripSeparator22, Me.cmNotifyClose})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(156, 76)
        '
        'cmNotifyReturn
        '
        Me.cmNotifyReturn.Image = CType(resources.GetObject("cmNotifyReturn.Image"), System.Drawing.Image)
        Me.cmNotifyReturn.Name = "cmNotifyReturn"
        Me.cmNotifyReturn.Size = New System.Drawing.Size(155, 22)
        Me.cmNotifyReturn.Text = "元のサイズに戻す"
        '
        'cmNotifyMax
        '
        Me.cmNotifyMax.Image = CType(resources.GetObject("cmNotifyMax.Image"), System.Drawing.Image)
        Me.cmNotifyMax.Name = "cmNotifyMax"
        Me.cmNotifyMax.Size = New System.Drawing.Size(155, 22)
        Me.cmNotifyMax.Text = "最大化して開く"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(152, 6)
        '
        'cmNotifyClose
        '
        Me.cmNotifyClose.Image = CType(resources.GetObject("cmNotifyClose.Image"), System.Drawing.Image)
        Me.cmNotifyClose.Name = "cmNotifyClose"
        Me.cmNotifyClose.Size = New System.Drawing.Size(155, 22)
        Me.cmNotifyClose.Text = "徒然メモを閉じる"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ssLabel1, Me.ssLabel2, Me.ssLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 501)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(664, 22)
        Me.StatusStrip1.TabIndex = 152
        Me.StatusStrip1.Text = "ssLabel1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "[Esc]閉じる"
        '
        'ssLabel1
        '
        Me.ssLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(57, 17)
        Me.ssLabel1.Text = "ssLabel1"
        Me.ssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel2
        '
        Me.ssLabel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel2.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(57, 17)
        Me.ssLabel2.Text = "ssLabel2"
        Me.ssLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel3
        '
        Me.ssLabel3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel3.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ssLabel3.Size = New System.Drawing.Size(62, 17)
        Me.ssLabel3.Text = "ssLabel3"
        Me.ssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(664, 523)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(680, 560)
        Me.Name = "Form1"
        Me.Text = "徒然メモ"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
