<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderTextBox = New System.Windows.Forms.TextBox()
        Me.FolderBtn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.FontBtn = New System.Windows.Forms.Button()
        Me.SortCheck = New System.Windows.Forms.CheckBox()
        Me.ExpandCheck = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabCombo = New System.Windows.Forms.ComboBox()
        Me.TabStopCheck = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EditorCombo = New System.Windows.Forms.ComboBox()
        Me.CtrlCharCheck = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PositionCombo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LineSpaceUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LineSpaceAutoCheck = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AutoSaveUpDown = New System.Windows.Forms.NumericUpDown()
        Me.StartUpCheck = New System.Windows.Forms.CheckBox()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        CType(Me.LineSpaceUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoSaveUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "メモフォルダ"
        '
        'FolderTextBox
        '
        Me.FolderTextBox.Location = New System.Drawing.Point(120, 12)
        Me.FolderTextBox.Name = "FolderTextBox"
        Me.FolderTextBox.Size = New System.Drawing.Size(280, 19)
        Me.FolderTextBox.TabIndex = 0
        '
        'FolderBtn
        '
        Me.FolderBtn.Location = New System.Drawing.Point(408, 10)
        Me.FolderBtn.Name = "FolderBtn"
        Me.FolderBtn.Size = New System.Drawing.Size(56, 23)
        Me.FolderBtn.TabIndex = 1
        Me.FolderBtn.Text = "参照..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "メモのフォント"
        '
        'FontLabel
        '
        Me.FontLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FontLabel.Location = New System.Drawing.Point(120, 44)
        Me.FontLabel.Name = "FontLabel"
        Me.FontLabel.Size = New System.Drawing.Size(280, 21)
        '
        'FontBtn
        '
        Me.FontBtn.Location = New System.Drawing.Point(408, 42)
        Me.FontBtn.Name = "FontBtn"
        Me.FontBtn.Size = New System.Drawing.Size(56, 23)
        Me.FontBtn.TabIndex = 2
        Me.FontBtn.Text = "変更..."
        '
        'SortCheck
        '
        Me.SortCheck.AutoSize = True
        Me.SortCheck.Location = New System.Drawing.Point(18, 78)
        Me.SortCheck.Name = "SortCheck"
        Me.SortCheck.TabIndex = 3
        Me.SortCheck.Text = "フォルダとメモを名前順に並べる"
        '
        'ExpandCheck
        '
        Me.ExpandCheck.AutoSize = True
        Me.ExpandCheck.Location = New System.Drawing.Point(18, 102)
        Me.ExpandCheck.Name = "ExpandCheck"
        Me.ExpandCheck.TabIndex = 4
        Me.ExpandCheck.Text = "起動時にすべてのフォルダを開く"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "タブの幅"
        '
        'TabCombo
        '
        Me.TabCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TabCombo.Items.AddRange(New Object() {"半角4文字", "半角6文字", "半角8文字"})
        Me.TabCombo.Location = New System.Drawing.Point(120, 128)
        Me.TabCombo.Name = "TabCombo"
        Me.TabCombo.Size = New System.Drawing.Size(120, 20)
        Me.TabCombo.TabIndex = 5
        '
        'TabStopCheck
        '
        Me.TabStopCheck.AutoSize = True
        Me.TabStopCheck.Location = New System.Drawing.Point(256, 130)
        Me.TabStopCheck.Name = "TabStopCheck"
        Me.TabStopCheck.TabIndex = 6
        Me.TabStopCheck.Text = "Tabキーでタブを入力する"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "エディタで開く形式"
        '
        'EditorCombo
        '
        Me.EditorCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EditorCombo.Items.AddRange(New Object() {"テキスト（.txt）", "リッチテキスト（.rtf）"})
        Me.EditorCombo.Location = New System.Drawing.Point(120, 158)
        Me.EditorCombo.Name = "EditorCombo"
        Me.EditorCombo.Size = New System.Drawing.Size(160, 20)
        Me.EditorCombo.TabIndex = 7
        '
        'CtrlCharCheck
        '
        Me.CtrlCharCheck.AutoSize = True
        Me.CtrlCharCheck.Location = New System.Drawing.Point(18, 190)
        Me.CtrlCharCheck.Name = "CtrlCharCheck"
        Me.CtrlCharCheck.TabIndex = 8
        Me.CtrlCharCheck.Text = "改行・タブ・スペースの記号を表示する"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "開いた時のカーソル"
        '
        'PositionCombo
        '
        Me.PositionCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PositionCombo.Items.AddRange(New Object() {"メモの末尾", "メモの先頭"})
        Me.PositionCombo.Location = New System.Drawing.Point(120, 216)
        Me.PositionCombo.Name = "PositionCombo"
        Me.PositionCombo.Size = New System.Drawing.Size(120, 20)
        Me.PositionCombo.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "行間"
        '
        'LineSpaceUpDown
        '
        Me.LineSpaceUpDown.Location = New System.Drawing.Point(120, 246)
        Me.LineSpaceUpDown.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.LineSpaceUpDown.Name = "LineSpaceUpDown"
        Me.LineSpaceUpDown.Size = New System.Drawing.Size(60, 19)
        Me.LineSpaceUpDown.TabIndex = 10
        '
        'LineSpaceAutoCheck
        '
        Me.LineSpaceAutoCheck.AutoSize = True
        Me.LineSpaceAutoCheck.Location = New System.Drawing.Point(196, 248)
        Me.LineSpaceAutoCheck.Name = "LineSpaceAutoCheck"
        Me.LineSpaceAutoCheck.TabIndex = 11
        Me.LineSpaceAutoCheck.Text = "メモを開く時に行間をそろえる"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "自動保存（分）"
        '
        'AutoSaveUpDown
        '
        Me.AutoSaveUpDown.Location = New System.Drawing.Point(120, 276)
        Me.AutoSaveUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.AutoSaveUpDown.Name = "AutoSaveUpDown"
        Me.AutoSaveUpDown.Size = New System.Drawing.Size(60, 19)
        Me.AutoSaveUpDown.TabIndex = 12
        '
        'StartUpCheck
        '
        Me.StartUpCheck.AutoSize = True
        Me.StartUpCheck.Location = New System.Drawing.Point(18, 308)
        Me.StartUpCheck.Name = "StartUpCheck"
        Me.StartUpCheck.TabIndex = 13
        Me.StartUpCheck.Text = "徒然Diaryの起動時に徒然メモも起動する"
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(296, 340)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(80, 26)
        Me.OkBtn.TabIndex = 14
        Me.OkBtn.Text = "OK"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(384, 340)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(80, 26)
        Me.CancelBtn.TabIndex = 15
        Me.CancelBtn.Text = "キャンセル"
        '
        'Form2
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(480, 380)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.FolderTextBox, Me.FolderBtn, Me.Label2, Me.FontLabel, Me.FontBtn, Me.SortCheck, Me.ExpandCheck, Me.Label3, Me.TabCombo, Me.TabStopCheck, Me.Label4, Me.EditorCombo, Me.CtrlCharCheck, Me.Label5, Me.PositionCombo, Me.Label6, Me.LineSpaceUpDown, Me.LineSpaceAutoCheck, Me.Label7, Me.AutoSaveUpDown, Me.StartUpCheck, Me.OkBtn, Me.CancelBtn})
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "徒然メモの設定"
        CType(Me.LineSpaceUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoSaveUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderBtn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents FontBtn As System.Windows.Forms.Button
    Friend WithEvents SortCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExpandCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TabStopCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EditorCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CtrlCharCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PositionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LineSpaceUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LineSpaceAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AutoSaveUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartUpCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
