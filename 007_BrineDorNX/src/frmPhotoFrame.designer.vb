<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotoFrame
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhotoFrame))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PhotoBtn = New System.Windows.Forms.Button()
		Me.DeleteBtn = New System.Windows.Forms.Button()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.TsExit = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.TsSave = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
		Me.PicBox_00 = New System.Windows.Forms.PictureBox()
		Me.Label7_00 = New System.Windows.Forms.Label()
		Me.Label1_00 = New System.Windows.Forms.Label()
		Me.CheckBox1_0 = New System.Windows.Forms.CheckBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.ToolStrip1.SuspendLayout()
		CType(Me.PicBox_00, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		'
		'PhotoBtn
		'
		Me.PhotoBtn.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PhotoBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PhotoBtn.Image = CType(resources.GetObject("PhotoBtn.Image"), System.Drawing.Image)
		Me.PhotoBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.PhotoBtn.Location = New System.Drawing.Point(613, 26)
		Me.PhotoBtn.Name = "PhotoBtn"
		Me.PhotoBtn.Size = New System.Drawing.Size(199, 41)
		Me.PhotoBtn.TabIndex = 199
		Me.PhotoBtn.Text = "  取り込みウィンドウを開く"
		Me.PhotoBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.ToolTip1.SetToolTip(Me.PhotoBtn, "写真を取り込むためのウィンドウを開く")
		Me.PhotoBtn.UseVisualStyleBackColor = True
		'
		'DeleteBtn
		'
		Me.DeleteBtn.Cursor = System.Windows.Forms.Cursors.Hand
		Me.DeleteBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DeleteBtn.Image = CType(resources.GetObject("DeleteBtn.Image"), System.Drawing.Image)
		Me.DeleteBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.DeleteBtn.Location = New System.Drawing.Point(818, 26)
		Me.DeleteBtn.Name = "DeleteBtn"
		Me.DeleteBtn.Size = New System.Drawing.Size(80, 41)
		Me.DeleteBtn.TabIndex = 200
		Me.DeleteBtn.Text = "削除"
		Me.DeleteBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.ToolTip1.SetToolTip(Me.DeleteBtn, "選択した写真の掲載を取りやめる")
		Me.DeleteBtn.UseVisualStyleBackColor = True
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label8.Location = New System.Drawing.Point(83, 11)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(524, 72)
		Me.Label8.TabIndex = 196
		Me.Label8.Text = "このウィンドウではフォトフレームに掲載する写真の取り込みと削除を行なうことができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（１）取り込みできる写真は最大10枚です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（" &
	"２）取り込んだ写真の掲載場所は空いている場所が自動的に割り当てられます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（３）削除する写真はチェックボックスで指定して下さい。"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.AutoSize = False
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsExit, Me.ToolStripSeparator1, Me.TsSave, Me.ToolStripLabel1})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 414)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
		Me.ToolStrip1.Size = New System.Drawing.Size(951, 30)
		Me.ToolStrip1.TabIndex = 198
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'TsExit
		'
		Me.TsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.TsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsExit.Image = CType(resources.GetObject("TsExit.Image"), System.Drawing.Image)
		Me.TsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.TsExit.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsExit.Margin = New System.Windows.Forms.Padding(0, 1, 50, 2)
		Me.TsExit.Name = "TsExit"
		Me.TsExit.Size = New System.Drawing.Size(23, 27)
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
		'
		'TsSave
		'
		Me.TsSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.TsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.TsSave.Image = CType(resources.GetObject("TsSave.Image"), System.Drawing.Image)
		Me.TsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.TsSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.TsSave.Name = "TsSave"
		Me.TsSave.Size = New System.Drawing.Size(23, 27)
		Me.TsSave.ToolTipText = "保存する"
		'
		'ToolStripLabel1
		'
		Me.ToolStripLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(40, 1, 0, 2)
		Me.ToolStripLabel1.Name = "ToolStripLabel1"
		Me.ToolStripLabel1.Size = New System.Drawing.Size(66, 27)
		Me.ToolStripLabel1.Text = "[Esc]閉じる"
		'
		'PicBox_00
		'
		Me.PicBox_00.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicBox_00.Location = New System.Drawing.Point(20, 20)
		Me.PicBox_00.Name = "PicBox_00"
		Me.PicBox_00.Size = New System.Drawing.Size(160, 107)
		Me.PicBox_00.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PicBox_00.TabIndex = 368
		Me.PicBox_00.TabStop = False
		'
		'Label7_00
		'
		Me.Label7_00.AutoEllipsis = True
		Me.Label7_00.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label7_00.Location = New System.Drawing.Point(20, 132)
		Me.Label7_00.Name = "Label7_00"
		Me.Label7_00.Size = New System.Drawing.Size(160, 16)
		Me.Label7_00.TabIndex = 385
		Me.Label7_00.Text = "Label7_00"
		Me.Label7_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label1_00
		'
		Me.Label1_00.AutoSize = True
		Me.Label1_00.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1_00.Location = New System.Drawing.Point(92, 68)
		Me.Label1_00.Name = "Label1_00"
		Me.Label1_00.Size = New System.Drawing.Size(17, 18)
		Me.Label1_00.TabIndex = 391
		Me.Label1_00.Text = "1"
		'
		'CheckBox1_0
		'
		Me.CheckBox1_0.AutoSize = True
		Me.CheckBox1_0.Location = New System.Drawing.Point(23, 24)
		Me.CheckBox1_0.Name = "CheckBox1_0"
		Me.CheckBox1_0.Size = New System.Drawing.Size(15, 14)
		Me.CheckBox1_0.TabIndex = 392
		Me.CheckBox1_0.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox1.Controls.Add(Me.CheckBox1_0)
		Me.GroupBox1.Controls.Add(Me.Label1_00)
		Me.GroupBox1.Controls.Add(Me.Label7_00)
		Me.GroupBox1.Controls.Add(Me.PicBox_00)
		Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(46, 85)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(887, 306)
		Me.GroupBox1.TabIndex = 190
		Me.GroupBox1.TabStop = False
		'
		'frmPhotoFrame
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
		Me.ClientSize = New System.Drawing.Size(951, 444)
		Me.Controls.Add(Me.DeleteBtn)
		Me.Controls.Add(Me.PhotoBtn)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.GroupBox1)
		Me.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPhotoFrame"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.Text = "フォトフレーム／写真の更新"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.PicBox_00, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PhotoBtn As System.Windows.Forms.Button
    Public WithEvents PicBox_00 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7_00 As System.Windows.Forms.Label
    Friend WithEvents Label1_00 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1_0 As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteBtn As System.Windows.Forms.Button

End Class
