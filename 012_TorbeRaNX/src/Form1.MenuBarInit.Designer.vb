Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Image11.Location = New System.Drawing.Point(797, 18)
        Me.Image11.Name = "Image11"
        Me.Image11.Size = New System.Drawing.Size(20, 20)
        Me.Image11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image11.TabIndex = 81
        Me.Image11.TabStop = False
        '
        'KinenbiLabel
        '
        Me.KinenbiLabel.AutoSize = True
        Me.KinenbiLabel.BackColor = System.Drawing.Color.Transparent
        Me.KinenbiLabel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KinenbiLabel.Location = New System.Drawing.Point(500, 19)
        Me.KinenbiLabel.Name = "KinenbiLabel"
        Me.KinenbiLabel.Size = New System.Drawing.Size(81, 18)
        Me.KinenbiLabel.TabIndex = 146
        Me.KinenbiLabel.Text = "KinenbiLabel"
        Me.KinenbiLabel.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(821, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(114, 20)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "コメント"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(819, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(70, 23)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "最低気温"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(819, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(70, 23)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "最高気温"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.AllowDrop = True
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.PhotoGuidePic)
        Me.Panel3.Controls.Add(Me.PhotoGuideLabel)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(3, 11)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(586, 72)
        Me.Panel3.TabIndex = 151
        Me.Panel3.TabStop = True
        '
        'PhotoGuidePic
        '
        Me.PhotoGuidePic.Image = CType(resources.GetObject("PhotoGuidePic.Image"), System.Drawing.Image)
        Me.PhotoGuidePic.InitialImage = CType(resources.GetObject("PhotoGuidePic.InitialImage"), System.Drawing.Image)
        Me.PhotoGuidePic.Location = New System.Drawing.Point(12, 9)
        Me.PhotoGuidePic.Name = "PhotoGuidePic"
        Me.PhotoGuidePic.Size = New System.Drawing.Size(48, 50)
        Me.PhotoGuidePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PhotoGuidePic.TabIndex = 1
        Me.PhotoGuidePic.TabStop = False
        '
        'PhotoGuideLabel
        '
        Me.PhotoGuideLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PhotoGuideLabel.AutoEllipsis = True
        Me.PhotoGuideLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PhotoGuideLabel.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PhotoGuideLabel.ForeColor = System.Drawing.Color.Gray
        Me.PhotoGuideLabel.Location = New System.Drawing.Point(63, 8)
        Me.PhotoGuideLabel.Name = "PhotoGuideLabel"
        Me.PhotoGuideLabel.Size = New System.Drawing.Size(521, 50)
        Me.PhotoGuideLabel.TabIndex = 0
        Me.PhotoGuideLabel.Text = "PhotoGuideLabel"
        Me.PhotoGuideLabel.Visible = False
        '
        'HelpBtn12
        '
        Me.HelpBtn12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpBtn12.BackColor = System.Drawing.Color.Transparent
        Me.HelpBtn12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn12.ErrorImage = CType(resources.GetObject("HelpBtn12.ErrorImage"), System.Drawing.Image)
        Me.HelpBtn12.Image = CType(resources.GetObject("HelpBtn12.Image"), System.Drawing.Image)
        Me.HelpBtn12.InitialImage = CType(resources.GetObject("HelpBtn12.InitialImage"), System.Drawing.Image)
        Me.HelpBtn12.Location = New System.Drawing.Point(573, 70)
        Me.HelpBtn12.Name = "HelpBtn12"
        Me.HelpBtn12.Size = New System.Drawing.Size(16, 16)
        Me.HelpBtn12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HelpBtn12.TabIndex = 124
        Me.HelpBtn12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HelpBtn12, "操作説明書を開く")
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox4.Controls.Add(Me.FLinkGuideLabel)
        Me.GroupBox4.Controls.Add(Me.HelpBtn9)
        Me.GroupBox4.Controls.Add(Me.LinkIcon1_2)
        Me.GroupBox4.Controls.Add(Me.LinkLabel1_2)
        Me.GroupBox4.Controls.Add(Me.LinkIcon1_0)
        Me.GroupBox4.Controls.Add(Me.LinkLabel1_1)
        Me.GroupBox4.Controls.Add(Me.LinkIcon1_1)
        Me.GroupBox4.Controls.Add(Me.LinkLabel1_0)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(930, 528)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(276, 90)
        Me.GroupBox4.TabIndex = 164
        Me.GroupBox4.TabStop = False
        '
        'FLinkGuideLabel
        '
        Me.FLinkGuideLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FLinkGuideLabel.AutoEllipsis = True
        Me.FLinkGuideLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLinkGuideLabel.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FLinkGuideLabel.ForeColor = System.Drawing.Color.Gray
        Me.FLinkGuideLabel.Location = New System.Drawing.Point(12, 16)
        Me.FLinkGuideLabel.Name = "FLinkGuideLabel"
        Me.FLinkGuideLabel.Size = New System.Drawing.Size(259, 40)
        Me.FLinkGuideLabel.TabIndex = 5
        Me.FLinkGuideLabel.Text = "FLinkGuideLabel"
        Me.FLinkGuideLabel.Visible = False
        '
        'HelpBtn9
        '
        Me.HelpBtn9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpBtn9.BackColor = System.Drawing.Color.Transparent
        Me.HelpBtn9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn9.ErrorImage = CType(resources.GetObject("HelpBtn9.ErrorImage"), System.Drawing.Image)
        Me.HelpBtn9.Image = CType(resources.GetObject("HelpBtn9.Image"), System.Drawing.Image)
        Me.HelpBtn9.InitialImage = CType(resources.GetObject("HelpBtn9.InitialImage"), System.Drawing.Image)
        Me.HelpBtn9.Location = New System.Drawing.Point(255, 68)
        Me.HelpBtn9.Name = "HelpBtn9"
        Me.HelpBtn9.Size = New System.Drawing.Size(16, 16)
        Me.HelpBtn9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HelpBtn9.TabIndex = 138
        Me.HelpBtn9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HelpBtn9, "操作説明書を開く")
        '
        'LinkIcon1_2
        '
        Me.LinkIcon1_2.Location = New System.Drawing.Point(12, 60)
        Me.LinkIcon1_2.Name = "LinkIcon1_2"
        Me.LinkIcon1_2.Size = New System.Drawing.Size(17, 18)
        Me.LinkIcon1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LinkIcon1_2.TabIndex = 141
        Me.LinkIcon1_2.TabStop = False
        '
        'LinkIcon1_0
        '
        Me.LinkIcon1_0.Location = New System.Drawing.Point(12, 16)
        Me.LinkIcon1_0.Name = "LinkIcon1_0"
        Me.LinkIcon1_0.Size = New System.Drawing.Size(17, 18)
        Me.LinkIcon1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LinkIcon1_0.TabIndex = 139
        Me.LinkIcon1_0.TabStop = False
        '
        'LinkIcon1_1
        '
        Me.LinkIcon1_1.Location = New System.Drawing.Point(12, 38)
        Me.LinkIcon1_1.Name = "LinkIcon1_1"
        Me.LinkIcon1_1.Size = New System.Drawing.Size(17, 18)
        Me.LinkIcon1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LinkIcon1_1.TabIndex = 140
        Me.LinkIcon1_1.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.pfNoPhotoLbl)
        Me.Panel6.Controls.Add(Me.Image6)
        Me.Panel6.Controls.Add(Me.Image5)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel6.Location = New System.Drawing.Point(8, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(299, 296)
        Me.Panel6.TabIndex = 6
        Me.Panel6.TabStop = True
        '
        'pfNoPhotoLbl
        '
        Me.pfNoPhotoLbl.AllowDrop = True
        Me.pfNoPhotoLbl.BackColor = System.Drawing.Color.Transparent
        Me.pfNoPhotoLbl.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pfNoPhotoLbl.Location = New System.Drawing.Point(125, 11)
        Me.pfNoPhotoLbl.Name = "pfNoPhotoLbl"
        Me.pfNoPhotoLbl.Size = New System.Drawing.Size(156, 55)
        Me.pfNoPhotoLbl.TabIndex = 5
        Me.pfNoPhotoLbl.Text = "このグループには写真が登録されていません"
        Me.pfNoPhotoLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Image6
        '
        Me.Image6.BackColor = System.Drawing.SystemColors.Control
        Me.Image6.Location = New System.Drawing.Point(6, 40)
        Me.Image6.Name = "Image6"
        Me.Image6.Size = New System.Drawing.Size(65, 26)
        Me.Image6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image6.TabIndex = 4
        Me.Image6.TabStop = False
        '
        'Image5
        '
        Me.Image5.BackColor = System.Drawing.SystemColors.Control
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image5.Location = New System.Drawing.Point(6, 8)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(65, 26)
        Me.Image5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image5.TabIndex = 3
        Me.Image5.TabStop = False
        Me.Image5.Visible = False
        '
        'ToolStrip5
        '
        Me.ToolStrip5.AutoSize = False
        Me.ToolStrip5.CanOverflow = False
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsInput5, Me.tsLarge5, Me.tsSlide5, Me.tsNext5, Me.tsBack5, Me.tsSelect5, Me.tsConfiguration5, Me.TsGroupSel5, Me.TsHelp5})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 307)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip5.Size = New System.Drawing.Size(314, 25)
        Me.ToolStrip5.TabIndex = 108
        '
        'TsInput5
        '
        Me.TsInput5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsInput5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsInput5.Image = CType(resources.GetObject("TsInput5.Image"), System.Drawing.Image)
        Me.TsInput5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsInput5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsInput5.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TsInput5.Name = "TsInput5"
        Me.TsInput5.Size = New System.Drawing.Size(23, 22)
        Me.TsInput5.ToolTipText = "写真を取り込むウインドウを開く"
        '
        'tsLarge5
        '
        Me.tsLarge5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsLarge5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsLarge5.Image = CType(resources.GetObject("tsLarge5.Image"), System.Drawing.Image)
        Me.tsLarge5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLarge5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsLarge5.Name = "tsLarge5"
        Me.tsLarge5.Size = New System.Drawing.Size(23, 22)
        Me.tsLarge5.ToolTipText = "写真を拡大表示する"
        '
        'tsSlide5
        '
        Me.tsSlide5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSlide5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSlide5.Image = CType(resources.GetObject("tsSlide5.Image"), System.Drawing.Image)
        Me.tsSlide5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSlide5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsSlide5.Name = "tsSlide5"
        Me.tsSlide5.Size = New System.Drawing.Size(23, 22)
        Me.tsSlide5.ToolTipText = "スライドショーを開始、停止する"
        '
        'tsNext5
        '
        Me.tsNext5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsNext5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNext5.Image = CType(resources.GetObject("tsNext5.Image"), System.Drawing.Image)
        Me.tsNext5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNext5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsNext5.Name = "tsNext5"
        Me.tsNext5.Size = New System.Drawing.Size(23, 22)
        Me.tsNext5.ToolTipText = "次の写真に進む"
        '
        'tsBack5
        '
        Me.tsBack5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBack5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBack5.Image = CType(resources.GetObject("tsBack5.Image"), System.Drawing.Image)
        Me.tsBack5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBack5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsBack5.Name = "tsBack5"
        Me.tsBack5.Size = New System.Drawing.Size(23, 22)
        Me.tsBack5.ToolTipText = "前の写真に戻る"
        '
        'tsSelect5
        '
        Me.tsSelect5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSelect5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSelect5.Image = CType(resources.GetObject("tsSelect5.Image"), System.Drawing.Image)
        Me.tsSelect5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSelect5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsSelect5.Name = "tsSelect5"
        Me.tsSelect5.Size = New System.Drawing.Size(23, 22)
        Me.tsSelect5.ToolTipText = "写真を切り替える"
        '
        'tsConfiguration5
        '
        Me.tsConfiguration5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsConfiguration5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfiguration5.Image = CType(resources.GetObject("tsConfiguration5.Image"), System.Drawing.Image)
        Me.tsConfiguration5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfiguration5.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsConfiguration5.Name = "tsConfiguration5"
        Me.tsConfiguration5.Size = New System.Drawing.Size(23, 22)
        Me.tsConfiguration5.ToolTipText = "環境設定ダイアログを開く"
        '
        'TsGroupSel5
        '
        Me.TsGroupSel5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsGroupSel5.AutoSize = False
        Me.TsGroupSel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsGroupSel5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsGroupSel5.Image = CType(resources.GetObject("TsGroupSel5.Image"), System.Drawing.Image)
        Me.TsGroupSel5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsGroupSel5.Name = "TsGroupSel5"
        Me.TsGroupSel5.Size = New System.Drawing.Size(34, 22)
        Me.TsGroupSel5.Text = "G1"
        Me.TsGroupSel5.ToolTipText = "現在のグループ、及びグループ選択"
        '
        'TsHelp5
        '
        Me.TsHelp5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsHelp5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsHelp5.Image = CType(resources.GetObject("TsHelp5.Image"), System.Drawing.Image)
        Me.TsHelp5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsHelp5.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.TsHelp5.Name = "TsHelp5"
        Me.TsHelp5.Size = New System.Drawing.Size(23, 22)
        Me.TsHelp5.ToolTipText = "操作説明書を開く"
        '
        'TabPage_TZBoard
        '
        Me.TabPage_TZBoard.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_TZBoard.Controls.Add(Me.TabControl4)
        Me.TabPage_TZBoard.Controls.Add(Me.ToolStrip11)
        Me.TabPage_TZBoard.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TZBoard.Name = "TabPage_TZBoard"
        Me.TabPage_TZBoard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TZBoard.Size = New System.Drawing.Size(314, 332)
        Me.TabPage_TZBoard.TabIndex = 4
        Me.TabPage_TZBoard.Text = "  徒然ボード  "
        Me.TabPage_TZBoard.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage1)
        Me.TabControl4.Controls.Add(Me.TabPage2)
        Me.TabControl4.Controls.Add(Me.TabPage3)
        Me.TabControl4.Controls.Add(Me.TabPage4)
        Me.TabControl4.Controls.Add(Me.TabPage5)
        Me.TabControl4.Controls.Add(Me.TabPage6)
        Me.TabControl4.Controls.Add(Me.TabPage7)
        Me.TabControl4.Controls.Add(Me.TabPage8)
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Controls.Add(Me.TabPage10)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(3, 3)
        Me.TabControl4.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(308, 301)
        Me.TabControl4.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TZBoardPanel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(300, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TZBoardPanel
        '
        Me.TZBoardPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TZBoardPanel.BackColor = System.Drawing.Color.White
        Me.TZBoardPanel.Controls.Add(Me.PictureBox4)
        Me.TZBoardPanel.Controls.Add(Me.TZBoardRTB)
        Me.TZBoardPanel.Location = New System.Drawing.Point(8, 8)
        Me.TZBoardPanel.Name = "TZBoardPanel"
        Me.TZBoardPanel.Size = New System.Drawing.Size(284, 65)
        Me.TZBoardPanel.TabIndex = 159
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(270, 51)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 158
        Me.PictureBox4.TabStop = False
        '
        'TZBoardRTB
        '
        Me.TZBoardRTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TZBoardRTB.BackColor = System.Drawing.Color.White
        Me.TZBoardRTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TZBoardRTB.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TZBoardRTB.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TZBoardRTB.Location = New System.Drawing.Point(8, 8)
        Me.TZBoardRTB.Margin = New System.Windows.Forms.Padding(0)
        Me.TZBoardRTB.Name = "TZBoardRTB"
        Me.TZBoardRTB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TZBoardRTB.ShowSelectionMargin = True
        Me.TZBoardRTB.Size = New System.Drawing.Size(268, 46)
        Me.TZBoardRTB.TabIndex = 1
        Me.TZBoardRTB.Text = "TZBoardRTB"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(300, 273)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(300, 273)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(300, 273)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(300, 273)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(300, 273)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(300, 273)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(300, 273)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(300, 273)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(300, 273)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'ToolStrip11
        '
        Me.ToolStrip11.AutoSize = False
        Me.ToolStrip11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip11.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsHelp11})
        Me.ToolStrip11.Location = New System.Drawing.Point(3, 304)
        Me.ToolStrip11.Name = "ToolStrip11"
        Me.ToolStrip11.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip11.Size = New System.Drawing.Size(308, 25)
        Me.ToolStrip11.TabIndex = 3
        Me.ToolStrip11.Text = "ToolStrip11"
        '
        'TsHelp11
        '
        Me.TsHelp11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsHelp11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsHelp11.Image = CType(resources.GetObject("TsHelp11.Image"), System.Drawing.Image)
        Me.TsHelp11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsHelp11.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TsHelp11.Name = "TsHelp11"
        Me.TsHelp11.Size = New System.Drawing.Size(23, 22)
        Me.TsHelp11.ToolTipText = "操作説明書を開く"
        '
        'TabPage_PFrame
        '
        Me.TabPage_PFrame.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_PFrame.Controls.Add(Me.Panel6)
        Me.TabPage_PFrame.Controls.Add(Me.ToolStrip5)
        Me.TabPage_PFrame.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_PFrame.Name = "TabPage_PFrame"
        Me.TabPage_PFrame.Size = New System.Drawing.Size(314, 332)
        Me.TabPage_PFrame.TabIndex = 2
        Me.TabPage_PFrame.Text = "  フォトフレーム  "
        Me.TabPage_PFrame.Visible = False
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage_PFrame)
        Me.TabControl3.Controls.Add(Me.TabPage_TZBoard)
        Me.TabControl3.Controls.Add(Me.TabPage_Memorial)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl3.HotTrack = True
        Me.TabControl3.ItemSize = New System.Drawing.Size(95, 20)
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.MinimumSize = New System.Drawing.Size(100, 0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(322, 360)
        Me.TabControl3.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl3.TabIndex = 0
        Me.TabControl3.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 4000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'HelpBtn13
        '
        Me.HelpBtn13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpBtn13.BackColor = System.Drawing.Color.Transparent
        Me.HelpBtn13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn13.ErrorImage = CType(resources.GetObject("HelpBtn13.ErrorImage"), System.Drawing.Image)
        Me.HelpBtn13.Image = CType(resources.GetObject("HelpBtn13.Image"), System.Drawing.Image)
        Me.HelpBtn13.InitialImage = CType(resources.GetObject("HelpBtn13.InitialImage"), System.Drawing.Image)
        Me.HelpBtn13.Location = New System.Drawing.Point(267, 69)
        Me.HelpBtn13.Name = "HelpBtn13"
        Me.HelpBtn13.Size = New System.Drawing.Size(16, 16)
        Me.HelpBtn13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HelpBtn13.TabIndex = 165
        Me.HelpBtn13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HelpBtn13, "操作説明書を開く")
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(258, 6)
        '
        'mnMemorial
        '
        Me.mnMemorial.Image = CType(resources.GetObject("mnMemorial.Image"), System.Drawing.Image)
        Me.mnMemorial.Name = "mnMemorial"
        Me.mnMemorial.Size = New System.Drawing.Size(261, 22)
        Me.mnMemorial.Text = "記念日・年中行事の登録(&M)"
        '
        'mnFaceMarkAdd
        '
        Me.mnFaceMarkAdd.Image = CType(resources.GetObject("mnFaceMarkAdd.Image"), System.Drawing.Image)
        Me.mnFaceMarkAdd.Name = "mnFaceMarkAdd"
        Me.mnFaceMarkAdd.Size = New System.Drawing.Size(261, 22)
        Me.mnFaceMarkAdd.Text = "顔文字パネルを開く(&A)"
        '
        'mnLinkMainte
        '
        Me.mnLinkMainte.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.mnLinkMainte.AutoToolTip = True
        Me.mnLinkMainte.Image = CType(resources.GetObject("mnLinkMainte.Image"), System.Drawing.Image)
        Me.mnLinkMainte.Name = "mnLinkMainte"
        Me.mnLinkMainte.Size = New System.Drawing.Size(261, 22)
        Me.mnLinkMainte.Text = "外部リンク先の修復(&L)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(258, 6)
        '
        'mnRestore
        '
        Me.mnRestore.Name = "mnRestore"
        Me.mnRestore.Size = New System.Drawing.Size(292, 22)
        Me.mnRestore.Text = "日記データのリストア（復元）(&B)"
        '
        'mnBackupRestore
        '
        Me.mnBackupRestore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBackup, Me.mnRestore, Me.ToolStripSeparator22, Me.mnRegBackup, Me.mnRegRestore})
        Me.mnBackupRestore.Name = "mnBackupRestore"
        Me.mnBackupRestore.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnBackupRestore.Size = New System.Drawing.Size(106, 24)
        Me.mnBackupRestore.Text = "バックアップ(&B)"
        '
        'mnBackup
        '
        Me.mnBackup.Image = CType(resources.GetObject("mnBackup.Image"), System.Drawing.Image)
        Me.mnBackup.Name = "mnBackup"
        Me.mnBackup.Size = New System.Drawing.Size(292, 22)
        Me.mnBackup.Text = "日記データのバックアップ（退避）(&A)"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(289, 6)
        '
        'mnRegBackup
        '
        Me.mnRegBackup.Image = CType(resources.GetObject("mnRegBackup.Image"), System.Drawing.Image)
        Me.mnRegBackup.Name = "mnRegBackup"
        Me.mnRegBackup.Size = New System.Drawing.Size(292, 22)
        Me.mnRegBackup.Text = "レジストリ情報のバックアップ（退避）"
        '
        'mnRegRestore
        '
        Me.mnRegRestore.Name = "mnRegRestore"
        Me.mnRegRestore.Size = New System.Drawing.Size(292, 22)
        Me.mnRegRestore.Text = "レジストリ情報のリストア（復元）"
        '
        'mnSupport
        '
        Me.mnSupport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnPfDialogUpdateMain, Me.mnFavorite, Me.mnStrTemplate, Me.ToolStripSeparator2, Me.mnMySchedule, Me.ToolStripSeparator11, Me.mnBGMControl, Me.mnBGMVolume, Me.ToolStripSeparator12, Me.mnWordStoreAdd, Me.mnFaceMarkAdd, Me.mnIconImageAdd, Me.ToolStripSeparator61, Me.mnOneTouchFontAdd, Me.mnMemorial, Me.ToolStripSeparator7, Me.mnLinkMainte, Me.mnVideoMainte, Me.mnIwaiHosei})
        Me.mnSupport.Name = "mnSupport"
        Me.mnSupport.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnSupport.Size = New System.Drawing.Size(83, 24)
        Me.mnSupport.Text = "補助機能(&O)"
        '
        'mnPfDialogUpdateMain
        '
        Me.mnPfDialogUpdateMain.Image = CType(resources.GetObject("mnPfDialogUpdateMain.Image"), System.Drawing.Image)
        Me.mnPfDialogUpdateMain.Name = "mnPfDialogUpdateMain"
        Me.mnPfDialogUpdateMain.Size = New System.Drawing.Size(261, 22)
        Me.mnPfDialogUpdateMain.Text = "フォトフレーム写真の取り込み(&F)"
        '
        'mnFavorite
        '
        Me.mnFavorite.Image = CType(resources.GetObject("mnFavorite.Image"), System.Drawing.Image)
        Me.mnFavorite.Name = "mnFavorite"
        Me.mnFavorite.Size = New System.Drawing.Size(261, 22)
        Me.mnFavorite.Text = "お気に入りを開く(&Z)"
        '
        'mnStrTemplate
        '
        Me.mnStrTemplate.Image = CType(resources.GetObject("mnStrTemplate.Image"), System.Drawing.Image)
        Me.mnStrTemplate.Name = "mnStrTemplate"
        Me.mnStrTemplate.Size = New System.Drawing.Size(261, 22)
        Me.mnStrTemplate.Text = "文字列テンプレートを開く(&T)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(258, 6)
        '
        'mnMySchedule
        '
        Me.mnMySchedule.Image = CType(resources.GetObject("mnMySchedule.Image"), System.Drawing.Image)
        Me.mnMySchedule.Name = "mnMySchedule"
        Me.mnMySchedule.Size = New System.Drawing.Size(261, 22)
        Me.mnMySchedule.Text = "マイスケジュールを開く(&S)"
        '
        'mnBGMControl
        '
        Me.mnBGMControl.Image = CType(resources.GetObject("mnBGMControl.Image"), System.Drawing.Image)
        Me.mnBGMControl.Name = "mnBGMControl"
        Me.mnBGMControl.Size = New System.Drawing.Size(261, 22)
        Me.mnBGMControl.Text = "BGMの開始と停止(&B)"
        '
        'mnBGMVolume
        '
        Me.mnBGMVolume.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.mnBGMVolume.Image = CType(resources.GetObject("mnBGMVolume.Image"), System.Drawing.Image)
        Me.mnBGMVolume.Name = "mnBGMVolume"
        Me.mnBGMVolume.Size = New System.Drawing.Size(261, 22)
        Me.mnBGMVolume.Text = "BGMボリュームコントロール(&C)"
        '
        'mnWordStoreAdd
        '
        Me.mnWordStoreAdd.Image = CType(resources.GetObject("mnWordStoreAdd.Image"), System.Drawing.Image)
        Me.mnWordStoreAdd.Name = "mnWordStoreAdd"
        Me.mnWordStoreAdd.Size = New System.Drawing.Size(261, 22)
        Me.mnWordStoreAdd.Text = "単語ストアパネルを開く(&W)"
        '
        'mnIconImageAdd
        '
        Me.mnIconImageAdd.Image = CType(resources.GetObject("mnIconImageAdd.Image"), System.Drawing.Image)
        Me.mnIconImageAdd.Name = "mnIconImageAdd"
        Me.mnIconImageAdd.Size = New System.Drawing.Size(261, 22)
        Me.mnIconImageAdd.Text = "アイコン画像パネルを開く(&J)"
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(258, 6)
        '
        'mnOneTouchFontAdd
        '
        Me.mnOneTouchFontAdd.Image = CType(resources.GetObject("mnOneTouchFontAdd.Image"), System.Drawing.Image)
        Me.mnOneTouchFontAdd.Name = "mnOneTouchFontAdd"
        Me.mnOneTouchFontAdd.Size = New System.Drawing.Size(261, 22)
        Me.mnOneTouchFontAdd.Text = "組み合わせフォントの登録(&O)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(258, 6)
        '
        'mnVideoMainte
        '
        Me.mnVideoMainte.Image = CType(resources.GetObject("mnVideoMainte.Image"), System.Drawing.Image)
        Me.mnVideoMainte.Name = "mnVideoMainte"
        Me.mnVideoMainte.Size = New System.Drawing.Size(261, 22)
        Me.mnVideoMainte.Text = "動画のリンク先の修復(&K)"
        '
        'mnIwaiHosei
        '
        Me.mnIwaiHosei.Image = CType(resources.GetObject("mnIwaiHosei.Image"), System.Drawing.Image)
        Me.mnIwaiHosei.Name = "mnIwaiHosei"
        Me.mnIwaiHosei.Size = New System.Drawing.Size(261, 22)
        Me.mnIwaiHosei.Text = "国民の祝日の補正(N)"
        '
        'mnOption
        '
        Me.mnOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnMoney, Me.mnMemo, Me.mnMyPhrase, Me.ToolStripSeparator13, Me.mnBiorhythm, Me.ToolStripSeparator14, Me.mnMyPlan, Me.mnMyGarden, Me.mnIDKeeperNX})
        Me.mnOption.Name = "mnOption"
        Me.mnOption.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnOption.Size = New System.Drawing.Size(82, 24)
        Me.mnOption.Text = "付帯機能(&A)"
        '
        'mnMoney
        '
        Me.mnMoney.Image = CType(resources.GetObject("mnMoney.Image"), System.Drawing.Image)
        Me.mnMoney.Name = "mnMoney"
        Me.mnMoney.Size = New System.Drawing.Size(198, 22)
        Me.mnMoney.Text = "徒然マネー(&W)"
        '
        'mnMemo
        '
        Me.mnMemo.Image = CType(resources.GetObject("mnMemo.Image"), System.Drawing.Image)
        Me.mnMemo.Name = "mnMemo"
        Me.mnMemo.Size = New System.Drawing.Size(198, 22)
        Me.mnMemo.Text = "徒然メモ(&M)"
        '
        'mnMyPhrase
        '
        Me.mnMyPhrase.Image = CType(resources.GetObject("mnMyPhrase.Image"), System.Drawing.Image)
        Me.mnMyPhrase.Name = "mnMyPhrase"
        Me.mnMyPhrase.Size = New System.Drawing.Size(198, 22)
        Me.mnMyPhrase.Text = "徒然MyPhrase(&H)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(195, 6)
        '
        'mnBiorhythm
        '
        Me.mnBiorhythm.Image = CType(resources.GetObject("mnBiorhythm.Image"), System.Drawing.Image)
        Me.mnBiorhythm.Name = "mnBiorhythm"
        Me.mnBiorhythm.Size = New System.Drawing.Size(198, 22)
        Me.mnBiorhythm.Text = "バイオリズム(&V)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(195, 6)
        '
        'mnMyPlan
        '
        Me.mnMyPlan.Image = CType(resources.GetObject("mnMyPlan.Image"), System.Drawing.Image)
        Me.mnMyPlan.Name = "mnMyPlan"
        Me.mnMyPlan.Size = New System.Drawing.Size(198, 22)
        Me.mnMyPlan.Text = "徒然MyPlan.NX(&S)"
        '
        'mnMyGarden
        '
        Me.mnMyGarden.Image = CType(resources.GetObject("mnMyGarden.Image"), System.Drawing.Image)
        Me.mnMyGarden.Name = "mnMyGarden"
        Me.mnMyGarden.Size = New System.Drawing.Size(198, 22)
        Me.mnMyGarden.Text = "徒然MyGarden.NX(&C)"
        '
        'mnIDKeeperNX
        '
        Me.mnIDKeeperNX.Image = CType(resources.GetObject("mnIDKeeperNX.Image"), System.Drawing.Image)
        Me.mnIDKeeperNX.Name = "mnIDKeeperNX"
        Me.mnIDKeeperNX.Size = New System.Drawing.Size(198, 22)
        Me.mnIDKeeperNX.Text = "徒然IDKeeper.NX(&I)"
        '
        'mnMainWinSize_1
        '
        Me.mnMainWinSize_1.Image = CType(resources.GetObject("mnMainWinSize_1.Image"), System.Drawing.Image)
        Me.mnMainWinSize_1.Name = "mnMainWinSize_1"
        Me.mnMainWinSize_1.Size = New System.Drawing.Size(275, 22)
        Me.mnMainWinSize_1.Text = "ウィンドウサイズを小さめに設定(&D)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(272, 6)
        '
        'mnMainWinSize_0
        '
        Me.mnMainWinSize_0.Image = CType(resources.GetObject("mnMainWinSize_0.Image"), System.Drawing.Image)
        Me.mnMainWinSize_0.Name = "mnMainWinSize_0"
        Me.mnMainWinSize_0.Size = New System.Drawing.Size(275, 22)
        Me.mnMainWinSize_0.Text = "ウィンドウサイズを推奨値に設定(&A)"
        '
        'mnShiharai
        '
        Me.mnShiharai.Image = CType(resources.GetObject("mnShiharai.Image"), System.Drawing.Image)
        Me.mnShiharai.Name = "mnShiharai"
        Me.mnShiharai.Size = New System.Drawing.Size(225, 22)
        Me.mnShiharai.Text = "ライセンスとお支払方法(&P)"
        '
        'mnHelp
        '
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOperation, Me.mnNewPC, Me.mnKeyHelp, Me.mnShiharai, Me.ToolStripSeparator17, Me.mnVersion})
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnHelp.Size = New System.Drawing.Size(71, 24)
        Me.mnHelp.Text = "ヘルプ(&H)"
        '
        'mnOperation
        '
        Me.mnOperation.Image = CType(resources.GetObject("mnOperation.Image"), System.Drawing.Image)
        Me.mnOperation.Name = "mnOperation"
        Me.mnOperation.Size = New System.Drawing.Size(225, 22)
        Me.mnOperation.Text = "操作説明書(&H)"
        '
        'mnNewPC
        '
        Me.mnNewPC.Image = CType(resources.GetObject("mnNewPC.Image"), System.Drawing.Image)
        Me.mnNewPC.Name = "mnNewPC"
        Me.mnNewPC.Size = New System.Drawing.Size(225, 22)
        Me.mnNewPC.Text = "新しいPCへの移行方法(&N)"
        Me.mnNewPC.ToolTipText = "新しいPCに切り替える際のデータ移行方法の説明です"
        '
        'mnKeyHelp
        '
        Me.mnKeyHelp.Image = CType(resources.GetObject("mnKeyHelp.Image"), System.Drawing.Image)
        Me.mnKeyHelp.Name = "mnKeyHelp"
        Me.mnKeyHelp.Size = New System.Drawing.Size(225, 22)
        Me.mnKeyHelp.Text = "キー操作方法(&K)"
        '
        'mnKankyo
        '
        Me.mnKankyo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSet, Me.ToolStripSeparator15, Me.mnMainWinSize_0, Me.mnMainWinSize_1, Me.ToolStripSeparator16, Me.mnDesignSaveRestore, Me.mnToolbar})
        Me.mnKankyo.Name = "mnKankyo"
        Me.mnKankyo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnKankyo.Size = New System.Drawing.Size(82, 24)
        Me.mnKankyo.Text = "環境設定(&T)"
        '
        'mnSet
        '
        Me.mnSet.Image = CType(resources.GetObject("mnSet.Image"), System.Drawing.Image)
        Me.mnSet.Name = "mnSet"
        Me.mnSet.Size = New System.Drawing.Size(275, 22)
        Me.mnSet.Text = "環境設定(&E)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(272, 6)
        '
        'mnDesignSaveRestore
        '
        Me.mnDesignSaveRestore.Image = CType(resources.GetObject("mnDesignSaveRestore.Image"), System.Drawing.Image)
        Me.mnDesignSaveRestore.Name = "mnDesignSaveRestore"
        Me.mnDesignSaveRestore.Size = New System.Drawing.Size(275, 22)
        Me.mnDesignSaveRestore.Text = "配色とデザインの保存と復元(&S)"
        '
        'mnToolbar
        '
        Me.mnToolbar.Image = CType(resources.GetObject("mnToolbar.Image"), System.Drawing.Image)
        Me.mnToolbar.Name = "mnToolbar"
        Me.mnToolbar.Size = New System.Drawing.Size(275, 22)
        Me.mnToolbar.Text = "ツールバーのカストマイズ(&T)"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnHensyu, Me.mnInput, Me.mnViewer, Me.mnAllSearch, Me.mnDiary, Me.mnBackupRestore, Me.mnSupport, Me.mnOption, Me.mnKankyo, Me.mnHelp})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(1004, 24)
        Me.MenuStrip1.TabIndex = 158
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSave, Me.ToolStripSeparator1, Me.mnEnd})
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnFile.ShortcutKeyDisplayString = ""
        Me.mnFile.Size = New System.Drawing.Size(81, 24)
        Me.mnFile.Text = "ファイル(&F)"
        '
        'mnSave
        '
        Me.mnSave.Image = CType(resources.GetObject("mnSave.Image"), System.Drawing.Image)
        Me.mnSave.Name = "mnSave"
        Me.mnSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnSave.Size = New System.Drawing.Size(185, 22)
        Me.mnSave.Text = "保存(&S)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(182, 6)
        '
        'mnEnd
        '
        Me.mnEnd.Image = CType(resources.GetObject("mnEnd.Image"), System.Drawing.Image)
        Me.mnEnd.Name = "mnEnd"
        Me.mnEnd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnEnd.Size = New System.Drawing.Size(185, 22)
        Me.mnEnd.Text = "閉じる(&W)"
        '
        'mnHensyu
        '
        Me.mnHensyu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnUndo, Me.mnRedo, Me.ToolStripSeparator60, Me.mnQuickJump, Me.ToolStripSeparator5, Me.mnBackYear5, Me.mnBackYear, Me.mnBackMonth6, Me.mnBackMonth, Me.mnBackDay, Me.mnToHome, Me.mnNextDay, Me.mnNextMonth, Me.mnNextMonth6, Me.mnNextYear, Me.mnNextYear5})
        Me.mnHensyu.Name = "mnHensyu"
        Me.mnHensyu.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnHensyu.Size = New System.Drawing.Size(57, 24)
        Me.mnHensyu.Text = "編集(&E)"
        '
        'mnUndo
        '
        Me.mnUndo.Image = CType(resources.GetObject("mnUndo.Image"), System.Drawing.Image)
        Me.mnUndo.Name = "mnUndo"
        Me.mnUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnUndo.Size = New System.Drawing.Size(265, 22)
        Me.mnUndo.Text = "本文のUndo(元に戻す)(&Z)"
        '
        'mnRedo
        '
        Me.mnRedo.Image = CType(resources.GetObject("mnRedo.Image"), System.Drawing.Image)
        Me.mnRedo.Name = "mnRedo"
        Me.mnRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnRedo.Size = New System.Drawing.Size(265, 22)
        Me.mnRedo.Text = "本文のRedo(やり直す)(&Y)"
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(262, 6)
        '
        'mnQuickJump
        '
        Me.mnQuickJump.Image = CType(resources.GetObject("mnQuickJump.Image"), System.Drawing.Image)
        Me.mnQuickJump.Name = "mnQuickJump"
        Me.mnQuickJump.Size = New System.Drawing.Size(265, 22)
        Me.mnQuickJump.Text = "クイックジャンプ"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(262, 6)
        '
        'mnBackYear5
        '
        Me.mnBackYear5.Image = CType(resources.GetObject("mnBackYear5.Image"), System.Drawing.Image)
        Me.mnBackYear5.Name = "mnBackYear5"
        Me.mnBackYear5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.mnBackYear5.Size = New System.Drawing.Size(265, 22)
        Me.mnBackYear5.Text = "5年前に戻る"
        '
        'mnBackYear
        '
        Me.mnBackYear.Image = CType(resources.GetObject("mnBackYear.Image"), System.Drawing.Image)
        Me.mnBackYear.Name = "mnBackYear"
        Me.mnBackYear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.mnBackYear.Size = New System.Drawing.Size(265, 22)
        Me.mnBackYear.Text = "前年に戻る"
        '
        'mnBackMonth6
        '
        Me.mnBackMonth6.Image = CType(resources.GetObject("mnBackMonth6.Image"), System.Drawing.Image)
        Me.mnBackMonth6.Name = "mnBackMonth6"
        Me.mnBackMonth6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.mnBackMonth6.Size = New System.Drawing.Size(265, 22)
        Me.mnBackMonth6.Text = "6か月前に戻る"
        '
        'mnBackMonth
        '
        Me.mnBackMonth.Image = CType(resources.GetObject("mnBackMonth.Image"), System.Drawing.Image)
        Me.mnBackMonth.Name = "mnBackMonth"
        Me.mnBackMonth.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.mnBackMonth.Size = New System.Drawing.Size(265, 22)
        Me.mnBackMonth.Text = "前月に戻る"
        '
        'mnBackDay
        '
        Me.mnBackDay.Image = CType(resources.GetObject("mnBackDay.Image"), System.Drawing.Image)
        Me.mnBackDay.Name = "mnBackDay"
        Me.mnBackDay.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.mnBackDay.Size = New System.Drawing.Size(265, 22)
        Me.mnBackDay.Text = "前日に戻る"
        '
        'mnToHome
        '
        Me.mnToHome.Image = CType(resources.GetObject("mnToHome.Image"), System.Drawing.Image)
        Me.mnToHome.Name = "mnToHome"
        Me.mnToHome.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.mnToHome.Size = New System.Drawing.Size(265, 22)
        Me.mnToHome.Text = "今日に戻る"
        '
        'mnNextDay
        '
        Me.mnNextDay.Image = CType(resources.GetObject("mnNextDay.Image"), System.Drawing.Image)
        Me.mnNextDay.Name = "mnNextDay"
        Me.mnNextDay.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.mnNextDay.Size = New System.Drawing.Size(265, 22)
        Me.mnNextDay.Text = "翌日に進む"
        '
        'mnNextMonth
        '
        Me.mnNextMonth.Image = CType(resources.GetObject("mnNextMonth.Image"), System.Drawing.Image)
        Me.mnNextMonth.Name = "mnNextMonth"
        Me.mnNextMonth.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.mnNextMonth.Size = New System.Drawing.Size(265, 22)
        Me.mnNextMonth.Text = "翌月に進む"
        '
        'mnNextMonth6
        '
        Me.mnNextMonth6.Image = CType(resources.GetObject("mnNextMonth6.Image"), System.Drawing.Image)
        Me.mnNextMonth6.Name = "mnNextMonth6"
        Me.mnNextMonth6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.mnNextMonth6.Size = New System.Drawing.Size(265, 22)
        Me.mnNextMonth6.Text = "6か月後に進む"
        '
        'mnNextYear
        '
        Me.mnNextYear.Image = CType(resources.GetObject("mnNextYear.Image"), System.Drawing.Image)
        Me.mnNextYear.Name = "mnNextYear"
        Me.mnNextYear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnNextYear.Size = New System.Drawing.Size(265, 22)
        Me.mnNextYear.Text = "翌年に進む"
        '
        'mnNextYear5
        '
        Me.mnNextYear5.Image = CType(resources.GetObject("mnNextYear5.Image"), System.Drawing.Image)
        Me.mnNextYear5.Name = "mnNextYear5"
        Me.mnNextYear5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnNextYear5.Size = New System.Drawing.Size(265, 22)
        Me.mnNextYear5.Text = "5年後に進む"
        '
        'mnInput
        '
        Me.mnInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnPhotoAddMain, Me.ToolStripSeparator84, Me.mnLinkMain, Me.mnWeather, Me.mnHealthInput, Me.mncWeatherInput, Me.mnVideoInput, Me.ToolStripSeparator56, Me.mnPhotoPaste, Me.ToolStripSeparator89, Me.mnDiaryCopy, Me.ToolStripSeparator90, Me.mnPocket, Me.mnPOP3, Me.mnExternal})
        Me.mnInput.Name = "mnInput"
        Me.mnInput.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnInput.Size = New System.Drawing.Size(60, 24)
        Me.mnInput.Text = "記録(&M)"
        '
        'mnPhotoAddMain
        '
        Me.mnPhotoAddMain.Image = CType(resources.GetObject("mnPhotoAddMain.Image"), System.Drawing.Image)
        Me.mnPhotoAddMain.Name = "mnPhotoAddMain"
        Me.mnPhotoAddMain.Size = New System.Drawing.Size(251, 22)
        Me.mnPhotoAddMain.Text = "記念写真の取り込み(&P)"
        '
        'ToolStripSeparator84
        '
        Me.ToolStripSeparator84.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator84.Name = "ToolStripSeparator84"
        Me.ToolStripSeparator84.Size = New System.Drawing.Size(248, 6)
        '
        'mnLinkMain
        '
        Me.mnLinkMain.Image = CType(resources.GetObject("mnLinkMain.Image"), System.Drawing.Image)
        Me.mnLinkMain.Name = "mnLinkMain"
        Me.mnLinkMain.Size = New System.Drawing.Size(251, 22)
        Me.mnLinkMain.Text = "外部ファイルのリンク(&L)"
        '
        'mnWeather
        '
        Me.mnWeather.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnWeather.Image = CType(resources.GetObject("mnWeather.Image"), System.Drawing.Image)
        Me.mnWeather.Name = "mnWeather"
        Me.mnWeather.Size = New System.Drawing.Size(251, 22)
        Me.mnWeather.Text = "お天気の記録(&W)"
        '
        'mnHealthInput
        '
        Me.mnHealthInput.Image = CType(resources.GetObject("mnHealthInput.Image"), System.Drawing.Image)
        Me.mnHealthInput.Name = "mnHealthInput"
        Me.mnHealthInput.Size = New System.Drawing.Size(251, 22)
        Me.mnHealthInput.Text = "健康の記録(&H)"
        '
        'mncWeatherInput
        '
        Me.mncWeatherInput.Image = CType(resources.GetObject("mncWeatherInput.Image"), System.Drawing.Image)
        Me.mncWeatherInput.Name = "mncWeatherInput"
        Me.mncWeatherInput.Size = New System.Drawing.Size(251, 22)
        Me.mncWeatherInput.Text = "気象状況の記録(&K)"
        '
        'mnVideoInput
        '
        Me.mnVideoInput.Image = CType(resources.GetObject("mnVideoInput.Image"), System.Drawing.Image)
        Me.mnVideoInput.Name = "mnVideoInput"
        Me.mnVideoInput.Size = New System.Drawing.Size(251, 22)
        Me.mnVideoInput.Text = "動画の取り込みと更新(&M)"
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(248, 6)
        '
        'mnPhotoPaste
        '
        Me.mnPhotoPaste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnPhotoPaste1, Me.mnPhotoPaste2})
        Me.mnPhotoPaste.Image = CType(resources.GetObject("mnPhotoPaste.Image"), System.Drawing.Image)
        Me.mnPhotoPaste.Name = "mnPhotoPaste"
        Me.mnPhotoPaste.Size = New System.Drawing.Size(251, 22)
        Me.mnPhotoPaste.Text = "写真の貼り付け"
        '
        'mnPhotoPaste1
        '
        Me.mnPhotoPaste1.Image = CType(resources.GetObject("mnPhotoPaste1.Image"), System.Drawing.Image)
        Me.mnPhotoPaste1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnPhotoPaste1.Name = "mnPhotoPaste1"
        Me.mnPhotoPaste1.Size = New System.Drawing.Size(256, 22)
        Me.mnPhotoPaste1.Text = "選択した写真の貼り付け"
        '
        'mnPhotoPaste2
        '
        Me.mnPhotoPaste2.Image = CType(resources.GetObject("mnPhotoPaste2.Image"), System.Drawing.Image)
        Me.mnPhotoPaste2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnPhotoPaste2.Name = "mnPhotoPaste2"
        Me.mnPhotoPaste2.Size = New System.Drawing.Size(256, 22)
        Me.mnPhotoPaste2.Text = "クリップボードの写真の貼り付け"
        '
        'ToolStripSeparator89
        '
        Me.ToolStripSeparator89.Name = "ToolStripSeparator89"
        Me.ToolStripSeparator89.Size = New System.Drawing.Size(248, 6)
        Me.ToolStripSeparator89.Tag = ""
        '
        'mnDiaryCopy
        '
        Me.mnDiaryCopy.Image = CType(resources.GetObject("mnDiaryCopy.Image"), System.Drawing.Image)
        Me.mnDiaryCopy.Name = "mnDiaryCopy"
        Me.mnDiaryCopy.Size = New System.Drawing.Size(251, 22)
        Me.mnDiaryCopy.Text = "過去の日記の流用(&A)"
        '
        'ToolStripSeparator90
        '
        Me.ToolStripSeparator90.Name = "ToolStripSeparator90"
        Me.ToolStripSeparator90.Size = New System.Drawing.Size(248, 6)
        '
        'mnPocket
        '
        Me.mnPocket.Image = CType(resources.GetObject("mnPocket.Image"), System.Drawing.Image)
        Me.mnPocket.Name = "mnPocket"
        Me.mnPocket.Size = New System.Drawing.Size(251, 22)
        Me.mnPocket.Text = "Pocketからの取り込み(&C)"
        '
        'mnPOP3
        '
        Me.mnPOP3.Image = CType(resources.GetObject("mnPOP3.Image"), System.Drawing.Image)
        Me.mnPOP3.Name = "mnPOP3"
        Me.mnPOP3.Size = New System.Drawing.Size(251, 22)
        Me.mnPOP3.Text = "eMailからの取り込み(&E)"
        '
        'mnExternal
        '
        Me.mnExternal.Image = CType(resources.GetObject("mnExternal.Image"), System.Drawing.Image)
        Me.mnExternal.Name = "mnExternal"
        Me.mnExternal.Size = New System.Drawing.Size(251, 22)
        Me.mnExternal.Text = "外部の日記データの取り込み(&D)"
        '
        'mnViewer
        '
        Me.mnViewer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnNoteView, Me.mnMultiView, Me.mnTableView, Me.mnBatchView, Me.ToolStripSeparator26, Me.mnPhotoListMain, Me.mnPhotoDisplayMain, Me.mnPhotoView1, Me.ToolStripSeparator6, Me.mnWeatherList, Me.mnHealth, Me.ToolStripSeparator9, Me.mnCWeatherList, Me.mnCWeatherGraph})
        Me.mnViewer.Name = "mnViewer"
        Me.mnViewer.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnViewer.Size = New System.Drawing.Size(82, 24)
        Me.mnViewer.Text = "ビューア(&V)"
        '
        'mnNoteView
        '
        Me.mnNoteView.Image = CType(resources.GetObject("mnNoteView.Image"), System.Drawing.Image)
        Me.mnNoteView.Name = "mnNoteView"
        Me.mnNoteView.Size = New System.Drawing.Size(226, 22)
        Me.mnNoteView.Text = "ノートビューア(&N)"
        '
        'mnMultiView
        '
        Me.mnMultiView.Image = CType(resources.GetObject("mnMultiView.Image"), System.Drawing.Image)
        Me.mnMultiView.Name = "mnMultiView"
        Me.mnMultiView.Size = New System.Drawing.Size(226, 22)
        Me.mnMultiView.Text = "マルチビューア(&M)"
        '
        'mnTableView
        '
        Me.mnTableView.Image = CType(resources.GetObject("mnTableView.Image"), System.Drawing.Image)
        Me.mnTableView.Name = "mnTableView"
        Me.mnTableView.Size = New System.Drawing.Size(226, 22)
        Me.mnTableView.Text = "テーブルビューア(&T)"
        '
        'mnBatchView
        '
        Me.mnBatchView.Image = CType(resources.GetObject("mnBatchView.Image"), System.Drawing.Image)
        Me.mnBatchView.Name = "mnBatchView"
        Me.mnBatchView.Size = New System.Drawing.Size(226, 22)
        Me.mnBatchView.Text = "バッチビューア(&B)"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(223, 6)
        '
        'mnPhotoListMain
        '
        Me.mnPhotoListMain.Image = CType(resources.GetObject("mnPhotoListMain.Image"), System.Drawing.Image)
        Me.mnPhotoListMain.Name = "mnPhotoListMain"
        Me.mnPhotoListMain.Size = New System.Drawing.Size(226, 22)
        Me.mnPhotoListMain.Text = "記念写真の編集(&L)"
        '
        'mnPhotoDisplayMain
        '
        Me.mnPhotoDisplayMain.Image = CType(resources.GetObject("mnPhotoDisplayMain.Image"), System.Drawing.Image)
        Me.mnPhotoDisplayMain.Name = "mnPhotoDisplayMain"
        Me.mnPhotoDisplayMain.Size = New System.Drawing.Size(226, 22)
        Me.mnPhotoDisplayMain.Text = "記念写真の拡大表示(&E)"
        '
        'mnPhotoView1
        '
        Me.mnPhotoView1.Image = CType(resources.GetObject("mnPhotoView1.Image"), System.Drawing.Image)
        Me.mnPhotoView1.Name = "mnPhotoView1"
    End Sub

End Class
End Namespace
