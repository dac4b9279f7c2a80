' Collects bookmarked phrase files listed in ReaderMark.txt files under a folder tree and moves a
' position through that list. FolderTenkaiSub appends titles and paths to MarkTitleTbl and
' MarkPathTbl, advancing MarkCtr. doFirstPhraseSub picks a starting MyPhraseCurPos from
' MyPhraseOrder, and doNextBackPhraseSub steps it. VirticalPosSetSub pads RTBwork1 so its text
' sits near the vertical middle of Form1.RichTextBox2.
Imports System.IO
Imports System.Drawing
Imports TorbeRa
Imports TRZR_ClassLibrary
Imports System.Security.Cryptography
Imports System.Text

Namespace TorbeRa.NX
Module Mdマイフレーズリーダ
  Public MyPhraseSlideShow As Boolean = False
  Public MyPhraseNextFlag As Boolean = False
  '再帰的にフォルダを開く
  Public Sub FolderTenkaiSub(ByRef fPath As String)
    ' Each ReaderMark.txt line "n/..." becomes n padded to three digits plus .rtf in the same
    ' folder, e.g. "5/x" gives ...\005.rtf; read errors are swallowed, keeping entries already
    ' added.
    For Each FileName As String In Directory.GetFiles(fPath)
      If Path.GetFileName(FileName) = "ReaderMark.txt" Then
        Try
          Using infile As New StreamReader(FileName, System.Text.Encoding.GetEncoding(932))

          Do While infile.Peek > -1
            ' The title is the folder relative to MyPhraseFolder, with "sheet_" removed and each
            ' "\" turned into "＞".
            Dim tmpTitle As String = fPath.Substring(MyPhraseFolder.Length + 1).Replace("sheet_", "").Replace("\", "＞")
            Dim tmpSplit() As String = Split(infile.ReadLine, "/")
            Dim tmpPath As String = Path.GetDirectoryName(FileName) & "\" & CInt(tmpSplit(0)).ToString("000") & ".rtf"

            MarkCtr += 1
            ReDim Preserve MarkTitleTbl(MarkCtr)
            ReDim Preserve MarkPathTbl(MarkCtr)

            MarkTitleTbl(MarkCtr) = tmpTitle
            MarkPathTbl(MarkCtr) = tmpPath
          Loop

          End Using
        Catch ex As Exception
        End Try
      End If
    Next

    ' Subfolders are visited after this folder's own files, so a parent's entries come before its
    ' children's.
    For Each did As String In Directory.GetDirectories(fPath)
      Dim adlp = did
      FolderTenkaiSub(adlp)
    Next
  End Sub
  Public Sub doFirstPhraseSub()
    Select Case MyPhraseOrder
      Case 0 '秒スキップ
        MyPhraseCurPos = 0
      Case 1 'しおり順
        MyPhraseCurPos = 0

        MyPhraseLastPath = GetSetting("TorbeRa.NP", "MyPhrase", "LastPath", "")

        For i As Integer = 0 To MarkCtr
          ' Resumes at the first entry whose path sorts after the saved last path; if none does,
          ' the position stays 0.
          If MarkPathTbl(i) > MyPhraseLastPath Then
            MyPhraseCurPos = i
            Exit For
          End If
        Next
      Case 2 'ランダム
        Try
          Randomize()
          ' Rnd is in [0,1) and CInt rounds, so results span 0..MarkCtr with both ends half as
          ' likely.
          MyPhraseCurPos = CInt(MarkCtr * Rnd())
        Catch ex As Exception
          MyPhraseCurPos = 0
        End Try
    End Select
  End Sub
  Public Sub doNextBackPhraseSub()
    Select Case MyPhraseOrder
      Case 2
        Try
          Dim tmpPos As Integer = MyPhraseCurPos
          Dim tmpCtr As Integer = 0

          ' Tries up to ten times for an index different from the current one; with MarkCtr 0
          ' every draw is 0, so this falls through to 0.
          Do
            tmpCtr += 1

            If tmpCtr > 10 Then '無限ループ防止
              MyPhraseCurPos = 0
              Exit Sub
            End If

            Randomize()
            MyPhraseCurPos = CInt(MarkCtr * Rnd())

          Loop Until MyPhraseCurPos <> tmpPos
        Catch ex As Exception
          MyPhraseCurPos = 0
        End Try
      Case 0, 1
        ' Wraps at both ends: past MarkCtr goes to 0, and below 0 goes to MarkCtr.
        If MyPhraseNextFlag Then
          MyPhraseCurPos += 1
          If MyPhraseCurPos > MarkCtr Then MyPhraseCurPos = 0 : Exit Sub
        Else
          MyPhraseCurPos -= 1
          If MyPhraseCurPos = -1 Then MyPhraseCurPos = MarkCtr : Exit Sub
        End If
    End Select
  End Sub

  Public Sub VirticalPosSetSub()
    '２行未満の時は強制改行
    If RTBwork1.Lines.Length = 1 Then
      RTBwork1.SelectionStart = RTBwork1.TextLength
      RTBwork1.SelectedText = vbCrLf
    End If

    Dim tmpIndex As Integer = RTBwork1.GetLineFromCharIndex(RTBwork1.TextLength)
    Dim tmpCharIdx As Integer = RTBwork1.GetFirstCharIndexFromLine(tmpIndex)
    Dim tmpPoint As Point = RTBwork1.GetPositionFromCharIndex(tmpCharIdx)
    ' Bottom of the last line plus a 30-pixel margin.
    Dim tmpBottomMgn As Integer = tmpPoint.Y + 30

    Dim tmpCharIdx2 As Integer = RTBwork1.GetFirstCharIndexFromLine(0)
    Dim tmpPoint2 As Point = RTBwork1.GetPositionFromCharIndex(tmpCharIdx2)
    Dim tmpCharIdx3 As Integer = RTBwork1.GetFirstCharIndexFromLine(1)
    Dim tmpPoint3 As Point = RTBwork1.GetPositionFromCharIndex(tmpCharIdx3)
    Dim tmpLnHight As Integer = tmpPoint3.Y - tmpPoint2.Y

    If tmpBottomMgn < Form1.RichTextBox2.ClientSize.Height Then
      ' Half the leftover height in lines, prepended as blank lines; e.g. height 300, margin
      ' bottom 120, line height 20 gives 4.5, which rounds to 4.
      Dim tmpLines As Integer = (Form1.RichTextBox2.ClientSize.Height - tmpBottomMgn) / tmpLnHight / 2
      If tmpLines >= 1 Then
        RTBwork1.Select(0, 0)
        RTBwork1.SelectedText = New String(vbLf, tmpLines)
      End If
    End If

    'センタリング
    RTBwork1.SelectAll()
    RTBwork1.SelectionAlignment = HorizontalAlignment.Center

    RTBwork1.Select(0, 0)
  End Sub
End Module
End Namespace
