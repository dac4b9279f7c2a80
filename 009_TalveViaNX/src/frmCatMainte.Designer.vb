<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatMainte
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
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.AddOyaBtn = New System.Windows.Forms.Button()
        Me.AddKoBtn = New System.Windows.Forms.Button()
        Me.RenameBtn = New System.Windows.Forms.Button()
        Me.DeleteBtn = New System.Windows.Forms.Button()
        Me.CloseBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(10, 10)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(250, 330)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(270, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.Text = "科目・入出金理由の名前"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(270, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 24)
        '
        'AddOyaBtn
        '
        Me.AddOyaBtn.Location = New System.Drawing.Point(270, 66)
        Me.AddOyaBtn.Name = "AddOyaBtn"
        Me.AddOyaBtn.Size = New System.Drawing.Size(200, 28)
        Me.AddOyaBtn.Text = "科目を追加"
        '
        'AddKoBtn
        '
        Me.AddKoBtn.Location = New System.Drawing.Point(270, 100)
        Me.AddKoBtn.Name = "AddKoBtn"
        Me.AddKoBtn.Size = New System.Drawing.Size(200, 28)
        Me.AddKoBtn.Text = "選択した科目に入出金理由を追加"
        '
        'RenameBtn
        '
        Me.RenameBtn.Location = New System.Drawing.Point(270, 134)
        Me.RenameBtn.Name = "RenameBtn"
        Me.RenameBtn.Size = New System.Drawing.Size(200, 28)
        Me.RenameBtn.Text = "選択した分類の名前を変更"
        '
        'DeleteBtn
        '
        Me.DeleteBtn.Location = New System.Drawing.Point(270, 168)
        Me.DeleteBtn.Name = "DeleteBtn"
        Me.DeleteBtn.Size = New System.Drawing.Size(200, 28)
        Me.DeleteBtn.Text = "選択した分類を削除"
        '
        'CloseBtn
        '
        Me.CloseBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseBtn.Location = New System.Drawing.Point(380, 312)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(90, 28)
        Me.CloseBtn.Text = "閉じる"
        '
        'frmCatMainte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.CloseBtn
        Me.ClientSize = New System.Drawing.Size(480, 350)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.DeleteBtn)
        Me.Controls.Add(Me.RenameBtn)
        Me.Controls.Add(Me.AddKoBtn)
        Me.Controls.Add(Me.AddOyaBtn)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCatMainte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "分類のメンテナンス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents AddOyaBtn As System.Windows.Forms.Button
    Friend WithEvents AddKoBtn As System.Windows.Forms.Button
    Friend WithEvents RenameBtn As System.Windows.Forms.Button
    Friend WithEvents DeleteBtn As System.Windows.Forms.Button
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
End Class
