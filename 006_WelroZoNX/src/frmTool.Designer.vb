<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool))
        Me.Radio2_0 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Radio2_1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fontBtn1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.tekiyoBtn = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.colorBtn = New System.Windows.Forms.Button()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Radio2_0
        '
        Me.Radio2_0.AutoSize = True
        Me.Radio2_0.BackColor = System.Drawing.Color.Transparent
        Me.Radio2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio2_0.Location = New System.Drawing.Point(24, 20)
        Me.Radio2_0.Name = "Radio2_0"
        Me.Radio2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio2_0.Size = New System.Drawing.Size(122, 22)
        Me.Radio2_0.TabIndex = 26
        Me.Radio2_0.TabStop = True
        Me.Radio2_0.Text = "プレーンテキスト"
        Me.ToolTip1.SetToolTip(Me.Radio2_0, "プレーンテキストを扱うエディタを利用する")
        Me.Radio2_0.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(52, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 18)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "例："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Radio2_1
        '
        Me.Radio2_1.AutoSize = True
        Me.Radio2_1.BackColor = System.Drawing.Color.Transparent
        Me.Radio2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Radio2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Radio2_1.Location = New System.Drawing.Point(156, 19)
        Me.Radio2_1.Name = "Radio2_1"
        Me.Radio2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Radio2_1.Size = New System.Drawing.Size(110, 22)
        Me.Radio2_1.TabIndex = 27
        Me.Radio2_1.TabStop = True
        Me.Radio2_1.Text = "リッチテキスト"
        Me.ToolTip1.SetToolTip(Me.Radio2_1, "リッチテキストを扱うエディタを利用する")
        Me.Radio2_1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(84, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 18)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "徒然MyPhrase.NX"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'fontBtn1
        '
        Me.fontBtn1.BackColor = System.Drawing.Color.Transparent
        Me.fontBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.fontBtn1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fontBtn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fontBtn1.Location = New System.Drawing.Point(261, 23)
        Me.fontBtn1.Name = "fontBtn1"
        Me.fontBtn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fontBtn1.Size = New System.Drawing.Size(48, 24)
        Me.fontBtn1.TabIndex = 93
        Me.fontBtn1.Text = "選択"
        Me.fontBtn1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(184, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(44, 18)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "サイズ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 18)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "フォント名"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(79, 24)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 94
        Me.TextBox1.Text = "TextBox1"
        Me.ToolTip1.SetToolTip(Me.TextBox1, "デフォルトのフォント名を指定します")
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(228, 25)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 95
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox2, "デフォルトのフォントサイズを指定します")
        '
        'tekiyoBtn
        '
        Me.tekiyoBtn.BackColor = System.Drawing.Color.Transparent
        Me.tekiyoBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tekiyoBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tekiyoBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tekiyoBtn.Image = CType(resources.GetObject("tekiyoBtn.Image"), System.Drawing.Image)
        Me.tekiyoBtn.Location = New System.Drawing.Point(97, 252)
        Me.tekiyoBtn.Name = "tekiyoBtn"
        Me.tekiyoBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tekiyoBtn.Size = New System.Drawing.Size(116, 28)
        Me.tekiyoBtn.TabIndex = 100
        Me.tekiyoBtn.Text = "適用"
        Me.tekiyoBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tekiyoBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.tekiyoBtn, "設定を適用してウィンドウを閉じる")
        Me.tekiyoBtn.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(16, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 22)
        Me.Label8.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.Label8, "リーダで扱うテキストにつけるマークの色を指定する")
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Radio2_1)
        Me.GroupBox4.Controls.Add(Me.Radio2_0)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox4.Location = New System.Drawing.Point(11, 108)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(328, 52)
        Me.GroupBox4.TabIndex = 102
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "エディタの形式"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "いずれのエディタで開くか指定する")
        '
        'colorBtn
        '
        Me.colorBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.colorBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colorBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.colorBtn.Location = New System.Drawing.Point(60, 20)
        Me.colorBtn.Name = "colorBtn"
        Me.colorBtn.Size = New System.Drawing.Size(48, 24)
        Me.colorBtn.TabIndex = 96
        Me.colorBtn.Text = "選択"
        '
        'closeBtn
        '
        Me.closeBtn.BackColor = System.Drawing.Color.Transparent
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.closeBtn.Image = CType(resources.GetObject("closeBtn.Image"), System.Drawing.Image)
        Me.closeBtn.Location = New System.Drawing.Point(216, 252)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.closeBtn.Size = New System.Drawing.Size(116, 28)
        Me.closeBtn.TabIndex = 99
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.closeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.closeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.closeBtn, "ウィンドウを閉じる")
        Me.closeBtn.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.colorBtn)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox2.Location = New System.Drawing.Point(11, 164)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(327, 52)
        Me.GroupBox2.TabIndex = 104
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "マークの色"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "リーダ機能の対象とするマークの色を指定する")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(111, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 17)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "※ﾏｰｸするとﾘｰﾀﾞ機能で閲覧できます"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.fontBtn1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox3.Location = New System.Drawing.Point(11, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(328, 80)
        Me.GroupBox3.TabIndex = 101
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "入力域のフォント（デフォルト値）"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "入力域のデフォルトのフォントを指定する")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(350, 292)
        Me.ControlBox = False
        Me.Controls.Add(Me.tekiyoBtn)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.closeBtn)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTool"
        Me.ShowInTaskbar = False
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Radio2_0 As RadioButton
    Friend WithEvents Label5 As Label
    Public WithEvents Radio2_1 As RadioButton
    Friend WithEvents Label6 As Label
    Public WithEvents fontBtn1 As Button
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents TextBox1 As TextBox
    Public WithEvents TextBox2 As TextBox
    Public WithEvents tekiyoBtn As Button
    Friend WithEvents Label8 As Label
    Public WithEvents GroupBox4 As GroupBox
    Friend WithEvents colorBtn As Button
    Public WithEvents closeBtn As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Public WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
End Class
