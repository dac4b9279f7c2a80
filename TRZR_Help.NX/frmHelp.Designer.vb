<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Me.rtbPage = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'rtbPage
        '
        Me.rtbPage.BackColor = System.Drawing.Color.White
        Me.rtbPage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbPage.Name = "rtbPage"
        Me.rtbPage.ReadOnly = True
        Me.rtbPage.TabIndex = 0
        Me.rtbPage.Text = ""
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.rtbPage)
        Me.Name = "frmHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ヘルプ"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rtbPage As System.Windows.Forms.RichTextBox
End Class
