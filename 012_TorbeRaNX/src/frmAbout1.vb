' Shows license and payment text in two labels on a rounded, themed form placed at a caller-chosen
' position, with a toolbar to close the form or copy that text. A caller must set LocationXLink
' and LocationYLink before the form loads, because Load reads the two fields once to set Location;
' if unset, both stay 0. Toolbar items get balloon tooltips from the mouse-enter and mouse-move
' handlers, which switch item tooltips off and back on.
Imports TRZR_ClassLibrary
Namespace TorbeRa.NX
Public Class frmAbout1
    Private LocationX As Integer
    Private LocationY As Integer

    ''' <summary>
    ''' Write-only, and the value is read only in Load, so setting it after the form has loaded does
    ''' not move the form.
    ''' </summary>
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal value As Integer)
            LocationX = value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal value As Integer)
            LocationY = value
        End Set
    End Property

    Private Sub frmAbout1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.BackColor = BaseLightColor
        Label1.Text = "【ライセンスについて】" & vbCrLf &
                      "徒然Diary.NXはシェアウェアです｡" & vbCrLf &
                      "継続利用される場合はベクターのシェアレジサービスによりライセンスを取得して下さい。 " & vbCrLf &
                      "シェアレジを利用されない場合は作者宛に直接お申し込みいただくこともできます。" & vbCrLf &
                      "ライセンスの適用範囲はパソコン１台とし、パソコン１台につき１個のライセンスが必要です。"
        Label2.Text = "【お支払いについて】" & vbCrLf &
                      "シェアレジサービスをご利用いただく場合はベクター宛にお支払い下さい。" & vbCrLf &
                      "シェアレジを利用されない場合は作者の銀行口座､又はゆうちょ銀行口座にお振込みいただくことができます。 " & vbCrLf &
                      "     ◆ 振込金額　　　　　１，２００円（税込み）" & vbCrLf &
                      "     ◆ 銀行口座　　　　　サンプル銀行 中央支店 普通 0000000 山田太郎（ヤマダタロウ）" & vbCrLf &
                      "     ◆ ゆうちょ銀行口座　00000-00000000 山田太郎" & vbCrLf &
                      vbCrLf &
                      "お振込みいただきましたら次の事項をメールで作者までご連絡下さい。（author@mail.example）" & vbCrLf &
                      "　①ソフト名　②振込金額　③金融機関　④振込者名　⑤振込日" & vbCrLf &
                      "入金を確認後すみやかに返信メールにてライセンスキーをお送り致します。 " & vbCrLf &
                      "尚､振込手数料は各自のご負担とさせていただきたくお願い致します。"

        CornerRoundSub(Me)
        ' Uses the fields captured by the Link properties; for example, values 100 and 200 place
        ' the top-left corner at (100, 200).
        Me.Location = New System.Drawing.Point(LocationX, LocationY)

        Dim DM = New DarkMode()
        ' Passes the DarkMode value, this form and three colors to ControlDarkMode.
        DM.ControlDarkMode(DarkMode, Me, BaseMiddleColor2, BaseMiddleColor2, BaseLightColor)
    End Sub
    Private Sub frmAbout1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Label1.Select()
    End Sub

    Private Sub frmAbout1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsCopy.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStrip1_MouseLeave(sender As Object, e As EventArgs) Handles tsExit.MouseLeave, tsCopy.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim tsb As String
        tsb = e.ClickedItem.Name
        ' Matches on the item Name, so renaming tsExit or tsCopy in the designer silently drops
        ' its action.
        Select Case tsb
            Case "tsExit"
                Me.Close()
            Case "tsCopy"
                ' Joins both labels with a blank line between them; True keeps the data on the
                ' clipboard after the application exits.
                Clipboard.SetDataObject(Label1.Text & vbCrLf & vbCrLf & Label2.Text, True)
                MsgBox("このダイアログの内容をクリップボードにコピーしました", MsgBoxStyle.Information, "徒然Diary.NX")
        End Select
    End Sub
    Private Sub ToolStrip1_MouseEnter_ToolTip(sender As Object, e As EventArgs) Handles tsExit.MouseEnter, tsCopy.MouseEnter
        ' Item tooltips are turned off so that only the balloon on the strip shows the hovered
        ' item's ToolTipText, read late-bound from sender.
        ToolStrip1.ShowItemToolTips = False
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.IsBalloon = True
        ToolTip1.SetToolTip(Me.ToolStrip1, sender.tooltiptext)
    End Sub
    Private Sub ToolStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles ToolStrip1.MouseMove
        ' Moving over the strip turns item tooltips back on and clears the balloon text, undoing
        ' the enter handler.
        Me.ToolStrip1.ShowItemToolTips = True
        Me.ToolTip1.SetToolTip(sender, "")
    End Sub
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' Forces every balloon to 500 by 50 pixels whatever the length of its text.
        e.ToolTipSize = New Size(500, 50)
    End Sub
End Class
End Namespace
