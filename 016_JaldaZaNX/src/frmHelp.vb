''' <summary>
''' A popup help window that shows one of six pictures with a matching block of explanatory text,
''' chosen by a number the caller sets through syoriLink before the form loads. Load stacks every
''' picture on one spot, hides them all, reveals the selected one, fills the label, places the
''' window just above the mouse pointer and starts a fade-in. A 25 ms timer raises the opacity step
''' by step, the Paint handler stretches a background image over the whole form, and a click on the
''' form or the label closes it.
''' </summary>
Public Class frmHelp
    Dim syoriLinkSave As Integer
    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads the stored value only once; the
    ''' untyped value is converted to Integer on assignment.
    ''' </summary>
    WriteOnly Property syoriLink
        Set(ByVal Value)
            syoriLinkSave = Value
        End Set
    End Property

    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Opacity = 0
        ' The form's bottom edge sits 8 scaled units above the pointer, and its left edge 180
        ' scaled units to the pointer's left.
        Me.Location = New System.Drawing.Point(Cursor.Position.X - 180 * perDPIX, Cursor.Position.Y - Me.Height - 8 * perDPIY)

        Me.BackColor = Color.White
        ' Pixels drawn in the system Window colour become see-through, so the shape of the painted
        ' background decides the visible outline.
        Me.TransparencyKey = SystemColors.Window
        Label2.BorderStyle = BorderStyle.None

        ' Every picture shares PictureBox2's position, so whichever one is revealed appears in the
        ' same place.
        PictureBox3.Location = PictureBox2.Location
        PictureBox4.Location = PictureBox2.Location
        PictureBox5.Location = PictureBox2.Location
        PictureBox6.Location = PictureBox2.Location
        PictureBox7.Location = PictureBox2.Location

        ' All pictures are hidden first; a value outside 1 to 6, including the default 0, leaves
        ' them all hidden and the label text unchanged.
        PictureBox2.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox6.Visible = False
        PictureBox7.Visible = False
        Select Case syoriLinkSave
            Case 1
                PictureBox2.Visible = True
                Label2.Text = "◆徒然Diary.NX以外のプログラムで日記データを使う必要がある場合は、この機能を使ってデータを取り出すことができます。" & vbCrLf & "◆文字サイズ、カラーなどの文字属性を無視する場合はプレーンテキスト形式で、文字属性も含めて出力する場合はリッチテキスト形式で出力すると良いでしょう。" & vbCrLf & "◆全体を1個のファイルとして取り出すことも、また日付ごとに個別のファイルとして取り出すこともできます。" & vbCrLf & "◆1個のファイルにまとめて出力する場合､拡張子は出力データ形式をもとに、txt, rtfのいずれかが割り振られます。"

            Case 2
                PictureBox3.Visible = True
                Label2.Text = "◆2～5年間の日記を一覧表示することができます。" & vbCrLf & "◆4日､月､年､5年の単位で前後にｽｸﾛｰﾙでき、また日付を指定して､" & vbCrLf & "　その日へ直接ｼﾞｬﾝﾌﾟすることもできます。" & vbCrLf & "◆日記の領域をｸﾘｯｸすると領域が広がって見易くなります｡" & vbCrLf & "　広げた場合は入力したままのﾌｫﾝﾄ､ｶﾗｰ､行間隔で表示されます。" & vbCrLf & "◆改行ｺｰﾄﾞを無視すると､文字を詰めて表示することができます。" & vbCrLf & "◆ｻﾑﾈｰﾙ表示した写真をﾏｳｽでﾎﾟｲﾝﾄするとﾎﾟｯﾌﾟｱｯﾌﾟ表示され､" & vbCrLf & "　写真をｸﾘｯｸすると拡大表示ｳｨﾝﾄﾞｳで開きます。" & vbCrLf & "◆茶色の記号をﾎﾟｲﾝﾄすると外部ﾌｧｲﾙﾘﾝｸ用ｺﾝﾃｷｽﾄﾒﾆｭｰが開きます。"
            Case 3
                PictureBox4.Visible = True
                Label2.Text = "◆左側に1週間､右側に1か月単位の日記を表示します。" & vbCrLf & "◆週､月､年､5年の単位で前後にｽｸﾛｰﾙでき、また日付を指定して､" & vbCrLf & "　その日へ直接ｼﾞｬﾝﾌﾟすることもできます。" & vbCrLf & "◆左側の1週間単位の日記領域は､そこをｸﾘｯｸすると領域が広がって" & vbCrLf & "　見易くなります｡" & vbCrLf & "　広げた場合は入力したままのﾌｫﾝﾄ､ｶﾗｰ､行間隔で表示されます。" & vbCrLf & "◆改行ｺｰﾄﾞを無視すると､文字を詰めて表示することができます。" & vbCrLf & "◆ｻﾑﾈｰﾙ表示した写真をﾏｳｽでﾎﾟｲﾝﾄするとﾎﾟｯﾌﾟｱｯﾌﾟ表示され､" & vbCrLf & "　写真をｸﾘｯｸすると拡大表示ｳｨﾝﾄﾞｳで開きます。" & vbCrLf & "◆茶色の記号をﾎﾟｲﾝﾄすると外部ﾌｧｲﾙﾘﾝｸ用ｺﾝﾃｷｽﾄﾒﾆｭｰが開きます。"
            Case 4
                PictureBox5.Visible = True
                ' Only this case insets the label, e.g. a label at (10,10) sized 300x200 becomes
                ' (14,14) sized 292x196.
                Label2.Location = New System.Drawing.Point(Label2.Left + 4, Label2.Top + 4)
                Label2.Size = New System.Drawing.Size(Label2.Width - 8, Label2.Height - 4)
                Label2.Text = "◆紙に印刷し､日記帳として保存する場合に利用して下さい。" & vbCrLf & "◆ﾘｯﾁﾃｷｽﾄ（入力したﾌｫﾝﾄやｶﾗｰのまま）で印刷されますが､次の" & vbCrLf & "   通りﾃｷｽﾄを編集して印刷することができます｡" & vbCrLf & "   ①指定したﾌｫﾝﾄｻｲｽﾞに揃えて見易く印刷することができます。" & vbCrLf & "   ②入力した改行ｺｰﾄﾞを無視し、印刷ﾍﾟｰｼﾞを節約できます｡" &
                    vbCrLf & "◆記念写真の他、本文に取り込んだ写真も印刷できます。" & vbCrLf & "◆年月日と本文ﾍﾟｰｼﾞで印刷範囲を指定できます。" & vbCrLf & "◆用紙ｻｲｽﾞ､余白などは「ﾍﾟｰｼﾞ設定」ﾀﾞｲｱﾛｸﾞで設定します｡" & vbCrLf & "◆選択した記念写真だけに絞り込んで印刷することができます｡"

            Case 5
                PictureBox6.Visible = True
                Label2.Text = "◆検索文字列には任意の文字列を指定することができます｡例えば" & vbCrLf & "｢ジュン｣の場合は｢ジュン｣が入力されている日記がﾋｯﾄします｡" & vbCrLf & "「ジュン 散歩 朝」のように複数の文字列を空白で区切って指定することもできます｡この場合､ORならばいずれかがﾋｯﾄすれば検索成功､ANDならば全ての文字列がﾋｯﾄした場合に検索成功となります。" & vbCrLf & "◆ﾃﾞﾌｫﾙﾄでは全角と半角､ひらがなとカタカナ､ｱﾙﾌｧﾍﾞｯﾄの大小を区別しないで検索します。例えば､あ､ア､ｱは同じ文字と見做されます。Ａ､A､ａ､aも同じ文字と見做されます。｢全半角､ひらがな.....｣にﾁｪｯｸするとそれらを区別して検索します｡" & vbCrLf & "◆検索結果は全文表示するか短縮表示するかを選択できます｡"
            Case 6
                PictureBox7.Visible = True
                Label2.Text = "◆このビューアではトピックスに記録した数年間の記録を一覧表示して確認する、といったような使い方ができます。例えば､種を蒔いたり､消毒したり､といった野菜作りの過程を記録しておき､昨年はどうだったかな～､と振り返って確認する場合に便利です。" & vbCrLf & "◆トピックスだけではなく本文も表示できますが､本来の用途を考えた場合､できる限りトピックスを利用することをお勧めします。" & vbCrLf & "◆最大で5年間､あるいは5か月間の記録を一度に閲覧することができますが、表示範囲を広くするとPCの性能によっては表示ﾚｽﾎﾟﾝｽが低下します。この場合は適宜、表示範囲を調整して下さい。" & vbCrLf & "◆日記の詳細はｳｨﾝﾄﾞｳをｸﾘｯｸし､専用のﾋﾞｭｰｱ画面で閲覧できます｡"
        End Select
        Me.ActiveControl = Label2

        Timer2.Interval = 25
        Timer2.Enabled = True
        ' Resets the fade counter; ticks cannot run until Load returns, so the order of these
        ' lines is harmless.
        Timer = 0
    End Sub


    ''' <summary>
    ''' Fade step counter shared between Load and the timer handler.
    ''' </summary>
    Dim Timer As Integer
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The counter runs from 0 to 39, so the opacity climbs from 0 to 0.975 in steps of 0.025
        ' over about one second, and it stays at 0.975.
        Me.Opacity = Timer * 0.025
        Timer += 1
        If Timer = 40 Then Timer2.Enabled = False

    End Sub

    Private Sub frmHelp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        ' Redrawn on every paint, stretched to the form's current size; this needs PictureBox1 to
        ' hold an image.
        g.DrawImage(PictureBox1.Image, 0, 0, Me.Width, Me.Height)
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicks on the picture boxes are not handled here, so only the form background and the label
    ''' close the window.
    ''' </summary>
    Private Sub frmHelp_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

End Class
