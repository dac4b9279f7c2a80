<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOP3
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
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.inputBtn = New System.Windows.Forms.Button()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ServerText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PortText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UserText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PassText = New System.Windows.Forms.TextBox()
        Me.DeleteCheck = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Frame2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'closeBtn
        '
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.Location = New System.Drawing.Point(437, 11)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.Size = New System.Drawing.Size(108, 28)
        Me.closeBtn.TabIndex = 11
        Me.closeBtn.Text = "閉じる [Esc]"
        Me.ToolTip1.SetToolTip(Me.closeBtn, "ウィンドウを閉じる")
        Me.closeBtn.UseVisualStyleBackColor = True
        '
        'inputBtn
        '
        Me.inputBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.inputBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inputBtn.Location = New System.Drawing.Point(326, 11)
        Me.inputBtn.Name = "inputBtn"
        Me.inputBtn.Size = New System.Drawing.Size(108, 28)
        Me.inputBtn.TabIndex = 10
        Me.inputBtn.Text = "取り込み"
        Me.ToolTip1.SetToolTip(Me.inputBtn, "メールを日記に取り込む")
        Me.inputBtn.UseVisualStyleBackColor = True
        '
        'HelpBtn
        '
        Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpBtn.Location = New System.Drawing.Point(279, 11)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(28, 28)
        Me.HelpBtn.TabIndex = 12
        Me.HelpBtn.TabStop = False
        Me.HelpBtn.Text = "?"
        Me.ToolTip1.SetToolTip(Me.HelpBtn, "操作説明書を開く")
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(291, 18)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "eメールで送った日記を取り込みます"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.ServerText)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.PortText)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.UserText)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.PassText)
        Me.Frame2.Controls.Add(Me.DeleteCheck)
        Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame2.Location = New System.Drawing.Point(28, 60)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(516, 130)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "受信メールサーバー（POP3）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "サーバー名"
        '
        'ServerText
        '
        Me.ServerText.Location = New System.Drawing.Point(110, 25)
        Me.ServerText.Name = "ServerText"
        Me.ServerText.Size = New System.Drawing.Size(240, 25)
        Me.ServerText.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(370, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "ポート"
        '
        'PortText
        '
        Me.PortText.Location = New System.Drawing.Point(420, 25)
        Me.PortText.Name = "PortText"
        Me.PortText.Size = New System.Drawing.Size(70, 25)
        Me.PortText.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "ユーザー名"
        '
        'UserText
        '
        Me.UserText.Location = New System.Drawing.Point(110, 57)
        Me.UserText.Name = "UserText"
        Me.UserText.Size = New System.Drawing.Size(240, 25)
        Me.UserText.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "パスワード"
        '
        'PassText
        '
        Me.PassText.Location = New System.Drawing.Point(110, 89)
        Me.PassText.Name = "PassText"
        Me.PassText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassText.Size = New System.Drawing.Size(240, 25)
        Me.PassText.TabIndex = 4
        '
        'DeleteCheck
        '
        Me.DeleteCheck.AutoSize = True
        Me.DeleteCheck.Location = New System.Drawing.Point(370, 91)
        Me.DeleteCheck.Name = "DeleteCheck"
        Me.DeleteCheck.TabIndex = 5
        Me.DeleteCheck.Text = "取り込み後に削除"
        Me.ToolTip1.SetToolTip(Me.DeleteCheck, "取り込んだメールをサーバーから削除する")
        Me.DeleteCheck.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(502, 60)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "（1）メールは送信日の日記の1ページ目に、件名と本文が取り込まれます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（2）1ページ目に日記が登録済みの場合、そこに追加登録されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（3）2ページ目以降に日記が存在する場合、それらはそのまま残ります。"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.HelpBtn)
        Me.Panel2.Controls.Add(Me.inputBtn)
        Me.Panel2.Controls.Add(Me.closeBtn)
        Me.Panel2.Location = New System.Drawing.Point(0, 266)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(566, 52)
        Me.Panel2.TabIndex = 58
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(566, 50)
        Me.Panel1.TabIndex = 59
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Frame2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(32, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(568, 320)
        Me.Panel3.TabIndex = 60
        '
        'frmPOP3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPOP3"
        Me.ShowInTaskbar = False
        Me.Text = "eメールからの取り込み"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents Frame2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ServerText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PortText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents UserText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents PassText As TextBox
    Friend WithEvents DeleteCheck As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents closeBtn As Button
    Friend WithEvents inputBtn As Button
    Friend WithEvents HelpBtn As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
End Class
