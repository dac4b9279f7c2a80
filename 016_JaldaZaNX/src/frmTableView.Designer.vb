<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTableView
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTableView))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsNensu = New System.Windows.Forms.ToolStripComboBox()
        Me.tsLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsTopics = New System.Windows.Forms.ToolStripComboBox()
        Me.tsLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TsLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TssBackY5 = New System.Windows.Forms.ToolStripButton()
        Me.TssBackY = New System.Windows.Forms.ToolStripButton()
        Me.TssBackM = New System.Windows.Forms.ToolStripButton()
        Me.TssToday = New System.Windows.Forms.ToolStripButton()
        Me.TssNextM = New System.Windows.Forms.ToolStripButton()
        Me.TssNextY = New System.Windows.Forms.ToolStripButton()
        Me.TssNextY5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1063, 448)
        Me.TabControl1.TabIndex = 127
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.PictureBox7)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TabPage1.Size = New System.Drawing.Size(1055, 417)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(1033, 396)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 161
        Me.PictureBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(254, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 80)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "読み込み中です"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(4, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(1047, 417)
        Me.DataGridView1.TabIndex = 122
        Me.DataGridView1.TabStop = False
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 20
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "2008/1"
        Me.Column2.Name = "Column2"
        '
        'tsExit
        '
        Me.tsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExit.AutoToolTip = False
        Me.tsExit.BackColor = System.Drawing.Color.Transparent
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(3, 1, 0, 0)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 20)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 21)
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(567, 489)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 156
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "ワンポイントアドバイスを開く")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 21)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.TsPrint, Me.ToolStripSeparator2, Me.tsNensu, Me.tsLabel1, Me.tsTopics, Me.tsLabel2, Me.ToolStripLabel1, Me.TsLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 479)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 5, 80, 10)
        Me.ToolStrip1.Size = New System.Drawing.Size(1063, 36)
        Me.ToolStrip1.TabIndex = 126
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsPrint
        '
        Me.TsPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsPrint.AutoToolTip = False
        Me.TsPrint.BackColor = System.Drawing.Color.Transparent
        Me.TsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsPrint.Image = CType(resources.GetObject("TsPrint.Image"), System.Drawing.Image)
        Me.TsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsPrint.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.TsPrint.Name = "TsPrint"
        Me.TsPrint.Size = New System.Drawing.Size(23, 20)
        '
        'tsNensu
        '
        Me.tsNensu.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsNensu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsNensu.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsNensu.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsNensu.Items.AddRange(New Object() {"2年間（同月）", "3年間（同月）", "4年間（同月）", "5年間（同月）", "2か月間", "3か月間", "4か月間", "5か月間"})
        Me.tsNensu.Margin = New System.Windows.Forms.Padding(1, 0, 4, 0)
        Me.tsNensu.Name = "tsNensu"
        Me.tsNensu.Size = New System.Drawing.Size(80, 21)
        '
        'tsLabel1
        '
        Me.tsLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsLabel1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(56, 20)
        Me.tsLabel1.Text = " 表示範囲"
        '
        'tsTopics
        '
        Me.tsTopics.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsTopics.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsTopics.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsTopics.Items.AddRange(New Object() {"トピックス優先", "トピックスのみ", "本文のみ"})
        Me.tsTopics.Margin = New System.Windows.Forms.Padding(1, 0, 4, 0)
        Me.tsTopics.Name = "tsTopics"
        Me.tsTopics.Size = New System.Drawing.Size(90, 21)
        '
        'tsLabel2
        '
        Me.tsLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsLabel2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.tsLabel2.Name = "tsLabel2"
        Me.tsLabel2.Size = New System.Drawing.Size(81, 20)
        Me.tsLabel2.Text = " ﾄﾋﾟｯｸｽ＆本文"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(317, 21)
        Me.ToolStripLabel1.Text = "[Esc]閉じる [←]前月 [→]翌月 [↓]前年 [↑]翌年 [Home]当月"
        '
        'TsLabel3
        '
        Me.TsLabel3.Margin = New System.Windows.Forms.Padding(40, 1, 0, 0)
        Me.TsLabel3.Name = "TsLabel3"
        Me.TsLabel3.Size = New System.Drawing.Size(51, 20)
        Me.TsLabel3.Text = "TsLabel3"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csCopy, Me.ToolStripSeparator6, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(121, 54)
        '
        'csCopy
        '
        Me.csCopy.Image = CType(resources.GetObject("csCopy.Image"), System.Drawing.Image)
        Me.csCopy.Name = "csCopy"
        Me.csCopy.Size = New System.Drawing.Size(120, 22)
        Me.csCopy.Text = "コピー"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(117, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem3.Text = "キャンセル"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TssBackY5, Me.TssBackY, Me.TssBackM, Me.TssToday, Me.TssNextM, Me.TssNextY, Me.TssNextY5})
        Me.ToolStrip2.Location = New System.Drawing.Point(383, 451)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(203, 25)
        Me.ToolStrip2.TabIndex = 157
        Me.ToolStrip2.Text = "ToolStrip2"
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
        'TssToday
        '
        Me.TssToday.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TssToday.Image = CType(resources.GetObject("TssToday.Image"), System.Drawing.Image)
        Me.TssToday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TssToday.Name = "TssToday"
        Me.TssToday.Size = New System.Drawing.Size(23, 22)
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
        'frmTableView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1063, 515)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmTableView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "テーブルビューア"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsNensu As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsTopics As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents TsPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TssBackY5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssBackY As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssBackM As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssToday As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextM As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextY As System.Windows.Forms.ToolStripButton
    Friend WithEvents TssNextY5 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
End Class
