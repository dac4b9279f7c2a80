<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchView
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchView))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsYYYYMM = New System.Windows.Forms.ToolStripComboBox()
        Me.tsPosSet = New System.Windows.Forms.ToolStripComboBox()
        Me.TsLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TsNextY5 = New System.Windows.Forms.ToolStripButton()
        Me.TsNextY = New System.Windows.Forms.ToolStripButton()
        Me.TsNextM = New System.Windows.Forms.ToolStripButton()
        Me.TsToday = New System.Windows.Forms.ToolStripButton()
        Me.TsBackM = New System.Windows.Forms.ToolStripButton()
        Me.TsBackY = New System.Windows.Forms.ToolStripButton()
        Me.TsBackY5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewEx1 = New JaldaZa.NX.DataGridViewEx()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataGridViewEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsExit
        '
        Me.tsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 33)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsExit, Me.ToolStripSeparator1, Me.tsYYYYMM, Me.ToolStripSeparator2, Me.tsPosSet, Me.TsLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 533)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 60, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1156, 36)
        Me.ToolStrip1.TabIndex = 127
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(317, 36)
        Me.ToolStripLabel1.Text = "[Esc]閉じる [←]前月 [→]翌月 [↓]前年 [↑]翌年 [Home]当月"
        '
        'tsYYYYMM
        '
        Me.tsYYYYMM.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsYYYYMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsYYYYMM.DropDownWidth = 80
        Me.tsYYYYMM.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsYYYYMM.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsYYYYMM.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tsYYYYMM.Name = "tsYYYYMM"
        Me.tsYYYYMM.Size = New System.Drawing.Size(80, 36)
        '
        'tsPosSet
        '
        Me.tsPosSet.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsPosSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsPosSet.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsPosSet.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsPosSet.Items.AddRange(New Object() {"先頭に位置付ける", "最後尾に位置付ける"})
        Me.tsPosSet.Margin = New System.Windows.Forms.Padding(1, 0, 5, 0)
        Me.tsPosSet.Name = "tsPosSet"
        Me.tsPosSet.Size = New System.Drawing.Size(140, 36)
        '
        'TsLabel3
        '
        Me.TsLabel3.Margin = New System.Windows.Forms.Padding(50, 1, 0, 0)
        Me.TsLabel3.Name = "TsLabel3"
        Me.TsLabel3.Size = New System.Drawing.Size(51, 35)
        Me.TsLabel3.Text = "TsLabel3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 24)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(790, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(344, 18)
        Me.Label2.TabIndex = 129
        Me.Label2.Text = "※見出しの端をドラッグすると列幅を変更することができます"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(488, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 80)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "読み込み中です"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsNextY5, Me.TsNextY, Me.TsNextM, Me.TsToday, Me.TsBackM, Me.TsBackY, Me.TsBackY5})
        Me.ToolStrip2.Location = New System.Drawing.Point(434, 507)
        Me.ToolStrip2.Margin = New System.Windows.Forms.Padding(30, 0, 30, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(234, 25)
        Me.ToolStrip2.TabIndex = 132
        '
        'TsNextY5
        '
        Me.TsNextY5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsNextY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNextY5.Image = CType(resources.GetObject("TsNextY5.Image"), System.Drawing.Image)
        Me.TsNextY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNextY5.Name = "TsNextY5"
        Me.TsNextY5.Size = New System.Drawing.Size(23, 22)
        '
        'TsNextY
        '
        Me.TsNextY.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsNextY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNextY.Image = CType(resources.GetObject("TsNextY.Image"), System.Drawing.Image)
        Me.TsNextY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNextY.Name = "TsNextY"
        Me.TsNextY.Size = New System.Drawing.Size(23, 22)
        Me.TsNextY.ToolTipText = "翌年に進む"
        '
        'TsNextM
        '
        Me.TsNextM.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsNextM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNextM.Image = CType(resources.GetObject("TsNextM.Image"), System.Drawing.Image)
        Me.TsNextM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNextM.Name = "TsNextM"
        Me.TsNextM.Size = New System.Drawing.Size(23, 22)
        Me.TsNextM.ToolTipText = "翌月に進む"
        '
        'TsToday
        '
        Me.TsToday.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsToday.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsToday.Image = CType(resources.GetObject("TsToday.Image"), System.Drawing.Image)
        Me.TsToday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsToday.Name = "TsToday"
        Me.TsToday.Size = New System.Drawing.Size(23, 22)
        Me.TsToday.ToolTipText = "当日に戻る"
        '
        'TsBackM
        '
        Me.TsBackM.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBackM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBackM.Image = CType(resources.GetObject("TsBackM.Image"), System.Drawing.Image)
        Me.TsBackM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBackM.Name = "TsBackM"
        Me.TsBackM.Size = New System.Drawing.Size(23, 22)
        Me.TsBackM.ToolTipText = "前月に戻る"
        '
        'TsBackY
        '
        Me.TsBackY.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBackY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBackY.Image = CType(resources.GetObject("TsBackY.Image"), System.Drawing.Image)
        Me.TsBackY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBackY.Name = "TsBackY"
        Me.TsBackY.Size = New System.Drawing.Size(23, 22)
        Me.TsBackY.ToolTipText = "前年に戻る"
        '
        'TsBackY5
        '
        Me.TsBackY5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsBackY5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBackY5.Image = CType(resources.GetObject("TsBackY5.Image"), System.Drawing.Image)
        Me.TsBackY5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBackY5.Name = "TsBackY5"
        Me.TsBackY5.Size = New System.Drawing.Size(23, 22)
        Me.TsBackY5.ToolTipText = "5年前に戻る"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ShowAlways = True
        '
        'ToolTip2
        '
        '
        'DataGridViewEx1
        '
        Me.DataGridViewEx1.AllowUserToAddRows = False
        Me.DataGridViewEx1.AllowUserToDeleteRows = False
        Me.DataGridViewEx1.AllowUserToOrderColumns = True
        Me.DataGridViewEx1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridViewEx1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewEx1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ButtonShadow
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewEx1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewEx1.EnableHeadersVisualStyles = False
        Me.DataGridViewEx1.Location = New System.Drawing.Point(8, 37)
        Me.DataGridViewEx1.MultiSelect = False
        Me.DataGridViewEx1.Name = "DataGridViewEx1"
        Me.DataGridViewEx1.ReadOnly = True
        Me.DataGridViewEx1.RowHeadersVisible = False
        Me.DataGridViewEx1.RowTemplate.Height = 21
        Me.DataGridViewEx1.Size = New System.Drawing.Size(1140, 468)
        Me.DataGridViewEx1.TabIndex = 130
        '
        'Column10
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column10.HeaderText = "日付"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 80
        '
        'Column11
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column11.HeaderText = "Column11"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column12.HeaderText = "Column12"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column13.HeaderText = "Column13"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column14.HeaderText = "Column14"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'Column15
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column15.HeaderText = "Column15"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column16.HeaderText = "Column16"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Column17
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column17.HeaderText = "Column17"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'Column18
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column18.HeaderText = "Column18"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'frmBatchView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1156, 569)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataGridViewEx1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmBatchView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "バッチビューア"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataGridViewEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsExit As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label1 As Label
    Friend WithEvents tsYYYYMM As ToolStripComboBox
    Friend WithEvents tsPosSet As ToolStripComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents TsLabel3 As ToolStripLabel
    Public WithEvents DataGridViewEx1 As DataGridViewEx
    Public WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Label3 As Label
    Public WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents TsNextY5 As ToolStripButton
    Friend WithEvents TsNextY As ToolStripButton
    Friend WithEvents TsNextM As ToolStripButton
    Friend WithEvents TsToday As ToolStripButton
    Friend WithEvents TsBackM As ToolStripButton
    Friend WithEvents TsBackY As ToolStripButton
    Friend WithEvents TsBackY5 As ToolStripButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolTip2 As ToolTip
End Class
