<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MiddleButton = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LargeButton = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.SmallButton = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsOriginal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsTo90 = New System.Windows.Forms.ToolStripButton()
        Me.TsTrimming = New System.Windows.Forms.ToolStripButton()
        Me.TsBrightDark = New System.Windows.Forms.ToolStripButton()
        Me.TsLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SsLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.SmallButton)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(18, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(114, 350)
        Me.Panel1.TabIndex = 12
        Me.Panel1.TabStop = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox1.Location = New System.Drawing.Point(22, 70)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(69, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.MiddleButton)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(146, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(150, 350)
        Me.Panel2.TabIndex = 12
        Me.Panel2.TabStop = True
        '
        'MiddleButton
        '
        Me.MiddleButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MiddleButton.Image = CType(resources.GetObject("MiddleButton.Image"), System.Drawing.Image)
        Me.MiddleButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MiddleButton.Location = New System.Drawing.Point(21, 291)
        Me.MiddleButton.Name = "MiddleButton"
        Me.MiddleButton.Size = New System.Drawing.Size(110, 28)
        Me.MiddleButton.TabIndex = 17
        Me.MiddleButton.Text = "中サイズで貼付"
        Me.MiddleButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MiddleButton.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox2.Location = New System.Drawing.Point(12, 48)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox2.Size = New System.Drawing.Size(132, 171)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.LargeButton)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel3.Location = New System.Drawing.Point(308, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(250, 350)
        Me.Panel3.TabIndex = 12
        Me.Panel3.TabStop = True
        '
        'LargeButton
        '
        Me.LargeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LargeButton.Image = CType(resources.GetObject("LargeButton.Image"), System.Drawing.Image)
        Me.LargeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LargeButton.Location = New System.Drawing.Point(68, 313)
        Me.LargeButton.Name = "LargeButton"
        Me.LargeButton.Size = New System.Drawing.Size(110, 28)
        Me.LargeButton.TabIndex = 17
        Me.LargeButton.Text = "大サイズで貼付"
        Me.LargeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LargeButton.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox3.Location = New System.Drawing.Point(36, 37)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox3.Size = New System.Drawing.Size(175, 203)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'SmallButton
        '
        Me.SmallButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmallButton.Image = CType(resources.GetObject("SmallButton.Image"), System.Drawing.Image)
        Me.SmallButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SmallButton.Location = New System.Drawing.Point(1, 290)
        Me.SmallButton.Name = "SmallButton"
        Me.SmallButton.Size = New System.Drawing.Size(110, 28)
        Me.SmallButton.TabIndex = 17
        Me.SmallButton.Text = "小サイズで貼付"
        Me.SmallButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SmallButton.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsExit, Me.ToolStripSeparator1, Me.TsOriginal, Me.ToolStripSeparator2, Me.TsTo90, Me.TsTrimming, Me.TsBrightDark, Me.TsLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 390)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(576, 28)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsExit
        '
        Me.TsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsExit.Image = CType(resources.GetObject("TsExit.Image"), System.Drawing.Image)
        Me.TsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsExit.Name = "TsExit"
        Me.TsExit.Size = New System.Drawing.Size(23, 25)
        Me.TsExit.Text = "ToolStripButton1"
        Me.TsExit.ToolTipText = "このウィンドウを閉じる"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'TsOriginal
        '
        Me.TsOriginal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsOriginal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsOriginal.Image = CType(resources.GetObject("TsOriginal.Image"), System.Drawing.Image)
        Me.TsOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOriginal.Name = "TsOriginal"
        Me.TsOriginal.Size = New System.Drawing.Size(23, 25)
        Me.TsOriginal.Text = "ToolStripButton2"
        Me.TsOriginal.ToolTipText = "最初の写真に戻す"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'TsTo90
        '
        Me.TsTo90.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTo90.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTo90.Image = CType(resources.GetObject("TsTo90.Image"), System.Drawing.Image)
        Me.TsTo90.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTo90.Name = "TsTo90"
        Me.TsTo90.Size = New System.Drawing.Size(23, 25)
        Me.TsTo90.Text = "ToolStripButton3"
        Me.TsTo90.ToolTipText = "時計回りに90度回転する"
        '
        'TsTrimming
        '
        Me.TsTrimming.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTrimming.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTrimming.Image = CType(resources.GetObject("TsTrimming.Image"), System.Drawing.Image)
        Me.TsTrimming.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTrimming.Name = "TsTrimming"
        Me.TsTrimming.Size = New System.Drawing.Size(23, 25)
        Me.TsTrimming.Text = "ToolStripButton4"
        Me.TsTrimming.ToolTipText = "トリミング用ウィンドウを開く"
        '
        'TsBrightDark
        '
        Me.TsBrightDark.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBrightDark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBrightDark.Image = CType(resources.GetObject("TsBrightDark.Image"), System.Drawing.Image)
        Me.TsBrightDark.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBrightDark.Name = "TsBrightDark"
        Me.TsBrightDark.Size = New System.Drawing.Size(23, 25)
        Me.TsBrightDark.Text = "ToolStripButton5"
        Me.TsBrightDark.ToolTipText = "画質を調整するウィンドウを開く"
        '
        'TsLabel1
        '
        Me.TsLabel1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLabel1.Name = "TsLabel1"
        Me.TsLabel1.Size = New System.Drawing.Size(0, 25)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SsLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(576, 28)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SsLabel1
        '
        Me.SsLabel1.BackColor = System.Drawing.Color.Transparent
        Me.SsLabel1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SsLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.SsLabel1.Name = "SsLabel1"
        Me.SsLabel1.Size = New System.Drawing.Size(360, 23)
        Me.SsLabel1.Text = "必要に応じて写真を加工した後、写真のサイズを指定すると入力域に貼り付きます"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(576, 418)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "入力域に貼り付ける写真の加工"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PictureBox1 As PictureBox
    Public WithEvents Panel1 As Panel
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents Panel2 As Panel
    Public WithEvents PictureBox2 As PictureBox
    Public WithEvents Panel3 As Panel
    Public WithEvents PictureBox3 As PictureBox
    Friend WithEvents SmallButton As Button
    Friend WithEvents MiddleButton As Button
    Friend WithEvents LargeButton As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TsExit As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TsOriginal As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TsTo90 As ToolStripButton
    Friend WithEvents TsTrimming As ToolStripButton
    Friend WithEvents TsBrightDark As ToolStripButton
    Friend WithEvents TsLabel1 As ToolStripLabel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SsLabel1 As ToolStripStatusLabel
End Class
