<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOneTouchFont
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOneTouchFont))
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.ComboBox1_0 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2_0 = New System.Windows.Forms.ComboBox()
        Me.IBtn_0 = New System.Windows.Forms.Button()
        Me.BBtn_0 = New System.Windows.Forms.Button()
        Me.UBtn_0 = New System.Windows.Forms.Button()
        Me.XBtn_0 = New System.Windows.Forms.Button()
        Me.ColorBtn_0 = New System.Windows.Forms.Button()
        Me.LinkLabel1_0 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1_0 = New System.Windows.Forms.GroupBox()
        Me.Label3_0 = New System.Windows.Forms.Label()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ExitBtn = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1_0.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1_0
        '
        Me.Label1_0.AutoSize = True
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Location = New System.Drawing.Point(398, 34)
        Me.Label1_0.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(82, 15)
        Me.Label1_0.TabIndex = 0
        Me.Label1_0.Text = "徒然Diary.NX"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox1_0
        '
        Me.ComboBox1_0.FormattingEnabled = True
        Me.ComboBox1_0.Location = New System.Drawing.Point(23, 28)
        Me.ComboBox1_0.Name = "ComboBox1_0"
        Me.ComboBox1_0.Size = New System.Drawing.Size(114, 23)
        Me.ComboBox1_0.TabIndex = 1
        '
        'ComboBox2_0
        '
        Me.ComboBox2_0.FormattingEnabled = True
        Me.ComboBox2_0.Location = New System.Drawing.Point(138, 28)
        Me.ComboBox2_0.Name = "ComboBox2_0"
        Me.ComboBox2_0.Size = New System.Drawing.Size(40, 23)
        Me.ComboBox2_0.TabIndex = 2
        '
        'IBtn_0
        '
        Me.IBtn_0.BackColor = System.Drawing.Color.White
        Me.IBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IBtn_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.IBtn_0.FlatAppearance.BorderSize = 2
        Me.IBtn_0.Image = CType(resources.GetObject("IBtn_0.Image"), System.Drawing.Image)
        Me.IBtn_0.Location = New System.Drawing.Point(200, 28)
        Me.IBtn_0.Name = "IBtn_0"
        Me.IBtn_0.Size = New System.Drawing.Size(24, 23)
        Me.IBtn_0.TabIndex = 4
        Me.IBtn_0.UseVisualStyleBackColor = False
        '
        'BBtn_0
        '
        Me.BBtn_0.BackColor = System.Drawing.Color.White
        Me.BBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BBtn_0.FlatAppearance.BorderColor = System.Drawing.Color.Orange
        Me.BBtn_0.Image = CType(resources.GetObject("BBtn_0.Image"), System.Drawing.Image)
        Me.BBtn_0.Location = New System.Drawing.Point(178, 28)
        Me.BBtn_0.Name = "BBtn_0"
        Me.BBtn_0.Size = New System.Drawing.Size(24, 23)
        Me.BBtn_0.TabIndex = 3
        Me.BBtn_0.UseVisualStyleBackColor = False
        '
        'UBtn_0
        '
        Me.UBtn_0.BackColor = System.Drawing.Color.White
        Me.UBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBtn_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.UBtn_0.FlatAppearance.BorderSize = 2
        Me.UBtn_0.Image = CType(resources.GetObject("UBtn_0.Image"), System.Drawing.Image)
        Me.UBtn_0.Location = New System.Drawing.Point(222, 28)
        Me.UBtn_0.Name = "UBtn_0"
        Me.UBtn_0.Size = New System.Drawing.Size(24, 23)
        Me.UBtn_0.TabIndex = 5
        Me.UBtn_0.UseVisualStyleBackColor = False
        '
        'XBtn_0
        '
        Me.XBtn_0.BackColor = System.Drawing.Color.White
        Me.XBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.XBtn_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.XBtn_0.FlatAppearance.BorderSize = 2
        Me.XBtn_0.Image = CType(resources.GetObject("XBtn_0.Image"), System.Drawing.Image)
        Me.XBtn_0.Location = New System.Drawing.Point(244, 28)
        Me.XBtn_0.Name = "XBtn_0"
        Me.XBtn_0.Size = New System.Drawing.Size(24, 23)
        Me.XBtn_0.TabIndex = 6
        Me.XBtn_0.UseVisualStyleBackColor = False
        '
        'ColorBtn_0
        '
        Me.ColorBtn_0.BackColor = System.Drawing.Color.Black
        Me.ColorBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorBtn_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.ColorBtn_0.FlatAppearance.BorderSize = 2
        Me.ColorBtn_0.Location = New System.Drawing.Point(267, 28)
        Me.ColorBtn_0.Margin = New System.Windows.Forms.Padding(0)
        Me.ColorBtn_0.Name = "ColorBtn_0"
        Me.ColorBtn_0.Size = New System.Drawing.Size(24, 23)
        Me.ColorBtn_0.TabIndex = 7
        Me.ColorBtn_0.UseVisualStyleBackColor = False
        '
        'LinkLabel1_0
        '
        Me.LinkLabel1_0.AutoSize = True
        Me.LinkLabel1_0.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1_0.Font = New System.Drawing.Font("Meiryo UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel1_0.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1_0.Location = New System.Drawing.Point(24, 55)
        Me.LinkLabel1_0.Name = "LinkLabel1_0"
        Me.LinkLabel1_0.Size = New System.Drawing.Size(93, 12)
        Me.LinkLabel1_0.TabIndex = 9
        Me.LinkLabel1_0.TabStop = True
        Me.LinkLabel1_0.Text = "デフォルトのフォントに戻す"
        '
        'GroupBox1_0
        '
        Me.GroupBox1_0.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1_0.Controls.Add(Me.Label3_0)
        Me.GroupBox1_0.Controls.Add(Me.Label2_0)
        Me.GroupBox1_0.Controls.Add(Me.Label1_0)
        Me.GroupBox1_0.Controls.Add(Me.LinkLabel1_0)
        Me.GroupBox1_0.Controls.Add(Me.ComboBox1_0)
        Me.GroupBox1_0.Controls.Add(Me.ComboBox2_0)
        Me.GroupBox1_0.Controls.Add(Me.ColorBtn_0)
        Me.GroupBox1_0.Controls.Add(Me.BBtn_0)
        Me.GroupBox1_0.Controls.Add(Me.XBtn_0)
        Me.GroupBox1_0.Controls.Add(Me.IBtn_0)
        Me.GroupBox1_0.Controls.Add(Me.UBtn_0)
        Me.GroupBox1_0.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox1_0.Name = "GroupBox1_0"
        Me.GroupBox1_0.Size = New System.Drawing.Size(632, 76)
        Me.GroupBox1_0.TabIndex = 10
        Me.GroupBox1_0.TabStop = False
        Me.GroupBox1_0.Text = "組み合わせフォント（1）"
        '
        'Label3_0
        '
        Me.Label3_0.BackColor = System.Drawing.Color.Gray
        Me.Label3_0.Location = New System.Drawing.Point(299, 55)
        Me.Label3_0.Name = "Label3_0"
        Me.Label3_0.Size = New System.Drawing.Size(185, 1)
        Me.Label3_0.TabIndex = 11
        '
        'Label2_0
        '
        Me.Label2_0.AutoSize = True
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.Location = New System.Drawing.Point(299, 33)
        Me.Label2_0.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.Size = New System.Drawing.Size(98, 15)
        Me.Label2_0.TabIndex = 10
        Me.Label2_0.Text = "徒然Diary.NX ➡"
        Me.Label2_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(524, 36)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "このウィンドウでは最大3種類の組み合わせフォントを登録することができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "組み合わせフォントは、トピックス、本文、徒然ボード、文字列テンプレートで利用でき" &
    "ます。"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(554, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 81)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'ExitBtn
        '
        Me.ExitBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExitBtn.Image = CType(resources.GetObject("ExitBtn.Image"), System.Drawing.Image)
        Me.ExitBtn.Location = New System.Drawing.Point(501, 15)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.Size = New System.Drawing.Size(110, 28)
        Me.ExitBtn.TabIndex = 8
        Me.ExitBtn.Text = "閉じる [Esc]"
        Me.ExitBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExitBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ExitBtn, "ウィンドうを閉じる")
        Me.ExitBtn.UseVisualStyleBackColor = True
        '
        'SaveBtn
        '
        Me.SaveBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveBtn.Image = CType(resources.GetObject("SaveBtn.Image"), System.Drawing.Image)
        Me.SaveBtn.Location = New System.Drawing.Point(385, 15)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(110, 28)
        Me.SaveBtn.TabIndex = 8
        Me.SaveBtn.Text = "登録"
        Me.SaveBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.SaveBtn, "登録してウィンドうを閉じる")
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 92)
        Me.Panel1.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ExitBtn)
        Me.Panel2.Controls.Add(Me.SaveBtn)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 341)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(656, 60)
        Me.Panel2.TabIndex = 13
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmOneTouchFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(656, 401)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1_0)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOneTouchFont"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "組み合わせフォントの登録"
        Me.GroupBox1_0.ResumeLayout(False)
        Me.GroupBox1_0.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1_0 As Label
    Friend WithEvents ComboBox1_0 As ComboBox
    Friend WithEvents ComboBox2_0 As ComboBox
    Friend WithEvents BBtn_0 As Button
    Friend WithEvents IBtn_0 As Button
    Friend WithEvents UBtn_0 As Button
    Friend WithEvents XBtn_0 As Button
    Friend WithEvents ColorBtn_0 As Button
    Friend WithEvents LinkLabel1_0 As LinkLabel
    Friend WithEvents GroupBox1_0 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2_0 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ExitBtn As Button
    Friend WithEvents SaveBtn As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label3_0 As Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
