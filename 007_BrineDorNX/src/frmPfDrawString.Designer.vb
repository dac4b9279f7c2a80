<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPfDrawString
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPfDrawString))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsOriginal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsStringDelete = New System.Windows.Forms.ToolStripButton()
        Me.TsOnePoint = New System.Windows.Forms.ToolStripButton()
        Me.OperationPanel = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SsLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SsLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SsLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.DateTimeBtn = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CommentBtn = New System.Windows.Forms.Button()
        Me.TodayBtn = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LocLbl = New System.Windows.Forms.Label()
        Me.FontBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BasePanel = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.OperationPanel.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BasePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsExit, Me.ToolStripSeparator1, Me.TsSave, Me.ToolStripSeparator2, Me.TsOriginal, Me.ToolStripSeparator3, Me.TsStringDelete, Me.TsOnePoint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(610, 25)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsExit
        '
        Me.TsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsExit.Image = CType(resources.GetObject("TsExit.Image"), System.Drawing.Image)
        Me.TsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsExit.Name = "TsExit"
        Me.TsExit.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TsSave
        '
        Me.TsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSave.Image = CType(resources.GetObject("TsSave.Image"), System.Drawing.Image)
        Me.TsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSave.Name = "TsSave"
        Me.TsSave.Size = New System.Drawing.Size(23, 22)
        Me.TsSave.ToolTipText = "保存する"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TsOriginal
        '
        Me.TsOriginal.Image = CType(resources.GetObject("TsOriginal.Image"), System.Drawing.Image)
        Me.TsOriginal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOriginal.Name = "TsOriginal"
        Me.TsOriginal.Size = New System.Drawing.Size(23, 22)
        Me.TsOriginal.ToolTipText = "原画に戻す"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TsStringDelete
        '
        Me.TsStringDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsStringDelete.Image = CType(resources.GetObject("TsStringDelete.Image"), System.Drawing.Image)
        Me.TsStringDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsStringDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsStringDelete.Name = "TsStringDelete"
        Me.TsStringDelete.Size = New System.Drawing.Size(23, 22)
        Me.TsStringDelete.ToolTipText = "描画してある全ての文字列を消去する"
        '
        'TsOnePoint
        '
        Me.TsOnePoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsOnePoint.Image = CType(resources.GetObject("TsOnePoint.Image"), System.Drawing.Image)
        Me.TsOnePoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsOnePoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOnePoint.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.TsOnePoint.Name = "TsOnePoint"
        Me.TsOnePoint.Size = New System.Drawing.Size(23, 22)
        '
        'OperationPanel
        '
        Me.OperationPanel.Controls.Add(Me.StatusStrip1)
        Me.OperationPanel.Controls.Add(Me.Panel2)
        Me.OperationPanel.Controls.Add(Me.GroupBox1)
        Me.OperationPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OperationPanel.Location = New System.Drawing.Point(0, 692)
        Me.OperationPanel.Name = "OperationPanel"
        Me.OperationPanel.Size = New System.Drawing.Size(610, 240)
        Me.OperationPanel.TabIndex = 37
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SsLabel1, Me.SsLabel2, Me.SsLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 210)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(610, 30)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 178
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SsLabel1
        '
        Me.SsLabel1.Margin = New System.Windows.Forms.Padding(10, 3, 20, 2)
        Me.SsLabel1.Name = "SsLabel1"
        Me.SsLabel1.Size = New System.Drawing.Size(62, 25)
        Me.SsLabel1.Text = "[Esc]閉じる"
        '
        'SsLabel2
        '
        Me.SsLabel2.Name = "SsLabel2"
        Me.SsLabel2.Size = New System.Drawing.Size(66, 25)
        Me.SsLabel2.Text = "[Enter]確定"
        '
        'SsLabel3
        '
        Me.SsLabel3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SsLabel3.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.SsLabel3.Name = "SsLabel3"
        Me.SsLabel3.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.SsLabel3.Size = New System.Drawing.Size(396, 25)
        Me.SsLabel3.Spring = True
        Me.SsLabel3.Text = "描画する文字列、色、フォント、描画位置を指定して下さい。位置は写真上をダブルクリックします"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.CancelBtn)
        Me.Panel2.Controls.Add(Me.OkBtn)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(610, 44)
        Me.Panel2.TabIndex = 9
        '
        'CancelBtn
        '
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelBtn.Image = CType(resources.GetObject("CancelBtn.Image"), System.Drawing.Image)
        Me.CancelBtn.Location = New System.Drawing.Point(328, 11)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(188, 26)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "描画中の文字列を取り消す"
        Me.CancelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.CancelBtn, "文字列の描画を取り止める")
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OkBtn.Image = CType(resources.GetObject("OkBtn.Image"), System.Drawing.Image)
        Me.OkBtn.Location = New System.Drawing.Point(132, 11)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(188, 26)
        Me.OkBtn.TabIndex = 0
        Me.OkBtn.Text = "描画中の文字列を確定する"
        Me.OkBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OkBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.OkBtn, "入力した文字列を指定した位置で確定する")
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.DateTimeBtn)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.CommentBtn)
        Me.GroupBox1.Controls.Add(Me.TodayBtn)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LocLbl)
        Me.GroupBox1.Controls.Add(Me.FontBtn)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(583, 156)
        Me.GroupBox1.TabIndex = 174
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "描画条件と文字列の指定"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Blue
        Me.RadioButton6.Location = New System.Drawing.Point(206, 77)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton6.TabIndex = 178
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "青"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Green
        Me.RadioButton5.Location = New System.Drawing.Point(157, 77)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton5.TabIndex = 179
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "緑"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Gold
        Me.RadioButton4.Location = New System.Drawing.Point(110, 77)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton4.TabIndex = 180
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "黄"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Red
        Me.RadioButton3.Location = New System.Drawing.Point(206, 59)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton3.TabIndex = 181
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "赤"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(110, 59)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton1.TabIndex = 182
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "黒"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Gray
        Me.RadioButton2.Location = New System.Drawing.Point(157, 59)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(37, 19)
        Me.RadioButton2.TabIndex = 183
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "白"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'DateTimeBtn
        '
        Me.DateTimeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DateTimeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimeBtn.Location = New System.Drawing.Point(368, 29)
        Me.DateTimeBtn.Name = "DateTimeBtn"
        Me.DateTimeBtn.Size = New System.Drawing.Size(62, 26)
        Me.DateTimeBtn.TabIndex = 175
        Me.DateTimeBtn.Text = "撮影日時"
        Me.DateTimeBtn.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(256, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 78)
        Me.GroupBox2.TabIndex = 174
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表示サンプル"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(16, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(286, 46)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "あいうえお"
        '
        'CommentBtn
        '
        Me.CommentBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommentBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommentBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CommentBtn.Location = New System.Drawing.Point(505, 29)
        Me.CommentBtn.Name = "CommentBtn"
        Me.CommentBtn.Size = New System.Drawing.Size(67, 26)
        Me.CommentBtn.TabIndex = 172
        Me.CommentBtn.Text = "コメント"
        Me.ToolTip1.SetToolTip(Me.CommentBtn, "入力してあるコメントを入力する")
        Me.CommentBtn.UseVisualStyleBackColor = True
        '
        'TodayBtn
        '
        Me.TodayBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TodayBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TodayBtn.Location = New System.Drawing.Point(430, 29)
        Me.TodayBtn.Name = "TodayBtn"
        Me.TodayBtn.Size = New System.Drawing.Size(75, 26)
        Me.TodayBtn.TabIndex = 172
        Me.TodayBtn.Text = "今日の日付"
        Me.ToolTip1.SetToolTip(Me.TodayBtn, "今日の日付を入力する")
        Me.TodayBtn.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TextBox1.Location = New System.Drawing.Point(109, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(256, 25)
        Me.TextBox1.TabIndex = 170
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(50, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 18)
        Me.Label4.TabIndex = 169
        Me.Label4.Text = "描画位置"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(50, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 18)
        Me.Label3.TabIndex = 169
        Me.Label3.Text = "フォント"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "文字色"
        Me.ToolTip1.SetToolTip(Me.Label2, "文字の色を指定する")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 18)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "描画する文字列"
        '
        'LocLbl
        '
        Me.LocLbl.AutoSize = True
        Me.LocLbl.BackColor = System.Drawing.Color.Transparent
        Me.LocLbl.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LocLbl.Location = New System.Drawing.Point(114, 129)
        Me.LocLbl.Name = "LocLbl"
        Me.LocLbl.Size = New System.Drawing.Size(68, 18)
        Me.LocLbl.TabIndex = 169
        Me.LocLbl.Text = "未設定です"
        Me.ToolTip1.SetToolTip(Me.LocLbl, "描画する位置は写真の上をダブルクリックする")
        '
        'FontBtn
        '
        Me.FontBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FontBtn.Location = New System.Drawing.Point(109, 98)
        Me.FontBtn.Name = "FontBtn"
        Me.FontBtn.Size = New System.Drawing.Size(134, 26)
        Me.FontBtn.TabIndex = 171
        Me.FontBtn.Text = "フォントの選択"
        Me.ToolTip1.SetToolTip(Me.FontBtn, "フォントを選択する")
        Me.FontBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(6, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 389)
        Me.Panel1.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Location = New System.Drawing.Point(20, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(137, 133)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'BasePanel
        '
        Me.BasePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BasePanel.AutoScroll = True
        Me.BasePanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BasePanel.Controls.Add(Me.Panel1)
        Me.BasePanel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BasePanel.Location = New System.Drawing.Point(0, 25)
        Me.BasePanel.Name = "BasePanel"
        Me.BasePanel.Size = New System.Drawing.Size(610, 670)
        Me.BasePanel.TabIndex = 38
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmPfDrawString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 932)
        Me.Controls.Add(Me.BasePanel)
        Me.Controls.Add(Me.OperationPanel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPfDrawString"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "フォトフレームの文字入れ機能"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.OperationPanel.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BasePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsOriginal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsOnePoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents OperationPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CommentBtn As System.Windows.Forms.Button
    Friend WithEvents TodayBtn As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LocLbl As System.Windows.Forms.Label
    Friend WithEvents FontBtn As System.Windows.Forms.Button
    Friend WithEvents BasePanel As System.Windows.Forms.Panel
    Friend WithEvents TsStringDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DateTimeBtn As Button
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SsLabel1 As ToolStripStatusLabel
    Friend WithEvents SsLabel2 As ToolStripStatusLabel
    Friend WithEvents SsLabel3 As ToolStripStatusLabel
End Class
