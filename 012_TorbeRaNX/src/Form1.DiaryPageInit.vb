Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '/// <summary>
    '/// 初期化処理
    '/// </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '本文メニュー
        Dim rm As New System.ComponentModel.ComponentResourceManager(GetType(Form1))

        '--------------------------------------------------------

        Me.csBullet.Text = "現在の段落の箇条書き"
        Me.csBullet.ToolTipText = "カーソル位置、または選択されている段落に箇条書きを設定、またはリセットする"
        '--------------------------------------------------------
        Me.csBullet1000.Name = "csBullet1000"
        Me.csBullet1000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet1000.Text = "行頭 ●"
        Me.csBullet2000.Name = "csBullet2000"
        Me.csBullet2000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet2000.Text = "行頭 1)"
        Me.csBullet2100.Name = "csBullet2100"
        Me.csBullet2100.Size = New System.Drawing.Size(162, 22)
        Me.csBullet2100.Text = "行頭 (1)"
        Me.csBullet2200.Name = "csBullet2200"
        Me.csBullet2200.Size = New System.Drawing.Size(162, 22)
        Me.csBullet2200.Text = "行頭 1."
        Me.csBullet3000.Name = "csBullet3000"
        Me.csBullet3000.Size = New System.Drawing.Size(162, 22)
        Me.csBullet3000.Text = "行頭 a)"
        Me.csBullet3100.Name = "csBullet3100"
        Me.csBullet3100.Size = New System.Drawing.Size(162, 22)
        Me.csBullet3100.Text = "行頭 (a)"
        Me.csBullet3200.Name = "csBullet3200"
        Me.csBullet3200.Size = New System.Drawing.Size(162, 22)
        Me.csBullet3200.Text = "行頭 a."
        Me.csBulletReset.Image = CType(rm.GetObject("csBulletReset.Image"), System.Drawing.Image)
        Me.csBulletReset.Name = "csBulletReset"
        Me.csBulletReset.Size = New System.Drawing.Size(162, 22)
        Me.csBulletReset.Text = "箇条書きをリセット"
        '--------------------------------------------------------
        Me.csSeparator10.Name = "csSeparator10"
        Me.csSeparator10.Size = New System.Drawing.Size(241, 6)
        '--------------------------------------------------------
        Me.csSearch2.Image = CType(rm.GetObject("csSearch2.Image"), System.Drawing.Image)
        Me.csSearch2.Name = "csSearch2"
        Me.csSearch2.Size = New System.Drawing.Size(244, 22)
        Me.csSearch2.Text = "日記の全文検索"
        '--------------------------------------------------------
        Me.csSeparator15.Name = "csSeparator15"
        Me.csSeparator15.Size = New System.Drawing.Size(241, 6)
        '--------------------------------------------------------
        Me.csPhotoPaste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPhotoPaste1, Me.csPhotoPaste2})
        Me.csPhotoPaste.Image = CType(rm.GetObject("csPhotoPaste.Image"), System.Drawing.Image)
        Me.csPhotoPaste.Name = "csPhotoPaste"
        Me.csPhotoPaste.Size = New System.Drawing.Size(244, 22)
        Me.csPhotoPaste.Text = "写真の貼り付け"
        Me.csPhotoPaste1.Image = CType(rm.GetObject("csPhotoPaste1.Image"), System.Drawing.Image)
        Me.csPhotoPaste1.Name = "csPhotoPaste1"
        Me.csPhotoPaste1.Size = New System.Drawing.Size(217, 22)
        Me.csPhotoPaste1.Text = "写真を選択して貼り付け"
        Me.csPhotoPaste2.Image = CType(rm.GetObject("csPhotoPaste2.Image"), System.Drawing.Image)
        Me.csPhotoPaste2.Name = "csPhotoPaste2"
        Me.csPhotoPaste2.Size = New System.Drawing.Size(217, 22)
        Me.csPhotoPaste2.Text = "クリップボードの写真を貼り付け"
        '--------------------------------------------------------
        Me.csInsertFilePath.Image = CType(rm.GetObject("csInsertFilePath.Image"), System.Drawing.Image)
        Me.csInsertFilePath.Name = "csInsertFilePath"
        Me.csInsertFilePath.Size = New System.Drawing.Size(244, 22)
        Me.csInsertFilePath.Text = "ファイルパスの挿入"
        '--------------------------------------------------------
        Me.csWordPaste.Image = CType(rm.GetObject("csWordPaste.Image"), System.Drawing.Image)
        Me.csWordPaste.Name = "csWordPaste"
        Me.csWordPaste.Size = New System.Drawing.Size(244, 22)
        Me.csWordPaste.Text = "単語ストアから挿入"
        '--------------------------------------------------------
        Me.csFaceMark.Image = CType(rm.GetObject("csFaceMark.Image"), System.Drawing.Image)
        Me.csFaceMark.Name = "csFaceMark"
        Me.csFaceMark.Size = New System.Drawing.Size(244, 22)
        Me.csFaceMark.Text = "顔文字を挿入"
        '--------------------------------------------------------
        Me.csIconImage.Image = CType(rm.GetObject("csIconImage.Image"), System.Drawing.Image)
        Me.csIconImage.Name = "csIconImage"
        Me.csIconImage.Size = New System.Drawing.Size(244, 22)
        Me.csIconImage.Text = "アイコン画像を挿入"
        '--------------------------------------------------------
        Me.csDateAdd.Image = CType(rm.GetObject("csDateAdd.Image"), System.Drawing.Image)
        Me.csDateAdd.Name = "csDateAdd"
        Me.csDateAdd.Size = New System.Drawing.Size(244, 22)
        Me.csDateAdd.Text = "今日の日付の挿入"
        '--------------------------------------------------------
        Me.csTimeAdd.Image = CType(rm.GetObject("csTimeAdd.Image"), System.Drawing.Image)
        Me.csTimeAdd.Name = "csTimeAdd"
        Me.csTimeAdd.Size = New System.Drawing.Size(244, 22)
        Me.csTimeAdd.Text = "現在の時刻の挿入"
        '--------------------------------------------------------
        Me.csSeparator12.Name = "csSeparator12"
        Me.csSeparator12.Size = New System.Drawing.Size(241, 6)
        '--------------------------------------------------------
        Me.csFavorite.Image = CType(rm.GetObject("csFavorite.Image"), System.Drawing.Image)
        Me.csFavorite.Name = "csFavorite"
        Me.csFavorite.Size = New System.Drawing.Size(244, 22)
        Me.csFavorite.Text = "お気に入りの登録画面を開く"
        '--------------------------------------------------------
        Me.ToolStripSeparator80.Name = "ToolStripSeparator80"
        Me.ToolStripSeparator80.Size = New System.Drawing.Size(241, 6)
        '--------------------------------------------------------
        Me.tsEditor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTextEditor, Me.csRtfEditor})
        Me.tsEditor.Image = CType(rm.GetObject("tsEditor.Image"), System.Drawing.Image)
        Me.tsEditor.Name = "tsEditor"
        Me.tsEditor.Size = New System.Drawing.Size(244, 22)
        Me.tsEditor.Text = "エディタで開く"
        Me.csTextEditor.Image = CType(rm.GetObject("csTextEditor.Image"), System.Drawing.Image)
        Me.csTextEditor.Name = "csTextEditor"
        Me.csTextEditor.Size = New System.Drawing.Size(207, 22)
        Me.csTextEditor.Text = "プレーンテキストエディタで開く"
        Me.csRtfEditor.Image = CType(rm.GetObject("csRtfEditor.Image"), System.Drawing.Image)
        Me.csRtfEditor.Name = "csRtfEditor"
        Me.csRtfEditor.Size = New System.Drawing.Size(207, 22)
        Me.csRtfEditor.Text = "リッチテキストエディタで開く"
        '--------------------------------------------------------

        Me.csUndo2.Image = CType(rm.GetObject("csUndo2.Image"), System.Drawing.Image)
        Me.csUndo2.Name = "csUndo2"
        Me.csUndo2.Size = New System.Drawing.Size(244, 22)
        Me.csUndo2.Text = "Undo（元に戻す）"
        '--------------------------------------------------------
        Me.csRedo2.Image = CType(rm.GetObject("csRedo2.Image"), System.Drawing.Image)
        Me.csRedo2.Name = "csRedo2"
        Me.csRedo2.Size = New System.Drawing.Size(244, 22)
        Me.csRedo2.Text = "Redo（やり直す）"
        '--------------------------------------------------------
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(241, 6)
        '--------------------------------------------------------
        Me.csCancel.Name = "csCancel"
        Me.csCancel.Size = New System.Drawing.Size(244, 22)
        Me.csCancel.Text = "キャンセル"
        '--------------------------------------------------------
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(258, 6)
        '--------------------------------------------------------
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(258, 6)
        '--------------------------------------------------------
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(258, 6)
        '--------------------------------------------------------
        'StatusStrip1
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1, Me.ssLabel2, Me.ssLabel3, Me.ssLabel4, Me.ssLabel5, Me.ssLabel6, Me.ssLabel7, Me.ssLabel9, Me.ssLabel8})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1212, 22)
        Me.StatusStrip1.TabIndex = 162
        'ssLabel1
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(0, 17)
        'ssLabel2
        Me.ssLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(4, 17)
        'ssLabel3
        Me.ssLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Size = New System.Drawing.Size(4, 17)
        'ssLabel4
        Me.ssLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel4.Name = "ssLabel4"
        Me.ssLabel4.Size = New System.Drawing.Size(4, 17)
        'ssLabel5
        Me.ssLabel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel5.Name = "ssLabel5"
        Me.ssLabel5.Size = New System.Drawing.Size(4, 17)
        'ssLabel6
        Me.ssLabel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel6.Name = "ssLabel6"
        Me.ssLabel6.Size = New System.Drawing.Size(4, 17)
        'ssLabel7
        Me.ssLabel7.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel7.Name = "ssLabel7"
        Me.ssLabel7.Size = New System.Drawing.Size(4, 17)
        'ssLabel9
        Me.ssLabel9.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel9.Name = "ssLabel9"
        Me.ssLabel9.Size = New System.Drawing.Size(4, 17)
        Me.ssLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ssLabel8
        Me.ssLabel8.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ssLabel8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssLabel8.Name = "ssLabel8"
        Me.ssLabel8.Size = New System.Drawing.Size(1169, 17)
        Me.ssLabel8.Spring = True
        Me.ssLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripSeparator36
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(135, 6)
        'ToolStripMenuItem21
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(138, 22)
        Me.ToolStripMenuItem21.Text = "キャンセル"
        'ContextMenuStrip7
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPhotoDragDropAdd, Me.csPhotoDragDropInsert, Me.csPhotoDragDropUpdate, Me.csSeparator1, Me.csPfDragDropAdd, Me.csPfDragDropUpdate, Me.csSeparator2, Me.ToolStripMenuItem7})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip7"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(332, 148)
        'csPhotoDragDropAdd
        Me.csPhotoDragDropAdd.Image = CType(rm.GetObject("csPhotoDragDropAdd.Image"), System.Drawing.Image)
        Me.csPhotoDragDropAdd.Name = "csPhotoDragDropAdd"
        Me.csPhotoDragDropAdd.Size = New System.Drawing.Size(331, 22)
        Me.csPhotoDragDropAdd.Text = "ドラグ＆ドロップで記念写真を追加"
        'csPhotoDragDropInsert
        Me.csPhotoDragDropInsert.Image = CType(rm.GetObject("csPhotoDragDropInsert.Image"), System.Drawing.Image)
        Me.csPhotoDragDropInsert.Name = "csPhotoDragDropInsert"
        Me.csPhotoDragDropInsert.Size = New System.Drawing.Size(331, 22)
        Me.csPhotoDragDropInsert.Text = "ドラグ＆ドロップで記念写真を挿入"
        'csPhotoDragDropUpdate
        Me.csPhotoDragDropUpdate.Image = CType(rm.GetObject("csPhotoDragDropUpdate.Image"), System.Drawing.Image)
        Me.csPhotoDragDropUpdate.Name = "csPhotoDragDropUpdate"
        Me.csPhotoDragDropUpdate.Size = New System.Drawing.Size(331, 22)
        Me.csPhotoDragDropUpdate.Text = "ドラグ＆ドロップで記念写真を差し替え"
        'csSeparator1
        Me.csSeparator1.Name = "csSeparator1"
        Me.csSeparator1.Size = New System.Drawing.Size(328, 6)
        'csPfDragDropAdd
        Me.csPfDragDropAdd.Image = CType(rm.GetObject("csPfDragDropAdd.Image"), System.Drawing.Image)
        Me.csPfDragDropAdd.Name = "csPfDragDropAdd"
        Me.csPfDragDropAdd.Size = New System.Drawing.Size(331, 22)
        Me.csPfDragDropAdd.Text = "ドラグ＆ドロップでフォトフレームに写真を追加"
        'csPfDragDropUpdate
        Me.csPfDragDropUpdate.Image = CType(rm.GetObject("csPfDragDropUpdate.Image"), System.Drawing.Image)
        Me.csPfDragDropUpdate.Name = "csPfDragDropUpdate"
        Me.csPfDragDropUpdate.Size = New System.Drawing.Size(331, 22)
        Me.csPfDragDropUpdate.Text = "ドラグ＆ドロップでフォトフレームの現在の写真を差し替え"
        'csSeparator2
        Me.csSeparator2.Name = "csSeparator2"
        Me.csSeparator2.Size = New System.Drawing.Size(328, 6)
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(331, 22)
        Me.ToolStripMenuItem7.Text = "キャンセル"
        'ContextMenuStrip10
        Me.ContextMenuStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTabTop2, Me.csTabBottom2, Me.csTabLeft2, Me.csTabRight2, Me.ToolStripSeparator36, Me.ToolStripMenuItem21})
        Me.ContextMenuStrip10.Name = "ContextMenuStrip9"
        Me.ContextMenuStrip10.Size = New System.Drawing.Size(139, 120)
        'csTabTop2
        Me.csTabTop2.Image = CType(rm.GetObject("csTabTop2.Image"), System.Drawing.Image)
        Me.csTabTop2.Name = "csTabTop2"
        Me.csTabTop2.Size = New System.Drawing.Size(138, 22)
        Me.csTabTop2.Text = "タブ位置は上"
        'csTabBottom2
        Me.csTabBottom2.Image = CType(rm.GetObject("csTabBottom2.Image"), System.Drawing.Image)
        Me.csTabBottom2.Name = "csTabBottom2"
        Me.csTabBottom2.Size = New System.Drawing.Size(138, 22)
        Me.csTabBottom2.Text = "タブ位置は下"
        'csTabLeft2
        Me.csTabLeft2.Image = CType(rm.GetObject("csTabLeft2.Image"), System.Drawing.Image)
        Me.csTabLeft2.Name = "csTabLeft2"
        Me.csTabLeft2.Size = New System.Drawing.Size(138, 22)
        Me.csTabLeft2.Text = "タブ位置は左"
        'csTabRight2
        Me.csTabRight2.Image = CType(rm.GetObject("csTabRight2.Image"), System.Drawing.Image)
        Me.csTabRight2.Name = "csTabRight2"
        Me.csTabRight2.Size = New System.Drawing.Size(138, 22)
        Me.csTabRight2.Text = "タブ位置は右"
        'ToolStripSeparator39
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(445, 6)
        'ToolStripSeparator40
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(445, 6)
        'csCencel3
        Me.csCencel3.Name = "csCencel3"
        Me.csCencel3.Size = New System.Drawing.Size(448, 22)
        Me.csCencel3.Text = "キャンセル"
        'ContextMenuStrip2
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPfClipAdd, Me.csPfClipUpdate, Me.ToolStripSeparator42, Me.csPfSize, Me.csPfTrim, Me.csPfContrast, Me.csPfString, Me.ToolStripSeparator43, Me.csPfDelete, Me.ToolStripSeparator45, Me.csPfCancel})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(262, 196)
        'csPfClipAdd
        Me.csPfClipAdd.Image = CType(rm.GetObject("csPfClipAdd.Image"), System.Drawing.Image)
        Me.csPfClipAdd.Name = "csPfClipAdd"
        Me.csPfClipAdd.Padding = New System.Windows.Forms.Padding(0)
        Me.csPfClipAdd.Size = New System.Drawing.Size(261, 20)
        Me.csPfClipAdd.Text = "クリップボードからフォトフレームに追加"
        'csPfClipUpdate
        Me.csPfClipUpdate.Image = CType(rm.GetObject("csPfClipUpdate.Image"), System.Drawing.Image)
        Me.csPfClipUpdate.Name = "csPfClipUpdate"
        Me.csPfClipUpdate.Size = New System.Drawing.Size(261, 22)
        Me.csPfClipUpdate.Text = "クリップボードの写真で差し替え"
        'csPfSize
        Me.csPfSize.Image = CType(rm.GetObject("csPfSize.Image"), System.Drawing.Image)
        Me.csPfSize.Name = "csPfSize"
        Me.csPfSize.Size = New System.Drawing.Size(261, 22)
        Me.csPfSize.Text = "サイズ変更＆回転"
        'csPfTrim
        Me.csPfTrim.Image = CType(rm.GetObject("csPfTrim.Image"), System.Drawing.Image)
        Me.csPfTrim.Name = "csPfTrim"
        Me.csPfTrim.Size = New System.Drawing.Size(261, 22)
        Me.csPfTrim.Text = "トリミング（切り取り）"
        'csPfContrast
        Me.csPfContrast.Image = CType(rm.GetObject("csPfContrast.Image"), System.Drawing.Image)
        Me.csPfContrast.Name = "csPfContrast"
        Me.csPfContrast.Size = New System.Drawing.Size(261, 22)
        Me.csPfContrast.Text = "画質調整（ｺﾝﾄﾗｽﾄ、明るさ、色合い）"
        'csPfString
        Me.csPfString.Image = CType(rm.GetObject("csPfString.Image"), System.Drawing.Image)
        Me.csPfString.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.csPfString.Name = "csPfString"
        Me.csPfString.Size = New System.Drawing.Size(261, 22)
        Me.csPfString.Text = "文字入れ"
        'csPfDelete
        Me.csPfDelete.Image = CType(rm.GetObject("csPfDelete.Image"), System.Drawing.Image)
        Me.csPfDelete.Name = "csPfDelete"
        Me.csPfDelete.Size = New System.Drawing.Size(261, 22)
        Me.csPfDelete.Text = "表示している写真の削除"
        'ToolStripSeparator35
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(445, 6)
        'ContextMenuStrip3
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPhotoAdd, Me.ToolStripSeparator35, Me.csPhotoClipAdd, Me.csPhotoClipInsert, Me.csPhotoClipUpdate, Me.ToolStripSeparator37, Me.csPhotoEdit, Me.ToolStripSeparator21, Me.csPhotoSize, Me.csPhotoTrim, Me.csPhotoContrast, Me.csPhotoString, Me.csComment, Me.ToolStripSeparator39, Me.csPhotoDelete, Me.ToolStripSeparator40, Me.csPhotoLarge, Me.csPhotoPrint, Me.ToolStripSeparator51, Me.csPhotoCopy, Me.csClipCopy, Me.ToolStripSeparator62, Me.csCencel3})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(449, 398)
        'csPhotoAdd
        Me.csPhotoAdd.Image = CType(rm.GetObject("csPhotoAdd.Image"), System.Drawing.Image)
        Me.csPhotoAdd.Name = "csPhotoAdd"
        Me.csPhotoAdd.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoAdd.Text = "専用ダイアログから写真を取り込む"
        'csPhotoClipAdd
        Me.csPhotoClipAdd.Image = CType(rm.GetObject("csPhotoClipAdd.Image"), System.Drawing.Image)
        Me.csPhotoClipAdd.Name = "csPhotoClipAdd"
        Me.csPhotoClipAdd.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoClipAdd.Text = "クリップボードから写真を取り込む（追加）"
        'csPhotoClipInsert
        Me.csPhotoClipInsert.Image = CType(rm.GetObject("csPhotoClipInsert.Image"), System.Drawing.Image)
        Me.csPhotoClipInsert.Name = "csPhotoClipInsert"
        Me.csPhotoClipInsert.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoClipInsert.Text = "クリップボードから写真を取り込む（挿入）"
        'csPhotoClipUpdate
        Me.csPhotoClipUpdate.Image = CType(rm.GetObject("csPhotoClipUpdate.Image"), System.Drawing.Image)
        Me.csPhotoClipUpdate.Name = "csPhotoClipUpdate"
        Me.csPhotoClipUpdate.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoClipUpdate.Text = "クリップボードから写真を取り込む（差し替え）"
        'ToolStripSeparator37
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(445, 6)
        'csPhotoEdit
        Me.csPhotoEdit.Image = CType(rm.GetObject("csPhotoEdit.Image"), System.Drawing.Image)
        Me.csPhotoEdit.Name = "csPhotoEdit"
        Me.csPhotoEdit.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoEdit.Text = "写真の編集（並び順変更､ｺﾒﾝﾄ入力､ｻｲｽﾞ変更､ﾄﾘﾐﾝｸﾞ､画質調整､削除）"
        'ToolStripSeparator21
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(445, 6)
        'csPhotoSize
        Me.csPhotoSize.Image = CType(rm.GetObject("csPhotoSize.Image"), System.Drawing.Image)
        Me.csPhotoSize.Name = "csPhotoSize"
        Me.csPhotoSize.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoSize.Text = "サイズ変更＆縦横変換"
        'csPhotoTrim
        Me.csPhotoTrim.Image = CType(rm.GetObject("csPhotoTrim.Image"), System.Drawing.Image)
        Me.csPhotoTrim.Name = "csPhotoTrim"
        Me.csPhotoTrim.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoTrim.Text = "トリミング（切り取り）"
        'csPhotoContrast
        Me.csPhotoContrast.Image = CType(rm.GetObject("csPhotoContrast.Image"), System.Drawing.Image)
        Me.csPhotoContrast.Name = "csPhotoContrast"
        Me.csPhotoContrast.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoContrast.Text = "画質調整（ｺﾝﾄﾗｽﾄ、明るさ、色合い）"
        'csPhotoString
        Me.csPhotoString.Image = CType(rm.GetObject("csPhotoString.Image"), System.Drawing.Image)
        Me.csPhotoString.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.csPhotoString.Name = "csPhotoString"
        Me.csPhotoString.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoString.Text = "文字入れ"
        'csComment
        Me.csComment.Image = CType(rm.GetObject("csComment.Image"), System.Drawing.Image)
        Me.csComment.Name = "csComment"
        Me.csComment.Size = New System.Drawing.Size(448, 22)
        Me.csComment.Text = "コメント入力"
        'csPhotoDelete
        Me.csPhotoDelete.Image = CType(rm.GetObject("csPhotoDelete.Image"), System.Drawing.Image)
        Me.csPhotoDelete.Name = "csPhotoDelete"
        Me.csPhotoDelete.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoDelete.Text = "写真の削除"
        'csPhotoLarge
        Me.csPhotoLarge.Image = CType(rm.GetObject("csPhotoLarge.Image"), System.Drawing.Image)
        Me.csPhotoLarge.Name = "csPhotoLarge"
        Me.csPhotoLarge.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoLarge.Text = "拡大表示"
        'csPhotoPrint
        Me.csPhotoPrint.Image = CType(rm.GetObject("csPhotoPrint.Image"), System.Drawing.Image)
        Me.csPhotoPrint.Name = "csPhotoPrint"
        Me.csPhotoPrint.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoPrint.Text = "印刷"
        'ToolStripSeparator51
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(445, 6)
        'csPhotoCopy
        Me.csPhotoCopy.Image = CType(rm.GetObject("csPhotoCopy.Image"), System.Drawing.Image)
        Me.csPhotoCopy.Name = "csPhotoCopy"
        Me.csPhotoCopy.Size = New System.Drawing.Size(448, 22)
        Me.csPhotoCopy.Text = "他の日へコピーする"
        'csClipCopy
        Me.csClipCopy.Image = CType(rm.GetObject("csClipCopy.Image"), System.Drawing.Image)
        Me.csClipCopy.Name = "csClipCopy"
        Me.csClipCopy.Size = New System.Drawing.Size(448, 22)
        Me.csClipCopy.Text = "クリップボードにコピーする（写真のみ）"
        'ToolStripSeparator62
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(445, 6)
        'ToolStripSeparator17
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(222, 6)
        'TabPage22
        Me.TabPage22.Location = New System.Drawing.Point(4, 24)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(512, 332)
        Me.TabPage22.TabIndex = 2
        Me.TabPage22.Text = "   3   "
        Me.TabPage22.UseVisualStyleBackColor = True
        'Body1
        Me.Body1.AllowDrop = True
        Me.Body1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Body1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Body1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Body1.Location = New System.Drawing.Point(26, 86)
        Me.Body1.Name = "Body1"
        Me.Body1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Body1.Size = New System.Drawing.Size(440, 120)
        Me.Body1.TabIndex = 96
        Me.Body1.Text = ""
        'TabPage21
        Me.TabPage21.Location = New System.Drawing.Point(4, 24)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Size = New System.Drawing.Size(512, 332)
        Me.TabPage21.TabIndex = 1
        Me.TabPage21.Text = "   2   "
        Me.TabPage21.UseVisualStyleBackColor = True
        'TabPage23
        Me.TabPage23.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TabPage23.Location = New System.Drawing.Point(4, 24)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(512, 332)
        Me.TabPage23.TabIndex = 3
        Me.TabPage23.Text = "   4   "
        Me.TabPage23.UseVisualStyleBackColor = True
        'TabPage25
        Me.TabPage25.Location = New System.Drawing.Point(4, 24)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(512, 332)
        Me.TabPage25.TabIndex = 5
        Me.TabPage25.Text = "   6"
        Me.TabPage25.UseVisualStyleBackColor = True
        'TabPage24
        Me.TabPage24.Location = New System.Drawing.Point(4, 24)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Size = New System.Drawing.Size(512, 332)
        Me.TabPage24.TabIndex = 4
        Me.TabPage24.Text = "   5   "
        Me.TabPage24.UseVisualStyleBackColor = True
        'Calendar1
        Me.Calendar1.AllowUserToAddRows = False
        Me.Calendar1.AllowUserToDeleteRows = False
        Me.Calendar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Calendar1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Calendar1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Calendar1.Location = New System.Drawing.Point(6, 24)
        Me.Calendar1.Name = "Calendar1"
        Me.Calendar1.ReadOnly = True
        Me.Calendar1.RowTemplate.Height = 21
        Me.Calendar1.Size = New System.Drawing.Size(226, 136)
        Me.Calendar1.TabIndex = 14
        'DataGridView1
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 10)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(300, 294)
        Me.DataGridView1.TabIndex = 69
        'TabPage_Memorial
        Me.TabPage_Memorial.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_Memorial.Controls.Add(Me.ToolStrip10)
        Me.TabPage_Memorial.Controls.Add(Me.DataGridView1)
        Me.TabPage_Memorial.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Memorial.Name = "TabPage_Memorial"
        Me.TabPage_Memorial.Padding = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.TabPage_Memorial.Size = New System.Drawing.Size(314, 332)
        Me.TabPage_Memorial.TabIndex = 3
        Me.TabPage_Memorial.Text = "記念日ビューア"
        Me.TabPage_Memorial.UseVisualStyleBackColor = True
        Me.TabPage_Memorial.Visible = False
        'ToolStrip10
        Me.ToolStrip10.AutoSize = False
        Me.ToolStrip10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip10.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsConfiguration10, Me.tsMySchedule10, Me.tsMemorial10, Me.tsHelp10})
        Me.ToolStrip10.Location = New System.Drawing.Point(3, 307)
        Me.ToolStrip10.Name = "ToolStrip10"
        Me.ToolStrip10.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip10.Size = New System.Drawing.Size(308, 25)
        Me.ToolStrip10.TabIndex = 70
        Me.ToolStrip10.Text = "ToolStrip10"
        Me.ToolTip1.SetToolTip(Me.ToolStrip10, "記念日・行事予定の環境設定ダイアログを開く")
        'tsConfiguration10
        Me.tsConfiguration10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsConfiguration10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfiguration10.Image = CType(rm.GetObject("tsConfiguration10.Image"), System.Drawing.Image)
        Me.tsConfiguration10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsConfiguration10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfiguration10.Margin = New System.Windows.Forms.Padding(1, 1, 20, 2)
        Me.tsConfiguration10.Name = "tsConfiguration10"
        Me.tsConfiguration10.Size = New System.Drawing.Size(23, 22)
        Me.tsConfiguration10.ToolTipText = "環境設定ダイアログを開く"
        'tsMySchedule10
        Me.tsMySchedule10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsMySchedule10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMySchedule10.Image = CType(rm.GetObject("tsMySchedule10.Image"), System.Drawing.Image)
        Me.tsMySchedule10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMySchedule10.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.tsMySchedule10.Name = "tsMySchedule10"
        Me.tsMySchedule10.Size = New System.Drawing.Size(23, 22)
        Me.tsMySchedule10.ToolTipText = "マイスケジュールを開く"
        'tsMemorial10
        Me.tsMemorial10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsMemorial10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMemorial10.Image = CType(rm.GetObject("tsMemorial10.Image"), System.Drawing.Image)
        Me.tsMemorial10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMemorial10.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.tsMemorial10.Name = "tsMemorial10"
        Me.tsMemorial10.Size = New System.Drawing.Size(23, 22)
        Me.tsMemorial10.ToolTipText = "記念日・年中行事の登録ウィンドウを開く"
        'tsHelp10
        Me.tsHelp10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsHelp10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHelp10.Image = CType(rm.GetObject("tsHelp10.Image"), System.Drawing.Image)
        Me.tsHelp10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHelp10.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.tsHelp10.Name = "tsHelp10"
        Me.tsHelp10.Size = New System.Drawing.Size(23, 22)
        Me.tsHelp10.ToolTipText = "操作説明書を開く"
        'Label27
        Me.Label27.Anchor = (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label27.AutoEllipsis = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(0, 95)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(277, 18)
        Me.Label27.TabIndex = 95
        Me.Label27.Text = "Label27"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        Me.TabControl1.Controls.Add(Me.TabPage23)
        Me.TabControl1.Controls.Add(Me.TabPage24)
        Me.TabControl1.Controls.Add(Me.TabPage25)
        Me.TabControl1.Controls.Add(Me.TabPage26)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(42, 20)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(100, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(520, 360)
        Me.TabControl1.TabIndex = 0
        'TabPage20
        Me.TabPage20.BackColor = System.Drawing.Color.Transparent
        Me.TabPage20.Controls.Add(Me.HelpBtn10)
        Me.TabPage20.Controls.Add(Me.PictureBox6)
        Me.TabPage20.Controls.Add(Me.BasePanel)
        Me.TabPage20.Location = New System.Drawing.Point(4, 24)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(10)
        Me.TabPage20.Size = New System.Drawing.Size(512, 332)
        Me.TabPage20.TabIndex = 0
        Me.TabPage20.Text = "トピックス/本文"
        Me.TabPage20.UseVisualStyleBackColor = True
        'HelpBtn10
        Me.HelpBtn10.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpBtn10.BackColor = System.Drawing.Color.Transparent
        Me.HelpBtn10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn10.ErrorImage = CType(rm.GetObject("HelpBtn10.ErrorImage"), System.Drawing.Image)
        Me.HelpBtn10.Image = CType(rm.GetObject("HelpBtn10.Image"), System.Drawing.Image)
        Me.HelpBtn10.InitialImage = CType(rm.GetObject("HelpBtn10.InitialImage"), System.Drawing.Image)
        Me.HelpBtn10.Location = New System.Drawing.Point(486, 10)
        Me.HelpBtn10.Name = "HelpBtn10"
        Me.HelpBtn10.Size = New System.Drawing.Size(16, 16)
        Me.HelpBtn10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HelpBtn10.TabIndex = 76
        Me.HelpBtn10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HelpBtn10, "操作説明書を開く")
        'PictureBox6
        Me.PictureBox6.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(rm.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(481, 301)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 169
        Me.PictureBox6.TabStop = False
        'BasePanel
        Me.BasePanel.BackColor = System.Drawing.Color.White
        Me.BasePanel.Controls.Add(Me.FavMarkImg)
        Me.BasePanel.Controls.Add(Me.MainThickBorderTop)
        Me.BasePanel.Controls.Add(Me.MainThickBorderBottom)
        Me.BasePanel.Controls.Add(Me.Panel7)
        Me.BasePanel.Controls.Add(Me.Body1)
        Me.BasePanel.Controls.Add(Me.GroupBox1)
        Me.BasePanel.Controls.Add(Me.GroupBox2)
        Me.BasePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasePanel.Location = New System.Drawing.Point(10, 10)
        Me.BasePanel.Name = "BasePanel"
        Me.BasePanel.Size = New System.Drawing.Size(492, 312)
        Me.BasePanel.TabIndex = 99
        'FavMarkImg
        Me.FavMarkImg.Image = CType(rm.GetObject("FavMarkImg.Image"), System.Drawing.Image)
        Me.FavMarkImg.Location = New System.Drawing.Point(3, 3)
        Me.FavMarkImg.Margin = New System.Windows.Forms.Padding(0)
        Me.FavMarkImg.Name = "FavMarkImg"
        Me.FavMarkImg.Size = New System.Drawing.Size(24, 24)
        Me.FavMarkImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FavMarkImg.TabIndex = 101
        Me.FavMarkImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FavMarkImg, "このマークは、この日の日記がお気に入りに登録されていることを示します")
        'MainThickBorderTop
        Me.MainThickBorderTop.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.MainThickBorderTop.BackColor = System.Drawing.Color.DarkRed
        Me.MainThickBorderTop.Location = New System.Drawing.Point(26, 24)
        Me.MainThickBorderTop.Name = "MainThickBorderTop"
        Me.MainThickBorderTop.Size = New System.Drawing.Size(440, 2)
        Me.MainThickBorderTop.TabIndex = 100
        'MainThickBorderBottom
        Me.MainThickBorderBottom.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.MainThickBorderBottom.BackColor = System.Drawing.Color.DarkRed
        Me.MainThickBorderBottom.Location = New System.Drawing.Point(26, 290)
        Me.MainThickBorderBottom.Name = "MainThickBorderBottom"
        Me.MainThickBorderBottom.Size = New System.Drawing.Size(440, 2)
        Me.MainThickBorderBottom.TabIndex = 99
        'Panel7
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Controls.Add(Me.Label27)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Image28)
        Me.Panel7.Controls.Add(Me.Image27)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel7.ForeColor = System.Drawing.Color.Black
        Me.Panel7.Location = New System.Drawing.Point(104, 71)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel7.Size = New System.Drawing.Size(277, 172)
        Me.Panel7.TabIndex = 94
        Me.Panel7.TabStop = True
        'Label28
        Me.Label28.AutoEllipsis = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label28.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(0, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(277, 44)
        Me.Label28.TabIndex = 98
        Me.Label28.Text = "Label28"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label26
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(277, 18)
        Me.Label26.TabIndex = 94
        Me.Label26.Text = "Label26"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        'Image28
        Me.Image28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image28.Location = New System.Drawing.Point(110, 74)
        Me.Image28.Name = "Image28"
        Me.Image28.Size = New System.Drawing.Size(61, 17)
        Me.Image28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image28.TabIndex = 96
        Me.Image28.TabStop = False
        Me.Image28.Visible = False
        'Image27
        Me.Image27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image27.Location = New System.Drawing.Point(24, 28)
        Me.Image27.Name = "Image27"
        Me.Image27.Size = New System.Drawing.Size(229, 40)
        Me.Image27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image27.TabIndex = 97
        Me.Image27.TabStop = False
        'GroupBox1
        Me.GroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Topics1)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 48)
        Me.GroupBox1.TabIndex = 95
        Me.GroupBox1.TabStop = False
        'Topics1
        Me.Topics1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Topics1.AutoWordSelection = True
        Me.Topics1.BackColor = System.Drawing.SystemColors.Window
        Me.Topics1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Topics1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Topics1.Location = New System.Drawing.Point(8, 15)
        Me.Topics1.Multiline = False
        Me.Topics1.Name = "Topics1"
        Me.Topics1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Topics1.Size = New System.Drawing.Size(426, 22)
        Me.Topics1.TabIndex = 1
        Me.Topics1.Text = ""
        'GroupBox2
        Me.GroupBox2.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Location = New System.Drawing.Point(26, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 40)
        Me.GroupBox2.TabIndex = 98
        Me.GroupBox2.TabStop = False
        'TabPage26
        Me.TabPage26.Location = New System.Drawing.Point(4, 24)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Size = New System.Drawing.Size(512, 332)
        Me.TabPage26.TabIndex = 6
        Me.TabPage26.Text = "   7"
        Me.TabPage26.UseVisualStyleBackColor = True
        'TabPage27
        Me.TabPage27.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TabPage27.Location = New System.Drawing.Point(4, 24)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(512, 332)
        Me.TabPage27.TabIndex = 7
        Me.TabPage27.Text = "   8"
        Me.TabPage27.UseVisualStyleBackColor = True
        'LinkLabel1_2
        Me.LinkLabel1_2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabel1_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1_2.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel1_2.Location = New System.Drawing.Point(36, 60)
        Me.LinkLabel1_2.Name = "LinkLabel1_2"
        Me.LinkLabel1_2.Size = New System.Drawing.Size(217, 18)
        Me.LinkLabel1_2.TabIndex = 137
        Me.LinkLabel1_2.TabStop = True
        Me.LinkLabel1_2.Text = "LinkLabel1_2"
        Me.LinkLabel1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LinkLabel1_1
        Me.LinkLabel1_1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabel1_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1_1.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel1_1.Location = New System.Drawing.Point(36, 38)
        Me.LinkLabel1_1.Name = "LinkLabel1_1"
        Me.LinkLabel1_1.Size = New System.Drawing.Size(217, 18)
        Me.LinkLabel1_1.TabIndex = 136
        Me.LinkLabel1_1.TabStop = True
        Me.LinkLabel1_1.Text = "LinkLabel1_1"
        Me.LinkLabel1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LinkLabel1_0
        Me.LinkLabel1_0.AccessibleDescription = ""
        Me.LinkLabel1_0.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabel1_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1_0.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel1_0.Location = New System.Drawing.Point(36, 16)
        Me.LinkLabel1_0.Name = "LinkLabel1_0"
        Me.LinkLabel1_0.Size = New System.Drawing.Size(217, 18)
        Me.LinkLabel1_0.TabIndex = 135
        Me.LinkLabel1_0.TabStop = True
        Me.LinkLabel1_0.Text = "LinkLabel1_0"
        Me.LinkLabel1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ImageList3
        Me.ImageList3.ImageStream = CType(rm.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "pin_blue_12.png")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        Me.ImageList3.Images.SetKeyName(3, "")
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label41.Location = New System.Drawing.Point(232, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(42, 18)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "(日)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label41.Visible = False
        'CalendarBase1
        Me.CalendarBase1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.CalendarBase1.BackColor = System.Drawing.Color.White
        Me.CalendarBase1.Controls.Add(Me.Calendar1)
        Me.CalendarBase1.Controls.Add(Me.ArrowBtnR2)
        Me.CalendarBase1.Controls.Add(Me.ArrowBtnL2)
        Me.CalendarBase1.Controls.Add(Me.ArrowBtnR1)
        Me.CalendarBase1.Controls.Add(Me.ArrowBtnL1)
        Me.CalendarBase1.Controls.Add(Me.LabelTuki1)
        Me.CalendarBase1.Controls.Add(Me.LabelNen1)
        Me.CalendarBase1.Controls.Add(Me.NumericUpDown3)
        Me.CalendarBase1.Controls.Add(Me.NumericUpDown2)
        Me.CalendarBase1.Location = New System.Drawing.Point(974, 0)
        Me.CalendarBase1.Name = "CalendarBase1"
        Me.CalendarBase1.Size = New System.Drawing.Size(238, 170)
        Me.CalendarBase1.TabIndex = 157
        'ArrowBtnR2
        Me.ArrowBtnR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArrowBtnR2.Image = CType(rm.GetObject("ArrowBtnR2.Image"), System.Drawing.Image)
        Me.ArrowBtnR2.Location = New System.Drawing.Point(195, 8)
        Me.ArrowBtnR2.Name = "ArrowBtnR2"
        Me.ArrowBtnR2.Size = New System.Drawing.Size(12, 12)
        Me.ArrowBtnR2.TabIndex = 13
        Me.ArrowBtnR2.TabStop = False
        'ArrowBtnL2
        Me.ArrowBtnL2.BackColor = System.Drawing.Color.White
        Me.ArrowBtnL2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArrowBtnL2.Image = CType(rm.GetObject("ArrowBtnL2.Image"), System.Drawing.Image)
        Me.ArrowBtnL2.Location = New System.Drawing.Point(22, 8)
        Me.ArrowBtnL2.Name = "ArrowBtnL2"
        Me.ArrowBtnL2.Size = New System.Drawing.Size(12, 12)
        Me.ArrowBtnL2.TabIndex = 12
        Me.ArrowBtnL2.TabStop = False
        'ArrowBtnR1
        Me.ArrowBtnR1.BackColor = System.Drawing.Color.Transparent
        Me.ArrowBtnR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArrowBtnR1.Image = CType(rm.GetObject("ArrowBtnR1.Image"), System.Drawing.Image)
        Me.ArrowBtnR1.Location = New System.Drawing.Point(182, 8)
        Me.ArrowBtnR1.Name = "ArrowBtnR1"
        Me.ArrowBtnR1.Size = New System.Drawing.Size(12, 12)
        Me.ArrowBtnR1.TabIndex = 11
        Me.ArrowBtnR1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ArrowBtnR1, "翌月へ進む")
        'ArrowBtnL1
        Me.ArrowBtnL1.BackColor = System.Drawing.Color.Transparent
        Me.ArrowBtnL1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArrowBtnL1.Image = CType(rm.GetObject("ArrowBtnL1.Image"), System.Drawing.Image)
        Me.ArrowBtnL1.Location = New System.Drawing.Point(38, 8)
        Me.ArrowBtnL1.Name = "ArrowBtnL1"
        Me.ArrowBtnL1.Size = New System.Drawing.Size(12, 12)
        Me.ArrowBtnL1.TabIndex = 10
        Me.ArrowBtnL1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ArrowBtnL1, "前月に戻る")
        'LabelTuki1
        Me.LabelTuki1.AutoSize = True
        Me.LabelTuki1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTuki1.Location = New System.Drawing.Point(161, 6)
        Me.LabelTuki1.Name = "LabelTuki1"
        Me.LabelTuki1.Size = New System.Drawing.Size(19, 17)
        Me.LabelTuki1.TabIndex = 7
        Me.LabelTuki1.Text = "月"
        Me.LabelTuki1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'LabelNen1
        Me.LabelNen1.AutoSize = True
        Me.LabelNen1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNen1.Location = New System.Drawing.Point(105, 6)
        Me.LabelNen1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelNen1.Name = "LabelNen1"
        Me.LabelNen1.Size = New System.Drawing.Size(19, 17)
        Me.LabelNen1.TabIndex = 6
        Me.LabelNen1.Text = "年"
        Me.LabelNen1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown3
        Me.NumericUpDown3.BackColor = System.Drawing.Color.White
        Me.NumericUpDown3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown3.Location = New System.Drawing.Point(122, 6)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.ReadOnly = True
        Me.NumericUpDown3.Size = New System.Drawing.Size(38, 17)
        Me.NumericUpDown3.TabIndex = 5
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        'NumericUpDown2
        Me.NumericUpDown2.BackColor = System.Drawing.Color.White
        Me.NumericUpDown2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(54, 6)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.ReadOnly = True
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 17)
        Me.NumericUpDown2.TabIndex = 4
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        'SpOpenBtn1
        Me.SpOpenBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpOpenBtn1.FlatAppearance.BorderSize = 0
        Me.SpOpenBtn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpOpenBtn1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SpOpenBtn1.Image = CType(rm.GetObject("SpOpenBtn1.Image"), System.Drawing.Image)
        Me.SpOpenBtn1.Location = New System.Drawing.Point(780, 65)
        Me.SpOpenBtn1.Name = "SpOpenBtn1"
        Me.SpOpenBtn1.Size = New System.Drawing.Size(26, 22)
        Me.SpOpenBtn1.TabIndex = 148
        Me.ToolTip1.SetToolTip(Me.SpOpenBtn1, "フォトフレーム、徒然ボード、記念日の領域を開く")
        Me.SpOpenBtn1.UseVisualStyleBackColor = True
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("HGS創英角ｺﾞｼｯｸUB", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label40.Location = New System.Drawing.Point(52, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(164, 21)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "2003年12月30日"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Visible = False
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label42.Location = New System.Drawing.Point(292, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(42, 18)
        Me.Label42.TabIndex = 84
        Me.Label42.Text = "大安"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label42.Visible = False
        'Panel1
        Me.Panel1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.SpCloseBtn1)
        Me.Panel1.Controls.Add(Me.SpCloseBtn2)
        Me.Panel1.Controls.Add(Me.SpOpenBtn1)
        Me.Panel1.Controls.Add(Me.SpOpenBtn2)
        Me.Panel1.Controls.Add(Me.Image11)
        Me.Panel1.Controls.Add(Me.KinenbiLabel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(36, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(1176, 90)
        Me.Panel1.TabIndex = 8
        Me.Panel1.TabStop = True
        'PictureBox5
        Me.PictureBox5.Image = CType(rm.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(55, 74)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 1003
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        'SpCloseBtn1
        Me.SpCloseBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpCloseBtn1.FlatAppearance.BorderSize = 0
        Me.SpCloseBtn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpCloseBtn1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SpCloseBtn1.Image = CType(rm.GetObject("SpCloseBtn1.Image"), System.Drawing.Image)
        Me.SpCloseBtn1.Location = New System.Drawing.Point(751, 65)
        Me.SpCloseBtn1.Name = "SpCloseBtn1"
        Me.SpCloseBtn1.Size = New System.Drawing.Size(26, 22)
        Me.SpCloseBtn1.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.SpCloseBtn1, "この領域を閉じる")
        Me.SpCloseBtn1.UseVisualStyleBackColor = True
        'SpCloseBtn2
        Me.SpCloseBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpCloseBtn2.FlatAppearance.BorderSize = 0
        Me.SpCloseBtn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpCloseBtn2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SpCloseBtn2.Image = CType(rm.GetObject("SpCloseBtn2.Image"), System.Drawing.Image)
        Me.SpCloseBtn2.Location = New System.Drawing.Point(675, 65)
        Me.SpCloseBtn2.Margin = New System.Windows.Forms.Padding(0)
        Me.SpCloseBtn2.Name = "SpCloseBtn2"
        Me.SpCloseBtn2.Size = New System.Drawing.Size(26, 22)
        Me.SpCloseBtn2.TabIndex = 149
        Me.ToolTip1.SetToolTip(Me.SpCloseBtn2, "この領域を閉じる")
        Me.SpCloseBtn2.UseVisualStyleBackColor = True
        'SpOpenBtn2
        Me.SpOpenBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpOpenBtn2.FlatAppearance.BorderSize = 0
        Me.SpOpenBtn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpOpenBtn2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SpOpenBtn2.Image = CType(rm.GetObject("SpOpenBtn2.Image"), System.Drawing.Image)
        Me.SpOpenBtn2.Location = New System.Drawing.Point(701, 65)
        Me.SpOpenBtn2.Margin = New System.Windows.Forms.Padding(0)
        Me.SpOpenBtn2.Name = "SpOpenBtn2"
        Me.SpOpenBtn2.Size = New System.Drawing.Size(26, 22)
        Me.SpOpenBtn2.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.SpOpenBtn2, "日記リスト、マイフレーズリーダの領域を開く")
        Me.SpOpenBtn2.UseVisualStyleBackColor = True
        'Image11
        Me.Image11.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Image11.BackColor = System.Drawing.Color.Transparent
        Me.Image11.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
End Namespace
