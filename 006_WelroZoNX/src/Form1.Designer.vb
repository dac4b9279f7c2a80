<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsSheet = New System.Windows.Forms.ToolStripComboBox()
        Me.tsNewSheet = New System.Windows.Forms.ToolStripButton()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBack = New System.Windows.Forms.ToolStripButton()
        Me.tsPageLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tsNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsAreaLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tsArea = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsPageSet = New System.Windows.Forms.ToolStripButton()
        Me.tsTool = New System.Windows.Forms.ToolStripButton()
        Me.tsHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsClose = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSheet, Me.tsNewSheet, Me.tsSave, Me.ToolStripSeparator1, Me.tsBack, Me.tsPageLabel, Me.tsNext, Me.ToolStripSeparator2, Me.tsAreaLabel, Me.tsArea, Me.ToolStripSeparator3, Me.tsPreview, Me.tsPageSet, Me.tsTool, Me.tsHelp, Me.tsClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsSheet
        '
        Me.tsSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsSheet.Name = "tsSheet"
        Me.tsSheet.Size = New System.Drawing.Size(180, 25)
        Me.tsSheet.ToolTipText = "フレーズを記録するシートを選択する"
        '
        'tsNewSheet
        '
        Me.tsNewSheet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsNewSheet.Name = "tsNewSheet"
        Me.tsNewSheet.Text = "新規シート"
        Me.tsNewSheet.ToolTipText = "新しいシートを作る"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Text = "保存"
        Me.tsSave.ToolTipText = "フレーズを保存する"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsBack
        '
        Me.tsBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBack.Name = "tsBack"
        Me.tsBack.Text = "◀"
        Me.tsBack.ToolTipText = "前のページ"
        '
        'tsPageLabel
        '
        Me.tsPageLabel.Name = "tsPageLabel"
        Me.tsPageLabel.Text = ""
        '
        'tsNext
        '
        Me.tsNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsNext.Name = "tsNext"
        Me.tsNext.Text = "▶"
        Me.tsNext.ToolTipText = "次のページ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tsAreaLabel
        '
        Me.tsAreaLabel.Name = "tsAreaLabel"
        Me.tsAreaLabel.Text = "表示数"
        '
        'tsArea
        '
        Me.tsArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsArea.Name = "tsArea"
        Me.tsArea.Size = New System.Drawing.Size(50, 25)
        Me.tsArea.ToolTipText = "1ページに表示するフレーズの数"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'tsPreview
        '
        Me.tsPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsPreview.Name = "tsPreview"
        Me.tsPreview.Text = "印刷プレビュー"
        Me.tsPreview.ToolTipText = "シートのフレーズを印刷プレビューする"
        '
        'tsPageSet
        '
        Me.tsPageSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsPageSet.Name = "tsPageSet"
        Me.tsPageSet.Text = "ページ設定"
        '
        'tsTool
        '
        Me.tsTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTool.Name = "tsTool"
        Me.tsTool.Text = "設定"
        Me.tsTool.ToolTipText = "フォント、エディタの形式、マークの色を設定する"
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Text = "？"
        Me.tsHelp.ToolTipText = ""
        '
        'tsClose
        '
        Me.tsClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsClose.Name = "tsClose"
        Me.tsClose.Text = "閉じる"
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 514)
        Me.Panel2.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'ssLabel1
        '
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Text = ""
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "徒然マイフレーズ"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsSheet As ToolStripComboBox
    Friend WithEvents tsNewSheet As ToolStripButton
    Friend WithEvents tsSave As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsBack As ToolStripButton
    Friend WithEvents tsPageLabel As ToolStripLabel
    Friend WithEvents tsNext As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsAreaLabel As ToolStripLabel
    Friend WithEvents tsArea As ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsPreview As ToolStripButton
    Friend WithEvents tsPageSet As ToolStripButton
    Friend WithEvents tsTool As ToolStripButton
    Friend WithEvents tsHelp As ToolStripButton
    Friend WithEvents tsClose As ToolStripButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ssLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolTip1 As ToolTip
End Class
