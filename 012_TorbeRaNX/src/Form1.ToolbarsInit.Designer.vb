Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ContextMenuStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTabHenko1, Me.csTabHenko2, Me.csTabHenko3, Me.ToolStripSeparator30, Me.csTabTop, Me.csTabBottom, Me.csTabLeft, Me.csTabRight, Me.ToolStripSeparator31, Me.csTabMark, Me.ToolStripSeparator32, Me.csTabPageSu, Me.csTabOrder, Me.ToolStripSeparator34, Me.csCancel9})
        Me.ContextMenuStrip9.Name = "ContextMenuStrip9"
        Me.ContextMenuStrip9.Size = New System.Drawing.Size(346, 270)
        '
        'csTabHenko1
        '
        Me.csTabHenko1.Image = CType(resources.GetObject("csTabHenko1.Image"), System.Drawing.Image)
        Me.csTabHenko1.Name = "csTabHenko1"
        Me.csTabHenko1.Size = New System.Drawing.Size(345, 22)
        Me.csTabHenko1.Text = "このページに最新のタイトルを設定する"
        Me.csTabHenko1.ToolTipText = "このページについて、これから入力する日記のタイトルを設定します"
        '
        'csTabHenko2
        '
        Me.csTabHenko2.Image = CType(resources.GetObject("csTabHenko2.Image"), System.Drawing.Image)
        Me.csTabHenko2.Name = "csTabHenko2"
        Me.csTabHenko2.Size = New System.Drawing.Size(345, 22)
        Me.csTabHenko2.Text = "このページの当日のタイトルだけを変更する"
        Me.csTabHenko2.ToolTipText = "このページについて、当日の日記のタイトルを変更する"
        '
        'csTabHenko3
        '
        Me.csTabHenko3.Image = CType(resources.GetObject("csTabHenko3.Image"), System.Drawing.Image)
        Me.csTabHenko3.Name = "csTabHenko3"
        Me.csTabHenko3.Size = New System.Drawing.Size(345, 22)
        Me.csTabHenko3.Text = "このページの過去のタイトルを最新タイトルに一括変更する"
        Me.csTabHenko3.ToolTipText = "このページについて、入力済みの過去のタイトルを一括変更する"
        '
        'csTabTop
        '
        Me.csTabTop.Image = CType(resources.GetObject("csTabTop.Image"), System.Drawing.Image)
        Me.csTabTop.Name = "csTabTop"
        Me.csTabTop.Size = New System.Drawing.Size(345, 22)
        Me.csTabTop.Text = "タブ位置は上"
        '
        'csTabBottom
        '
        Me.csTabBottom.Image = CType(resources.GetObject("csTabBottom.Image"), System.Drawing.Image)
        Me.csTabBottom.Name = "csTabBottom"
        Me.csTabBottom.Size = New System.Drawing.Size(345, 22)
        Me.csTabBottom.Text = "タブ位置は下"
        '
        'csTabLeft
        '
        Me.csTabLeft.Image = CType(resources.GetObject("csTabLeft.Image"), System.Drawing.Image)
        Me.csTabLeft.Name = "csTabLeft"
        Me.csTabLeft.Size = New System.Drawing.Size(345, 22)
        Me.csTabLeft.Text = "タブ位置は左"
        '
        'csTabRight
        '
        Me.csTabRight.Image = CType(resources.GetObject("csTabRight.Image"), System.Drawing.Image)
        Me.csTabRight.Name = "csTabRight"
        Me.csTabRight.Size = New System.Drawing.Size(345, 22)
        Me.csTabRight.Text = "タブ位置は右"
        '
        'csTabPageSu
        '
        Me.csTabPageSu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTabPage0, Me.csTabPage1, Me.csTabPage2, Me.csTabPage3, Me.csTabPage4, Me.csTabPage5, Me.csTabPage6, Me.csTabPage7})
        Me.csTabPageSu.Image = CType(resources.GetObject("csTabPageSu.Image"), System.Drawing.Image)
        Me.csTabPageSu.Name = "csTabPageSu"
        Me.csTabPageSu.Size = New System.Drawing.Size(345, 22)
        Me.csTabPageSu.Text = "表示する本文ページ数を指定する"
        '
        'csTabPage0
        '
        Me.csTabPage0.Name = "csTabPage0"
        Me.csTabPage0.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage0.Text = "本文／トピックスページのみ"
        '
        'csTabPage1
        '
        Me.csTabPage1.Name = "csTabPage1"
        Me.csTabPage1.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage1.Text = "本文／トピックスを含む先頭2ぺージ"
        '
        'csTabPage2
        '
        Me.csTabPage2.Name = "csTabPage2"
        Me.csTabPage2.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage2.Text = "本文／トピックスを含む先頭3ぺージ"
        '
        'csTabPage3
        '
        Me.csTabPage3.Name = "csTabPage3"
        Me.csTabPage3.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage3.Text = "本文／トピックスを含む先頭4ぺージ"
        '
        'csTabPage4
        '
        Me.csTabPage4.Name = "csTabPage4"
        Me.csTabPage4.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage4.Text = "本文／トピックスを含む先頭5ぺージ"
        '
        'csTabPage5
        '
        Me.csTabPage5.Name = "csTabPage5"
        Me.csTabPage5.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage5.Text = "本文／トピックスを含む先頭6ぺージ"
        '
        'csTabPage6
        '
        Me.csTabPage6.Name = "csTabPage6"
        Me.csTabPage6.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage6.Text = "本文／トピックスを含む先頭7ぺージ"
        '
        'csTabPage7
        '
        Me.csTabPage7.Name = "csTabPage7"
        Me.csTabPage7.Size = New System.Drawing.Size(242, 22)
        Me.csTabPage7.Text = "8ぺージすべて"
        '
        'csTabOrder
        '
        Me.csTabOrder.Image = CType(resources.GetObject("csTabOrder.Image"), System.Drawing.Image)
        Me.csTabOrder.Name = "csTabOrder"
        Me.csTabOrder.Size = New System.Drawing.Size(345, 22)
        Me.csTabOrder.Text = "べージの並び順を変更する"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(342, 6)
        '
        'csCancel9
        '
        Me.csCancel9.Name = "csCancel9"
        Me.csCancel9.Size = New System.Drawing.Size(345, 22)
        Me.csCancel9.Text = "キャンセル"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csLinkAdd, Me.CsLinkDelete, Me.ToolStripSeparator29, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(291, 76)
        '
        'csLinkAdd
        '
        Me.csLinkAdd.Image = CType(resources.GetObject("csLinkAdd.Image"), System.Drawing.Image)
        Me.csLinkAdd.Name = "csLinkAdd"
        Me.csLinkAdd.Size = New System.Drawing.Size(290, 22)
        Me.csLinkAdd.Text = "外部リンク先を登録･更新するダイアログを開く"
        '
        'CsLinkDelete
        '
        Me.CsLinkDelete.Image = CType(resources.GetObject("CsLinkDelete.Image"), System.Drawing.Image)
        Me.CsLinkDelete.Name = "CsLinkDelete"
        Me.CsLinkDelete.Size = New System.Drawing.Size(290, 22)
        Me.CsLinkDelete.Text = "外部リンク先の削除"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(287, 6)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.tsSave, Me.ToolStripSeparator71, Me.tsNoteView, Me.tsMultiView, Me.tsTableView, Me.tsBatchView, Me.ToolStripSeparator77, Me.tsSearch, Me.tsVideoSearch, Me.tsFileLinkSearch, Me.ToolStripSeparator78, Me.tsPhoto, Me.tsHealth, Me.tsWeatherList, Me.tscWeather, Me.ToolStripSeparator79, Me.tsPrint, Me.tsExport, Me.ToolStripSeparator72, Me.tsBackup, Me.tsMemorial, Me.tsMySchedule, Me.ToolStripSeparator73, Me.tsMoney, Me.tsMemo, Me.tsMyPhrase, Me.tsMyPlan, Me.tsMyGarden, Me.tsIDKeeperNX, Me.ToolStripSeparator74, Me.tsBiorhythm, Me.ToolStripSeparator75, Me.tsBGMControl, Me.tsBGMSelect, Me.tsBGMVolume, Me.ToolStripSeparator66, Me.tsTool, Me.tsDesign, Me.ToolStripSeparator76, Me.tsHelp, Me.tsNewPcHelp, Me.tsKeyHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(973, 28)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 9
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 25)
        Me.tsExit.Tag = "終了"
        Me.tsExit.ToolTipText = "ウィンドウを閉じる"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 25)
        Me.tsSave.Tag = "保存"
        Me.tsSave.ToolTipText = "保存してウィンドウを閉じる"
        '
        'ToolStripSeparator71
        '
        Me.ToolStripSeparator71.Name = "ToolStripSeparator71"
        Me.ToolStripSeparator71.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator71.Tag = "分離記号01"
        '
        'tsNoteView
        '
        Me.tsNoteView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNoteView.Image = CType(resources.GetObject("tsNoteView.Image"), System.Drawing.Image)
        Me.tsNoteView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNoteView.Name = "tsNoteView"
        Me.tsNoteView.Size = New System.Drawing.Size(23, 25)
        Me.tsNoteView.Tag = "ノートビューア"
        Me.tsNoteView.ToolTipText = "ノートビューアを開く"
        '
        'tsMultiView
        '
        Me.tsMultiView.AutoToolTip = False
        Me.tsMultiView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMultiView.Image = CType(resources.GetObject("tsMultiView.Image"), System.Drawing.Image)
        Me.tsMultiView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMultiView.Name = "tsMultiView"
        Me.tsMultiView.Size = New System.Drawing.Size(23, 25)
        Me.tsMultiView.Tag = "マルチビューア"
        Me.tsMultiView.ToolTipText = "マルチビューアを開く"
        '
        'tsTableView
        '
        Me.tsTableView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTableView.Image = CType(resources.GetObject("tsTableView.Image"), System.Drawing.Image)
        Me.tsTableView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTableView.Name = "tsTableView"
        Me.tsTableView.Size = New System.Drawing.Size(23, 25)
        Me.tsTableView.Tag = "テーブルビューア"
        Me.tsTableView.ToolTipText = "テーブルビューアを開く"
        '
        'tsBatchView
        '
        Me.tsBatchView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBatchView.Image = CType(resources.GetObject("tsBatchView.Image"), System.Drawing.Image)
        Me.tsBatchView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBatchView.Name = "tsBatchView"
        Me.tsBatchView.Size = New System.Drawing.Size(23, 25)
        Me.tsBatchView.Tag = "バッチビューア"
        Me.tsBatchView.ToolTipText = "バッチビューアを開く"
        '
        'ToolStripSeparator77
        '
        Me.ToolStripSeparator77.Name = "ToolStripSeparator77"
        Me.ToolStripSeparator77.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator77.Tag = "分離記号02"
        '
        'tsSearch
        '
        Me.tsSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSearch.Image = CType(resources.GetObject("tsSearch.Image"), System.Drawing.Image)
        Me.tsSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Size = New System.Drawing.Size(23, 25)
        Me.tsSearch.Tag = "検索"
        Me.tsSearch.ToolTipText = "全文検索ウィンドウを開く"
        '
        'tsVideoSearch
        '
        Me.tsVideoSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsVideoSearch.Image = CType(resources.GetObject("tsVideoSearch.Image"), System.Drawing.Image)
        Me.tsVideoSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsVideoSearch.Name = "tsVideoSearch"
        Me.tsVideoSearch.Size = New System.Drawing.Size(23, 25)
        Me.tsVideoSearch.Tag = "動画の検索"
        Me.tsVideoSearch.ToolTipText = "動画検索ウィンドウを開く"
        '
        'tsFileLinkSearch
        '
        Me.tsFileLinkSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFileLinkSearch.Image = CType(resources.GetObject("tsFileLinkSearch.Image"), System.Drawing.Image)
        Me.tsFileLinkSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFileLinkSearch.Name = "tsFileLinkSearch"
        Me.tsFileLinkSearch.Size = New System.Drawing.Size(23, 25)
        Me.tsFileLinkSearch.Tag = "外部リンクの検索"
        Me.tsFileLinkSearch.ToolTipText = "外部リンク検索ウィンドウを開く"
        '
        'ToolStripSeparator78
        '
        Me.ToolStripSeparator78.Name = "ToolStripSeparator78"
        Me.ToolStripSeparator78.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator78.Tag = "分離記号03"
        '
        'tsPhoto
        '
        Me.tsPhoto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPhoto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPhotoList, Me.tsPhotoLarge, Me.tsPhotoView1, Me.ToolStripSeparator54, Me.tsPhotoView2})
        Me.tsPhoto.Image = CType(resources.GetObject("tsPhoto.Image"), System.Drawing.Image)
        Me.tsPhoto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPhoto.Name = "tsPhoto"
        Me.tsPhoto.Size = New System.Drawing.Size(29, 25)
        Me.tsPhoto.Tag = "記念写真の編集・閲覧"
        Me.tsPhoto.ToolTipText = "記念写真の編集・検索メニューを開く"
        '
        'tsPhotoList
        '
        Me.tsPhotoList.Image = CType(resources.GetObject("tsPhotoList.Image"), System.Drawing.Image)
        Me.tsPhotoList.Name = "tsPhotoList"
        Me.tsPhotoList.Size = New System.Drawing.Size(250, 22)
        Me.tsPhotoList.Text = "記念写真の編集ウィンドウを開く"
        '
        'tsPhotoLarge
        '
        Me.tsPhotoLarge.Image = CType(resources.GetObject("tsPhotoLarge.Image"), System.Drawing.Image)
        Me.tsPhotoLarge.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPhotoLarge.Name = "tsPhotoLarge"
        Me.tsPhotoLarge.Size = New System.Drawing.Size(250, 22)
        Me.tsPhotoLarge.Text = "記念写真の拡大表示ウィンドウを開く"
        '
        'tsPhotoView1
        '
        Me.tsPhotoView1.Image = CType(resources.GetObject("tsPhotoView1.Image"), System.Drawing.Image)
        Me.tsPhotoView1.Name = "tsPhotoView1"
        Me.tsPhotoView1.Size = New System.Drawing.Size(250, 22)
        Me.tsPhotoView1.Text = "記念写真の全件ビューアを開く"
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        Me.ToolStripSeparator54.Size = New System.Drawing.Size(247, 6)
        '
        'tsPhotoView2
        '
        Me.tsPhotoView2.Image = CType(resources.GetObject("tsPhotoView2.Image"), System.Drawing.Image)
        Me.tsPhotoView2.Name = "tsPhotoView2"
        Me.tsPhotoView2.Size = New System.Drawing.Size(250, 22)
        Me.tsPhotoView2.Text = "記念写真の検索ウィンドウを開く"
        '
        'tsHealth
        '
        Me.tsHealth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHealth.Image = CType(resources.GetObject("tsHealth.Image"), System.Drawing.Image)
        Me.tsHealth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHealth.Name = "tsHealth"
        Me.tsHealth.Size = New System.Drawing.Size(23, 25)
        Me.tsHealth.Tag = "健康の記録照会"
        Me.tsHealth.ToolTipText = "健康の記録ビューアを開く"
        '
        'tsWeatherList
        '
        Me.tsWeatherList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWeatherList.Image = CType(resources.GetObject("tsWeatherList.Image"), System.Drawing.Image)
        Me.tsWeatherList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWeatherList.Name = "tsWeatherList"
        Me.tsWeatherList.Size = New System.Drawing.Size(23, 25)
        Me.tsWeatherList.Tag = "お天気ビューア"
        Me.tsWeatherList.ToolTipText = "お天気ビューアを開く"
        '
        'tscWeather
        '
        Me.tscWeather.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscWeather.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscWeatherList, Me.tscWeatherGraph})
        Me.tscWeather.Image = CType(resources.GetObject("tscWeather.Image"), System.Drawing.Image)
        Me.tscWeather.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscWeather.Name = "tscWeather"
        Me.tscWeather.Size = New System.Drawing.Size(29, 25)
        Me.tscWeather.Tag = "気象状況"
        Me.tscWeather.ToolTipText = "気象状況ビューアを開く"
        '
        'tscWeatherList
        '
        Me.tscWeatherList.Image = CType(resources.GetObject("tscWeatherList.Image"), System.Drawing.Image)
        Me.tscWeatherList.Name = "tscWeatherList"
        Me.tscWeatherList.Size = New System.Drawing.Size(209, 22)
        Me.tscWeatherList.Text = "気象状況リストを開く"
        '
        'tscWeatherGraph
        '
        Me.tscWeatherGraph.Image = CType(resources.GetObject("tscWeatherGraph.Image"), System.Drawing.Image)
        Me.tscWeatherGraph.Name = "tscWeatherGraph"
        Me.tscWeatherGraph.Size = New System.Drawing.Size(209, 22)
        Me.tscWeatherGraph.Text = "気象状況の推移グラフを開く"
        '
        'ToolStripSeparator79
        '
        Me.ToolStripSeparator79.Name = "ToolStripSeparator79"
        Me.ToolStripSeparator79.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator79.Tag = "分離記号04"
        '
        'tsPrint
        '
        Me.tsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPrint.Image = CType(resources.GetObject("tsPrint.Image"), System.Drawing.Image)
        Me.tsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPrint.Name = "tsPrint"
        Me.tsPrint.Size = New System.Drawing.Size(23, 25)
        Me.tsPrint.Tag = "印刷"
        Me.tsPrint.ToolTipText = "日記帳の印刷"
        '
        'tsExport
        '
        Me.tsExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExport.Image = CType(resources.GetObject("tsExport.Image"), System.Drawing.Image)
        Me.tsExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExport.Name = "tsExport"
        Me.tsExport.Size = New System.Drawing.Size(23, 25)
        Me.tsExport.Tag = "エクスポート"
        Me.tsExport.ToolTipText = "日記のエクスポート"
        '
        'ToolStripSeparator72
        '
        Me.ToolStripSeparator72.Name = "ToolStripSeparator72"
        Me.ToolStripSeparator72.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator72.Tag = "分離記号05"
        '
        'tsBackup
        '
        Me.tsBackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackup.Image = CType(resources.GetObject("tsBackup.Image"), System.Drawing.Image)
        Me.tsBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackup.Name = "tsBackup"
        Me.tsBackup.Size = New System.Drawing.Size(23, 25)
        Me.tsBackup.Tag = "バックアップ"
        Me.tsBackup.ToolTipText = "バックアップメニューを開く"
        '
        'tsMemorial
        '
        Me.tsMemorial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMemorial.Image = CType(resources.GetObject("tsMemorial.Image"), System.Drawing.Image)
        Me.tsMemorial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMemorial.Name = "tsMemorial"
        Me.tsMemorial.Size = New System.Drawing.Size(23, 25)
        Me.tsMemorial.Tag = "記念日登録"
        Me.tsMemorial.ToolTipText = "記念日･年中行事の登録ウィンドウを開く"
        '
        'tsMySchedule
        '
        Me.tsMySchedule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMySchedule.Image = CType(resources.GetObject("tsMySchedule.Image"), System.Drawing.Image)
        Me.tsMySchedule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMySchedule.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tsMySchedule.Name = "tsMySchedule"
        Me.tsMySchedule.Size = New System.Drawing.Size(23, 25)
        Me.tsMySchedule.Tag = "マイスケジュール"
        Me.tsMySchedule.ToolTipText = "マイスケジュールを開く"
        '
        'ToolStripSeparator73
        '
        Me.ToolStripSeparator73.Name = "ToolStripSeparator73"
        Me.ToolStripSeparator73.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator73.Tag = "分離記号06"
        '
        'tsMoney
        '
        Me.tsMoney.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMoney.Image = CType(resources.GetObject("tsMoney.Image"), System.Drawing.Image)
        Me.tsMoney.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMoney.Name = "tsMoney"
        Me.tsMoney.Size = New System.Drawing.Size(23, 25)
        Me.tsMoney.Tag = "徒然Money"
        Me.tsMoney.ToolTipText = "徒然マネーを開く"
        '
        'tsMemo
        '
        Me.tsMemo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMemo.Image = CType(resources.GetObject("tsMemo.Image"), System.Drawing.Image)
        Me.tsMemo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMemo.Name = "tsMemo"
        Me.tsMemo.Size = New System.Drawing.Size(23, 25)
        Me.tsMemo.Tag = "徒然メモ"
        Me.tsMemo.ToolTipText = "徒然メモを開く"
        '
        'tsMyPhrase
        '
        Me.tsMyPhrase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMyPhrase.Image = CType(resources.GetObject("tsMyPhrase.Image"), System.Drawing.Image)
        Me.tsMyPhrase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMyPhrase.Name = "tsMyPhrase"
        Me.tsMyPhrase.Size = New System.Drawing.Size(23, 25)
        Me.tsMyPhrase.Tag = "MyPhrase"
        Me.tsMyPhrase.ToolTipText = "徒然マイフレーズを開く"
        '
        'tsMyPlan
        '
        Me.tsMyPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMyPlan.Image = CType(resources.GetObject("tsMyPlan.Image"), System.Drawing.Image)
        Me.tsMyPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMyPlan.Name = "tsMyPlan"
        Me.tsMyPlan.Size = New System.Drawing.Size(23, 25)
        Me.tsMyPlan.Tag = "MyPlan"
        Me.tsMyPlan.ToolTipText = "徒然MyPlan.NXを開く"
        '
        'tsMyGarden
        '
        Me.tsMyGarden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMyGarden.Image = CType(resources.GetObject("tsMyGarden.Image"), System.Drawing.Image)
        Me.tsMyGarden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMyGarden.Name = "tsMyGarden"
        Me.tsMyGarden.Size = New System.Drawing.Size(23, 25)
        Me.tsMyGarden.Tag = "MyGarden"
        Me.tsMyGarden.ToolTipText = "徒然MyGarden.NXを開く"
        '
        'tsIDKeeperNX
        '
        Me.tsIDKeeperNX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsIDKeeperNX.Image = CType(resources.GetObject("tsIDKeeperNX.Image"), System.Drawing.Image)
        Me.tsIDKeeperNX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsIDKeeperNX.Name = "tsIDKeeperNX"
        Me.tsIDKeeperNX.Size = New System.Drawing.Size(23, 25)
        Me.tsIDKeeperNX.Tag = "IDKeeperNX"
        Me.tsIDKeeperNX.ToolTipText = "徒然IDKeeper.NXを開く"
        '
        'ToolStripSeparator74
        '
        Me.ToolStripSeparator74.Name = "ToolStripSeparator74"
        Me.ToolStripSeparator74.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator74.Tag = "分離記号07"
        '
        'tsBiorhythm
        '
        Me.tsBiorhythm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBiorhythm.Image = CType(resources.GetObject("tsBiorhythm.Image"), System.Drawing.Image)
        Me.tsBiorhythm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBiorhythm.Name = "tsBiorhythm"
        Me.tsBiorhythm.Size = New System.Drawing.Size(23, 25)
        Me.tsBiorhythm.Tag = "バイオリズム"
        Me.tsBiorhythm.ToolTipText = "バイオリズムを開く"
        '
        'ToolStripSeparator75
        '
        Me.ToolStripSeparator75.Name = "ToolStripSeparator75"
        Me.ToolStripSeparator75.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator75.Tag = "分離記号08"
        '
        'tsBGMControl
        '
        Me.tsBGMControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBGMControl.Image = CType(resources.GetObject("tsBGMControl.Image"), System.Drawing.Image)
        Me.tsBGMControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBGMControl.Name = "tsBGMControl"
        Me.tsBGMControl.Size = New System.Drawing.Size(23, 25)
        Me.tsBGMControl.Tag = "BGM制御"
        Me.tsBGMControl.ToolTipText = "BGMの開始・停止を制御する"
        '
        'tsBGMSelect
        '
        Me.tsBGMSelect.AutoSize = False
        Me.tsBGMSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsBGMSelect.DropDownWidth = 200
        Me.tsBGMSelect.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsBGMSelect.IntegralHeight = False
        Me.tsBGMSelect.Name = "tsBGMSelect"
        Me.tsBGMSelect.Size = New System.Drawing.Size(100, 23)
        Me.tsBGMSelect.Tag = "BGM選択"
        Me.tsBGMSelect.ToolTipText = "BGMの選択"
        '
        'tsBGMVolume
        '
        Me.tsBGMVolume.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBGMVolume.Image = CType(resources.GetObject("tsBGMVolume.Image"), System.Drawing.Image)
        Me.tsBGMVolume.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBGMVolume.Name = "tsBGMVolume"
        Me.tsBGMVolume.Size = New System.Drawing.Size(23, 25)
        Me.tsBGMVolume.Tag = "BGM音量"
        Me.tsBGMVolume.ToolTipText = "BGMの音量調整ウィンドウを開く"
        '
        'ToolStripSeparator66
        '
        Me.ToolStripSeparator66.Name = "ToolStripSeparator66"
        Me.ToolStripSeparator66.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator66.Tag = "分離記号16"
        '
        'tsTool
        '
        Me.tsTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTool.Image = CType(resources.GetObject("tsTool.Image"), System.Drawing.Image)
        Me.tsTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTool.Name = "tsTool"
        Me.tsTool.Size = New System.Drawing.Size(23, 25)
        Me.tsTool.Tag = "環境設定"
        Me.tsTool.ToolTipText = "環境設定ダイアログを開く"
        '
        'tsDesign
        '
        Me.tsDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDesign.Image = CType(resources.GetObject("tsDesign.Image"), System.Drawing.Image)
        Me.tsDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDesign.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.tsDesign.Name = "tsDesign"
        Me.tsDesign.Size = New System.Drawing.Size(23, 25)
        Me.tsDesign.Tag = "配色デザイン"
        Me.tsDesign.ToolTipText = "配色とデザインの保存・復元用ウィンドウを開く"
        '
        'ToolStripSeparator76
        '
        Me.ToolStripSeparator76.Name = "ToolStripSeparator76"
        Me.ToolStripSeparator76.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator76.Tag = "分離記号09"
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHelp.Image = CType(resources.GetObject("tsHelp.Image"), System.Drawing.Image)
        Me.tsHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Size = New System.Drawing.Size(23, 25)
        Me.tsHelp.Tag = "操作説明"
        Me.tsHelp.ToolTipText = "操作説明書を開く"
        '
        'tsNewPcHelp
        '
        Me.tsNewPcHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNewPcHelp.Image = CType(resources.GetObject("tsNewPcHelp.Image"), System.Drawing.Image)
        Me.tsNewPcHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNewPcHelp.Name = "tsNewPcHelp"
        Me.tsNewPcHelp.Size = New System.Drawing.Size(23, 25)
        Me.tsNewPcHelp.Tag = "NewPc説明"
        Me.tsNewPcHelp.ToolTipText = "パソコン更新時の手続きを開く"
        '
        'tsKeyHelp
        '
        Me.tsKeyHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsKeyHelp.Image = CType(resources.GetObject("tsKeyHelp.Image"), System.Drawing.Image)
        Me.tsKeyHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsKeyHelp.Name = "tsKeyHelp"
        Me.tsKeyHelp.Size = New System.Drawing.Size(23, 25)
        Me.tsKeyHelp.Tag = "キー操作説明"
        Me.tsKeyHelp.ToolTipText = "キーボード操作説明を開く"
        '
        'mnVersion
        '
        Me.mnVersion.Image = CType(resources.GetObject("mnVersion.Image"), System.Drawing.Image)
        Me.mnVersion.Name = "mnVersion"
        Me.mnVersion.Size = New System.Drawing.Size(225, 22)
        Me.mnVersion.Text = "バージョン情報(&V)"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsQuickJump, Me.tsBackYY5, Me.tsBackYY, Me.tsBackMM6, Me.tsBackMM, Me.tsBackDD, Me.tsToday, Me.tsNextDD, Me.tsNextMM, Me.tsNextMM6, Me.tsNextYY, Me.tsNextYY5, Me.ToolStripSeparator63, Me.tsUndo, Me.tsRedo, Me.tsFontName, Me.tsFontSize, Me.tsFontN, Me.tsFontB, Me.tsFontI, Me.tsFontU, Me.tsFontX, Me.tsFontFColor, Me.ToolStripSeparator81, Me.tsOneTouchFontAdd, Me.tsOneTouchFont1, Me.tsOneTouchFont2, Me.tsOneTouchFont3, Me.tsOneTouchFontUndo, Me.ToolStripSeparator69, Me.tsStrTemplate, Me.tsPhotoPaste, Me.ToolStripSeparator87, Me.tsWordStoreAdd, Me.tsWordInsert, Me.ToolStripSeparator53, Me.tsFaceMarkAdd, Me.tsFaceMark, Me.ToolStripSeparator67, Me.tsIconImageAdd, Me.tsIconImage})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 52)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(973, 28)
        Me.ToolStrip2.TabIndex = 160
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsQuickJump
        '
        Me.tsQuickJump.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsQuickJump.Image = CType(resources.GetObject("tsQuickJump.Image"), System.Drawing.Image)
        Me.tsQuickJump.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsQuickJump.Name = "tsQuickJump"
        Me.tsQuickJump.Size = New System.Drawing.Size(23, 25)
        Me.tsQuickJump.Tag = "クイックジャンプ"
        Me.tsQuickJump.ToolTipText = "入力する日付を直接指定する"
        '
        'tsBackYY5
        '
        Me.tsBackYY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackYY5.Image = CType(resources.GetObject("tsBackYY5.Image"), System.Drawing.Image)
        Me.tsBackYY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackYY5.Name = "tsBackYY5"
        Me.tsBackYY5.Size = New System.Drawing.Size(23, 25)
        Me.tsBackYY5.Tag = "5年前"
        Me.tsBackYY5.ToolTipText = "5年前に戻る"
        '
        'tsBackYY
        '
        Me.tsBackYY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackYY.Image = CType(resources.GetObject("tsBackYY.Image"), System.Drawing.Image)
        Me.tsBackYY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackYY.Name = "tsBackYY"
        Me.tsBackYY.Size = New System.Drawing.Size(23, 25)
        Me.tsBackYY.Tag = "前年"
        Me.tsBackYY.ToolTipText = "前年に戻る"
        '
        'tsBackMM6
        '
        Me.tsBackMM6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackMM6.Image = CType(resources.GetObject("tsBackMM6.Image"), System.Drawing.Image)
        Me.tsBackMM6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackMM6.Name = "tsBackMM6"
        Me.tsBackMM6.Size = New System.Drawing.Size(23, 25)
        Me.tsBackMM6.Tag = "6か月前"
        Me.tsBackMM6.ToolTipText = "6か月前に戻る"
        '
        'tsBackMM
        '
        Me.tsBackMM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackMM.Image = CType(resources.GetObject("tsBackMM.Image"), System.Drawing.Image)
        Me.tsBackMM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackMM.Name = "tsBackMM"
        Me.tsBackMM.Size = New System.Drawing.Size(23, 25)
        Me.tsBackMM.Tag = "前月"
        Me.tsBackMM.ToolTipText = "前月に戻る"
        '
        'tsBackDD
        '
        Me.tsBackDD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackDD.Image = CType(resources.GetObject("tsBackDD.Image"), System.Drawing.Image)
        Me.tsBackDD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackDD.Name = "tsBackDD"
        Me.tsBackDD.Size = New System.Drawing.Size(23, 25)
        Me.tsBackDD.Tag = "前日"
        Me.tsBackDD.ToolTipText = "前日に戻る"
        '
        'tsToday
        '
        Me.tsToday.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsToday.Image = CType(resources.GetObject("tsToday.Image"), System.Drawing.Image)
        Me.tsToday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsToday.Name = "tsToday"
        Me.tsToday.Size = New System.Drawing.Size(23, 25)
        Me.tsToday.Tag = "今日"
        Me.tsToday.Text = "今日に戻る"
        Me.tsToday.ToolTipText = "今日に戻る"
        '
        'tsNextDD
        '
        Me.tsNextDD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNextDD.Image = CType(resources.GetObject("tsNextDD.Image"), System.Drawing.Image)
        Me.tsNextDD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNextDD.Name = "tsNextDD"
        Me.tsNextDD.Size = New System.Drawing.Size(23, 25)
        Me.tsNextDD.Tag = "翌日"
        Me.tsNextDD.ToolTipText = "翌日に進む"
        '
        'tsNextMM
        '
        Me.tsNextMM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNextMM.Image = CType(resources.GetObject("tsNextMM.Image"), System.Drawing.Image)
        Me.tsNextMM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNextMM.Name = "tsNextMM"
        Me.tsNextMM.Size = New System.Drawing.Size(23, 25)
        Me.tsNextMM.Tag = "翌月"
        Me.tsNextMM.ToolTipText = "翌月に進む"
        '
        'tsNextMM6
        '
        Me.tsNextMM6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNextMM6.Image = CType(resources.GetObject("tsNextMM6.Image"), System.Drawing.Image)
        Me.tsNextMM6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNextMM6.Name = "tsNextMM6"
        Me.tsNextMM6.Size = New System.Drawing.Size(23, 25)
        Me.tsNextMM6.Tag = "6か月後"
        Me.tsNextMM6.ToolTipText = "6か月後に進む"
        '
        'tsNextYY
        '
        Me.tsNextYY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNextYY.Image = CType(resources.GetObject("tsNextYY.Image"), System.Drawing.Image)
        Me.tsNextYY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNextYY.Name = "tsNextYY"
        Me.tsNextYY.Size = New System.Drawing.Size(23, 25)
        Me.tsNextYY.Tag = "翌年"
        Me.tsNextYY.ToolTipText = "翌年に進む"
        '
        'tsNextYY5
        '
        Me.tsNextYY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNextYY5.Image = CType(resources.GetObject("tsNextYY5.Image"), System.Drawing.Image)
        Me.tsNextYY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNextYY5.Name = "tsNextYY5"
        Me.tsNextYY5.Size = New System.Drawing.Size(23, 25)
        Me.tsNextYY5.Tag = "5年後"
        Me.tsNextYY5.ToolTipText = "5年後に進む"
        '
        'ToolStripSeparator63
        '
        Me.ToolStripSeparator63.Name = "ToolStripSeparator63"
        Me.ToolStripSeparator63.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator63.Tag = "分離記号10"
        '
        'tsUndo
        '
        Me.tsUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUndo.Image = CType(resources.GetObject("tsUndo.Image"), System.Drawing.Image)
        Me.tsUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsUndo.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Size = New System.Drawing.Size(23, 25)
        Me.tsUndo.Tag = "Undo"
        Me.tsUndo.Text = "Undo"
        Me.tsUndo.ToolTipText = "操作を一回戻す"
        '
        'tsRedo
        '
        Me.tsRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRedo.Image = CType(resources.GetObject("tsRedo.Image"), System.Drawing.Image)
        Me.tsRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRedo.Margin = New System.Windows.Forms.Padding(1, 1, 4, 2)
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Size = New System.Drawing.Size(23, 25)
        Me.tsRedo.Tag = "Redo"
        Me.tsRedo.Text = "Redo"
        Me.tsRedo.ToolTipText = "操作を一回進める"
        '
        'tsFontName
        '
        Me.tsFontName.AutoSize = False
        Me.tsFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsFontName.DropDownWidth = 180
        Me.tsFontName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsFontName.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.tsFontName.MaxDropDownItems = 20
        Me.tsFontName.Name = "tsFontName"
        Me.tsFontName.Size = New System.Drawing.Size(90, 23)
        Me.tsFontName.Sorted = True
        Me.tsFontName.Tag = "FontName"
        Me.tsFontName.ToolTipText = "フォント名"
        '
        'tsFontSize
        '
        Me.tsFontSize.AutoSize = False
        Me.tsFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsFontSize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFontSize.MaxDropDownItems = 20
        Me.tsFontSize.Name = "tsFontSize"
        Me.tsFontSize.Size = New System.Drawing.Size(55, 23)
        Me.tsFontSize.Tag = "FontSize"
        Me.tsFontSize.ToolTipText = "フォントサイズ"
        '
        'tsFontN
        '
        Me.tsFontN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFontN.Image = CType(resources.GetObject("tsFontN.Image"), System.Drawing.Image)
        Me.tsFontN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontN.Name = "tsFontN"
        Me.tsFontN.Size = New System.Drawing.Size(23, 25)
        Me.tsFontN.Tag = "FontReset"
        Me.tsFontN.ToolTipText = "太字､斜体､下線､取消線をリセットする"
        '
        'tsFontB
        '
        Me.tsFontB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFontB.Image = CType(resources.GetObject("tsFontB.Image"), System.Drawing.Image)
        Me.tsFontB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontB.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsFontB.Name = "tsFontB"
        Me.tsFontB.Size = New System.Drawing.Size(23, 25)
        Me.tsFontB.Tag = "FontBold"
        Me.tsFontB.ToolTipText = "太字にする"
        '
        'tsFontI
        '
        Me.tsFontI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFontI.Image = CType(resources.GetObject("tsFontI.Image"), System.Drawing.Image)
        Me.tsFontI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontI.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsFontI.Name = "tsFontI"
        Me.tsFontI.Size = New System.Drawing.Size(23, 25)
        Me.tsFontI.Tag = "FontItalic"
        Me.tsFontI.ToolTipText = "斜体にする"
        '
        'tsFontU
        '
        Me.tsFontU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFontU.Image = CType(resources.GetObject("tsFontU.Image"), System.Drawing.Image)
        Me.tsFontU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontU.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsFontU.Name = "tsFontU"
        Me.tsFontU.Size = New System.Drawing.Size(23, 25)
        Me.tsFontU.Tag = "FontUnderline"
        Me.tsFontU.ToolTipText = "下線を引く"
        '
        'tsFontX
        '
        Me.tsFontX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFontX.Image = CType(resources.GetObject("tsFontX.Image"), System.Drawing.Image)
        Me.tsFontX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontX.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsFontX.Name = "tsFontX"
        Me.tsFontX.Size = New System.Drawing.Size(23, 25)
        Me.tsFontX.Tag = "FontStrike"
        Me.tsFontX.ToolTipText = "取り消し線を引く"
        '
        'tsFontFColor
        '
        Me.tsFontFColor.AutoToolTip = False
        Me.tsFontFColor.BackColor = System.Drawing.SystemColors.Control
        Me.tsFontFColor.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsFontFColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFontFColor.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.tsFontFColor.Name = "tsFontFColor"
        Me.tsFontFColor.Size = New System.Drawing.Size(38, 26)
        Me.tsFontFColor.Tag = "FontColor"
        Me.tsFontFColor.Text = "あ"
        Me.tsFontFColor.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsFontFColor.ToolTipText = "カラーを設定する"
        '
        'ToolStripSeparator81
        '
        Me.ToolStripSeparator81.Name = "ToolStripSeparator81"
        Me.ToolStripSeparator81.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator81.Tag = "分離記号81"
        '
        'tsOneTouchFontAdd
        '
        Me.tsOneTouchFontAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOneTouchFontAdd.Image = CType(resources.GetObject("tsOneTouchFontAdd.Image"), System.Drawing.Image)
        Me.tsOneTouchFontAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOneTouchFontAdd.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsOneTouchFontAdd.Name = "tsOneTouchFontAdd"
        Me.tsOneTouchFontAdd.Size = New System.Drawing.Size(23, 25)
        Me.tsOneTouchFontAdd.Tag = "組み合わせフォント登録"
        Me.tsOneTouchFontAdd.ToolTipText = "組み合わせフォントの登録ウィンドウを開く"
        '
        'tsOneTouchFont1
        '
        Me.tsOneTouchFont1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOneTouchFont1.Image = CType(resources.GetObject("tsOneTouchFont1.Image"), System.Drawing.Image)
        Me.tsOneTouchFont1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOneTouchFont1.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsOneTouchFont1.Name = "tsOneTouchFont1"
        Me.tsOneTouchFont1.Size = New System.Drawing.Size(23, 25)
        Me.tsOneTouchFont1.Tag = "組み合わせフォント(1)"
        Me.tsOneTouchFont1.ToolTipText = "組み合わせフォント(1)の適用"
        '
        'tsOneTouchFont2
        '
        Me.tsOneTouchFont2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOneTouchFont2.Image = CType(resources.GetObject("tsOneTouchFont2.Image"), System.Drawing.Image)
        Me.tsOneTouchFont2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOneTouchFont2.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsOneTouchFont2.Name = "tsOneTouchFont2"
        Me.tsOneTouchFont2.Size = New System.Drawing.Size(23, 25)
        Me.tsOneTouchFont2.Tag = "組み合わせフォント(2)"
        Me.tsOneTouchFont2.ToolTipText = "組み合わせフォント(2)の適用"
        '
        'tsOneTouchFont3
        '
        Me.tsOneTouchFont3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOneTouchFont3.Image = CType(resources.GetObject("tsOneTouchFont3.Image"), System.Drawing.Image)
        Me.tsOneTouchFont3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOneTouchFont3.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsOneTouchFont3.Name = "tsOneTouchFont3"
        Me.tsOneTouchFont3.Size = New System.Drawing.Size(23, 25)
        Me.tsOneTouchFont3.Tag = "組み合わせフォント(3)"
        Me.tsOneTouchFont3.ToolTipText = "組み合わせフォント(3)の適用"
        '
        'tsOneTouchFontUndo
        '
        Me.tsOneTouchFontUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOneTouchFontUndo.Image = CType(resources.GetObject("tsOneTouchFontUndo.Image"), System.Drawing.Image)
        Me.tsOneTouchFontUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOneTouchFontUndo.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tsOneTouchFontUndo.Name = "tsOneTouchFontUndo"
        Me.tsOneTouchFontUndo.Size = New System.Drawing.Size(23, 25)
        Me.tsOneTouchFontUndo.Tag = "デフォルトフォント"
        Me.tsOneTouchFontUndo.ToolTipText = "デフォルトフォントに戻す"
        '
        'ToolStripSeparator69
        '
        Me.ToolStripSeparator69.Name = "ToolStripSeparator69"
        Me.ToolStripSeparator69.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator69.Tag = "分離記号15"
        '
        'tsStrTemplate
        '
        Me.tsStrTemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsStrTemplate.Image = CType(resources.GetObject("tsStrTemplate.Image"), System.Drawing.Image)
        Me.tsStrTemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsStrTemplate.Name = "tsStrTemplate"
        Me.tsStrTemplate.Size = New System.Drawing.Size(23, 25)
        Me.tsStrTemplate.Text = "文字列テンプレート"
        Me.tsStrTemplate.ToolTipText = "文字列テンプレートを開く"
        '
        'tsPhotoPaste
        '
        Me.tsPhotoPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPhotoPaste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPhotoPaste1, Me.tsPhotoPaste2})
        Me.tsPhotoPaste.Image = CType(resources.GetObject("tsPhotoPaste.Image"), System.Drawing.Image)
        Me.tsPhotoPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPhotoPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPhotoPaste.Name = "tsPhotoPaste"
        Me.tsPhotoPaste.Size = New System.Drawing.Size(29, 25)
        Me.tsPhotoPaste.Tag = "写真の貼り付け"
        Me.tsPhotoPaste.ToolTipText = "写真の貼り付けメニューを開く"
        '
        'tsPhotoPaste1
        '
        Me.tsPhotoPaste1.Image = CType(resources.GetObject("tsPhotoPaste1.Image"), System.Drawing.Image)
        Me.tsPhotoPaste1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPhotoPaste1.Name = "tsPhotoPaste1"
        Me.tsPhotoPaste1.Size = New System.Drawing.Size(226, 22)
        Me.tsPhotoPaste1.Text = "選択した写真を貼り付ける"
        '
        'tsPhotoPaste2
        '
        Me.tsPhotoPaste2.Image = CType(resources.GetObject("tsPhotoPaste2.Image"), System.Drawing.Image)
        Me.tsPhotoPaste2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsPhotoPaste2.Name = "tsPhotoPaste2"
        Me.tsPhotoPaste2.Size = New System.Drawing.Size(226, 22)
        Me.tsPhotoPaste2.Text = "クリップボードの写真を貼り付ける"
        '
        'ToolStripSeparator87
        '
        Me.ToolStripSeparator87.Name = "ToolStripSeparator87"
        Me.ToolStripSeparator87.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator87.Tag = "分離記号87"
        '
        'tsWordStoreAdd
        '
        Me.tsWordStoreAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWordStoreAdd.Image = CType(resources.GetObject("tsWordStoreAdd.Image"), System.Drawing.Image)
        Me.tsWordStoreAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWordStoreAdd.Name = "tsWordStoreAdd"
        Me.tsWordStoreAdd.Size = New System.Drawing.Size(23, 25)
        Me.tsWordStoreAdd.Tag = "単語ストア"
        Me.tsWordStoreAdd.ToolTipText = "単語ストアの登録ウィンドウを開く"
        '
        'tsWordInsert
        '
        Me.tsWordInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsWordInsert.Image = CType(resources.GetObject("tsWordInsert.Image"), System.Drawing.Image)
        Me.tsWordInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsWordInsert.Name = "tsWordInsert"
        Me.tsWordInsert.Size = New System.Drawing.Size(29, 25)
        Me.tsWordInsert.Tag = "単語ストアから挿入"
        Me.tsWordInsert.ToolTipText = "単語ストアから挿入"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator53.Tag = "分離記号53"
        '
        'tsFaceMarkAdd
        '
        Me.tsFaceMarkAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFaceMarkAdd.Image = CType(resources.GetObject("tsFaceMarkAdd.Image"), System.Drawing.Image)
        Me.tsFaceMarkAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFaceMarkAdd.Name = "tsFaceMarkAdd"
        Me.tsFaceMarkAdd.Size = New System.Drawing.Size(23, 25)
        Me.tsFaceMarkAdd.Tag = "顔文字"
        Me.tsFaceMarkAdd.ToolTipText = "顔文字の登録ウィンドウを開く"
        '
        'tsFaceMark
        '
        Me.tsFaceMark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFaceMark.Image = CType(resources.GetObject("tsFaceMark.Image"), System.Drawing.Image)
        Me.tsFaceMark.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFaceMark.Name = "tsFaceMark"
        Me.tsFaceMark.Size = New System.Drawing.Size(29, 25)
        Me.tsFaceMark.Tag = "顔文字の挿入"
        Me.tsFaceMark.ToolTipText = "顔文字の挿入"
        '
        'ToolStripSeparator67
        '
        Me.ToolStripSeparator67.Name = "ToolStripSeparator67"
        Me.ToolStripSeparator67.Size = New System.Drawing.Size(6, 28)
        Me.ToolStripSeparator67.Tag = "分離記号67"
        '
        'tsIconImageAdd
        '
        Me.tsIconImageAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsIconImageAdd.Image = CType(resources.GetObject("tsIconImageAdd.Image"), System.Drawing.Image)
        Me.tsIconImageAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsIconImageAdd.Name = "tsIconImageAdd"
        Me.tsIconImageAdd.Size = New System.Drawing.Size(23, 20)
        Me.tsIconImageAdd.Tag = "アイコン画像"
        Me.tsIconImageAdd.ToolTipText = "アイコン画像の登録ウィンドウを開く"
        '
        'csPfCancel
        '
        Me.csPfCancel.Name = "csPfCancel"
        Me.csPfCancel.Size = New System.Drawing.Size(261, 22)
        Me.csPfCancel.Text = "キャンセル"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csCopy, Me.csCut, Me.csPaste, Me.csAll_Select, Me.csDelete, Me.csFontSetting, Me.ToolStripSeparator38, Me.csParaBeforeSet, Me.csParaAfterSet, Me.csLineSpaceSet, Me.csSeparator14, Me.csBullet1, Me.csBullet, Me.csSeparator10, Me.csSearch2, Me.csSeparator15, Me.csPhotoPaste, Me.csInsertFilePath, Me.csWordPaste, Me.csFaceMark, Me.csIconImage, Me.csDateAdd, Me.csTimeAdd, Me.csSeparator12, Me.csFavorite, Me.ToolStripSeparator80, Me.tsEditor, Me.csUndo2, Me.csRedo2, Me.ToolStripSeparator50, Me.csCancel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(245, 574)
        '
        'csCopy
        '
        Me.csCopy.Image = CType(resources.GetObject("csCopy.Image"), System.Drawing.Image)
        Me.csCopy.Name = "csCopy"
        Me.csCopy.Size = New System.Drawing.Size(244, 22)
        Me.csCopy.Text = "コピー（未選択ならば全て）"
        '
        'csCut
        '
        Me.csCut.Image = CType(resources.GetObject("csCut.Image"), System.Drawing.Image)
        Me.csCut.Name = "csCut"
        Me.csCut.Size = New System.Drawing.Size(244, 22)
        Me.csCut.Text = "切り取り"
        '
        'csPaste
        '
        Me.csPaste.Image = CType(resources.GetObject("csPaste.Image"), System.Drawing.Image)
        Me.csPaste.Name = "csPaste"
        Me.csPaste.Size = New System.Drawing.Size(244, 22)
        Me.csPaste.Text = "貼り付け"
        '
        'csAll_Select
        '
        Me.csAll_Select.Image = CType(resources.GetObject("csAll_Select.Image"), System.Drawing.Image)
        Me.csAll_Select.Name = "csAll_Select"
        Me.csAll_Select.Size = New System.Drawing.Size(244, 22)
        Me.csAll_Select.Text = "すべて選択"
        '
        'csDelete
        '
        Me.csDelete.Image = CType(resources.GetObject("csDelete.Image"), System.Drawing.Image)
        Me.csDelete.Name = "csDelete"
        Me.csDelete.Size = New System.Drawing.Size(244, 22)
        Me.csDelete.Text = "削除"
        '
        'csFontSetting
        '
        Me.csFontSetting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csFont, Me.csFontColor, Me.ToolStripSeparator70, Me.csOneTouchFont1, Me.csOneTouchFont2, Me.csOneTouchFont3, Me.ToolStripSeparator86, Me.csOneTouchFontUndo})
        Me.csFontSetting.Image = CType(resources.GetObject("csFontSetting.Image"), System.Drawing.Image)
        Me.csFontSetting.Name = "csFontSetting"
        Me.csFontSetting.Size = New System.Drawing.Size(244, 22)
        Me.csFontSetting.Text = "フォントの設定"
        '
        'csFont
        '
        Me.csFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.csFont.Image = CType(resources.GetObject("csFont.Image"), System.Drawing.Image)
        Me.csFont.Name = "csFont"
        Me.csFont.Size = New System.Drawing.Size(210, 22)
        Me.csFont.Text = "フォントの変更"
        '
        'csFontColor
        '
        Me.csFontColor.Image = CType(resources.GetObject("csFontColor.Image"), System.Drawing.Image)
        Me.csFontColor.Name = "csFontColor"
        Me.csFontColor.Size = New System.Drawing.Size(210, 22)
        Me.csFontColor.Text = "フォントカラーの変更"
        '
        'ToolStripSeparator70
        '
        Me.ToolStripSeparator70.Name = "ToolStripSeparator70"
        Me.ToolStripSeparator70.Size = New System.Drawing.Size(207, 6)
        '
        'csOneTouchFont1
        '
        Me.csOneTouchFont1.Image = CType(resources.GetObject("csOneTouchFont1.Image"), System.Drawing.Image)
        Me.csOneTouchFont1.Name = "csOneTouchFont1"
        Me.csOneTouchFont1.Size = New System.Drawing.Size(210, 22)
        Me.csOneTouchFont1.Text = "組み合わせフォント(1)の適用"
        '
        'csOneTouchFont2
        '
        Me.csOneTouchFont2.Image = CType(resources.GetObject("csOneTouchFont2.Image"), System.Drawing.Image)
        Me.csOneTouchFont2.Name = "csOneTouchFont2"
        Me.csOneTouchFont2.Size = New System.Drawing.Size(210, 22)
        Me.csOneTouchFont2.Text = "組み合わせフォント(2)の適用"
        '
        'csOneTouchFont3
        '
        Me.csOneTouchFont3.Image = CType(resources.GetObject("csOneTouchFont3.Image"), System.Drawing.Image)
        Me.csOneTouchFont3.Name = "csOneTouchFont3"
        Me.csOneTouchFont3.Size = New System.Drawing.Size(210, 22)
        Me.csOneTouchFont3.Text = "組み合わせフォント(3)の適用"
        '
        'ToolStripSeparator86
        '
        Me.ToolStripSeparator86.Name = "ToolStripSeparator86"
        Me.ToolStripSeparator86.Size = New System.Drawing.Size(207, 6)
        '
        'csOneTouchFontUndo
        '
        Me.csOneTouchFontUndo.Image = CType(resources.GetObject("csOneTouchFontUndo.Image"), System.Drawing.Image)
        Me.csOneTouchFontUndo.Name = "csOneTouchFontUndo"
        Me.csOneTouchFontUndo.Size = New System.Drawing.Size(210, 22)
        Me.csOneTouchFontUndo.Text = "デフォルトフォントに戻す"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(241, 6)
        '
        'csParaBeforeSet
        '
        Me.csParaBeforeSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csParaBeforeSet1, Me.csParaBeforeSepa1, Me.csParaBeforeSet2, Me.csParaBeforeSet3, Me.csParaBeforeSet4})
        Me.csParaBeforeSet.Image = CType(resources.GetObject("csParaBeforeSet.Image"), System.Drawing.Image)
        Me.csParaBeforeSet.Name = "csParaBeforeSet"
        Me.csParaBeforeSet.Size = New System.Drawing.Size(244, 22)
        Me.csParaBeforeSet.Text = "現在の段落の前の間隔"
        Me.csParaBeforeSet.ToolTipText = "カーソル位置、または選択されている段落の前の間隔を設定、またはリセットする"
        '
        'csParaBeforeSet1
        '
        Me.csParaBeforeSet1.Image = CType(resources.GetObject("csParaBeforeSet1.Image"), System.Drawing.Image)
        Me.csParaBeforeSet1.Name = "csParaBeforeSet1"
        Me.csParaBeforeSet1.Size = New System.Drawing.Size(214, 22)
        Me.csParaBeforeSet1.Text = "解除"
        '
        'csParaBeforeSepa1
        '
        Me.csParaBeforeSepa1.Name = "csParaBeforeSepa1"
        Me.csParaBeforeSepa1.Size = New System.Drawing.Size(211, 6)
        '
        'csParaBeforeSet2
        '
        Me.csParaBeforeSet2.Image = CType(resources.GetObject("csParaBeforeSet2.Image"), System.Drawing.Image)
        Me.csParaBeforeSet2.Name = "csParaBeforeSet2"
        Me.csParaBeforeSet2.Size = New System.Drawing.Size(214, 22)
        Me.csParaBeforeSet2.Text = "段落間隔-小（設定値:10）"
        '
        'csParaBeforeSet3
        '
        Me.csParaBeforeSet3.Image = CType(resources.GetObject("csParaBeforeSet3.Image"), System.Drawing.Image)
        Me.csParaBeforeSet3.Name = "csParaBeforeSet3"
        Me.csParaBeforeSet3.Size = New System.Drawing.Size(214, 22)
        Me.csParaBeforeSet3.Text = "段落間隔-中（設定値:20）"
        '
        'csParaBeforeSet4
        '
        Me.csParaBeforeSet4.Image = CType(resources.GetObject("csParaBeforeSet4.Image"), System.Drawing.Image)
        Me.csParaBeforeSet4.Name = "csParaBeforeSet4"
        Me.csParaBeforeSet4.Size = New System.Drawing.Size(214, 22)
        Me.csParaBeforeSet4.Text = "段落間隔-大（設定値:30）"
        '
        'csParaAfterSet
        '
        Me.csParaAfterSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csParaAfterSet1, Me.csParaAfterSepa1, Me.csParaAfterSet2, Me.csParaAfterSet3, Me.csParaAfterSet4})
        Me.csParaAfterSet.Image = CType(resources.GetObject("csParaAfterSet.Image"), System.Drawing.Image)
        Me.csParaAfterSet.Name = "csParaAfterSet"
        Me.csParaAfterSet.Size = New System.Drawing.Size(244, 22)
        Me.csParaAfterSet.Text = "現在の段落の後の間隔"
        Me.csParaAfterSet.ToolTipText = "カーソル位置、または選択されている段落の後の間隔を設定、またはリセットする"
        '
        'csParaAfterSet1
        '
        Me.csParaAfterSet1.Image = CType(resources.GetObject("csParaAfterSet1.Image"), System.Drawing.Image)
        Me.csParaAfterSet1.Name = "csParaAfterSet1"
        Me.csParaAfterSet1.Size = New System.Drawing.Size(214, 22)
        Me.csParaAfterSet1.Text = "解除"
        '
        'csParaAfterSepa1
        '
        Me.csParaAfterSepa1.Name = "csParaAfterSepa1"
        Me.csParaAfterSepa1.Size = New System.Drawing.Size(211, 6)
        '
        'csParaAfterSet2
        '
        Me.csParaAfterSet2.Image = CType(resources.GetObject("csParaAfterSet2.Image"), System.Drawing.Image)
        Me.csParaAfterSet2.Name = "csParaAfterSet2"
        Me.csParaAfterSet2.Size = New System.Drawing.Size(214, 22)
        Me.csParaAfterSet2.Text = "段落間隔-小（設定値:10）"
        '
        'csParaAfterSet3
        '
        Me.csParaAfterSet3.Image = CType(resources.GetObject("csParaAfterSet3.Image"), System.Drawing.Image)
        Me.csParaAfterSet3.Name = "csParaAfterSet3"
        Me.csParaAfterSet3.Size = New System.Drawing.Size(214, 22)
        Me.csParaAfterSet3.Text = "段落間隔-中（設定値:20）"
        '
        'csParaAfterSet4
        '
        Me.csParaAfterSet4.Image = CType(resources.GetObject("csParaAfterSet4.Image"), System.Drawing.Image)
        Me.csParaAfterSet4.Name = "csParaAfterSet4"
        Me.csParaAfterSet4.Size = New System.Drawing.Size(214, 22)
        Me.csParaAfterSet4.Text = "段落間隔-大（設定値:30）"
        '
        'csLineSpaceSet
        '
        Me.csLineSpaceSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csLineSpaceSet1, Me.csLineSpaceSepa1, Me.csLineSpaceSet2, Me.csLineSpaceSet3, Me.csLineSpaceSet4})
        Me.csLineSpaceSet.Image = CType(resources.GetObject("csLineSpaceSet.Image"), System.Drawing.Image)
        Me.csLineSpaceSet.Name = "csLineSpaceSet"
        Me.csLineSpaceSet.Size = New System.Drawing.Size(244, 22)
        Me.csLineSpaceSet.Text = "現在の行の間隔"
        Me.csLineSpaceSet.ToolTipText = "カーソル位置、または選択されている行の間隔を設定、またはリセットする"
        '
        'csLineSpaceSet1
        '
        Me.csLineSpaceSet1.Image = CType(resources.GetObject("csLineSpaceSet1.Image"), System.Drawing.Image)
        Me.csLineSpaceSet1.Name = "csLineSpaceSet1"
        Me.csLineSpaceSet1.Size = New System.Drawing.Size(203, 22)
        Me.csLineSpaceSet1.Text = "解除"
        '
        'csLineSpaceSepa1
        '
        Me.csLineSpaceSepa1.Name = "csLineSpaceSepa1"
        Me.csLineSpaceSepa1.Size = New System.Drawing.Size(200, 6)
        '
        'csLineSpaceSet2
        '
        Me.csLineSpaceSet2.Image = CType(resources.GetObject("csLineSpaceSet2.Image"), System.Drawing.Image)
        Me.csLineSpaceSet2.Name = "csLineSpaceSet2"
        Me.csLineSpaceSet2.Size = New System.Drawing.Size(203, 22)
        Me.csLineSpaceSet2.Text = "行間隔－小（設定値:3）"
        '
        'csLineSpaceSet3
        '
        Me.csLineSpaceSet3.Image = CType(resources.GetObject("csLineSpaceSet3.Image"), System.Drawing.Image)
        Me.csLineSpaceSet3.Name = "csLineSpaceSet3"
        Me.csLineSpaceSet3.Size = New System.Drawing.Size(203, 22)
        Me.csLineSpaceSet3.Text = "行間隔－中（設定値:5）"
        '
        'csLineSpaceSet4
        '
        Me.csLineSpaceSet4.Image = CType(resources.GetObject("csLineSpaceSet4.Image"), System.Drawing.Image)
        Me.csLineSpaceSet4.Name = "csLineSpaceSet4"
        Me.csLineSpaceSet4.Size = New System.Drawing.Size(203, 22)
        Me.csLineSpaceSet4.Text = "行間隔－大（設定値:7）"
        '
        'csSeparator14
        '
        Me.csSeparator14.Name = "csSeparator14"
        Me.csSeparator14.Size = New System.Drawing.Size(241, 6)
        '
        'csBullet1
        '
        Me.csBullet1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csBullet11000, Me.csBullet12000, Me.csBullet12100, Me.csBullet12200, Me.csBullet13000, Me.csBullet13100, Me.csBullet13200, Me.csBullet1Reset})
        Me.csBullet1.Image = CType(resources.GetObject("csBullet1.Image"), System.Drawing.Image)
        Me.csBullet1.Name = "csBullet1"
        Me.csBullet1.Size = New System.Drawing.Size(244, 22)
        Me.csBullet1.Text = "現在のページのデフォルトの箇条書き"
        Me.csBullet1.ToolTipText = "現在開かれているページにデフォルトの箇条書きを設定、またはリセットする"
        '
        'csBullet11000
        '
        Me.csBullet11000.Name = "csBullet11000"
        Me.csBullet11000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet11000.Text = "行頭●"
        '
        'csBullet12000
        '
        Me.csBullet12000.Name = "csBullet12000"
        Me.csBullet12000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet12000.Text = "行頭 1)"
        '
        'csBullet12100
        '
        Me.csBullet12100.Name = "csBullet12100"
        Me.csBullet12100.Size = New System.Drawing.Size(162, 22)
        Me.csBullet12100.Text = "行頭 (1)"
        '
        'csBullet12200
        '
        Me.csBullet12200.Name = "csBullet12200"
        Me.csBullet12200.Size = New System.Drawing.Size(162, 22)
        Me.csBullet12200.Text = "行頭 1."
        '
        'csBullet13000
        '
        Me.csBullet13000.Name = "csBullet13000"
        Me.csBullet13000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet13000.Text = "行頭 a)"
        '
        'csBullet13100
        '
        Me.csBullet13100.Name = "csBullet13100"
        Me.csBullet13100.Size = New System.Drawing.Size(162, 22)
        Me.csBullet13100.Text = "行頭 (a)"
        '
        'csBullet13200
        '
        Me.csBullet13200.Name = "csBullet13200"
        Me.csBullet13200.Size = New System.Drawing.Size(162, 22)
        Me.csBullet13200.Text = "行頭 a."
        '
        'csBullet1Reset
        '
        Me.csBullet1Reset.Image = CType(resources.GetObject("csBullet1Reset.Image"), System.Drawing.Image)
        Me.csBullet1Reset.Name = "csBullet1Reset"
        Me.csBullet1Reset.Size = New System.Drawing.Size(162, 22)
        Me.csBullet1Reset.Text = "箇条書きをリセット"
        '
        'csBullet
        '
        Me.csBullet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csBullet1000, Me.csBullet2000, Me.csBullet2100, Me.csBullet2200, Me.csBullet3000, Me.csBullet3100, Me.csBullet3200, Me.csBulletReset})
        Me.csBullet.Image = CType(resources.GetObject("csBullet.Image"), System.Drawing.Image)
        Me.csBullet.Name = "csBullet"
        Me.csBullet.Size = New System.Drawing.Size(244, 22)

    End Sub

End Class
End Namespace
