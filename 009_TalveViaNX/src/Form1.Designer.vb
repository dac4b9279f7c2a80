<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsBunrui = New System.Windows.Forms.ToolStripButton()
        Me.tsCatMainte = New System.Windows.Forms.ToolStripButton()
        Me.tsExport = New System.Windows.Forms.ToolStripButton()
        Me.tsConfig = New System.Windows.Forms.ToolStripButton()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CatComboBox = New System.Windows.Forms.ComboBox()
        Me.InTextBox = New System.Windows.Forms.TextBox()
        Me.OutTextBox = New System.Windows.Forms.TextBox()
        Me.BikoTextBox = New System.Windows.Forms.TextBox()
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.UpdateBtn = New System.Windows.Forms.Button()
        Me.DeleteBtn = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBunrui, Me.tsCatMainte, Me.tsExport, Me.tsConfig, Me.tsExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(760, 25)
        '
        'tsBunrui
        '
        Me.tsBunrui.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBunrui.Name = "tsBunrui"
        Me.tsBunrui.Text = "入出金理由の変換"
        '
        'tsCatMainte
        '
        Me.tsCatMainte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsCatMainte.Name = "tsCatMainte"
        Me.tsCatMainte.Text = "分類のメンテナンス"
        '
        'tsExport
        '
        Me.tsExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsExport.Name = "tsExport"
        Me.tsExport.Text = "エクスポート"
        '
        'tsConfig
        '
        Me.tsConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsConfig.Name = "tsConfig"
        Me.tsConfig.Text = "環境設定"
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Text = "閉じる"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(740, 22)
        Me.Label1.Text = "Label1"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(10, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(740, 330)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 394)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(740, 20)
        Me.Label2.Text = "日付　　　　　　　科目－入出金理由　　　　　　　　収入　　　　　支出　　　　　摘要"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(10, 416)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 24)
        '
        'CatComboBox
        '
        Me.CatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CatComboBox.Location = New System.Drawing.Point(126, 416)
        Me.CatComboBox.Name = "CatComboBox"
        Me.CatComboBox.Size = New System.Drawing.Size(220, 24)
        '
        'InTextBox
        '
        Me.InTextBox.Location = New System.Drawing.Point(352, 416)
        Me.InTextBox.Name = "InTextBox"
        Me.InTextBox.Size = New System.Drawing.Size(80, 24)
        Me.InTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OutTextBox
        '
        Me.OutTextBox.Location = New System.Drawing.Point(438, 416)
        Me.OutTextBox.Name = "OutTextBox"
        Me.OutTextBox.Size = New System.Drawing.Size(80, 24)
        Me.OutTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BikoTextBox
        '
        Me.BikoTextBox.Location = New System.Drawing.Point(524, 416)
        Me.BikoTextBox.Name = "BikoTextBox"
        Me.BikoTextBox.Size = New System.Drawing.Size(226, 24)
        '
        'AddBtn
        '
        Me.AddBtn.Location = New System.Drawing.Point(470, 448)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(90, 28)
        Me.AddBtn.Text = "追加"
        '
        'UpdateBtn
        '
        Me.UpdateBtn.Location = New System.Drawing.Point(565, 448)
        Me.UpdateBtn.Name = "UpdateBtn"
        Me.UpdateBtn.Size = New System.Drawing.Size(90, 28)
        Me.UpdateBtn.Text = "更新"
        '
        'DeleteBtn
        '
        Me.DeleteBtn.Location = New System.Drawing.Point(660, 448)
        Me.DeleteBtn.Name = "DeleteBtn"
        Me.DeleteBtn.Size = New System.Drawing.Size(90, 28)
        Me.DeleteBtn.Text = "削除"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(760, 486)
        Me.Controls.Add(Me.DeleteBtn)
        Me.Controls.Add(Me.UpdateBtn)
        Me.Controls.Add(Me.AddBtn)
        Me.Controls.Add(Me.BikoTextBox)
        Me.Controls.Add(Me.OutTextBox)
        Me.Controls.Add(Me.InTextBox)
        Me.Controls.Add(Me.CatComboBox)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "徒然マネー"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBunrui As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCatMainte As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BikoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddBtn As System.Windows.Forms.Button
    Friend WithEvents UpdateBtn As System.Windows.Forms.Button
    Friend WithEvents DeleteBtn As System.Windows.Forms.Button
End Class
