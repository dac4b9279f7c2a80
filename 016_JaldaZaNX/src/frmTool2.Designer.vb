<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool2))
        Me.Frame27 = New System.Windows.Forms.GroupBox()
        Me.Radio2_0 = New System.Windows.Forms.RadioButton()
        Me.Radio2_1 = New System.Windows.Forms.RadioButton()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Frame25 = New System.Windows.Forms.GroupBox()
        Me.Radio1_0 = New System.Windows.Forms.RadioButton()
        Me.Radio1_1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tekiyoBtn = New System.Windows.Forms.Button()
        Me.Frame27.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame27
        '
        Me.Frame27.BackColor = System.Drawing.Color.Transparent
        Me.Frame27.Controls.Add(Me.Radio2_0)
        Me.Frame27.Controls.Add(Me.Radio2_1)
        Me.Frame27.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame27.Location = New System.Drawing.Point(12, 68)
        Me.Frame27.Name = "Frame27"
        Me.Frame27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame27.Size = New System.Drawing.Size(234, 46)
        Me.Frame27.TabIndex = 25
        Me.Frame27.TabStop = False
        Me.Frame27.Text = "改行コードの扱い"
        '
        'Radio2_0
        '
        Me.Radio2_0.AutoSize = True
        Me.Radio2_0.BackColor = System.Drawing.Color.Transparent
        Me.Radio2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio2_0.Location = New System.Drawing.Point(20, 18)
        Me.Radio2_0.Name = "Radio2_0"
        Me.Radio2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio2_0.Size = New System.Drawing.Size(86, 22)
        Me.Radio2_0.TabIndex = 4
        Me.Radio2_0.TabStop = True
        Me.Radio2_0.Text = "有効にする"
        Me.ToolTip1.SetToolTip(Me.Radio2_0, "入力した改行コードを有効にする")
        Me.Radio2_0.UseVisualStyleBackColor = False
        '
        'Radio2_1
        '
        Me.Radio2_1.AutoSize = True
        Me.Radio2_1.BackColor = System.Drawing.Color.Transparent
        Me.Radio2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio2_1.Location = New System.Drawing.Point(134, 18)
        Me.Radio2_1.Name = "Radio2_1"
        Me.Radio2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio2_1.Size = New System.Drawing.Size(86, 22)
        Me.Radio2_1.TabIndex = 3
        Me.Radio2_1.TabStop = True
        Me.Radio2_1.Text = "無効にする"
        Me.ToolTip1.SetToolTip(Me.Radio2_1, "改行コードを無視する")
        Me.Radio2_1.UseVisualStyleBackColor = False
        '
        'closeBtn
        '
        Me.closeBtn.BackColor = System.Drawing.SystemColors.Control
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.closeBtn.Image = CType(resources.GetObject("closeBtn.Image"), System.Drawing.Image)
        Me.closeBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.closeBtn.Location = New System.Drawing.Point(129, 169)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.closeBtn.Size = New System.Drawing.Size(116, 26)
        Me.closeBtn.TabIndex = 24
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.closeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.closeBtn, "ウィンドうを閉じる")
        Me.closeBtn.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(17, 124)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(207, 22)
        Me.CheckBox1.TabIndex = 28
        Me.CheckBox1.Text = "記念写真をサムネールで表示する"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "チェックしないと小さな緑色の四角形で表示します")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Frame25
        '
        Me.Frame25.BackColor = System.Drawing.Color.Transparent
        Me.Frame25.Controls.Add(Me.Radio1_0)
        Me.Frame25.Controls.Add(Me.Radio1_1)
        Me.Frame25.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame25.Location = New System.Drawing.Point(12, 16)
        Me.Frame25.Name = "Frame25"
        Me.Frame25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame25.Size = New System.Drawing.Size(234, 46)
        Me.Frame25.TabIndex = 27
        Me.Frame25.TabStop = False
        Me.Frame25.Text = "週の先頭"
        Me.ToolTip1.SetToolTip(Me.Frame25, "週の先頭を日･月のいずれにするか指定する")
        '
        'Radio1_0
        '
        Me.Radio1_0.AutoSize = True
        Me.Radio1_0.BackColor = System.Drawing.Color.Transparent
        Me.Radio1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio1_0.Location = New System.Drawing.Point(20, 18)
        Me.Radio1_0.Name = "Radio1_0"
        Me.Radio1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio1_0.Size = New System.Drawing.Size(62, 22)
        Me.Radio1_0.TabIndex = 22
        Me.Radio1_0.TabStop = True
        Me.Radio1_0.Text = "日曜日"
        Me.ToolTip1.SetToolTip(Me.Radio1_0, "１週間を日曜日から始めます")
        Me.Radio1_0.UseVisualStyleBackColor = False
        '
        'Radio1_1
        '
        Me.Radio1_1.AutoSize = True
        Me.Radio1_1.BackColor = System.Drawing.Color.Transparent
        Me.Radio1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio1_1.Location = New System.Drawing.Point(134, 18)
        Me.Radio1_1.Name = "Radio1_1"
        Me.Radio1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio1_1.Size = New System.Drawing.Size(62, 22)
        Me.Radio1_1.TabIndex = 21
        Me.Radio1_1.TabStop = True
        Me.Radio1_1.Text = "月曜日"
        Me.ToolTip1.SetToolTip(Me.Radio1_1, "１週間を月曜日から始めます")
        Me.Radio1_1.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'tekiyoBtn
        '
        Me.tekiyoBtn.BackColor = System.Drawing.SystemColors.Control
        Me.tekiyoBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tekiyoBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tekiyoBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tekiyoBtn.Image = CType(resources.GetObject("tekiyoBtn.Image"), System.Drawing.Image)
        Me.tekiyoBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tekiyoBtn.Location = New System.Drawing.Point(15, 169)
        Me.tekiyoBtn.Name = "tekiyoBtn"
        Me.tekiyoBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tekiyoBtn.Size = New System.Drawing.Size(108, 26)
        Me.tekiyoBtn.TabIndex = 23
        Me.tekiyoBtn.Text = "適用"
        Me.tekiyoBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.tekiyoBtn, "設定を適用する")
        Me.tekiyoBtn.UseVisualStyleBackColor = False
        '
        'frmTool2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(260, 211)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Frame27)
        Me.Controls.Add(Me.closeBtn)
        Me.Controls.Add(Me.Frame25)
        Me.Controls.Add(Me.tekiyoBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTool2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Frame27.ResumeLayout(False)
        Me.Frame27.PerformLayout()
        Me.Frame25.ResumeLayout(False)
        Me.Frame25.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame27 As System.Windows.Forms.GroupBox
    Public WithEvents Radio2_0 As System.Windows.Forms.RadioButton
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Radio2_1 As System.Windows.Forms.RadioButton
    Public WithEvents closeBtn As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame25 As System.Windows.Forms.GroupBox
    Public WithEvents Radio1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Radio1_1 As System.Windows.Forms.RadioButton
    Public WithEvents tekiyoBtn As System.Windows.Forms.Button
End Class
