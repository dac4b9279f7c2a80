''' <summary>
''' リンクのクリック処理：日記リンク（パスが日付）はその日付・ページの日記ポップアップを開き、
''' ファイル・フォルダ・ネットワークのリンクは関連付けられたプログラムで開く
''' </summary>
Public Class clsFileLinkClick
    Public Sub FileLinkClick(ByVal linkPath As String, ByVal tabIndex As Integer, ByVal mee As Form)
        If linkPath Is Nothing OrElse linkPath = "" Then Exit Sub

        ' The date test comes first, so any path that parses as a date is treated as a diary link
        ' even if a file of that name exists.
        If IsDate(linkPath) Then
            '日記リンク：ポップアップ（TorbeRaPopup.NX、本体側の部品なので型名で実行時に作る）
            Dim popupType As Type = Nothing
            ' Assemblies that are already loaded are searched before one is loaded by name, so the
            ' popup type is found without a direct reference.
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                popupType = asm.GetType("TorbeRaPopup.NX.FrmPopup")
                If popupType IsNot Nothing Then Exit For
            Next
            If popupType Is Nothing Then
                Try
                    popupType = Reflection.Assembly.Load("TorbeRaPopup.NX").GetType("TorbeRaPopup.NX.FrmPopup")
                Catch ex As Exception
                    popupType = Nothing
                End Try
            End If
            If popupType Is Nothing Then
                MsgBox("日記ポップアップを開くことができません", MsgBoxStyle.Critical, "徒然Diary.NX")
                Exit Sub
            End If
            ' The popup is created and filled by late binding. argDate is normalised to
            ' yyyy/MM/dd, and argPage receives the caller's tab index.
            Dim fmPopup As Object = Activator.CreateInstance(popupType)
            fmPopup.argKubun = 1
            fmPopup.argDate = CDate(linkPath).ToString("yyyy/MM/dd")
            fmPopup.argPage = tabIndex
            fmPopup.Show(mee)

        ElseIf LCase(Microsoft.VisualBasic.Left(linkPath, 4)) = "http" _
            OrElse IO.Directory.Exists(linkPath) OrElse IO.File.Exists(linkPath) Then
            Try
                Process.Start(linkPath)
            Catch ex As Exception
                MsgBox("リンク先を開くことができません" & vbCrLf & vbCrLf & linkPath, MsgBoxStyle.Critical, "徒然Diary.NX")
            End Try
        Else
            MsgBox("リンク先が見つかりません。「外部リンク先の修復」で修復して下さい" & vbCrLf & vbCrLf & linkPath, MsgBoxStyle.Critical, "徒然Diary.NX")
        End If
    End Sub
End Class
