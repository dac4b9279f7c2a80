<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStrTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStrTemplate))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.insertBtn = New System.Windows.Forms.Button()
        Me.copyBtn = New System.Windows.Forms.Button()
        Me.csTbHenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.csTbOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.csDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.csUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTbAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTbDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTbCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCancel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csFontSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.csFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.csOneTouchFont1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csOneTouchFont2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csOneTouchFont3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.csOneTouchFontUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csParaSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSParaSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaSetSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csParaSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csParaSet4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csLineSpaceSet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csLineSpaceSet4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet2200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBullet3200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csBulletReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(308, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'insertBtn
        '
        Me.insertBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.insertBtn.BackColor = System.Drawing.Color.Transparent
        Me.insertBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.insertBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.insertBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.insertBtn.Image = CType(resources.GetObject("insertBtn.Image"), System.Drawing.Image)
        Me.insertBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.insertBtn.Location = New System.Drawing.Point(464, 25)
        Me.insertBtn.Name = "insertBtn"
        Me.insertBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.insertBtn.Size = New System.Drawing.Size(100, 28)
        Me.insertBtn.TabIndex = 4
        Me.insertBtn.Text = "挿入"
        Me.insertBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.insertBtn.UseVisualStyleBackColor = False
        '
        'copyBtn
        '
        Me.copyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.copyBtn.BackColor = System.Drawing.Color.Transparent
        Me.copyBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.copyBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.copyBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.copyBtn.Image = CType(resources.GetObject("copyBtn.Image"), System.Drawing.Image)
        Me.copyBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.copyBtn.Location = New System.Drawing.Point(363, 25)
        Me.copyBtn.Name = "copyBtn"
        Me.copyBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.copyBtn.Size = New System.Drawing.Size(100, 28)
        Me.copyBtn.TabIndex = 3
        Me.copyBtn.Text = "コピー"
        Me.copyBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.copyBtn.UseVisualStyleBackColor = False
        '
        'csTbHenko
        '
        Me.csTbHenko.Image = CType(resources.GetObject("csTbHenko.Image"), System.Drawing.Image)
        Me.csTbHenko.Name = "csTbHenko"
        Me.csTbHenko.Size = New System.Drawing.Size(205, 22)
        Me.csTbHenko.Text = "テンプレート名の変更"
        '
        'closeBtn
        '
        Me.closeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeBtn.BackColor = System.Drawing.Color.Transparent
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.closeBtn.Image = CType(resources.GetObject("closeBtn.Image"), System.Drawing.Image)
        Me.closeBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.closeBtn.Location = New System.Drawing.Point(565, 25)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.closeBtn.Size = New System.Drawing.Size(100, 28)
        Me.closeBtn.TabIndex = 0
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.closeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.closeBtn.UseVisualStyleBackColor = False
        '
        'csTbOpen
        '
        Me.csTbOpen.Image = CType(resources.GetObject("csTbOpen.Image"), System.Drawing.Image)
        Me.csTbOpen.Name = "csTbOpen"
        Me.csTbOpen.Size = New System.Drawing.Size(205, 22)
        Me.csTbOpen.Text = "このテンプレートを最初に開く"
        '
        'csDelete
        '
        Me.csDelete.Image = CType(resources.GetObject("csDelete.Image"), System.Drawing.Image)
        Me.csDelete.Name = "csDelete"
        Me.csDelete.Size = New System.Drawing.Size(242, 22)
        Me.csDelete.Text = "削除"
        '
        'csSelect
        '
        Me.csSelect.Image = CType(resources.GetObject("csSelect.Image"), System.Drawing.Image)
        Me.csSelect.Name = "csSelect"
        Me.csSelect.Size = New System.Drawing.Size(242, 22)
        Me.csSelect.Text = "すべて選択"
        '
        'csRedo
        '
        Me.csRedo.Image = CType(resources.GetObject("csRedo.Image"), System.Drawing.Image)
        Me.csRedo.Name = "csRedo"
        Me.csRedo.Size = New System.Drawing.Size(242, 22)
        Me.csRedo.Text = "Redo(やり直す)"
        '
        'csUndo
        '
        Me.csUndo.Image = CType(resources.GetObject("csUndo.Image"), System.Drawing.Image)
        Me.csUndo.Name = "csUndo"
        Me.csUndo.Size = New System.Drawing.Size(242, 22)
        Me.csUndo.Text = "Undo(元に戻る)"
        '
        'csCut
        '
        Me.csCut.Image = CType(resources.GetObject("csCut.Image"), System.Drawing.Image)
        Me.csCut.Name = "csCut"
        Me.csCut.Size = New System.Drawing.Size(242, 22)
        Me.csCut.Text = "切り取り"
        '
        'csCopy
        '
        Me.csCopy.Image = CType(resources.GetObject("csCopy.Image"), System.Drawing.Image)
        Me.csCopy.Name = "csCopy"
        Me.csCopy.Size = New System.Drawing.Size(242, 22)
        Me.csCopy.Text = "コピー(未選択の場合は全てのﾃｷｽﾄ)"
        '
        'csPaste
        '
        Me.csPaste.Image = CType(resources.GetObject("csPaste.Image"), System.Drawing.Image)
        Me.csPaste.Name = "csPaste"
        Me.csPaste.Size = New System.Drawing.Size(242, 22)
        Me.csPaste.Text = "貼り付け"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "folderclose_16.ico")
        Me.ImageList1.Images.SetKeyName(5, "folderopen_16.ico")
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Indent = 15
        Me.TreeView1.ItemHeight = 18
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowPlusMinus = False
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(247, 408)
        Me.TreeView1.TabIndex = 34
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(678, 48)
        Me.Panel2.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(512, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "文字列を登録しておき、日記本文やトピックスに挿入することができます（画像も扱えます）"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AutoWordSelection = True
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox1.Size = New System.Drawing.Size(411, 408)
        Me.RichTextBox1.TabIndex = 36
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(239, 6)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(239, 6)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTbAdd, Me.csTbHenko, Me.csTbDelete, Me.ToolStripSeparator6, Me.csTbOpen, Me.ToolStripSeparator7, Me.csTbCancel})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(206, 126)
        '
        'csTbAdd
        '
        Me.csTbAdd.Image = CType(resources.GetObject("csTbAdd.Image"), System.Drawing.Image)
        Me.csTbAdd.Name = "csTbAdd"
        Me.csTbAdd.Size = New System.Drawing.Size(205, 22)
        Me.csTbAdd.Text = "テンプレートの追加"
        '
        'csTbDelete
        '
        Me.csTbDelete.Image = CType(resources.GetObject("csTbDelete.Image"), System.Drawing.Image)
        Me.csTbDelete.Name = "csTbDelete"
        Me.csTbDelete.Size = New System.Drawing.Size(205, 22)
        Me.csTbDelete.Text = "テンプレートの削除"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(202, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(202, 6)
        '
        'csTbCancel
        '
        Me.csTbCancel.Name = "csTbCancel"
        Me.csTbCancel.Size = New System.Drawing.Size(205, 22)
        Me.csTbCancel.Text = "キャンセル"
        '
        'csCancel1
        '
        Me.csCancel1.Name = "csCancel1"
        Me.csCancel1.Size = New System.Drawing.Size(242, 22)
        Me.csCancel1.Text = "キャンセル"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csCopy, Me.csCut, Me.csPaste, Me.csFontSetting, Me.ToolStripSeparator5, Me.csPhotoPaste, Me.ToolStripSeparator1, Me.csParaSet, Me.csLineSpaceSet, Me.csBullet, Me.ToolStripSeparator3, Me.csSelect, Me.ToolStripSeparator2, Me.csDelete, Me.ToolStripSeparator8, Me.csUndo, Me.csRedo, Me.ToolStripSeparator4, Me.csCancel1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(243, 348)
        '
        'csFontSetting
        '
        Me.csFontSetting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csFont, Me.ToolStripSeparator9, Me.csOneTouchFont1, Me.csOneTouchFont2, Me.csOneTouchFont3, Me.ToolStripSeparator10, Me.csOneTouchFontUndo})
        Me.csFontSetting.Image = CType(resources.GetObject("csFontSetting.Image"), System.Drawing.Image)
        Me.csFontSetting.Name = "csFontSetting"
        Me.csFontSetting.Size = New System.Drawing.Size(242, 22)
        Me.csFontSetting.Text = "フォントの設定"
        '
        'csFont
        '
        Me.csFont.Image = CType(resources.GetObject("csFont.Image"), System.Drawing.Image)
        Me.csFont.Name = "csFont"
        Me.csFont.Size = New System.Drawing.Size(290, 22)
        Me.csFont.Text = "フォント変更(ｻｲｽﾞ､ｶﾗｰ､下線､取消線を含む)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(287, 6)
        '
        'csOneTouchFont1
        '
        Me.csOneTouchFont1.Image = CType(resources.GetObject("csOneTouchFont1.Image"), System.Drawing.Image)
        Me.csOneTouchFont1.Name = "csOneTouchFont1"
        Me.csOneTouchFont1.Size = New System.Drawing.Size(290, 22)
        Me.csOneTouchFont1.Text = "組み合わせフォント(1)の適用"
        '
        'csOneTouchFont2
        '
        Me.csOneTouchFont2.Image = CType(resources.GetObject("csOneTouchFont2.Image"), System.Drawing.Image)
        Me.csOneTouchFont2.Name = "csOneTouchFont2"
        Me.csOneTouchFont2.Size = New System.Drawing.Size(290, 22)
        Me.csOneTouchFont2.Text = "組み合わせフォント(2)の適用"
        '
        'csOneTouchFont3
        '
        Me.csOneTouchFont3.Image = CType(resources.GetObject("csOneTouchFont3.Image"), System.Drawing.Image)
        Me.csOneTouchFont3.Name = "csOneTouchFont3"
        Me.csOneTouchFont3.Size = New System.Drawing.Size(290, 22)
        Me.csOneTouchFont3.Text = "組み合わせフォント(3)の適用"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(287, 6)
        '
        'csOneTouchFontUndo
        '
        Me.csOneTouchFontUndo.Image = CType(resources.GetObject("csOneTouchFontUndo.Image"), System.Drawing.Image)
        Me.csOneTouchFontUndo.Name = "csOneTouchFontUndo"
        Me.csOneTouchFontUndo.Size = New System.Drawing.Size(290, 22)
        Me.csOneTouchFontUndo.Text = "デフォルトフォントに戻す"
        '
        'csPhotoPaste
        '
        Me.csPhotoPaste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPhotoPaste1, Me.csPhotoPaste2})
        Me.csPhotoPaste.Image = CType(resources.GetObject("csPhotoPaste.Image"), System.Drawing.Image)
        Me.csPhotoPaste.Name = "csPhotoPaste"
        Me.csPhotoPaste.Size = New System.Drawing.Size(242, 22)
        Me.csPhotoPaste.Text = "写真の貼り付け"
        '
        'csPhotoPaste1
        '
        Me.csPhotoPaste1.Image = CType(resources.GetObject("csPhotoPaste1.Image"), System.Drawing.Image)
        Me.csPhotoPaste1.Name = "csPhotoPaste1"
        Me.csPhotoPaste1.Size = New System.Drawing.Size(218, 22)
        Me.csPhotoPaste1.Text = "選択した写真の貼り付け"
        '
        'csPhotoPaste2
        '
        Me.csPhotoPaste2.Image = CType(resources.GetObject("csPhotoPaste2.Image"), System.Drawing.Image)
        Me.csPhotoPaste2.Name = "csPhotoPaste2"
        Me.csPhotoPaste2.Size = New System.Drawing.Size(218, 22)
        Me.csPhotoPaste2.Text = "クリップボードの写真の貼り付け"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        'csParaSet
        '
        Me.csParaSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CSParaSet1, Me.csParaSetSepa1, Me.csParaSet2, Me.csParaSet3, Me.csParaSet4})
        Me.csParaSet.Image = CType(resources.GetObject("csParaSet.Image"), System.Drawing.Image)
        Me.csParaSet.Name = "csParaSet"
        Me.csParaSet.Size = New System.Drawing.Size(242, 22)
        Me.csParaSet.Text = "現在の段落と次の段落の間隔"
        '
        'CSParaSet1
        '
        Me.CSParaSet1.Image = CType(resources.GetObject("CSParaSet1.Image"), System.Drawing.Image)
        Me.CSParaSet1.Name = "CSParaSet1"
        Me.CSParaSet1.Size = New System.Drawing.Size(221, 22)
        Me.CSParaSet1.Text = "解除"
        '
        'csParaSetSepa1
        '
        Me.csParaSetSepa1.Name = "csParaSetSepa1"
        Me.csParaSetSepa1.Size = New System.Drawing.Size(218, 6)
        '
        'csParaSet2
        '
        Me.csParaSet2.Image = CType(resources.GetObject("csParaSet2.Image"), System.Drawing.Image)
        Me.csParaSet2.Name = "csParaSet2"
        Me.csParaSet2.Size = New System.Drawing.Size(221, 22)
        Me.csParaSet2.Text = "段落間隔－小（設定値:10）"
        '
        'csParaSet3
        '
        Me.csParaSet3.Image = CType(resources.GetObject("csParaSet3.Image"), System.Drawing.Image)
        Me.csParaSet3.Name = "csParaSet3"
        Me.csParaSet3.Size = New System.Drawing.Size(221, 22)
        Me.csParaSet3.Text = "段落間隔－中（設定値:20）"
        '
        'csParaSet4
        '
        Me.csParaSet4.Image = CType(resources.GetObject("csParaSet4.Image"), System.Drawing.Image)
        Me.csParaSet4.Name = "csParaSet4"
        Me.csParaSet4.Size = New System.Drawing.Size(221, 22)
        Me.csParaSet4.Text = "段落間隔－大（設定値:30）"
        '
        'csLineSpaceSet
        '
        Me.csLineSpaceSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csLineSpaceSet1, Me.csLineSpaceSepa1, Me.csLineSpaceSet2, Me.csLineSpaceSet3, Me.csLineSpaceSet4})
        Me.csLineSpaceSet.Image = CType(resources.GetObject("csLineSpaceSet.Image"), System.Drawing.Image)
        Me.csLineSpaceSet.Name = "csLineSpaceSet"
        Me.csLineSpaceSet.Size = New System.Drawing.Size(242, 22)
        Me.csLineSpaceSet.Text = "現在の行の間隔"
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
        'csBullet
        '
        Me.csBullet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csBullet1000, Me.csBullet2000, Me.csBullet2100, Me.csBullet2200, Me.csBullet3000, Me.csBullet3100, Me.csBullet3200, Me.csBulletReset})
        Me.csBullet.Image = CType(resources.GetObject("csBullet.Image"), System.Drawing.Image)
        Me.csBullet.Name = "csBullet"
        Me.csBullet.Size = New System.Drawing.Size(242, 22)
        Me.csBullet.Text = "現在の行の箇条書きの設定と解除"
        '
        'csBullet1000
        '
        Me.csBullet1000.Name = "csBullet1000"
        Me.csBullet1000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet1000.Text = "行頭 ●"
        '
        'csBullet2000
        '
        Me.csBullet2000.Name = "csBullet2000"
        Me.csBullet2000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2000.Text = "行頭 1)"
        '
        'csBullet2100
        '
        Me.csBullet2100.Name = "csBullet2100"
        Me.csBullet2100.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2100.Text = "行頭 (1)"
        '
        'csBullet2200
        '
        Me.csBullet2200.Name = "csBullet2200"
        Me.csBullet2200.Size = New System.Drawing.Size(153, 22)
        Me.csBullet2200.Text = "行頭 1."
        '
        'csBullet3000
        '
        Me.csBullet3000.Name = "csBullet3000"
        Me.csBullet3000.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3000.Text = "行頭 a)"
        '
        'csBullet3100
        '
        Me.csBullet3100.Name = "csBullet3100"
        Me.csBullet3100.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3100.Text = "行頭 (a)"
        '
        'csBullet3200
        '
        Me.csBullet3200.Name = "csBullet3200"
        Me.csBullet3200.Size = New System.Drawing.Size(153, 22)
        Me.csBullet3200.Text = "行頭a."
        '
        'csBulletReset
        '
        Me.csBulletReset.Image = CType(resources.GetObject("csBulletReset.Image"), System.Drawing.Image)
        Me.csBulletReset.Name = "csBulletReset"
        Me.csBulletReset.Size = New System.Drawing.Size(153, 22)
        Me.csBulletReset.Text = "箇条書きの解除"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(239, 6)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(239, 6)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.copyBtn)
        Me.Panel3.Controls.Add(Me.insertBtn)
        Me.Panel3.Controls.Add(Me.closeBtn)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 456)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(678, 53)
        Me.Panel3.TabIndex = 41
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(501, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(115, 21)
        Me.CheckBox1.TabIndex = 38
        Me.CheckBox1.Text = "横罫線を表示する"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(294, 34)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "次の文字列はコピー、挿入時に実際の日時に変換されます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（#YY/M/D#、#Y/M/D#、#H:N#、#AMPM#）"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 509)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(678, 22)
        Me.StatusStrip1.TabIndex = 42
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssLabel1
        '
        Me.ssLabel1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(30, 3, 0, 2)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(53, 17)
        Me.ssLabel1.Text = "ssLabel1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 48)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RichTextBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(662, 408)
        Me.SplitContainer1.SplitterDistance = 411
        Me.SplitContainer1.TabIndex = 43
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(239, 6)
        '
        'frmStrTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(678, 531)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStrTemplate"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "文字列テンプレート"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents insertBtn As System.Windows.Forms.Button
    Public WithEvents copyBtn As System.Windows.Forms.Button
    Friend WithEvents csTbHenko As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents closeBtn As System.Windows.Forms.Button
    Friend WithEvents csTbOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csCancel1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents csTbAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTbDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTbCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPhotoPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSParaSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaSetSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csParaSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csParaSet4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csLineSpaceSet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csLineSpaceSet4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csBullet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents csBullet1000 As ToolStripMenuItem
    Friend WithEvents csBullet2000 As ToolStripMenuItem
    Friend WithEvents csBullet2100 As ToolStripMenuItem
    Friend WithEvents csBullet2200 As ToolStripMenuItem
    Friend WithEvents csBullet3000 As ToolStripMenuItem
    Friend WithEvents csBullet3100 As ToolStripMenuItem
    Friend WithEvents csBullet3200 As ToolStripMenuItem
    Friend WithEvents csBulletReset As ToolStripMenuItem
    Friend WithEvents csFontSetting As ToolStripMenuItem
    Friend WithEvents csFont As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents csOneTouchFont1 As ToolStripMenuItem
    Friend WithEvents csOneTouchFont2 As ToolStripMenuItem
    Friend WithEvents csOneTouchFont3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents csOneTouchFontUndo As ToolStripMenuItem
    Public WithEvents RichTextBox1 As RichTextBox
    Public WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents csPhotoPaste1 As ToolStripMenuItem
    Friend WithEvents csPhotoPaste2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
End Class
