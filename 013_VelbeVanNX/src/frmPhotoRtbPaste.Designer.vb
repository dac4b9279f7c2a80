<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotoRtbPaste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhotoRtbPaste))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LargeButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MiddleButton = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.SmallButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsOriginal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsTo90 = New System.Windows.Forms.ToolStripButton()
        Me.TsTrimming = New System.Windows.Forms.ToolStripButton()
        Me.TsBrightDark = New System.Windows.Forms.ToolStripButton()
        Me.TsLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LargeButton)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.MiddleButton)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.SmallButton)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(781, 374)
        Me.Panel1.TabIndex = 12
        Me.Panel1.TabStop = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 7, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(526, 27)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "必要に応じて写真を加工した後、写真のサイズを指定するボタンをクリックして下さい"
        '
        'LargeButton
        '
        Me.LargeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LargeButton.Image = CType(resources.GetObject("LargeButton.Image"), System.Drawing.Image)
        Me.LargeButton.Location = New System.Drawing.Point(371, 308)
        Me.LargeButton.Name = "LargeButton"
        Me.LargeButton.Size = New System.Drawing.Size(110, 28)
        Me.LargeButton.TabIndex = 17
        Me.LargeButton.Text = "大サイズで貼付"
        Me.LargeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LargeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.LargeButton, "カーソル位置に大サイズで添付する")
        Me.LargeButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox1.Location = New System.Drawing.Point(27, 149)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(69, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'MiddleButton
        '
        Me.MiddleButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MiddleButton.Image = CType(resources.GetObject("MiddleButton.Image"), System.Drawing.Image)
        Me.MiddleButton.Location = New System.Drawing.Point(159, 309)
        Me.MiddleButton.Name = "MiddleButton"
        Me.MiddleButton.Size = New System.Drawing.Size(110, 28)
        Me.MiddleButton.TabIndex = 17
        Me.MiddleButton.Text = "中サイズで貼付"
        Me.MiddleButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MiddleButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.MiddleButton, "カーソル位置に中サイズで添付する")
        Me.MiddleButton.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox3.Location = New System.Drawing.Point(339, 76)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox3.Size = New System.Drawing.Size(175, 203)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox2.Location = New System.Drawing.Point(137, 108)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox2.Size = New System.Drawing.Size(132, 171)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'SmallButton
        '
        Me.SmallButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmallButton.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SmallButton.Image = CType(resources.GetObject("SmallButton.Image"), System.Drawing.Image)
        Me.SmallButton.Location = New System.Drawing.Point(9, 310)
        Me.SmallButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SmallButton.Name = "SmallButton"
        Me.SmallButton.Size = New System.Drawing.Size(110, 28)
        Me.SmallButton.TabIndex = 17
        Me.SmallButton.Text = "小サイズ"
        Me.SmallButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SmallButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.SmallButton, "カーソル位置に小サイズで添付する")
        Me.SmallButton.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsExit, Me.ToolStripSeparator1, Me.TsOriginal, Me.ToolStripSeparator2, Me.TsTo90, Me.TsTrimming, Me.TsBrightDark, Me.TsLabel1, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 344)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(781, 30)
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
        Me.TsExit.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'TsOriginal
        '
        Me.TsOriginal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsOriginal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsOriginal.Image = CType(resources.GetObject("TsOriginal.Image"), System.Drawing.Image)
        Me.TsOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOriginal.Name = "TsOriginal"
        Me.TsOriginal.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'TsTo90
        '
        Me.TsTo90.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTo90.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTo90.Image = CType(resources.GetObject("TsTo90.Image"), System.Drawing.Image)
        Me.TsTo90.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTo90.Name = "TsTo90"
        Me.TsTo90.Size = New System.Drawing.Size(23, 27)
        '
        'TsTrimming
        '
        Me.TsTrimming.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsTrimming.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTrimming.Image = CType(resources.GetObject("TsTrimming.Image"), System.Drawing.Image)
        Me.TsTrimming.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTrimming.Name = "TsTrimming"
        Me.TsTrimming.Size = New System.Drawing.Size(23, 27)
        Me.TsTrimming.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TsBrightDark
        '
        Me.TsBrightDark.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBrightDark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBrightDark.Image = CType(resources.GetObject("TsBrightDark.Image"), System.Drawing.Image)
        Me.TsBrightDark.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBrightDark.Name = "TsBrightDark"
        Me.TsBrightDark.Size = New System.Drawing.Size(23, 27)
        '
        'TsLabel1
        '
        Me.TsLabel1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLabel1.Name = "TsLabel1"
        Me.TsLabel1.Size = New System.Drawing.Size(0, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(30, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(66, 27)
        Me.ToolStripLabel1.Text = "[Esc]閉じる"
        '
        'frmPhotoRtbPaste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(781, 374)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmPhotoRtbPaste"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents SmallButton As System.Windows.Forms.Button
    Friend WithEvents MiddleButton As System.Windows.Forms.Button
    Friend WithEvents LargeButton As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsOriginal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsTo90 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsTrimming As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBrightDark As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
