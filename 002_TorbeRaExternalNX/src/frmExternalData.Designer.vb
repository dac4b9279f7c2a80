<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExternalData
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.selBtn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.inputBtn = New System.Windows.Forms.Button()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "外部の日記データ（1日1ファイル）を取り込みます"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.TextBox1)
        Me.Frame2.Controls.Add(Me.selBtn)
        Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame2.Location = New System.Drawing.Point(20, 44)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(516, 70)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "取り込み元フォルダ"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 28)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(420, 25)
        Me.TextBox1.TabIndex = 2
        '
        'selBtn
        '
        Me.selBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.selBtn.Location = New System.Drawing.Point(446, 27)
        Me.selBtn.Name = "selBtn"
        Me.selBtn.Size = New System.Drawing.Size(56, 27)
        Me.selBtn.TabIndex = 3
        Me.selBtn.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.selBtn, "日記データが入っているフォルダを選択する")
        Me.selBtn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(516, 74)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "（1）ファイル名の先頭の8桁の数字（yyyyMMdd）がその日記の日付になります。テキスト（.txt）とリッチテキスト（.rtf）を取り込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（2）データは1ページ目に取り込まれます。1ページ目に日記が登録済みの場合、そこに追加登録されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（3）2ページ目以降に日記が存在する場合、それらはそのまま残ります。"
        '
        'HelpBtn
        '
        Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn.Location = New System.Drawing.Point(266, 206)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(28, 28)
        Me.HelpBtn.TabIndex = 7
        Me.HelpBtn.TabStop = False
        Me.HelpBtn.Text = "?"
        Me.ToolTip1.SetToolTip(Me.HelpBtn, "操作説明書を開く")
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'inputBtn
        '
        Me.inputBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.inputBtn.Location = New System.Drawing.Point(316, 206)
        Me.inputBtn.Name = "inputBtn"
        Me.inputBtn.Size = New System.Drawing.Size(108, 28)
        Me.inputBtn.TabIndex = 5
        Me.inputBtn.Text = "取り込み"
        Me.ToolTip1.SetToolTip(Me.inputBtn, "外部データを取り込む")
        Me.inputBtn.UseVisualStyleBackColor = True
        '
        'closeBtn
        '
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Location = New System.Drawing.Point(428, 206)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.Size = New System.Drawing.Size(108, 28)
        Me.closeBtn.TabIndex = 6
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.ToolTip1.SetToolTip(Me.closeBtn, "ウィンドウを閉じる")
        Me.closeBtn.UseVisualStyleBackColor = True
        '
        'frmExternalData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(556, 246)
        Me.Controls.Add(Me.closeBtn)
        Me.Controls.Add(Me.inputBtn)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExternalData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "外部の日記データの取り込み"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents Frame2 As GroupBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents selBtn As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents HelpBtn As Button
    Friend WithEvents inputBtn As Button
    Friend WithEvents closeBtn As Button
End Class
