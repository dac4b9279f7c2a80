' Restores and saves the main window's layout and settings through the VB GetSetting/SaveSetting
' registry helpers, all under one application section and the "Memo" key, and drives startup,
' resizing and shutdown. Load reads position, size, tree width and the last open key, loads the
' other settings, measures DPI, then runs the control, design and folder initializers. Shown then
' either processes the tree for the remembered key or selects the root folder, sets LoadSw and
' starts the auto-save timer. Closing encrypts the text box and writes the values back so the next
' Load can read them.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports TALNOREL_ClassLibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "構成要素"
#Region "メニュー"

#End Region

#Region "印刷"

#End Region

#End Region

    '***************************************************************************
    '   Form1_Load
    '   フォームロード、 フォームを表示する前
    '***************************************************************************
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender">In Object     呼び出し元</param>
    ''' <param name="e">     In EventArgs  イベントデータ</param>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-----------------------
        '   前回終了時の座標を取得
        '-----------------------
        Dim l As Integer = CInt(GetSetting("TorbeRa.NP", "Memo", "Left", Me.Left))
        Dim t As Integer = CInt(GetSetting("TorbeRa.NP", "Memo", "Top", Me.Top))

        '-----------------------
        '   フォームの状態を復元
        '-----------------------
        Me.Left = CInt(IIf((l < 0), 0, l))
        ' Negative saved coordinates are clamped to 0, so a saved Left of -8 restores at 0; the
        ' defaults are the current Left and Top, so a first run keeps the designer position.
        Me.Top = CInt(IIf((t < 0), 0, t))
        ' Width and height fall back to 600 by 560 when nothing has been saved yet.
        Me.Width = CInt(GetSetting("TorbeRa.NP", "Memo", "Width", CStr(600)))
        Me.Height = CInt(GetSetting("TorbeRa.NP", "Memo", "Height", CStr(560)))
        TreeView1.Width = CInt(GetSetting("TorbeRa.NP", "Memo", "TreeView1_Width", CStr(TreeView1.Width)))

        ' With no default given, a missing value comes back as an empty string, which Shown treats
        ' as nothing to reopen.
        memoOpenKey = GetSetting("TorbeRa.NP", "Memo", "memoOpenKey")

        'レジストリから設定値を取得
        memoRegistryGetSub()
        Dim cmd As String = "Get"
        ' The "Get" command makes the print settings routine read its registry values rather than
        ' write them.
        Print_RegistrySub(cmd)

        ' ResizeRedraw repaints the whole form on every resize instead of only the newly exposed
        ' area.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        ' 現在のdpiを取得する
        With Me.CreateGraphics
            ' Scale factors are relative to 96 dpi, so at 144 dpi perDPIX is 1.5; the Graphics
            ' object is disposed at once because it is only needed for this reading.
            perDPIX = .DpiX / 96
            perDPIY = .DpiY / 96
            .Dispose()
        End With

        ControlInitSub()

        '*** 初期化関数群 ***
        designSetSub()
        memoFolderInitDispSub()

        '値を初期化
        updateMemoSw = False
        currentMemoPath = ""
        defaultLineHeight = GetLineHeightFunction(memoFontName2, memoFontSize2)

    End Sub

    ''' <summary>
    ''' フォームを表示したら
    ''' </summary>
    ''' <param name="sender">In Object     呼び出し元</param>
    ''' <param name="e">     In EventArgs  イベントデータ</param>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' With a saved key the tree is processed from the first root node; otherwise editing is
        ' disabled, the root is selected and its folder path goes to the status bar.
        If memoOpenKey <> "" Then
            allNodeRecursiveSub2(TreeView1.Nodes.Item(0))
        Else
            EnableChangeSub(False)
            TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
            ssLabel1.Text = GetFullPath("folder", TreeView1.Nodes.Item(0))
        End If

        '----------------------
        '   ロード完了！
        '----------------------
        LoadSw = True

        '自動保存
        If autoSaveInterval > 0 Then
            ' The timer ticks every 5 seconds, while autoSaveTimer holds the full countdown in
            ' milliseconds, e.g. 3 minutes gives 180000.
            Timer1.Interval = 5000
            Timer1.Enabled = True
            autoSaveTimer = autoSaveInterval * 60 * 1000
            ssLabel2.Text = "自動保存まで" & autoSaveInterval & "分"
        End If
    End Sub

    Public Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        ' Control characters are drawn before the grid, so the grid lines paint over them.
        ControlCharacterDrawSub()
        GridDrawSub()
    End Sub

    '***************************************************************************
    '   Sub Form1_Resize
    '   ウィンドウのリサイズ（最小化・復元）
    '***************************************************************************
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        '*****ウィンドウの状態
        Select Case WindowState
            ' Minimizing hides the form and shows the tray icon with a 5-second balloon tip.
            Case FormWindowState.Minimized
                'ウィンドウが最小化された時
                Me.Visible = False
                NotifyIcon1.Visible = True
                NotifyIcon1.BalloonTipTitle = "徒然メモ.NXからのお知らせ"
                NotifyIcon1.BalloonTipText = "ウィンドウサイズが最小化されました。" & vbCrLf & _
                                             "このアイコンをクリックすると元のサイズに戻ります。"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.ShowBalloonTip(5000)
            ' Any other state is stored as its integer value.
            Case Else
                'その他の時
                WindowStateSave = CInt(Me.WindowState)
        End Select

        '描画を更新
        Panel2.Invalidate()
    End Sub

#Region "終了処理"

    '****************************************************************************
    '   Sub Form1_Closing
    '   終了時の処理
    '****************************************************************************
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Any exception during shutdown is shown in a message box and swallowed, and the close is
        ' not cancelled.
        Try
            '******************************
            '   暗号化
            '******************************
            encryptSub(RichTextBox1)

            '******************************
            '   フォームの場所、サイズを記録
            '******************************
            If Me.WindowState = FormWindowState.Normal Then
                ' Bounds are saved only in the Normal state, so a maximized window does not
                ' overwrite the restore size; negative coordinates are stored as "0".
                SaveSetting("TorbeRa.NP", "Memo", "Left", CStr(IIf((Me.Left < 0), "0", CStr(Me.Left))))
                SaveSetting("TorbeRa.NP", "Memo", "Top", CStr(IIf((Me.Top < 0), "0", CStr(Me.Top))))
                SaveSetting("TorbeRa.NP", "Memo", "Width", CStr(Me.Width))
                SaveSetting("TorbeRa.NP", "Memo", "Height", CStr(Me.Height))
            End If
            ' Tree width and the open key are saved in every window state.
            SaveSetting("TorbeRa.NP", "Memo", "TreeView1_Width", CStr(TreeView1.Width))
            SaveSetting("TorbeRa.NP", "Memo", "memoOpenKey", memoOpenKey)

            '******************************
            '   罫線の状態
            '******************************
            SaveSetting("TorbeRa.NP", "Memo", "GridFlag", CStr(GridFlag))

            '******************************
            '   バージョンを記録
            '******************************
            Dim buf = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
            SaveSetting("TorbeRa.NP", "Memo", "Version", Strings.Left(buf, InStrRev(buf, ".") - 1))

            '******************************
            '   通知アイコンを解放
            '******************************
            NotifyIcon1.Visible = False

            PrintDocument1.Dispose()

        Catch ex As Exception
            MsgBox("ウィンドウをクローズしている最中に異常が発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "徒然メモ")
        End Try
    End Sub

#End Region

End Class
