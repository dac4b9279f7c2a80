<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.endBtn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.kosinBtn = New System.Windows.Forms.Button()
        Me.Frame10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(76, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(20, 18)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "秒"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.Color.Transparent
        Me.Frame10.Controls.Add(Me.Combo1)
        Me.Frame10.Controls.Add(Me.Label17)
        Me.Frame10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(16, 18)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(145, 56)
        Me.Frame10.TabIndex = 7
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "スライドショーの間隔"
        Me.ToolTip1.SetToolTip(Me.Frame10, "スライドショーで写真を切り替える間隔を秒単位で指定する")
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(20, 24)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(53, 20)
        Me.Combo1.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Combo1, "スライドショーの間隔を秒数で指定します")
        '
        'endBtn
        '
        Me.endBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.endBtn.BackColor = System.Drawing.SystemColors.Control
        Me.endBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.endBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.endBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.endBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.endBtn.Image = CType(resources.GetObject("endBtn.Image"), System.Drawing.Image)
        Me.endBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.endBtn.Location = New System.Drawing.Point(150, 195)
        Me.endBtn.Name = "endBtn"
        Me.endBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.endBtn.Size = New System.Drawing.Size(106, 28)
        Me.endBtn.TabIndex = 4
        Me.endBtn.Text = "閉じる [Esc]"
        Me.endBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.endBtn, "ダイアログを閉じる")
        Me.endBtn.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(16, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 78)
        Me.GroupBox1.TabIndex = 369
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "オプション"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 47)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(183, 22)
        Me.CheckBox1.TabIndex = 369
        Me.CheckBox1.Text = "コメントをスライド表示する"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "コメントをスライド表示するか否かを指定する")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 22)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(243, 22)
        Me.CheckBox2.TabIndex = 368
        Me.CheckBox2.Text = "表示の際、フェードイン効果を適用する"
        Me.ToolTip1.SetToolTip(Me.CheckBox2, "フェードイン効果を伴って写真を表示するか否かを指定する")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'kosinBtn
        '
        Me.kosinBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.kosinBtn.BackColor = System.Drawing.SystemColors.Control
        Me.kosinBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.kosinBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.kosinBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.kosinBtn.Image = CType(resources.GetObject("kosinBtn.Image"), System.Drawing.Image)
        Me.kosinBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.kosinBtn.Location = New System.Drawing.Point(39, 195)
        Me.kosinBtn.Name = "kosinBtn"
        Me.kosinBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.kosinBtn.Size = New System.Drawing.Size(106, 28)
        Me.kosinBtn.TabIndex = 3
        Me.kosinBtn.Text = "保存"
        Me.kosinBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.kosinBtn, "設定内容を保存する")
        Me.kosinBtn.UseVisualStyleBackColor = False
        '
        'frmTool
        '
        Me.AcceptButton = Me.kosinBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.endBtn
        Me.ClientSize = New System.Drawing.Size(294, 241)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.endBtn)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.kosinBtn)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTool"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents endBtn As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As Windows.Forms.CheckBox
    Public WithEvents ToolTip1 As Windows.Forms.ToolTip
    Public WithEvents kosinBtn As Windows.Forms.Button
    Friend WithEvents CheckBox1 As Windows.Forms.CheckBox
End Class
