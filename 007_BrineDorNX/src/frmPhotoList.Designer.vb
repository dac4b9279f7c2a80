<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotoList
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

    'Windows フォーム デザイナーで必要です
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhotoList))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.GroupBox1_0 = New System.Windows.Forms.GroupBox()
        Me.Label1_000 = New System.Windows.Forms.Label()
        Me.PictureBox2_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3_000 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1_000 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csPhotoSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoTrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoContrast = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoString = New System.Windows.Forms.ToolStripMenuItem()
        Me.csComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPhotoPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.csPhotoCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.csClipCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCencel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TsLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TsLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.TsLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.TsLabel13 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1_0.SuspendLayout()
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(33, 41)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(157, 30)
        Me.TrackBar1.SmallChange = 0
        Me.TrackBar1.TabIndex = 198
        Me.ToolTip1.SetToolTip(Me.TrackBar1, "写真の表示サイズを変更する（小→大）")
        '
        'GroupBox1_0
        '
        Me.GroupBox1_0.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1_0.Controls.Add(Me.Label1_000)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox2_000)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox3_000)
        Me.GroupBox1_0.Controls.Add(Me.PictureBox1_000)
        Me.GroupBox1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1_0.ForeColor = System.Drawing.Color.White
        Me.GroupBox1_0.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1_0.Name = "GroupBox1_0"
        Me.GroupBox1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1_0.Size = New System.Drawing.Size(153, 181)
        Me.GroupBox1_0.TabIndex = 14
        Me.GroupBox1_0.TabStop = False
        Me.GroupBox1_0.Text = "GroupBox1"
        '
        'Label1_000
        '
        Me.Label1_000.BackColor = System.Drawing.Color.White
        Me.Label1_000.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_000.ForeColor = System.Drawing.Color.Black
        Me.Label1_000.Location = New System.Drawing.Point(8, 123)
        Me.Label1_000.Name = "Label1_000"
        Me.Label1_000.Size = New System.Drawing.Size(135, 45)
        Me.Label1_000.TabIndex = 8
        Me.Label1_000.Text = "Label1_000"
        Me.Label1_000.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox2_000
        '
        Me.PictureBox2_000.BackgroundImage = CType(resources.GetObject("PictureBox2_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2_000.Location = New System.Drawing.Point(142, 49)
        Me.PictureBox2_000.Name = "PictureBox2_000"
        Me.PictureBox2_000.Size = New System.Drawing.Size(5, 38)
        Me.PictureBox2_000.TabIndex = 7
        Me.PictureBox2_000.TabStop = False
        '
        'PictureBox3_000
        '
        Me.PictureBox3_000.BackgroundImage = CType(resources.GetObject("PictureBox3_000.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3_000.Location = New System.Drawing.Point(42, 110)
        Me.PictureBox3_000.Name = "PictureBox3_000"
        Me.PictureBox3_000.Size = New System.Drawing.Size(38, 5)
        Me.PictureBox3_000.TabIndex = 6
        Me.PictureBox3_000.TabStop = False
        '
        'PictureBox1_000
        '
        Me.PictureBox1_000.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1_000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1_000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1_000.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1_000.Name = "PictureBox1_000"
        Me.PictureBox1_000.Size = New System.Drawing.Size(135, 78)
        Me.PictureBox1_000.TabIndex = 0
        Me.PictureBox1_000.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.GroupBox1_0)
        Me.Panel1.Location = New System.Drawing.Point(8, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1104, 547)
        Me.Panel1.TabIndex = 26
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csPhotoSize, Me.csPhotoTrim, Me.csPhotoContrast, Me.csPhotoString, Me.csComment, Me.ToolStripSeparator1, Me.csPhotoDelete, Me.ToolStripSeparator38, Me.csPhotoLarge, Me.csPhotoPrint, Me.ToolStripSeparator2, Me.csPhotoCopy, Me.csClipCopy, Me.ToolStripSeparator4, Me.csCencel3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(262, 292)
        '
        'csPhotoSize
        '
        Me.csPhotoSize.Image = CType(resources.GetObject("csPhotoSize.Image"), System.Drawing.Image)
        Me.csPhotoSize.Name = "csPhotoSize"
        Me.csPhotoSize.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoSize.Text = "サイズ変更＆縦横変換"
        '
        'csPhotoTrim
        '
        Me.csPhotoTrim.Image = CType(resources.GetObject("csPhotoTrim.Image"), System.Drawing.Image)
        Me.csPhotoTrim.Name = "csPhotoTrim"
        Me.csPhotoTrim.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoTrim.Text = "トリミング（切り取り）"
        '
        'csPhotoContrast
        '
        Me.csPhotoContrast.Image = CType(resources.GetObject("csPhotoContrast.Image"), System.Drawing.Image)
        Me.csPhotoContrast.Name = "csPhotoContrast"
        Me.csPhotoContrast.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoContrast.Text = "画質調整（ｺﾝﾄﾗｽﾄ、明るさ、色合い）"
        '
        'csPhotoString
        '
        Me.csPhotoString.Image = CType(resources.GetObject("csPhotoString.Image"), System.Drawing.Image)
        Me.csPhotoString.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.csPhotoString.Name = "csPhotoString"
        Me.csPhotoString.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoString.Text = "文字入れ"
        '
        'csComment
        '
        Me.csComment.Image = CType(resources.GetObject("csComment.Image"), System.Drawing.Image)
        Me.csComment.Name = "csComment"
        Me.csComment.Size = New System.Drawing.Size(261, 22)
        Me.csComment.Text = "コメント入力"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(258, 6)
        '
        'csPhotoDelete
        '
        Me.csPhotoDelete.Image = CType(resources.GetObject("csPhotoDelete.Image"), System.Drawing.Image)
        Me.csPhotoDelete.Name = "csPhotoDelete"
        Me.csPhotoDelete.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoDelete.Text = "削除"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(258, 6)
        '
        'csPhotoLarge
        '
        Me.csPhotoLarge.Image = CType(resources.GetObject("csPhotoLarge.Image"), System.Drawing.Image)
        Me.csPhotoLarge.Name = "csPhotoLarge"
        Me.csPhotoLarge.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoLarge.Text = "拡大表示"
        '
        'csPhotoPrint
        '
        Me.csPhotoPrint.Image = CType(resources.GetObject("csPhotoPrint.Image"), System.Drawing.Image)
        Me.csPhotoPrint.Name = "csPhotoPrint"
        Me.csPhotoPrint.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoPrint.Text = "印刷"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(258, 6)
        '
        'csPhotoCopy
        '
        Me.csPhotoCopy.Image = CType(resources.GetObject("csPhotoCopy.Image"), System.Drawing.Image)
        Me.csPhotoCopy.Name = "csPhotoCopy"
        Me.csPhotoCopy.Size = New System.Drawing.Size(261, 22)
        Me.csPhotoCopy.Text = "他の日へコピーする"
        '
        'csClipCopy
        '
        Me.csClipCopy.Image = CType(resources.GetObject("csClipCopy.Image"), System.Drawing.Image)
        Me.csClipCopy.Name = "csClipCopy"
        Me.csClipCopy.Size = New System.Drawing.Size(261, 22)
        Me.csClipCopy.Text = "クリップボードへコピーする"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(258, 6)
        '
        'csCencel3
        '
        Me.csCencel3.Name = "csCencel3"
        Me.csCencel3.Size = New System.Drawing.Size(261, 22)
        Me.csCencel3.Text = "キャンセル"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLabel2, Me.tsLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1116, 35)
        Me.StatusStrip1.TabIndex = 199
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TsLabel2
        '
        Me.TsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.TsLabel2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsLabel2.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.TsLabel2.Name = "TsLabel2"
        Me.TsLabel2.Size = New System.Drawing.Size(64, 30)
        Me.TsLabel2.Text = "TsLabel2"
        '
        'tsLabel1
        '
        Me.tsLabel1.BackColor = System.Drawing.Color.Transparent
        Me.tsLabel1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsLabel1.Margin = New System.Windows.Forms.Padding(30, 3, 0, 2)
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(924, 30)
        Me.tsLabel1.Text = "写真の上で右クリックするとｺﾝﾃｷｽﾄﾒﾆｭｰが開きます。左クリックすると拡大表示します。写真をドラグ・ドロップして並び順を入れ替えることもできます。"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsExit, Me.ToolStripSeparator5, Me.TsSave, Me.ToolStripLabel1, Me.TsLabel11, Me.TsLabel12, Me.TsLabel13})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 629)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1116, 35)
        Me.ToolStrip1.TabIndex = 200
        '
        'TsExit
        '
        Me.TsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsExit.Image = CType(resources.GetObject("TsExit.Image"), System.Drawing.Image)
        Me.TsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsExit.Margin = New System.Windows.Forms.Padding(10, 1, 100, 2)
        Me.TsExit.Name = "TsExit"
        Me.TsExit.Size = New System.Drawing.Size(23, 32)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'TsSave
        '
        Me.TsSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSave.Image = CType(resources.GetObject("TsSave.Image"), System.Drawing.Image)
        Me.TsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSave.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TsSave.Name = "TsSave"
        Me.TsSave.Size = New System.Drawing.Size(23, 32)
        Me.TsSave.ToolTipText = "保存する"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(269, 32)
        Me.ToolStripLabel1.Text = "[Esc]閉じる [↑]上スクロール [↓]下スクロール"
        '
        'TsLabel11
        '
        Me.TsLabel11.Margin = New System.Windows.Forms.Padding(20, 1, 0, 2)
        Me.TsLabel11.Name = "TsLabel11"
        Me.TsLabel11.Size = New System.Drawing.Size(66, 32)
        Me.TsLabel11.Text = "TsLabel11"
        '
        'TsLabel12
        '
        Me.TsLabel12.Name = "TsLabel12"
        Me.TsLabel12.Size = New System.Drawing.Size(66, 32)
        Me.TsLabel12.Text = "TsLabel12"
        '
        'TsLabel13
        '
        Me.TsLabel13.Name = "TsLabel13"
        Me.TsLabel13.Size = New System.Drawing.Size(66, 32)
        Me.TsLabel13.Text = "TsLabel13"
        '
        'frmPhotoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1116, 664)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPhotoList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "記念写真の編集"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1_0.ResumeLayout(False)
        CType(Me.PictureBox2_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1_000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1_000 As System.Windows.Forms.PictureBox
    Public WithEvents GroupBox1_0 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2_000 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3_000 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoTrim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoContrast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPhotoLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCencel3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csPhotoDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPhotoPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents csPhotoCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csClipCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents csPhotoString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1_000 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsLabel11 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TsLabel12 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TsLabel13 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TsLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
