<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeatherGraph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWeatherGraph))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsYYNext = New System.Windows.Forms.ToolStripButton()
        Me.TsMMNext = New System.Windows.Forms.ToolStripButton()
        Me.TsHome = New System.Windows.Forms.ToolStripButton()
        Me.TsMMBack = New System.Windows.Forms.ToolStripButton()
        Me.TsYYBack = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsGraphBarRed = New System.Windows.Forms.ToolStripButton()
        Me.TsGraphBarBlue = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.BasePanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.BasePanel.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsClose, Me.ToolStripSeparator1, Me.TsYYNext, Me.TsMMNext, Me.TsHome, Me.TsMMBack, Me.TsYYBack, Me.ToolStripSeparator5, Me.TsGraphBarRed, Me.TsGraphBarBlue, Me.ToolStripSeparator2, Me.TsPrint, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 580)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1090, 30)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Tag = "XYZ"
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsClose
        '
        Me.TsClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsClose.Image = CType(resources.GetObject("TsClose.Image"), System.Drawing.Image)
        Me.TsClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsClose.Margin = New System.Windows.Forms.Padding(0, 1, 40, 2)
        Me.TsClose.Name = "TsClose"
        Me.TsClose.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'TsYYNext
        '
        Me.TsYYNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsYYNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsYYNext.Image = CType(resources.GetObject("TsYYNext.Image"), System.Drawing.Image)
        Me.TsYYNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsYYNext.Name = "TsYYNext"
        Me.TsYYNext.Size = New System.Drawing.Size(23, 27)
        '
        'TsMMNext
        '
        Me.TsMMNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsMMNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsMMNext.Image = CType(resources.GetObject("TsMMNext.Image"), System.Drawing.Image)
        Me.TsMMNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsMMNext.Name = "TsMMNext"
        Me.TsMMNext.Size = New System.Drawing.Size(23, 27)
        '
        'TsHome
        '
        Me.TsHome.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsHome.Image = CType(resources.GetObject("TsHome.Image"), System.Drawing.Image)
        Me.TsHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsHome.Name = "TsHome"
        Me.TsHome.Size = New System.Drawing.Size(23, 27)
        '
        'TsMMBack
        '
        Me.TsMMBack.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsMMBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsMMBack.Image = CType(resources.GetObject("TsMMBack.Image"), System.Drawing.Image)
        Me.TsMMBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsMMBack.Name = "TsMMBack"
        Me.TsMMBack.Size = New System.Drawing.Size(23, 27)
        '
        'TsYYBack
        '
        Me.TsYYBack.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsYYBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsYYBack.Image = CType(resources.GetObject("TsYYBack.Image"), System.Drawing.Image)
        Me.TsYYBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsYYBack.Name = "TsYYBack"
        Me.TsYYBack.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 30)
        '
        'TsGraphBarRed
        '
        Me.TsGraphBarRed.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsGraphBarRed.Image = CType(resources.GetObject("TsGraphBarRed.Image"), System.Drawing.Image)
        Me.TsGraphBarRed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsGraphBarRed.Margin = New System.Windows.Forms.Padding(0, 1, 3, 2)
        Me.TsGraphBarRed.Name = "TsGraphBarRed"
        Me.TsGraphBarRed.Size = New System.Drawing.Size(51, 27)
        Me.TsGraphBarRed.Text = "最高"
        Me.TsGraphBarRed.ToolTipText = "最高気温を棒グラフで表示する"
        '
        'TsGraphBarBlue
        '
        Me.TsGraphBarBlue.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsGraphBarBlue.Image = CType(resources.GetObject("TsGraphBarBlue.Image"), System.Drawing.Image)
        Me.TsGraphBarBlue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsGraphBarBlue.Margin = New System.Windows.Forms.Padding(0, 1, 3, 2)
        Me.TsGraphBarBlue.Name = "TsGraphBarBlue"
        Me.TsGraphBarBlue.Size = New System.Drawing.Size(51, 27)
        Me.TsGraphBarBlue.Text = "最低"
        Me.TsGraphBarBlue.ToolTipText = "最低気温を棒グラフで表示する"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'TsPrint
        '
        Me.TsPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsPrint.Image = CType(resources.GetObject("TsPrint.Image"), System.Drawing.Image)
        Me.TsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsPrint.Margin = New System.Windows.Forms.Padding(0, 1, 3, 2)
        Me.TsPrint.Name = "TsPrint"
        Me.TsPrint.Size = New System.Drawing.Size(23, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(30, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(317, 27)
        Me.ToolStripLabel1.Text = "[Esc]閉じる [←]前月 [→]翌月 [↓]前年 [↑]翌年 [Home]今月"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Location = New System.Drawing.Point(12, 31)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1065, 532)
        Me.Panel3.TabIndex = 9
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PageSetupDialog1
        '
        '
        'BasePanel
        '
        Me.BasePanel.AutoScroll = True
        Me.BasePanel.BackColor = System.Drawing.Color.Transparent
        Me.BasePanel.Controls.Add(Me.Label2)
        Me.BasePanel.Controls.Add(Me.Label1)
        Me.BasePanel.Controls.Add(Me.Panel3)
        Me.BasePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasePanel.Location = New System.Drawing.Point(0, 0)
        Me.BasePanel.Name = "BasePanel"
        Me.BasePanel.Size = New System.Drawing.Size(1090, 580)
        Me.BasePanel.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 580)
        Me.Label1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(1088, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(2, 580)
        Me.Label2.TabIndex = 11
        '
        'frmWeatherGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1090, 610)
        Me.Controls.Add(Me.BasePanel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWeatherGraph"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "お天気ビューア（2）"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.BasePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TsClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsYYNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsYYBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMMNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMMBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TsHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BasePanel As System.Windows.Forms.Panel
    Friend WithEvents TsGraphBarRed As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsGraphBarBlue As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
