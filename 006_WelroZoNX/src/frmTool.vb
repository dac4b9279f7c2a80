' Settings dialog for the default font name and size, the mark colour and an editor type chosen by
' two radio buttons. Every edit only enables tekiyoBtn; nothing takes effect until tekiyoBtn_Click
' saves the main form's text, writes the choices with SaveSetting and reloads them through
' mdメイン.RegistryGetSub. If the reload changes mdメイン.AreaCtr, the main form's editor controls are
' rebuilt. tekiyoBtn.Enabled doubles as the unsaved-changes flag checked on closing.
Imports TALNOREL_ClassLibrary

Public Class frmTool
    ''' <summary>
    ''' Stays False until Shown, so Radio2_Click ignores any click raised while the form is still
    ''' being set up.
    ''' </summary>
    Private loadSw As Boolean = False
    Private Radio2(1) As RadioButton

    Private Sub frmTool_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim DarkMode = New TALNOREL_ClassLibrary.DarkMode

        DarkMode.ControlDarkMode(mdメイン.DarkMode, Me, mdメイン.BaseMiddleColor, mdメイン.BaseMiddleColor2, Nothing)

        ' Opens at the mouse pointer, 20 DPI-scaled pixels below it.
        Me.Location = New Drawing.Point(
            Cursor.Position.X,
            Cursor.Position.Y + 20 * mdメイン.perDPIY)

        CornerRoundSub(Me)
        ' Must run before ControlInitSub, which indexes Radio2 and would otherwise find it empty.
        controlArrayDefineSub()
        ControlInitSub()
    End Sub

    Sub frmTool_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim Gradation As TALNOREL_ClassLibrary.Gradation = New TALNOREL_ClassLibrary.Gradation

        ' Redrawn on every Paint, so the gradient follows the form's current size.
        Call Gradation.ControlGradation(Me, e.Graphics, mdメイン.BaseMiddleColor, mdメイン.BaseLightColor, SystemColors.Control, 1)
    End Sub

    Private Sub frmTool_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        loadSw = True
    End Sub

    Private Sub frmTool_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        '更新されている項目があるか？
        If tekiyoBtn.Enabled = True Then
            '適用していないが済みマークがついている状態
            If MsgBox("更新されている項目を無視して終了してもいいですか？", MsgBoxStyle.YesNo, "徒然マイフレーズ") = vbNo Then
                ' Answering No keeps the form open with the edits intact.
                e.Cancel = True
                Return  'キャンセル（処理を継続）
            End If
        End If

    End Sub


    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    '************************************************************************
    '　機能：カラーテーブルをセットしマークの色を選択する
    '　備考：
    '************************************************************************
    Private Sub colorBtn_Click(sender As Object, e As EventArgs) Handles colorBtn.Click
        With New TALNOREL_ClassLibrary.ColorDialogClass(Label8.BackColor)
            ' The colour is taken only when ResultPro is 1; any other result leaves the swatch and
            ' the dirty flag untouched.
            If .ResultPro = 1 Then
                Label8.BackColor = .newColorPro
                tekiyoBtn.Enabled = True
            End If
        End With
    End Sub

    '************************************************************************
    '　機能：クリックでデフォルトのフォント・サイズを選択する
    '　備考：
    '************************************************************************
    Private Sub fontBtn1_Click(sender As Object, e As EventArgs) Handles fontBtn1.Click
        Using fd As New FontDialog

            'フォントダイアログの設定
            fd.FontMustExist = True
            fd.ShowColor = False
            fd.ShowEffects = False
            fd.MinSize = 8
            fd.MaxSize = 24
            fd.AllowVerticalFonts = False
            fd.FixedPitchOnly = False
            fd.AllowVectorFonts = True

            '現在選択されているフォントをダイアログに表示する
            fd.Font = New Font(TextBox1.Text, TextBox2.Text)

            'ダイアログを表示する
            If fd.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = fd.Font.Name
                TextBox2.Text = fd.Font.Size
                ' CInt rounds the preview size, so 10.5 previews as 10 while TextBox2 still holds
                ' 10.5 and that value is saved.
                Label6.Font = New Font(TextBox1.Text, CInt(TextBox2.Text))

                tekiyoBtn.Enabled = True
            End If

        End Using
    End Sub

    Private Sub Radio2_Click(sender As Object, e As EventArgs)
        If loadSw = True Then
            If CType(sender, RadioButton).Checked Then

                ' Takes the last character of the button name: Radio2_0 gives "0" and Radio2_1
                ' gives "1".
                mdメイン.EditorTypeWork = Strings.Right(CType(sender, RadioButton).Name, 1)

                tekiyoBtn.Enabled = True
            End If
        End If
    End Sub

    '************************************************************************
    '　機能：Registryを書き込む
    '　備考：
    '************************************************************************
    Private Sub tekiyoBtn_Click(sender As Object, e As EventArgs) Handles tekiyoBtn.Click

        ' Kept so the value after the reload can be compared with it to detect a change.
        Dim AreaCtr_save As Integer = mdメイン.AreaCtr

        'メイン画面のエディタオブジェクトのテキストを保存する
        mdメイン.Frm1.DataSaveSub()

        'クラスを変更して書き込む
        RegistrySaveSub()

        '設定を再読込する
        mdメイン.RegistryGetSub()

        ' Old controls are taken off Panel2 before ItemMaxDispSub builds the new set, and the text
        ' is then reloaded into them.
        If AreaCtr_save <> mdメイン.AreaCtr Then 'クラスが変更された場合

            For i = 0 To UBound(mdメイン.RichTextBox1)
                mdメイン.Frm1.Panel2.Controls.Remove(mdメイン.RichTextBox1(i))
            Next

            For i = 0 To UBound(mdメイン.Border1)
                mdメイン.Frm1.Panel2.Controls.Remove(mdメイン.Border1(i))
            Next

            For i = 0 To UBound(mdメイン.mLabel1)
                mdメイン.Frm1.Panel2.Controls.Remove(mdメイン.mLabel1(i))
            Next

            'エディタオブジェクトを作り直す
            mdメイン.Frm1.ItemMaxDispSub()

            'オブジェクトにテキストをロードする
            mdメイン.Frm1.DataReadSub()

            'リサイズ
            mdメイン.Frm1.ResizeSub()

            'シートファイルを開いていない場合は操作を無効にする
            If mdメイン.currentSheetPath = "" Then
                mdメイン.Frm1.EnableChangeSub(False)
            End If

        End If

        ' Only empty editors get the new default font, so text already in an editor keeps its
        ' formatting.
        For i = 0 To mdメイン.AreaCtr - 1
            'テキストを格納するクラスに対し処理を行う
            If mdメイン.RichTextBox1(i).Text.Length = 0 Then
                mdメイン.RichTextBox1(i).Font = New Font(mdメイン.fontName1, mdメイン.fontSize1)
            End If
        Next

        For i = 0 To mdメイン.AreaCtr - 1
            'テキストを格納するクラスに対し処理を行う
            mdメイン.mLabel1(i).BackColor = mdメイン.MarkColor
        Next

        ' Disabling clears the dirty flag, so closing after applying asks nothing.
        tekiyoBtn.Enabled = False

    End Sub

    ''' <summary>
    ''' All values go to app "WelroZo.NP", section "Startup", where mdメイン.RegistryGetSub is expected
    ''' to read them back.
    ''' </summary>
    Public Sub RegistrySaveSub()
        'クラスを再構築するのため必要な項目を書き込む
        SaveSetting("WelroZo.NP", "Startup", "fontName1", TextBox1.Text)
        SaveSetting("WelroZo.NP", "Startup", "fontSize1", TextBox2.Text)
        SaveSetting("WelroZo.NP", "Startup", "EditorType", mdメイン.EditorTypeWork)
        ' Stored as a Win32 colour integer, which carries no alpha.
        SaveSetting("WelroZo.NP", "Startup", "MarkColor", ColorTranslator.ToWin32(Label8.BackColor))
    End Sub

    Private Sub ControlInitSub()

        Label8.BackColor = mdメイン.MarkColor

        TextBox1.Text = mdメイン.fontName1
        TextBox2.Text = mdメイン.fontSize1
        Label6.Font = New System.Drawing.Font(mdメイン.fontName1, mdメイン.fontSize1)

        ' mdメイン.EditorType must be 0 or 1, or indexing Radio2 fails.
        Radio2(mdメイン.EditorType).Checked = True
        ' Copied so that applying without touching the radios saves the current type unchanged.
        mdメイン.EditorTypeWork = mdメイン.EditorType

        tekiyoBtn.Enabled = False

    End Sub

    '------------------------------------------------------------------------------------
    '　機能：コントロールを操作しやすくするため配列にセットする
    '
    '　返値：なし
    '　機能：
    '　備考：
    '------------------------------------------------------------------------------------
    Private Sub controlArrayDefineSub()

        Radio2(0) = Radio2_0
        Radio2(1) = Radio2_1

        AddHandler Radio2(0).Click, AddressOf Radio2_Click
        AddHandler Radio2(1).Click, AddressOf Radio2_Click

    End Sub

    '***************************************************************************************************
    '　機能： フォームの四隅を丸める
    '　返値： なし
    '　備考：
    '***************************************************************************************************
    Private Sub CornerRoundSub(ByRef Frm As Form)
        ' The corner diameter scales with DPI: at a perDPIX of 1.5 it is 30 pixels.
        Dim roundVal As Integer = 20 * mdメイン.perDPIX
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        With gp
            .StartFigure()
            ' Each corner is a quarter arc in a roundVal square, and the straight lines join the
            ' arcs clockwise.
            .AddArc(New Rectangle(0, 0, roundVal, roundVal), 180, 90)
            .AddLine(Frm.Width - roundVal, 0, roundVal, 0)
            .AddArc(New Rectangle(Frm.Width - roundVal, 0, roundVal, roundVal), 270, 90)
            .AddLine(Frm.Width, Frm.Height - roundVal, Frm.Width, roundVal)
            .AddArc(New Rectangle(Frm.Width - roundVal, Frm.Height - roundVal, roundVal, roundVal), 0, 90)
            .AddLine(roundVal, Frm.Height, Frm.Width - roundVal, Frm.Height)
            .AddArc(New Rectangle(0, Frm.Height - roundVal, roundVal, roundVal), 90, 90)
            .AddLine(0, Frm.Height - roundVal, 0, roundVal)
            .CloseFigure()
            ' The region is cut from the size at load time, so a later resize is not clipped to
            ' the new size.
            Frm.Region = New Region(gp)
        End With
        ' The region has already been built from the path, so the path can be disposed.
        gp.Dispose()
    End Sub
End Class
