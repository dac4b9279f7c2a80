' Shows a modal dialog asking whether to restart after a setting change, then hands the answer
' back to the caller. The constructor stores the dark-mode flag and the Riyu code and calls
' ShowDialog itself, so `New` blocks until the dialog closes. Load applies the colours, clips the
' window to rounded corners and builds the message from Riyu. Each button sets Result and closes
' the dialog. The caller reads ArgResult after `New` returns.
Namespace TorbeRa.NX
Public Class frmRestart

    Private CurDarkMode As Boolean
    Private Riyu As Integer

    ''' <summary>
    ''' Stays False unless the restart button is clicked, so closing the window any other way reads
    ''' as "do not restart".
    ''' </summary>
    Private Result As Boolean

    '=======================================================
    'プロパティ設定
    '=======================================================
    ''' <summary>
    ''' プロパティ設定
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property ArgResult() As Boolean
        Get
            Return Result
        End Get
    End Property


    '=======================================================
    'コンストラクタ
    '=======================================================
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="ArgDarkMode"></param>
    ''' <param name="ArgRiyu"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ArgDarkMode As Boolean, ByVal ArgRiyu As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        CurDarkMode = ArgDarkMode
        ' Both fields must be set before the next line, because Load runs inside ShowDialog and
        ' reads them.
        Riyu = ArgRiyu

        ' Blocks until Close is called, so the constructor returns only once Result is final.
        ShowDialog()

    End Sub


    '=======================================================
    '再起動確認画面ロード時
    '=======================================================
    ''' <summary>
    '再起動確認画面ロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRestart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim clsDarkMode As New TALNOREL_ClassLibrary.DarkMode

        clsDarkMode.ControlDarkMode(CurDarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)

        Dim gPath As New System.Drawing.Drawing2D.GraphicsPath
        gPath.StartFigure()
        ' Each arc adds one rounded corner, and CloseFigure joins them with straight edges. For a
        ' 400x200 form, the top-right arc box starts at x=380 and the bottom-right box is 24x24 at
        ' (376,176).
        gPath.AddArc(New System.Drawing.Rectangle(0, 0, 20, 20), 180, 90)
        gPath.AddArc(New System.Drawing.Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
        gPath.AddArc(New System.Drawing.Rectangle(Me.Width - 20 - 4, Me.Height - 20 - 4, 24, 24), 0, 90)
        gPath.AddArc(New System.Drawing.Rectangle(0, Me.Height - 20, 24, 20), 90, 90)
        gPath.CloseFigure()
        Dim rgn As New System.Drawing.Region(gPath)
        Me.Region = rgn
        rgn.Dispose()
        gPath.Dispose()

        '画面表示タイトルを表示
        Select Case Riyu
            ' Riyu 1 is a colour-mode switch. CurDarkMode is the newly chosen mode, so True
            ' selects the light-to-dark message.
            Case 1
                '色モードの場合
                If CurDarkMode = True Then
                    Label1.Text = "ライトモードから疑似ダークモードへの切り替えが選択されましたので、操作を続ける場合は再起動が必要です。" & vbNewLine
                Else
                    Label1.Text = "疑似ダークモードからライトモードへの切り替えが選択されましたので、操作を続ける場合は再起動が必要です。" & vbNewLine
                End If
            Case 2
                Label1.Text = "アソートエリアの設定が変更されましたので、操作を続ける場合は再起動が必要です。" & vbNewLine
            ' For any other Riyu the reason line is cleared, so only the instruction lines below
            ' are shown.
            Case Else
                Label1.Text = ""
        End Select
        ' Appends to the reason text chosen above.
        Label1.Text += "下のボタンで再起動するかしないかを選択して下さい。" & vbNewLine
        Label1.Text += "「再起動する」の場合は、即、終了し、続いて再起動します。" & vbNewLine
        Label1.Text += "「再起動しない」の場合は、即、終了しますが、再起動はしません。"

    End Sub


    '=======================================================
    'このフォームのグラデーション描画
    '=======================================================
    ''' <summary>
    ''' このフォームのグラデーション描画
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRestart_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim clsGradation As New TALNOREL_ClassLibrary.Gradation

        ' Runs on every repaint, so the gradient is redrawn whenever the form is invalidated.
        clsGradation.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 1)

    End Sub


    '=======================================================
    '再起動確認画面を表示する時
    '=======================================================
    ''' <summary>
    ''' 再起動確認画面を表示する時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRestart_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        '初期フォーカスをラベルに設定
        Label1.Focus()

    End Sub


    '=======================================================
    '再起動しないボタンクリック時
    '=======================================================
    ''' <summary>
    ''' 再起動しないボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Result = False
        Me.Close()
    End Sub

    '=======================================================
    '再起動するボタンクリック時
    '=======================================================
    ''' <summary>
    '再起動するボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Read by the caller through ArgResult once the dialog has closed.
        Result = True
        Me.Close()
    End Sub

End Class
End Namespace
