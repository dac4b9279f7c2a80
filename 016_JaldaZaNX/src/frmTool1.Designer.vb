<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool1
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool1))
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Radio1_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Radio3_3 = New System.Windows.Forms.RadioButton
        Me.Radio3_2 = New System.Windows.Forms.RadioButton
        Me.Radio3_0 = New System.Windows.Forms.RadioButton
        Me.Radio3_1 = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Radio1_0 = New System.Windows.Forms.RadioButton
        Me.tekiyoBtn = New System.Windows.Forms.Button
        Me.closeBtn = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(27, 128)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(207, 22)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.Text = "記念写真をサムネールで表示する"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "チェックしないと小さな緑色の四角形で表示する")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Radio1_1
        '
        Me.Radio1_1.AutoSize = True
        Me.Radio1_1.BackColor = System.Drawing.Color.Transparent
        Me.Radio1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio1_1.Location = New System.Drawing.Point(184, 18)
        Me.Radio1_1.Name = "Radio1_1"
        Me.Radio1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio1_1.Size = New System.Drawing.Size(86, 22)
        Me.Radio1_1.TabIndex = 8
        Me.Radio1_1.TabStop = True
        Me.Radio1_1.Text = "無効にする"
        Me.ToolTip1.SetToolTip(Me.Radio1_1, "改行コードを無視して表示する")
        Me.Radio1_1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Radio3_3)
        Me.GroupBox1.Controls.Add(Me.Radio3_2)
        Me.GroupBox1.Controls.Add(Me.Radio3_0)
        Me.GroupBox1.Controls.Add(Me.Radio3_1)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(324, 46)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "表示年数"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "表示する年数を指定する")
        '
        'Radio3_3
        '
        Me.Radio3_3.AutoSize = True
        Me.Radio3_3.BackColor = System.Drawing.Color.Transparent
        Me.Radio3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio3_3.Location = New System.Drawing.Point(246, 18)
        Me.Radio3_3.Name = "Radio3_3"
        Me.Radio3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio3_3.Size = New System.Drawing.Size(62, 22)
        Me.Radio3_3.TabIndex = 17
        Me.Radio3_3.TabStop = True
        Me.Radio3_3.Text = "５年間"
        Me.ToolTip1.SetToolTip(Me.Radio3_3, "５年間の日記を表示します")
        Me.Radio3_3.UseVisualStyleBackColor = False
        '
        'Radio3_2
        '
        Me.Radio3_2.AutoSize = True
        Me.Radio3_2.BackColor = System.Drawing.Color.Transparent
        Me.Radio3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio3_2.Location = New System.Drawing.Point(171, 18)
        Me.Radio3_2.Name = "Radio3_2"
        Me.Radio3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio3_2.Size = New System.Drawing.Size(62, 22)
        Me.Radio3_2.TabIndex = 16
        Me.Radio3_2.TabStop = True
        Me.Radio3_2.Text = "４年間"
        Me.ToolTip1.SetToolTip(Me.Radio3_2, "４年間の日記を表示します")
        Me.Radio3_2.UseVisualStyleBackColor = False
        '
        'Radio3_0
        '
        Me.Radio3_0.AutoSize = True
        Me.Radio3_0.BackColor = System.Drawing.Color.Transparent
        Me.Radio3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio3_0.Location = New System.Drawing.Point(18, 18)
        Me.Radio3_0.Name = "Radio3_0"
        Me.Radio3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio3_0.Size = New System.Drawing.Size(62, 22)
        Me.Radio3_0.TabIndex = 15
        Me.Radio3_0.TabStop = True
        Me.Radio3_0.Text = "２年間"
        Me.Radio3_0.UseVisualStyleBackColor = False
        '
        'Radio3_1
        '
        Me.Radio3_1.AutoSize = True
        Me.Radio3_1.BackColor = System.Drawing.Color.Transparent
        Me.Radio3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio3_1.Location = New System.Drawing.Point(95, 18)
        Me.Radio3_1.Name = "Radio3_1"
        Me.Radio3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio3_1.Size = New System.Drawing.Size(62, 22)
        Me.Radio3_1.TabIndex = 15
        Me.Radio3_1.TabStop = True
        Me.Radio3_1.Text = "３年間"
        Me.ToolTip1.SetToolTip(Me.Radio3_1, "３年間の日記を表示します")
        Me.Radio3_1.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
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
        Me.Radio1_0.Size = New System.Drawing.Size(86, 22)
        Me.Radio1_0.TabIndex = 4
        Me.Radio1_0.TabStop = True
        Me.Radio1_0.Text = "有効にする"
        Me.ToolTip1.SetToolTip(Me.Radio1_0, "入力した改行コードを有効にする")
        Me.Radio1_0.UseVisualStyleBackColor = False
        '
        'tekiyoBtn
        '
        Me.tekiyoBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tekiyoBtn.BackColor = System.Drawing.Color.Transparent
        Me.tekiyoBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tekiyoBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tekiyoBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tekiyoBtn.Image = CType(resources.GetObject("tekiyoBtn.Image"), System.Drawing.Image)
        Me.tekiyoBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tekiyoBtn.Location = New System.Drawing.Point(98, 187)
        Me.tekiyoBtn.Name = "tekiyoBtn"
        Me.tekiyoBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tekiyoBtn.Size = New System.Drawing.Size(108, 26)
        Me.tekiyoBtn.TabIndex = 19
        Me.tekiyoBtn.Text = "適用"
        Me.tekiyoBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.tekiyoBtn, "設定を適用する")
        Me.tekiyoBtn.UseVisualStyleBackColor = False
        '
        'closeBtn
        '
        Me.closeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeBtn.BackColor = System.Drawing.Color.Transparent
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.closeBtn.Image = CType(resources.GetObject("closeBtn.Image"), System.Drawing.Image)
        Me.closeBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.closeBtn.Location = New System.Drawing.Point(211, 187)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.closeBtn.Size = New System.Drawing.Size(116, 26)
        Me.closeBtn.TabIndex = 16
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.closeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.closeBtn, "ウィンドウを閉じる")
        Me.closeBtn.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Radio1_1)
        Me.Frame2.Controls.Add(Me.Radio1_0)
        Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 66)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(324, 46)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "改行コードの扱い"
        '
        'frmTool1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(346, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tekiyoBtn)
        Me.Controls.Add(Me.closeBtn)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTool1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Radio1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Radio3_3 As System.Windows.Forms.RadioButton
    Public WithEvents Radio3_2 As System.Windows.Forms.RadioButton
    Public WithEvents Radio3_1 As System.Windows.Forms.RadioButton
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents tekiyoBtn As System.Windows.Forms.Button
    Public WithEvents closeBtn As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Radio1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Radio3_0 As System.Windows.Forms.RadioButton
End Class
