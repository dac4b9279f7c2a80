<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp1))
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Image10 = New System.Windows.Forms.PictureBox()
        Me.Image11 = New System.Windows.Forms.PictureBox()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Image5
        '
        Me.Image5.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(79, 8)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(32, 32)
        Me.Image5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image5.TabIndex = 42
        Me.Image5.TabStop = False
        Me.Image5.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(374, 188)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Label2"
        '
        'Timer2
        '
        '
        'Image10
        '
        Me.Image10.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Image10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
        Me.Image10.Location = New System.Drawing.Point(117, 8)
        Me.Image10.Name = "Image10"
        Me.Image10.Size = New System.Drawing.Size(32, 32)
        Me.Image10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image10.TabIndex = 48
        Me.Image10.TabStop = False
        Me.Image10.Visible = False
        '
        'Image11
        '
        Me.Image11.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Image11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image11.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
        Me.Image11.Location = New System.Drawing.Point(41, 9)
        Me.Image11.Name = "Image11"
        Me.Image11.Size = New System.Drawing.Size(32, 32)
        Me.Image11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image11.TabIndex = 49
        Me.Image11.TabStop = False
        Me.Image11.Visible = False
        '
        'frmHelp1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.GreenYellow
        Me.ClientSize = New System.Drawing.Size(404, 292)
        Me.ControlBox = False
        Me.Controls.Add(Me.Image11)
        Me.Controls.Add(Me.Image10)
        Me.Controls.Add(Me.Image5)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp1"
        Me.ShowInTaskbar = False
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Image5 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents Image10 As System.Windows.Forms.PictureBox
    Public WithEvents Image11 As System.Windows.Forms.PictureBox
End Class
