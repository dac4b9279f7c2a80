Imports TALNOREL_ClassLibrary
Imports TALNOREL_ClassLibrary.MultiFrm.FormList
Imports TALNOREL_ClassLibrary.MultiFrm
Imports RichTextBoxCls2

Partial Public Class frmNoteView
    Inherits System.Windows.Forms.Form

    'フォームデザイナで編集されます。
    'メモ: フォームデザイナで編集しない場合は、コード エディタを使用して変更します。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoteView))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label14_2 = New System.Windows.Forms.Label()
        Me.Label14_1 = New System.Windows.Forms.Label()
        Me.Label14_0 = New System.Windows.Forms.Label()
        Me.Label15_5 = New System.Windows.Forms.Label()
        Me.Label15_4 = New System.Windows.Forms.Label()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label15_3 = New System.Windows.Forms.Label()
        Me.Label15_2 = New System.Windows.Forms.Label()
        Me.Label15_1 = New System.Windows.Forms.Label()
        Me.Label15_0 = New System.Windows.Forms.Label()
        Me.Label17_3 = New System.Windows.Forms.Label()
        Me.Label17_2 = New System.Windows.Forms.Label()
        Me.Label17_1 = New System.Windows.Forms.Label()
        Me.Label17_0 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1_0 = New System.Windows.Forms.Panel()
        Me.PictureBox5_0 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9_0 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2_0 = New System.Windows.Forms.PictureBox()
        Me.PicBase_0 = New System.Windows.Forms.Panel()
        Me.PictureBox4_000 = New System.Windows.Forms.PictureBox()
        Me.Label6_0 = New System.Windows.Forms.Label()
        Me.Label7_0 = New System.Windows.Forms.Label()
        Me.RichTextBox2_0 = New System.Windows.Forms.RichTextBox()
        Me.Image5_0 = New System.Windows.Forms.PictureBox()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmLink3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmLink2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmLink1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label8_1 = New System.Windows.Forms.Label()
        Me.Label8_0 = New System.Windows.Forms.Label()
        Me.Panel1_6 = New System.Windows.Forms.Panel()
        Me.Panel1_5 = New System.Windows.Forms.Panel()
        Me.Panel1_4 = New System.Windows.Forms.Panel()
        Me.Panel1_3 = New System.Windows.Forms.Panel()
        Me.Panel1_2 = New System.Windows.Forms.Panel()
        Me.Panel1_1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TssBackY5 = New System.Windows.Forms.ToolStripButton()
        Me.TssBackY = New System.Windows.Forms.ToolStripButton()
        Me.TssBackM = New System.Windows.Forms.ToolStripButton()
        Me.TssBackW = New System.Windows.Forms.ToolStripButton()
        Me.TssHome = New System.Windows.Forms.ToolStripButton()
        Me.TssNextW = New System.Windows.Forms.ToolStripButton()
        Me.TssNextM = New System.Windows.Forms.ToolStripButton()
        Me.TssNextY = New System.Windows.Forms.ToolStripButton()
        Me.TssNextY5 = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1_0.SuspendLayout()
        CType(Me.PictureBox5_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicBase_0.SuspendLayout()
        CType(Me.PictureBox4_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label14_2
        '
        Me.Label14_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14_2.Location = New System.Drawing.Point(292, 376)
        Me.Label14_2.Name = "Label14_2"
        Me.Label14_2.Size = New System.Drawing.Size(51, 9)
        Me.Label14_2.TabIndex = 136
        '
        'Label14_1
        '
        Me.Label14_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14_1.Location = New System.Drawing.Point(292, 240)
        Me.Label14_1.Name = "Label14_1"
        Me.Label14_1.Size = New System.Drawing.Size(51, 8)
        Me.Label14_1.TabIndex = 137
        '
        'Label14_0
        '
        Me.Label14_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14_0.Location = New System.Drawing.Point(292, 96)
        Me.Label14_0.Name = "Label14_0"
        Me.Label14_0.Size = New System.Drawing.Size(51, 8)
        Me.Label14_0.TabIndex = 138
        '
        'Label15_5
        '
        Me.Label15_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_5.ForeColor = System.Drawing.Color.Black
        Me.Label15_5.Location = New System.Drawing.Point(332, 372)
        Me.Label15_5.Name = "Label15_5"
        Me.Label15_5.Size = New System.Drawing.Size(16, 16)
        Me.Label15_5.TabIndex = 139
        '
        'Label15_4
        '
        Me.Label15_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_4.ForeColor = System.Drawing.Color.Black
        Me.Label15_4.Location = New System.Drawing.Point(332, 236)
        Me.Label15_4.Name = "Label15_4"
        Me.Label15_4.Size = New System.Drawing.Size(16, 16)
        Me.Label15_4.TabIndex = 140
        '
        'tsExit
        '
        Me.tsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExit.AutoSize = False
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(0, 1, 100, 2)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.tsTool, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 521)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 5, 40, 10)
        Me.ToolStrip1.Size = New System.Drawing.Size(1076, 36)
        Me.ToolStrip1.TabIndex = 127
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsTool
        '
        Me.tsTool.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTool.AutoSize = False
        Me.tsTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTool.Image = CType(resources.GetObject("tsTool.Image"), System.Drawing.Image)
        Me.tsTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTool.Name = "tsTool"
        Me.tsTool.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(110, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 21)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 21)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(70, 0, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(317, 21)
        Me.ToolStripLabel1.Text = "[Esc]閉じる [←]前週 [→]翌週 [↓]前年 [↑]翌年 [Home]今週"
        '
        'Label15_3
        '
        Me.Label15_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_3.ForeColor = System.Drawing.Color.Black
        Me.Label15_3.Location = New System.Drawing.Point(332, 92)
        Me.Label15_3.Name = "Label15_3"
        Me.Label15_3.Size = New System.Drawing.Size(16, 16)
        Me.Label15_3.TabIndex = 141
        '
        'Label15_2
        '
        Me.Label15_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_2.ForeColor = System.Drawing.Color.Black
        Me.Label15_2.Location = New System.Drawing.Point(284, 372)
        Me.Label15_2.Name = "Label15_2"
        Me.Label15_2.Size = New System.Drawing.Size(16, 16)
        Me.Label15_2.TabIndex = 142
        '
        'Label15_1
        '
        Me.Label15_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_1.ForeColor = System.Drawing.Color.Black
        Me.Label15_1.Location = New System.Drawing.Point(284, 236)
        Me.Label15_1.Name = "Label15_1"
        Me.Label15_1.Size = New System.Drawing.Size(16, 16)
        Me.Label15_1.TabIndex = 143
        '
        'Label15_0
        '
        Me.Label15_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15_0.ForeColor = System.Drawing.Color.Black
        Me.Label15_0.Location = New System.Drawing.Point(284, 92)
        Me.Label15_0.Name = "Label15_0"
        Me.Label15_0.Size = New System.Drawing.Size(16, 16)
        Me.Label15_0.TabIndex = 144
        '
        'Label17_3
        '
        Me.Label17_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17_3.ForeColor = System.Drawing.Color.Black
        Me.Label17_3.Location = New System.Drawing.Point(312, 404)
        Me.Label17_3.Name = "Label17_3"
        Me.Label17_3.Size = New System.Drawing.Size(9, 8)
        Me.Label17_3.TabIndex = 145
        Me.Label17_3.Text = "_Shape7_3"
        '
        'Label17_2
        '
        Me.Label17_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17_2.ForeColor = System.Drawing.Color.Black
        Me.Label17_2.Location = New System.Drawing.Point(312, 316)
        Me.Label17_2.Name = "Label17_2"
        Me.Label17_2.Size = New System.Drawing.Size(9, 8)
        Me.Label17_2.TabIndex = 146
        Me.Label17_2.Text = "_Shape7_2"
        '
        'Label17_1
        '
        Me.Label17_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17_1.ForeColor = System.Drawing.Color.Black
        Me.Label17_1.Location = New System.Drawing.Point(312, 176)
        Me.Label17_1.Name = "Label17_1"
        Me.Label17_1.Size = New System.Drawing.Size(9, 8)
        Me.Label17_1.TabIndex = 147
        Me.Label17_1.Text = "_Shape7_1"
        '
        'Label17_0
        '
        Me.Label17_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17_0.ForeColor = System.Drawing.Color.Black
        Me.Label17_0.Location = New System.Drawing.Point(312, 56)
        Me.Label17_0.Name = "Label17_0"
        Me.Label17_0.Size = New System.Drawing.Size(9, 8)
        Me.Label17_0.TabIndex = 148
        Me.Label17_0.Text = "_Shape7_0"
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(332, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(293, 474)
        Me.Label13.TabIndex = 151
        '
        'Panel1_0
        '
        Me.Panel1_0.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_0.Controls.Add(Me.PictureBox5_0)
        Me.Panel1_0.Controls.Add(Me.PictureBox9_0)
        Me.Panel1_0.Controls.Add(Me.PictureBox2_0)
        Me.Panel1_0.Controls.Add(Me.PicBase_0)
        Me.Panel1_0.Controls.Add(Me.Label6_0)
        Me.Panel1_0.Controls.Add(Me.Label7_0)
        Me.Panel1_0.Controls.Add(Me.RichTextBox2_0)
        Me.Panel1_0.Controls.Add(Me.Image5_0)
        Me.Panel1_0.Controls.Add(Me.Label1_0)
        Me.Panel1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_0.Location = New System.Drawing.Point(22, 32)
        Me.Panel1_0.Name = "Panel1_0"
        Me.Panel1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_0.Size = New System.Drawing.Size(260, 103)
        Me.Panel1_0.TabIndex = 111
        Me.Panel1_0.TabStop = True
        '
        'PictureBox5_0
        '
        Me.PictureBox5_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5_0.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox5_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5_0.Image = CType(resources.GetObject("PictureBox5_0.Image"), System.Drawing.Image)
        Me.PictureBox5_0.Location = New System.Drawing.Point(14, 83)
        Me.PictureBox5_0.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox5_0.Name = "PictureBox5_0"
        Me.PictureBox5_0.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5_0.TabIndex = 123
        Me.PictureBox5_0.TabStop = False
        '
        'PictureBox9_0
        '
        Me.PictureBox9_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox9_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9_0.Image = CType(resources.GetObject("PictureBox9_0.Image"), System.Drawing.Image)
        Me.PictureBox9_0.Location = New System.Drawing.Point(156, 4)
        Me.PictureBox9_0.Name = "PictureBox9_0"
        Me.PictureBox9_0.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9_0.TabIndex = 126
        Me.PictureBox9_0.TabStop = False
        '
        'PictureBox2_0
        '
        Me.PictureBox2_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2_0.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox2_0.Image = CType(resources.GetObject("PictureBox2_0.Image"), System.Drawing.Image)
        Me.PictureBox2_0.Location = New System.Drawing.Point(232, 85)
        Me.PictureBox2_0.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2_0.Name = "PictureBox2_0"
        Me.PictureBox2_0.Size = New System.Drawing.Size(20, 12)
        Me.PictureBox2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2_0.TabIndex = 122
        Me.PictureBox2_0.TabStop = False
        '
        'PicBase_0
        '
        Me.PicBase_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicBase_0.BackColor = System.Drawing.Color.Transparent
        Me.PicBase_0.Controls.Add(Me.PictureBox4_000)
        Me.PicBase_0.Location = New System.Drawing.Point(33, 83)
        Me.PicBase_0.Name = "PicBase_0"
        Me.PicBase_0.Size = New System.Drawing.Size(196, 16)
        Me.PicBase_0.TabIndex = 125
        '
        'PictureBox4_000
        '
        Me.PictureBox4_000.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4_000.Location = New System.Drawing.Point(48, 0)
        Me.PictureBox4_000.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox4_000.Name = "PictureBox4_000"
        Me.PictureBox4_000.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4_000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4_000.TabIndex = 53
        Me.PictureBox4_000.TabStop = False
        '
        'Label6_0
        '
        Me.Label6_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6_0.BackColor = System.Drawing.Color.Silver
        Me.Label6_0.Location = New System.Drawing.Point(8, 80)
        Me.Label6_0.Name = "Label6_0"
        Me.Label6_0.Size = New System.Drawing.Size(244, 1)
        Me.Label6_0.TabIndex = 124
        '
        'Label7_0
        '
        Me.Label7_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7_0.BackColor = System.Drawing.Color.Black
        Me.Label7_0.Location = New System.Drawing.Point(8, 21)
        Me.Label7_0.Name = "Label7_0"
        Me.Label7_0.Size = New System.Drawing.Size(244, 1)
        Me.Label7_0.TabIndex = 123
        '
        'RichTextBox2_0
        '
        Me.RichTextBox2_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox2_0.BackColor = System.Drawing.Color.White
        Me.RichTextBox2_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox2_0.Location = New System.Drawing.Point(8, 24)
        Me.RichTextBox2_0.Name = "RichTextBox2_0"
        Me.RichTextBox2_0.Size = New System.Drawing.Size(244, 52)
        Me.RichTextBox2_0.TabIndex = 52
        Me.RichTextBox2_0.Text = "RichTextBox2"
        '
        'Image5_0
        '
        Me.Image5_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5_0.Location = New System.Drawing.Point(227, 4)
        Me.Image5_0.Name = "Image5_0"
        Me.Image5_0.Size = New System.Drawing.Size(18, 16)
        Me.Image5_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image5_0.TabIndex = 51
        Me.Image5_0.TabStop = False
        '
        'Label1_0
        '
        Me.Label1_0.AutoSize = True
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_0.Location = New System.Drawing.Point(16, 4)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_0.Size = New System.Drawing.Size(51, 20)
        Me.Label1_0.TabIndex = 5
        Me.Label1_0.Text = "Label1"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(280, 460)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 160
        Me.PictureBox7.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.PictureBox3)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel7.Location = New System.Drawing.Point(358, 209)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(231, 198)
        Me.Panel7.TabIndex = 159
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(229, 44)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(28, 34)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(177, 44)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(231, 20)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 20)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmLink3
        '
        Me.cmLink3.Name = "cmLink3"
        Me.cmLink3.Size = New System.Drawing.Size(120, 22)
        Me.cmLink3.Text = "3"
        '
        'cmLink2
        '
        Me.cmLink2.Name = "cmLink2"
        Me.cmLink2.Size = New System.Drawing.Size(120, 22)
        Me.cmLink2.Text = "2"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmLink1, Me.cmLink2, Me.cmLink3, Me.ToolStripSeparator4, Me.cmCancel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(121, 98)
        '
        'cmLink1
        '
        Me.cmLink1.Name = "cmLink1"
        Me.cmLink1.Size = New System.Drawing.Size(120, 22)
        Me.cmLink1.Text = "1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(117, 6)
        '
        'cmCancel
        '
        Me.cmCancel.Name = "cmCancel"
        Me.cmCancel.Size = New System.Drawing.Size(120, 22)
        Me.cmCancel.Text = "キャンセル"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd"
        Me.DateTimePicker1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(783, 525)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(95, 25)
        Me.DateTimePicker1.TabIndex = 128
        Me.DateTimePicker1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.DateTimePicker1, "表示する年月日を直接指定する")
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BackColor = System.Drawing.Color.White
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(604, 460)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 161
        Me.PictureBox8.TabStop = False
        '
        'Label8_1
        '
        Me.Label8_1.AutoSize = True
        Me.Label8_1.BackColor = System.Drawing.Color.Transparent
        Me.Label8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8_1.Location = New System.Drawing.Point(564, 13)
        Me.Label8_1.Name = "Label8_1"
        Me.Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8_1.Size = New System.Drawing.Size(46, 18)
        Me.Label8_1.TabIndex = 124
        Me.Label8_1.Text = "Label8"
        Me.Label8_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8_0
        '
        Me.Label8_0.AutoSize = True
        Me.Label8_0.BackColor = System.Drawing.Color.Transparent
        Me.Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8_0.Location = New System.Drawing.Point(240, 13)
        Me.Label8_0.Name = "Label8_0"
        Me.Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8_0.Size = New System.Drawing.Size(46, 18)
        Me.Label8_0.TabIndex = 123
        Me.Label8_0.Text = "Label8"
        Me.Label8_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1_6
        '
        Me.Panel1_6.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_6.Location = New System.Drawing.Point(352, 243)
        Me.Panel1_6.Name = "Panel1_6"
        Me.Panel1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_6.Size = New System.Drawing.Size(260, 103)
        Me.Panel1_6.TabIndex = 117
        Me.Panel1_6.TabStop = True
        '
        'Panel1_5
        '
        Me.Panel1_5.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_5.Location = New System.Drawing.Point(352, 137)
        Me.Panel1_5.Name = "Panel1_5"
        Me.Panel1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_5.Size = New System.Drawing.Size(260, 104)
        Me.Panel1_5.TabIndex = 116
        Me.Panel1_5.TabStop = True
        '
        'Panel1_4
        '
        Me.Panel1_4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_4.Location = New System.Drawing.Point(352, 32)
        Me.Panel1_4.Name = "Panel1_4"
        Me.Panel1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_4.Size = New System.Drawing.Size(260, 103)
        Me.Panel1_4.TabIndex = 115
        Me.Panel1_4.TabStop = True
        '
        'Panel1_3
        '
        Me.Panel1_3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_3.Location = New System.Drawing.Point(22, 348)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_3.Size = New System.Drawing.Size(260, 103)
        Me.Panel1_3.TabIndex = 114
        Me.Panel1_3.TabStop = True
        '
        'Panel1_2
        '
        Me.Panel1_2.BackColor = System.Drawing.Color.White
        Me.Panel1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_2.Location = New System.Drawing.Point(22, 243)
        Me.Panel1_2.Name = "Panel1_2"
        Me.Panel1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_2.Size = New System.Drawing.Size(260, 103)
        Me.Panel1_2.TabIndex = 113
        Me.Panel1_2.TabStop = True
        '
        'Panel1_1
        '
        Me.Panel1_1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1_1.Location = New System.Drawing.Point(22, 137)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1_1.Size = New System.Drawing.Size(260, 104)
        Me.Panel1_1.TabIndex = 112
        Me.Panel1_1.TabStop = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(421, 474)
        Me.Label14.TabIndex = 163
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(632, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 490)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.ToolStrip3)
        Me.Panel4.Controls.Add(Me.PictureBox11)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.PictureBox10)
        Me.Panel4.Controls.Add(Me.PictureBox8)
        Me.Panel4.Controls.Add(Me.PictureBox7)
        Me.Panel4.Controls.Add(Me.Label8_1)
        Me.Panel4.Controls.Add(Me.Label8_0)
        Me.Panel4.Controls.Add(Me.Panel1_6)
        Me.Panel4.Controls.Add(Me.Panel1_5)
        Me.Panel4.Controls.Add(Me.Panel1_4)
        Me.Panel4.Controls.Add(Me.Panel1_3)
        Me.Panel4.Controls.Add(Me.Panel1_2)
        Me.Panel4.Controls.Add(Me.Panel1_1)
        Me.Panel4.Controls.Add(Me.Panel1_0)
        Me.Panel4.Controls.Add(Me.Label14_2)
        Me.Panel4.Controls.Add(Me.Label14_1)
        Me.Panel4.Controls.Add(Me.Label14_0)
        Me.Panel4.Controls.Add(Me.Label15_5)
        Me.Panel4.Controls.Add(Me.Label15_4)
        Me.Panel4.Controls.Add(Me.Label15_3)
        Me.Panel4.Controls.Add(Me.Label15_2)
        Me.Panel4.Controls.Add(Me.Label15_1)
        Me.Panel4.Controls.Add(Me.Label15_0)
        Me.Panel4.Controls.Add(Me.Label17_3)
        Me.Panel4.Controls.Add(Me.Label17_2)
        Me.Panel4.Controls.Add(Me.Label17_1)
        Me.Panel4.Controls.Add(Me.Label17_0)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(632, 490)
        Me.Panel4.TabIndex = 1
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolStrip3.BackColor = System.Drawing.Color.White
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TssBackY5, Me.TssBackY, Me.TssBackM, Me.TssBackW, Me.TssHome, Me.TssNextW, Me.TssNextM, Me.TssNextY, Me.TssNextY5})
        Me.ToolStrip3.Location = New System.Drawing.Point(326, 452)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(241, 25)
        Me.ToolStrip3.TabIndex = 167
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TssBackY5
        '
        Me.TssBackY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssBackY5.Image = CType(resources.GetObject("TssBackY5.Image"), System.Drawing.Image)
        Me.TssBackY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssBackY5.Name = "TssBackY5"
        Me.TssBackY5.Size = New System.Drawing.Size(23, 22)
        '
        'TssBackY
        '
        Me.TssBackY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssBackY.Image = CType(resources.GetObject("TssBackY.Image"), System.Drawing.Image)
        Me.TssBackY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssBackY.Name = "TssBackY"
        Me.TssBackY.Size = New System.Drawing.Size(23, 22)
        '
        'TssBackM
        '
        Me.TssBackM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssBackM.Image = CType(resources.GetObject("TssBackM.Image"), System.Drawing.Image)
        Me.TssBackM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssBackM.Name = "TssBackM"
        Me.TssBackM.Size = New System.Drawing.Size(23, 22)
        '
        'TssBackW
        '
        Me.TssBackW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssBackW.Image = CType(resources.GetObject("TssBackW.Image"), System.Drawing.Image)
        Me.TssBackW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssBackW.Name = "TssBackW"
        Me.TssBackW.Size = New System.Drawing.Size(23, 22)
        '
        'TssHome
        '
        Me.TssHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssHome.Image = CType(resources.GetObject("TssHome.Image"), System.Drawing.Image)
        Me.TssHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssHome.Name = "TssHome"
        Me.TssHome.Size = New System.Drawing.Size(23, 22)
        '
        'TssNextW
        '
        Me.TssNextW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssNextW.Image = CType(resources.GetObject("TssNextW.Image"), System.Drawing.Image)
        Me.TssNextW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssNextW.Name = "TssNextW"
        Me.TssNextW.Size = New System.Drawing.Size(23, 22)
        '
        'TssNextM
        '
        Me.TssNextM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssNextM.Image = CType(resources.GetObject("TssNextM.Image"), System.Drawing.Image)
        Me.TssNextM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssNextM.Name = "TssNextM"
        Me.TssNextM.Size = New System.Drawing.Size(23, 22)
        '
        'TssNextY
        '
        Me.TssNextY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssNextY.Image = CType(resources.GetObject("TssNextY.Image"), System.Drawing.Image)
        Me.TssNextY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssNextY.Name = "TssNextY"
        Me.TssNextY.Size = New System.Drawing.Size(23, 22)
        '
        'TssNextY5
        '
        Me.TssNextY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssNextY5.Image = CType(resources.GetObject("TssNextY5.Image"), System.Drawing.Image)
        Me.TssNextY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssNextY5.Name = "TssNextY5"
        Me.TssNextY5.Size = New System.Drawing.Size(23, 22)
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(594, 391)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 166
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(594, 369)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 165
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(292, 474)
        Me.Label12.TabIndex = 152
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(304, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 434)
        Me.Label16.TabIndex = 155
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView1.Location = New System.Drawing.Point(12, 34)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.NullValue = Nothing
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 35
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(410, 420)
        Me.DataGridView1.TabIndex = 164
        Me.DataGridView1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1068, 490)
        Me.Panel3.TabIndex = 126
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.DataGridView1)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel5.Location = New System.Drawing.Point(636, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(432, 490)
        Me.Panel5.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(404, 460)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 162
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(342, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 24)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(709, 529)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 154
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "ワンポイントアドバイスを開く")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1076, 521)
        Me.TabControl1.TabIndex = 129
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1068, 490)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csCopy, Me.ToolStripSeparator5, Me.csCancel})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(121, 54)
        '
        'csCopy
        '
        Me.csCopy.Image = CType(resources.GetObject("csCopy.Image"), System.Drawing.Image)
        Me.csCopy.Name = "csCopy"
        Me.csCopy.Size = New System.Drawing.Size(120, 22)
        Me.csCopy.Text = "コピー"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(117, 6)
        '
        'csCancel
        '
        Me.csCancel.Name = "csCancel"
        Me.csCancel.Size = New System.Drawing.Size(120, 22)
        Me.csCancel.Text = "キャンセル"
        '
        'frmNoteView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1076, 557)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(788, 548)
        Me.Name = "frmNoteView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ノートビューア"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1_0.ResumeLayout(False)
        Me.Panel1_0.PerformLayout()
        CType(Me.PictureBox5_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicBase_0.ResumeLayout(False)
        CType(Me.PictureBox4_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
