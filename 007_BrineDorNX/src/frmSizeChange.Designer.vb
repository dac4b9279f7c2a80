<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSizeChange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSizeChange))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SsLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssZoomHi = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSmall = New System.Windows.Forms.ToolStripButton()
        Me.tsLarge = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSize = New System.Windows.Forms.ToolStripButton()
        Me.tsLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsOriginal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRight90 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsOnePoint = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1, Me.SsLabel2, Me.ssLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 562)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1051, 30)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssLabel1
        '
        Me.ssLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 20, 2)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(66, 25)
        Me.ssLabel1.Text = "[Esc]閉じる"
        Me.ssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SsLabel2
        '
        Me.SsLabel2.Name = "SsLabel2"
        Me.SsLabel2.Size = New System.Drawing.Size(374, 25)
        Me.SsLabel2.Text = "必要に応じてマウスホイール操作による拡大縮小、ドラッグによる移動ができます"
        '
        'ssLabel3
        '
        Me.ssLabel3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ssLabel3.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Size = New System.Drawing.Size(57, 25)
        Me.ssLabel3.Text = "ssLabel3"
        Me.ssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel11, Me.ssLabel12, Me.ssLabel13, Me.ssZoomHi})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 30)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(1051, 30)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 22
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ssLabel11
        '
        Me.ssLabel11.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ssLabel11.Name = "ssLabel11"
        Me.ssLabel11.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel11.Size = New System.Drawing.Size(81, 28)
        Me.ssLabel11.Text = "ssLabel11"
        '
        'ssLabel12
        '
        Me.ssLabel12.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ssLabel12.Name = "ssLabel12"
        Me.ssLabel12.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel12.Size = New System.Drawing.Size(81, 28)
        Me.ssLabel12.Text = "ssLabel12"
        '
        'ssLabel13
        '
        Me.ssLabel13.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ssLabel13.Name = "ssLabel13"
        Me.ssLabel13.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ssLabel13.Size = New System.Drawing.Size(81, 28)
        Me.ssLabel13.Text = "ssLabel13"
        '
        'ssZoomHi
        '
        Me.ssZoomHi.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ssZoomHi.Name = "ssZoomHi"
        Me.ssZoomHi.Size = New System.Drawing.Size(70, 28)
        Me.ssZoomHi.Text = "ssZoomHi"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.tsSave, Me.ToolStripSeparator2, Me.tsSmall, Me.tsLarge, Me.ToolStripSeparator6, Me.tsSize, Me.tsLabel1, Me.tsTextBox1, Me.ToolStripSeparator5, Me.TsOriginal, Me.ToolStripSeparator3, Me.tsRight90, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.tsOnePoint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1051, 30)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 27)
        Me.tsSave.ToolTipText = "保存する"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'tsSmall
        '
        Me.tsSmall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSmall.Image = CType(resources.GetObject("tsSmall.Image"), System.Drawing.Image)
        Me.tsSmall.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSmall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSmall.Name = "tsSmall"
        Me.tsSmall.Size = New System.Drawing.Size(23, 27)
        '
        'tsLarge
        '
        Me.tsLarge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsLarge.Image = CType(resources.GetObject("tsLarge.Image"), System.Drawing.Image)
        Me.tsLarge.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsLarge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLarge.Name = "tsLarge"
        Me.tsLarge.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 30)
        '
        'tsSize
        '
        Me.tsSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSize.Image = CType(resources.GetObject("tsSize.Image"), System.Drawing.Image)
        Me.tsSize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSize.Name = "tsSize"
        Me.tsSize.Size = New System.Drawing.Size(23, 27)
        '
        'tsLabel1
        '
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(113, 27)
        Me.tsLabel1.Text = "長い方の辺のサイズ⇒"
        '
        'tsTextBox1
        '
        Me.tsTextBox1.AutoSize = False
        Me.tsTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tsTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsTextBox1.Margin = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsTextBox1.MaxLength = 4
        Me.tsTextBox1.Name = "tsTextBox1"
        Me.tsTextBox1.Size = New System.Drawing.Size(50, 20)
        Me.tsTextBox1.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 30)
        '
        'TsOriginal
        '
        Me.TsOriginal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsOriginal.Image = CType(resources.GetObject("TsOriginal.Image"), System.Drawing.Image)
        Me.TsOriginal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOriginal.Name = "TsOriginal"
        Me.TsOriginal.Size = New System.Drawing.Size(23, 27)
        Me.TsOriginal.ToolTipText = "原画に戻す"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 30)
        '
        'tsRight90
        '
        Me.tsRight90.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRight90.Image = CType(resources.GetObject("tsRight90.Image"), System.Drawing.Image)
        Me.tsRight90.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsRight90.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRight90.Name = "tsRight90"
        Me.tsRight90.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(70, 22)
        '
        'tsOnePoint
        '
        Me.tsOnePoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOnePoint.Image = CType(resources.GetObject("tsOnePoint.Image"), System.Drawing.Image)
        Me.tsOnePoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOnePoint.Name = "tsOnePoint"
        Me.tsOnePoint.Size = New System.Drawing.Size(23, 27)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1051, 502)
        Me.Panel2.TabIndex = 164
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox4.Location = New System.Drawing.Point(44, 18)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox4.Size = New System.Drawing.Size(256, 204)
        Me.PictureBox4.TabIndex = 17
        Me.PictureBox4.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmSizeChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1051, 592)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmSizeChange"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "サイズ変更＆回転"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel13 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSmall As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLarge As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSize As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsRight90 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsOriginal As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ssZoomHi As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsOnePoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents SsLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
