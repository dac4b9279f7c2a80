' Moves the program's root data folder by copying everything under the old folder into the new
' one, after a chain of confirmation dialogs and a free-space check. rootPathChangeSub drives the
' dialogs and status-label updates and calls directoryCopySub, which recurses through the folder
' tree. pathChangeSw is reset to False on entry and set True only after a copy that threw no
' exception, so callers can read it afterwards to learn whether the change went through. The old
' folder is not deleted here; the user is told to do that after restarting.
Imports System.Windows.Forms
Imports System.IO
Namespace TorbeRa.NX
Module MdROOTPATHCHANGE
    'Form1.ミニメニューバー
    Public pathChangeSw As Boolean
    Public Sub rootPathChangeSub(ByRef oldFolder As String, ByRef newFolder As String, ByRef lbl As ToolStripStatusLabel)
        'Form1.ミニメニューバーから呼ばれる
        'Form4.btRootFolderChangeから呼ばれる
        pathChangeSw = False
        Dim response1 As Integer = _
        MsgBox("ルートフォルダの変更が指定されました。" & vbCrLf & vbCrLf & _
        "このまま続行すると、" & vbCrLf & "現在のルートフォルダ " & oldFolder & " に含まれる全てのデータを、" & vbCrLf & _
        "新しいルートフォルダ " & newFolder & " にコピーします。" & vbCrLf & vbCrLf & _
        "このまま続行してもよろしいですか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "徒然Diary.NX")
        ' 7 is the value MsgBox returns for the No button, so only Yes continues.
        If response1 = 7 Then Exit Sub
        MsgBox("このプログラム以外の徒然シリーズが起動中の場合は停止して下さい｡ ", _
               MsgBoxStyle.Information, "徒然Diary.NX")
        Dim response2 As Integer = MsgBox("容量が十分か否かチェックします", MsgBoxStyle.OkCancel, "徒然Diary.NX")
        If response2 = MsgBoxResult.Cancel Then Exit Sub
        Dim driveInf As New System.IO.DriveInfo(newFolder)
        Dim size As Long = driveInf.AvailableFreeSpace
        ' Free space and folder size are compared in whole kilobytes; e.g. 5,000 bytes free
        ' against a 4,100-byte folder gives 4 against 4, which passes.
        If Int(size / 1024) < Int(getFolderSize(oldFolder) / 1024) Then
            MsgBox("新しいルートフォルダを作成するための十分な空き容量がありません。処理を中断します", _
            MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End If
        MsgBox("ＯＫボタンを押すと、ルートフォルダの変更処理を開始します｡ ", _
               MsgBoxStyle.Information, "徒然Diary.NX")
        lbl.Text = "ルートフォルダを変更しています。暫くお待ち下さい。"
        ' DoEvents lets the label repaint before the long copy starts, since the copy runs on the
        ' UI thread.
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            directoryCopySub(oldFolder, newFolder)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            lbl.Text = ""
            MsgBox("新ルートフォルダへのコピー中に異常が発生しました（" & Err.Number & "）。処理を中断します｡", _
                   MsgBoxStyle.Exclamation, "徒然Diary.NX")
            Exit Sub
        End Try
        Cursor.Current = Cursors.Default
        lbl.Text = ""
        MsgBox("ルートフォルダの変更処理が正常に終了しました｡ " & vbCrLf & _
               "これからは " & newFolder & " をルートフォルダとして利用します。" & vbCrLf & vbCrLf & _
               "引き続き以下の操作を行って下さい。" & vbCrLf & _
               "  1.徒然Diary.NXを終了して下さい。" & vbCrLf & _
               "  2.旧のルートフォルダ " & oldFolder & " を削除して下さい。" & vbCrLf & _
               "  3.徒然Diary.NXを再起動して下さい。" & vbCrLf & _
               "     ↓" & vbCrLf & _
               "この後､通常どおり徒然Diary.NXを利用することができます。", _
               MsgBoxStyle.Information, "徒然Diary.NX")
        pathChangeSw = True
    End Sub
    '
    Public Sub directoryCopySub(ByVal sourceDirName As String, ByVal destDirName As String)
        'Form1.rootPathChangeSubから呼ばれる
        If Not Directory.Exists(destDirName) Then
            ' A newly created folder takes the source folder's attributes; a destination that
            ' already exists keeps its own.
            Directory.CreateDirectory(destDirName)
            File.SetAttributes(destDirName, File.GetAttributes(sourceDirName))
        End If
        '２.コピー先のディレクトリ名の末尾に"\"をつける
        If destDirName(destDirName.Length() - 1) <> Path.DirectorySeparatorChar Then
            destDirName = destDirName + Path.DirectorySeparatorChar
        End If

        '３.コピー元のディレクトリにあるファイルをコピー先へコピーする
        Dim filePath As String
        For Each filePath In Directory.GetFiles(sourceDirName)
            ' True overwrites same-named files, so running the change again over a partly copied
            ' folder refreshes the files already there.
            File.Copy(filePath, destDirName + Path.GetFileName(filePath), True)
        Next

        '４.コピー元のディレクトリにあるディレクトリについて、
        '再帰的に目的のディレクトリもそのまま、フルパスの移動元、移動先を渡す。
        Dim subdirectory As String
        For Each subdirectory In Directory.GetDirectories(sourceDirName)
            ' Each subfolder is recreated under its own leaf name, depth first; e.g. old\2010\04
            ' is copied to new\2010\04.
            directoryCopySub(subdirectory, destDirName + Path.GetFileName(subdirectory))
        Next
    End Sub
End Module
End Namespace
