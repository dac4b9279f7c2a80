Imports System.Net.Mail
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Imports DrabeMex.NX
Imports TorbeRaOther.NX
Imports BrineDor.NX
Imports TRZR_ClassLibrary
Imports VelbeVan.NX
Imports TorbeRaPopup.NX
Imports BelraRa.NX
Imports QuaroRo.NX
Imports TormeVex.NX
Imports CyriBex.NX
Imports SelmeRix.NX
Imports TRZR_Video.NX
Imports DalmeVo.NX
Imports WelroZo.NX
Imports TelveVex.NX
Imports TorbeRaExternal.NX
Imports JaldaZa.NX
Imports TorbeRaPrint.NX
Imports TorbeRaWeather.NX
Imports TRZR_Help.NX

Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'mnPhotoView1
        '
        Me.mnPhotoView1.Size = New System.Drawing.Size(226, 22)
        Me.mnPhotoView1.Text = "記念写真の全件ビューア(&V)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(223, 6)
        '
        'mnWeatherList
        '
        Me.mnWeatherList.Image = CType(resources.GetObject("mnWeatherList.Image"), System.Drawing.Image)
        Me.mnWeatherList.Name = "mnWeatherList"
        Me.mnWeatherList.Size = New System.Drawing.Size(226, 22)
        Me.mnWeatherList.Text = "お天気ビューア(&W)"
        '
        'mnHealth
        '
        Me.mnHealth.Image = CType(resources.GetObject("mnHealth.Image"), System.Drawing.Image)
        Me.mnHealth.Name = "mnHealth"
        Me.mnHealth.Size = New System.Drawing.Size(226, 22)
        Me.mnHealth.Text = "健康の記録グラフ(&D)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(223, 6)
        '
        'mnCWeatherList
        '
        Me.mnCWeatherList.Image = CType(resources.GetObject("mnCWeatherList.Image"), System.Drawing.Image)
        Me.mnCWeatherList.Name = "mnCWeatherList"
        Me.mnCWeatherList.Size = New System.Drawing.Size(226, 22)
        Me.mnCWeatherList.Text = "気象状況リストの表示(&Y)"
        '
        'mnCWeatherGraph
        '
        Me.mnCWeatherGraph.Image = CType(resources.GetObject("mnCWeatherGraph.Image"), System.Drawing.Image)
        Me.mnCWeatherGraph.Name = "mnCWeatherGraph"
        Me.mnCWeatherGraph.Size = New System.Drawing.Size(226, 22)
        Me.mnCWeatherGraph.Text = "気象状況の推移グラフ(&Z)"
        '
        'mnAllSearch
        '
        Me.mnAllSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnDiarySearch, Me.mnPhotoSearch, Me.mnVideoSearch, Me.mnFileLinkSearch})
        Me.mnAllSearch.Name = "mnAllSearch"
        Me.mnAllSearch.Size = New System.Drawing.Size(62, 24)
        Me.mnAllSearch.Text = "検索(&S)"
        '
        'mnDiarySearch
        '
        Me.mnDiarySearch.Image = CType(resources.GetObject("mnDiarySearch.Image"), System.Drawing.Image)
        Me.mnDiarySearch.Name = "mnDiarySearch"
        Me.mnDiarySearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnDiarySearch.Size = New System.Drawing.Size(224, 22)
        Me.mnDiarySearch.Text = "日記の全文検索(&S)"
        '
        'mnPhotoSearch
        '
        Me.mnPhotoSearch.Image = CType(resources.GetObject("mnPhotoSearch.Image"), System.Drawing.Image)
        Me.mnPhotoSearch.Name = "mnPhotoSearch"
        Me.mnPhotoSearch.Size = New System.Drawing.Size(224, 22)
        Me.mnPhotoSearch.Text = "記念写真の検索(&P)"
        '
        'mnVideoSearch
        '
        Me.mnVideoSearch.Image = CType(resources.GetObject("mnVideoSearch.Image"), System.Drawing.Image)
        Me.mnVideoSearch.Name = "mnVideoSearch"
        Me.mnVideoSearch.Size = New System.Drawing.Size(224, 22)
        Me.mnVideoSearch.Text = "動画の検索(&V)"
        '
        'mnFileLinkSearch
        '
        Me.mnFileLinkSearch.Image = CType(resources.GetObject("mnFileLinkSearch.Image"), System.Drawing.Image)
        Me.mnFileLinkSearch.Name = "mnFileLinkSearch"
        Me.mnFileLinkSearch.Size = New System.Drawing.Size(224, 22)
        Me.mnFileLinkSearch.Text = "外部リンクの検索（&L）"
        '
        'mnDiary
        '
        Me.mnDiary.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnDiaryPrint, Me.mnDiaryExport})
        Me.mnDiary.Name = "mnDiary"
        Me.mnDiary.Size = New System.Drawing.Size(73, 24)
        Me.mnDiary.Text = "日記帳(&P)"
        '
        'mnDiaryPrint
        '
        Me.mnDiaryPrint.Image = CType(resources.GetObject("mnDiaryPrint.Image"), System.Drawing.Image)
        Me.mnDiaryPrint.Name = "mnDiaryPrint"
        Me.mnDiaryPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnDiaryPrint.Size = New System.Drawing.Size(211, 22)
        Me.mnDiaryPrint.Text = "日記帳の印刷(&P)"
        '
        'mnDiaryExport
        '
        Me.mnDiaryExport.Image = CType(resources.GetObject("mnDiaryExport.Image"), System.Drawing.Image)
        Me.mnDiaryExport.Name = "mnDiaryExport"
        Me.mnDiaryExport.Size = New System.Drawing.Size(211, 22)
        Me.mnDiaryExport.Text = "日記のエクスポート(&E)"
        '
        'HandImage1
        '
        Me.HandImage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HandImage1.Image = CType(resources.GetObject("HandImage1.Image"), System.Drawing.Image)
        Me.HandImage1.Location = New System.Drawing.Point(862, 688)
        Me.HandImage1.Name = "HandImage1"
        Me.HandImage1.Size = New System.Drawing.Size(33, 33)
        Me.HandImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HandImage1.TabIndex = 153
        Me.HandImage1.TabStop = False
        Me.HandImage1.Visible = False
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csVideoUpdate, Me.csVideoDelete, Me.ToolStripSeparator8, Me.csVideoPlay, Me.ToolStripSeparator59, Me.ToolStripMenuItem15})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(185, 104)
        '
        'csVideoUpdate
        '
        Me.csVideoUpdate.Image = CType(resources.GetObject("csVideoUpdate.Image"), System.Drawing.Image)
        Me.csVideoUpdate.Name = "csVideoUpdate"
        Me.csVideoUpdate.Size = New System.Drawing.Size(184, 22)
        Me.csVideoUpdate.Text = "動画の取り込みと更新"
        '
        'csVideoDelete
        '
        Me.csVideoDelete.Image = CType(resources.GetObject("csVideoDelete.Image"), System.Drawing.Image)
        Me.csVideoDelete.Name = "csVideoDelete"
        Me.csVideoDelete.Size = New System.Drawing.Size(184, 22)
        Me.csVideoDelete.Text = "動画の削除"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(181, 6)
        '
        'csVideoPlay
        '
        Me.csVideoPlay.Image = CType(resources.GetObject("csVideoPlay.Image"), System.Drawing.Image)
        Me.csVideoPlay.Name = "csVideoPlay"
        Me.csVideoPlay.Size = New System.Drawing.Size(184, 22)
        Me.csVideoPlay.Text = "動画の再生"
        '
        'ToolStripSeparator59
        '
        Me.ToolStripSeparator59.Name = "ToolStripSeparator59"
        Me.ToolStripSeparator59.Size = New System.Drawing.Size(181, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem15.Text = "キャンセル"
        '
        'ToolTip2
        '
        Me.ToolTip2.IsBalloon = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(36, 170)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl3)
        Me.SplitContainer1.Panel2MinSize = 23
        Me.SplitContainer1.Size = New System.Drawing.Size(1176, 360)
        Me.SplitContainer1.SplitterDistance = 850
        Me.SplitContainer1.TabIndex = 1000
        Me.SplitContainer1.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer2.Panel2MinSize = 23
        Me.SplitContainer2.Size = New System.Drawing.Size(850, 360)
        Me.SplitContainer2.SplitterDistance = 520
        Me.SplitContainer2.TabIndex = 1000
        Me.SplitContainer2.TabStop = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.DiaryListPage)
        Me.TabControl2.Controls.Add(Me.MyPhrasePage)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(326, 360)
        Me.TabControl2.TabIndex = 7
        '
        'DiaryListPage
        '
        Me.DiaryListPage.BackColor = System.Drawing.Color.Transparent
        Me.DiaryListPage.Controls.Add(Me.PictureBox1)
        Me.DiaryListPage.Controls.Add(Me.ListBasePanel)
        Me.DiaryListPage.Controls.Add(Me.ToolStrip8)
        Me.DiaryListPage.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DiaryListPage.Location = New System.Drawing.Point(4, 24)
        Me.DiaryListPage.Margin = New System.Windows.Forms.Padding(0)
        Me.DiaryListPage.Name = "DiaryListPage"
        Me.DiaryListPage.Size = New System.Drawing.Size(318, 332)
        Me.DiaryListPage.TabIndex = 0
        Me.DiaryListPage.Text = "日記リスト"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(287, 281)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 157
        Me.PictureBox1.TabStop = False
        '
        'ListBasePanel
        '
        Me.ListBasePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBasePanel.BackColor = System.Drawing.Color.White
        Me.ListBasePanel.Controls.Add(Me.DiaryListThickBottom)
        Me.ListBasePanel.Controls.Add(Me.DiaryListThickTop)
        Me.ListBasePanel.Controls.Add(Me.RichTextBox1)
        Me.ListBasePanel.Controls.Add(Me.Label3)
        Me.ListBasePanel.Location = New System.Drawing.Point(10, 10)
        Me.ListBasePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBasePanel.Name = "ListBasePanel"
        Me.ListBasePanel.Padding = New System.Windows.Forms.Padding(20, 40, 16, 40)
        Me.ListBasePanel.Size = New System.Drawing.Size(298, 292)
        Me.ListBasePanel.TabIndex = 6
        '
        'DiaryListThickBottom
        '
        Me.DiaryListThickBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DiaryListThickBottom.BackColor = System.Drawing.Color.DarkRed
        Me.DiaryListThickBottom.Location = New System.Drawing.Point(18, 269)
        Me.DiaryListThickBottom.Name = "DiaryListThickBottom"
        Me.DiaryListThickBottom.Size = New System.Drawing.Size(262, 2)
        Me.DiaryListThickBottom.TabIndex = 6
        Me.DiaryListThickBottom.Text = "Label8"
        '
        'DiaryListThickTop
        '
        Me.DiaryListThickTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DiaryListThickTop.BackColor = System.Drawing.Color.DarkRed
        Me.DiaryListThickTop.Location = New System.Drawing.Point(20, 30)
        Me.DiaryListThickTop.Name = "DiaryListThickTop"
        Me.DiaryListThickTop.Size = New System.Drawing.Size(262, 2)
        Me.DiaryListThickTop.TabIndex = 5
        Me.DiaryListThickTop.Text = "Label8"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(20, 40)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(262, 212)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ToolStrip8
        '
        Me.ToolStrip8.AutoSize = False
        Me.ToolStrip8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip8.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsDay8, Me.tsYear8, Me.tsPopup8, Me.tsConfiguration8, Me.tsHelp8})
        Me.ToolStrip8.Location = New System.Drawing.Point(0, 307)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip8.Size = New System.Drawing.Size(318, 25)
        Me.ToolStrip8.TabIndex = 5
        '
        'tsDay8
        '
        Me.tsDay8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsDay8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDay8.Image = CType(resources.GetObject("tsDay8.Image"), System.Drawing.Image)
        Me.tsDay8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDay8.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.tsDay8.Name = "tsDay8"
        Me.tsDay8.Size = New System.Drawing.Size(23, 22)
        Me.tsDay8.ToolTipText = "今日から遡り、指定した日数の日記を表示する"
        '
        'tsYear8
        '
        Me.tsYear8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsYear8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsYear8.Image = CType(resources.GetObject("tsYear8.Image"), System.Drawing.Image)
        Me.tsYear8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsYear8.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.tsYear8.Name = "tsYear8"
        Me.tsYear8.Size = New System.Drawing.Size(23, 22)
        Me.tsYear8.ToolTipText = "今年から遡り、指定した年数の同日の日記を表示する"
        '
        'tsPopup8
        '
        Me.tsPopup8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsPopup8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPopup8.Image = CType(resources.GetObject("tsPopup8.Image"), System.Drawing.Image)
        Me.tsPopup8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPopup8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPopup8.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.tsPopup8.Name = "tsPopup8"
        Me.tsPopup8.Size = New System.Drawing.Size(23, 22)
        Me.tsPopup8.ToolTipText = "ポップアップビューアを開く"
        '
        'tsConfiguration8
        '
        Me.tsConfiguration8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsConfiguration8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfiguration8.Image = CType(resources.GetObject("tsConfiguration8.Image"), System.Drawing.Image)
        Me.tsConfiguration8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfiguration8.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.tsConfiguration8.Name = "tsConfiguration8"
        Me.tsConfiguration8.Size = New System.Drawing.Size(23, 22)
        Me.tsConfiguration8.ToolTipText = "環境設定ダイアログを開く"
        '
        'tsHelp8
        '
        Me.tsHelp8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsHelp8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHelp8.Image = CType(resources.GetObject("tsHelp8.Image"), System.Drawing.Image)
        Me.tsHelp8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHelp8.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.tsHelp8.Name = "tsHelp8"
        Me.tsHelp8.Size = New System.Drawing.Size(23, 22)
        Me.tsHelp8.ToolTipText = "操作説明書を開く"
        '
        'MyPhrasePage
        '
        Me.MyPhrasePage.Controls.Add(Me.PictureBox2)
        Me.MyPhrasePage.Controls.Add(Me.ToolStrip9)
        Me.MyPhrasePage.Controls.Add(Me.MyPhraseBasePanel)
        Me.MyPhrasePage.Location = New System.Drawing.Point(4, 24)
        Me.MyPhrasePage.Margin = New System.Windows.Forms.Padding(0)
        Me.MyPhrasePage.Name = "MyPhrasePage"
        Me.MyPhrasePage.Size = New System.Drawing.Size(318, 332)
        Me.MyPhrasePage.TabIndex = 1
        Me.MyPhrasePage.Text = "マイフレーズリーダ"
        Me.MyPhrasePage.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(286, 276)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 166
        Me.PictureBox2.TabStop = False
        '
        'ToolStrip9
        '
        Me.ToolStrip9.AutoSize = False
        Me.ToolStrip9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip9.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsSlide9, Me.TsNext9, Me.TsBack9, Me.TsPhraseSel9, Me.TsTool9, Me.TsMyPhraseOpen9, Me.TsHelp9})
        Me.ToolStrip9.Location = New System.Drawing.Point(0, 307)
        Me.ToolStrip9.Name = "ToolStrip9"
        Me.ToolStrip9.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip9.Size = New System.Drawing.Size(318, 25)
        Me.ToolStrip9.TabIndex = 126
        Me.ToolStrip9.Text = "ToolStrip9"
        '
        'TsSlide9
        '
        Me.TsSlide9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsSlide9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSlide9.Image = CType(resources.GetObject("TsSlide9.Image"), System.Drawing.Image)
        Me.TsSlide9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSlide9.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TsSlide9.Name = "TsSlide9"
        Me.TsSlide9.Size = New System.Drawing.Size(23, 22)
        Me.TsSlide9.ToolTipText = "スライドショーを開始、停止する"
        '
        'TsNext9
        '
        Me.TsNext9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsNext9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNext9.Image = CType(resources.GetObject("TsNext9.Image"), System.Drawing.Image)
        Me.TsNext9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNext9.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.TsNext9.Name = "TsNext9"
        Me.TsNext9.Size = New System.Drawing.Size(23, 22)
        Me.TsNext9.ToolTipText = "次のフレーズに進む"
        '
        'TsBack9
        '
        Me.TsBack9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBack9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBack9.Image = CType(resources.GetObject("TsBack9.Image"), System.Drawing.Image)
        Me.TsBack9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBack9.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.TsBack9.Name = "TsBack9"
        Me.TsBack9.Size = New System.Drawing.Size(23, 22)
        Me.TsBack9.Text = "ToolStripButton1"
        Me.TsBack9.ToolTipText = "前のフレーズに戻る"
        '
        'TsPhraseSel9
        '
        Me.TsPhraseSel9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsPhraseSel9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsPhraseSel9.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsPhraseSel9.Image = CType(resources.GetObject("TsPhraseSel9.Image"), System.Drawing.Image)
        Me.TsPhraseSel9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsPhraseSel9.Name = "TsPhraseSel9"
        Me.TsPhraseSel9.Size = New System.Drawing.Size(29, 22)
        Me.TsPhraseSel9.ToolTipText = "フレーズを切り替える"
        '
        'TsTool9
        '
        Me.TsTool9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTool9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTool9.Image = CType(resources.GetObject("TsTool9.Image"), System.Drawing.Image)
        Me.TsTool9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTool9.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.TsTool9.Name = "TsTool9"
        Me.TsTool9.Size = New System.Drawing.Size(23, 22)
        Me.TsTool9.ToolTipText = "環境設定ダイアログを開く"
        '
        'TsMyPhraseOpen9
        '
        Me.TsMyPhraseOpen9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsMyPhraseOpen9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsMyPhraseOpen9.Image = CType(resources.GetObject("TsMyPhraseOpen9.Image"), System.Drawing.Image)
        Me.TsMyPhraseOpen9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsMyPhraseOpen9.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.TsMyPhraseOpen9.Name = "TsMyPhraseOpen9"
        Me.TsMyPhraseOpen9.Size = New System.Drawing.Size(23, 22)
        Me.TsMyPhraseOpen9.ToolTipText = "徒然MyPhrase.NXを開く"
        '
        'TsHelp9
        '
        Me.TsHelp9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsHelp9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsHelp9.Image = CType(resources.GetObject("TsHelp9.Image"), System.Drawing.Image)
        Me.TsHelp9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsHelp9.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.TsHelp9.Name = "TsHelp9"
        Me.TsHelp9.Size = New System.Drawing.Size(23, 22)
        Me.TsHelp9.ToolTipText = "操作説明書を開く"
        '
        'MyPhraseBasePanel
        '
        Me.MyPhraseBasePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyPhraseBasePanel.BackColor = System.Drawing.Color.White
        Me.MyPhraseBasePanel.Controls.Add(Me.MyPhraseThickBottom)
        Me.MyPhraseBasePanel.Controls.Add(Me.MyPhraseThickTop)
        Me.MyPhraseBasePanel.Controls.Add(Me.Label7)
        Me.MyPhraseBasePanel.Controls.Add(Me.RichTextBox2)
        Me.MyPhraseBasePanel.Location = New System.Drawing.Point(10, 10)
        Me.MyPhraseBasePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MyPhraseBasePanel.Name = "MyPhraseBasePanel"
        Me.MyPhraseBasePanel.Padding = New System.Windows.Forms.Padding(20, 40, 16, 40)
        Me.MyPhraseBasePanel.Size = New System.Drawing.Size(298, 287)
        Me.MyPhraseBasePanel.TabIndex = 7
        '
        'MyPhraseThickBottom
        '
        Me.MyPhraseThickBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyPhraseThickBottom.BackColor = System.Drawing.Color.DarkRed
        Me.MyPhraseThickBottom.Location = New System.Drawing.Point(18, 264)
        Me.MyPhraseThickBottom.Name = "MyPhraseThickBottom"
        Me.MyPhraseThickBottom.Size = New System.Drawing.Size(262, 2)
        Me.MyPhraseThickBottom.TabIndex = 168
        Me.MyPhraseThickBottom.Text = "Label8"
        '
        'MyPhraseThickTop
        '
        Me.MyPhraseThickTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyPhraseThickTop.BackColor = System.Drawing.Color.DarkRed
        Me.MyPhraseThickTop.Location = New System.Drawing.Point(18, 32)
        Me.MyPhraseThickTop.Name = "MyPhraseThickTop"
        Me.MyPhraseThickTop.Size = New System.Drawing.Size(262, 2)
        Me.MyPhraseThickTop.TabIndex = 167
        Me.MyPhraseThickTop.Text = "Label8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(21, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 18)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Label7"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox2.BackColor = System.Drawing.Color.White
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(16, 48)
        Me.RichTextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox2.Size = New System.Drawing.Size(266, 199)
        Me.RichTextBox2.TabIndex = 3
        Me.RichTextBox2.TabStop = False
        Me.RichTextBox2.Text = "RichTextBox2"
        '
        'Panel4
        '
        Me.Panel4.AllowDrop = True
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.VideoGuidePic)
        Me.Panel4.Controls.Add(Me.VideoGuideLabel)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(3, 11)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(280, 72)
        Me.Panel4.TabIndex = 167
        Me.Panel4.TabStop = True
        '
        'VideoGuidePic
        '
        Me.VideoGuidePic.Image = CType(resources.GetObject("VideoGuidePic.Image"), System.Drawing.Image)
        Me.VideoGuidePic.InitialImage = CType(resources.GetObject("VideoGuidePic.InitialImage"), System.Drawing.Image)
        Me.VideoGuidePic.Location = New System.Drawing.Point(7, 8)
        Me.VideoGuidePic.Name = "VideoGuidePic"
        Me.VideoGuidePic.Size = New System.Drawing.Size(40, 40)
        Me.VideoGuidePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.VideoGuidePic.TabIndex = 2
        Me.VideoGuidePic.TabStop = False
        '
        'VideoGuideLabel
        '
        Me.VideoGuideLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VideoGuideLabel.AutoEllipsis = True
        Me.VideoGuideLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VideoGuideLabel.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.VideoGuideLabel.ForeColor = System.Drawing.Color.Gray
        Me.VideoGuideLabel.Location = New System.Drawing.Point(53, 9)
        Me.VideoGuideLabel.Name = "VideoGuideLabel"
        Me.VideoGuideLabel.Size = New System.Drawing.Size(223, 49)
        Me.VideoGuideLabel.TabIndex = 1
        Me.VideoGuideLabel.Text = "VideoGuideLabel"
        Me.VideoGuideLabel.Visible = False
        '
        'ContextMenuStrip12
        '
        Me.ContextMenuStrip12.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPopup12, Me.csCopy12, Me.csSearch12, Me.ToolStripSeparator24, Me.csTextEditor12, Me.csRtfEditor12, Me.ToolStripSeparator23, Me.csDate12, Me.ToolStripSeparator27, Me.ToolStripMenuItem55})
        Me.ContextMenuStrip12.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip12.Size = New System.Drawing.Size(290, 176)
        '
        'csPopup12
        '
        Me.csPopup12.Image = CType(resources.GetObject("csPopup12.Image"), System.Drawing.Image)
        Me.csPopup12.Name = "csPopup12"
        Me.csPopup12.Size = New System.Drawing.Size(289, 22)
        Me.csPopup12.Text = "ポップアップビューアで開く"
        '
        'csCopy12
        '
        Me.csCopy12.Image = CType(resources.GetObject("csCopy12.Image"), System.Drawing.Image)
        Me.csCopy12.Name = "csCopy12"
        Me.csCopy12.Size = New System.Drawing.Size(289, 22)
        Me.csCopy12.Text = "コピー（未選択ならば日記リスト全て）"
        '
        'csSearch12
        '
        Me.csSearch12.Image = CType(resources.GetObject("csSearch12.Image"), System.Drawing.Image)
        Me.csSearch12.Name = "csSearch12"
        Me.csSearch12.Size = New System.Drawing.Size(289, 22)
        Me.csSearch12.Text = "日記の全文検索画面を開く"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(286, 6)
        '
        'csTextEditor12
        '
        Me.csTextEditor12.Image = CType(resources.GetObject("csTextEditor12.Image"), System.Drawing.Image)
        Me.csTextEditor12.Name = "csTextEditor12"
        Me.csTextEditor12.Size = New System.Drawing.Size(289, 22)
        Me.csTextEditor12.Text = "日記リストをエディタで開く（プレーンテキスト）"
        '
        'csRtfEditor12
        '
        Me.csRtfEditor12.Image = CType(resources.GetObject("csRtfEditor12.Image"), System.Drawing.Image)
        Me.csRtfEditor12.Name = "csRtfEditor12"
        Me.csRtfEditor12.Size = New System.Drawing.Size(289, 22)
        Me.csRtfEditor12.Text = "日記リストをエディタで開く（リッチテキスト）"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(286, 6)
        '
        'csDate12
        '
        Me.csDate12.Image = CType(resources.GetObject("csDate12.Image"), System.Drawing.Image)
        Me.csDate12.Name = "csDate12"
        Me.csDate12.Size = New System.Drawing.Size(289, 22)
        Me.csDate12.Text = "日記の日付を変更する"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(286, 6)
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Size = New System.Drawing.Size(289, 22)
        Me.ToolStripMenuItem55.Text = "キャンセル"
        '
        'ContextMenuStrip13
        '
        Me.ContextMenuStrip13.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTabTitle13, Me.ToolStripSeparator25, Me.csTabTop13, Me.csTabBottom13, Me.csTabLeft13, Me.csTabRight13, Me.ToolStripSeparator65, Me.csTabCancel13})
        Me.ContextMenuStrip13.Name = "ContextMenuStrip9"
        Me.ContextMenuStrip13.Size = New System.Drawing.Size(252, 148)
        '
        'csTabTitle13
        '
        Me.csTabTitle13.Image = CType(resources.GetObject("csTabTitle13.Image"), System.Drawing.Image)
        Me.csTabTitle13.Name = "csTabTitle13"
        Me.csTabTitle13.Size = New System.Drawing.Size(251, 22)
        Me.csTabTitle13.Text = "このページに最新のタイトルを設定する"
        Me.csTabTitle13.ToolTipText = "このページについて、これから入力する日記のタイトルを設定します"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(248, 6)
        '
        'csTabTop13
        '
        Me.csTabTop13.Image = CType(resources.GetObject("csTabTop13.Image"), System.Drawing.Image)
        Me.csTabTop13.Name = "csTabTop13"
        Me.csTabTop13.Size = New System.Drawing.Size(251, 22)
        Me.csTabTop13.Text = "タブ位置は上"
        '
        'csTabBottom13
        '
        Me.csTabBottom13.Image = CType(resources.GetObject("csTabBottom13.Image"), System.Drawing.Image)
        Me.csTabBottom13.Name = "csTabBottom13"
        Me.csTabBottom13.Size = New System.Drawing.Size(251, 22)
        Me.csTabBottom13.Text = "タブ位置は下"
        '
        'csTabLeft13
        '
        Me.csTabLeft13.Image = CType(resources.GetObject("csTabLeft13.Image"), System.Drawing.Image)
        Me.csTabLeft13.Name = "csTabLeft13"
        Me.csTabLeft13.Size = New System.Drawing.Size(251, 22)
        Me.csTabLeft13.Text = "タブ位置は左"
        '
        'csTabRight13
        '
        Me.csTabRight13.Image = CType(resources.GetObject("csTabRight13.Image"), System.Drawing.Image)
        Me.csTabRight13.Name = "csTabRight13"
        Me.csTabRight13.Size = New System.Drawing.Size(251, 22)
        Me.csTabRight13.Text = "タブ位置は右"
        '
        'ToolStripSeparator65
        '
        Me.ToolStripSeparator65.Name = "ToolStripSeparator65"
        Me.ToolStripSeparator65.Size = New System.Drawing.Size(248, 6)
        '
        'csTabCancel13
        '
        Me.csTabCancel13.Name = "csTabCancel13"
        Me.csTabCancel13.Size = New System.Drawing.Size(251, 22)
        Me.csTabCancel13.Text = "キャンセル"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.Location = New System.Drawing.Point(40, 528)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox5)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer3.Panel2.ForeColor = System.Drawing.Color.Transparent
        Me.SplitContainer3.Size = New System.Drawing.Size(884, 90)
        Me.SplitContainer3.SplitterDistance = 593
        Me.SplitContainer3.TabIndex = 1002
        Me.SplitContainer3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.HelpBtn12)
        Me.GroupBox5.Controls.Add(Me.Panel3)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(593, 90)
        Me.GroupBox5.TabIndex = 152
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.HelpBtn13)
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(287, 90)
        Me.GroupBox3.TabIndex = 166
        Me.GroupBox3.TabStop = False
        '
        'ContextMenuStrip14
        '
        Me.ContextMenuStrip14.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CsCopy14, Me.ToolStripSeparator3, Me.CsCancel14})
        Me.ContextMenuStrip14.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip14.Size = New System.Drawing.Size(210, 54)
        '
        'CsCopy14
        '
        Me.CsCopy14.Image = CType(resources.GetObject("CsCopy14.Image"), System.Drawing.Image)
        Me.CsCopy14.Name = "CsCopy14"
        Me.CsCopy14.Size = New System.Drawing.Size(209, 22)
        Me.CsCopy14.Text = "コピー（未選択ならば全て）"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        '
        'CsCancel14
        '
        Me.CsCancel14.Name = "CsCancel14"
        Me.CsCancel14.Size = New System.Drawing.Size(209, 22)
        Me.CsCancel14.Text = "キャンセル"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'FileSystemWatcher3
        '
        Me.FileSystemWatcher3.EnableRaisingEvents = True
        Me.FileSystemWatcher3.SynchronizingObject = Me
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1212, 641)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CalendarBase1)
        Me.Controls.Add(Me.HandImage1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(779, 587)
        Me.Name = "Form1"
        Me.Text = "徒然Diary.NX"
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.ContextMenuStrip9.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip10.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Memorial.ResumeLayout(False)
        Me.ToolStrip10.ResumeLayout(False)
        Me.ToolStrip10.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        CType(Me.HelpBtn10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BasePanel.ResumeLayout(False)
        CType(Me.FavMarkImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.Image28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.CalendarBase1.ResumeLayout(False)
        Me.CalendarBase1.PerformLayout()
        CType(Me.ArrowBtnR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArrowBtnL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArrowBtnR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArrowBtnL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PhotoGuidePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpBtn12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.HelpBtn9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkIcon1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkIcon1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkIcon1_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabPage_TZBoard.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TZBoardPanel.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip11.ResumeLayout(False)
        Me.ToolStrip11.PerformLayout()
        Me.TabPage_PFrame.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        CType(Me.HelpBtn13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.HandImage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.DiaryListPage.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListBasePanel.ResumeLayout(False)
        Me.ListBasePanel.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.MyPhrasePage.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip9.ResumeLayout(False)
        Me.ToolStrip9.PerformLayout()
        Me.MyPhraseBasePanel.ResumeLayout(False)
        Me.MyPhraseBasePanel.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.VideoGuidePic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip12.ResumeLayout(False)
        Me.ContextMenuStrip13.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip14.ResumeLayout(False)
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
