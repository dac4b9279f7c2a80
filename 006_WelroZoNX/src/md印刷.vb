' Opens the print preview and page setup dialogs for one of three print documents held in mdメイン,
' picked by the strings "Main", "List" and "Search"; any other string leaves the dialog's document
' unassigned. Both routines reset PageSetupDialog1.PageSettings to defaults first. Any exception
' is reported in a critical message box that includes the full exception text. PageSetupDialog1
' and the PrintDocument fields must already exist, because both routines use them directly.
Imports System.Globalization

Module md印刷

#Region "印刷プレビューサブ"
    Public Sub doPreviewSub(ByVal val As String)   'IN=Main or List             

        ' Using disposes the preview dialog when the routine leaves, including after an exception
        ' caught below.
        Using printPreviewDialog As New PrintPreviewDialog()
            Try
                'プレビューページ             
                PageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings  'デフォルト値取得

                Select Case val
                    Case "Main" : printPreviewDialog.Document = PrintDocument1
                    Case "List" : printPreviewDialog.Document = PrintDocument2
                    Case "Search" : printPreviewDialog.Document = PrintDocument3
                End Select

                printPreviewDialog.StartPosition = FormStartPosition.CenterScreen
                ' Half the primary screen's width and 80% of its height, e.g. 960 × 864 on a 1920
                ' × 1080 screen.
                printPreviewDialog.Size = New System.Drawing.Size(CInt(Screen.PrimaryScreen.Bounds.Width * 0.5), CInt(Screen.PrimaryScreen.Bounds.Height * 0.8))  'サイズ
                printPreviewDialog.ShowDialog()

            Catch ex As Exception
                MsgBox("プレビュー中に異常が発生しました。" + ex.ToString, MsgBoxStyle.Critical, "徒然マイフレーズ")
            End Try
        End Using 'リソース解放
    End Sub

#End Region

#Region "ページ設定サブ"

    Public Sub doPageSetSub(ByVal val As String)   'IN=Main or List 
        Try
            PageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings  'デフォルト値取得
            Select Case val
                Case "Main" : PageSetupDialog1.Document = PrintDocument1
                Case "List" : PageSetupDialog1.Document = PrintDocument2
                Case "Search" : PageSetupDialog1.Document = PrintDocument3
            End Select

            'プリンタ設定プロパティの設定 
            PageSetupDialog1.AllowMargins = True
            PageSetupDialog1.AllowOrientation = True
            PageSetupDialog1.AllowPaper = True
            PageSetupDialog1.AllowPrinter = True
            PageSetupDialog1.ShowHelp = True

            If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
                If RegionInfo.CurrentRegion.IsMetric Then
                    'センチメートル単位系の国または地域(RegionInfo) 
                    '余白のセンチメートル単位への変換(1インチ=2.54センチメートル) 
                    PageSetupDialog1.PageSettings.Margins.Top = CInt((PageSetupDialog1.PageSettings.Margins.Top * 2.54) / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Bottom = CInt((PageSetupDialog1.PageSettings.Margins.Bottom * 2.54) / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Left = CInt((PageSetupDialog1.PageSettings.Margins.Left * 2.54) / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Right = CInt((PageSetupDialog1.PageSettings.Margins.Right * 2.54) / 10) * 10
                End If
                'ページ設定で指定した余白とRichTextBoxの余白設定は別枠とする
            End If
        Catch ex As Exception
            MsgBox("プリンタ設定中に異常が発生しました。" + ex.ToString, MsgBoxStyle.Critical, "徒然マイフレーズ")
        End Try
    End Sub

#End Region

End Module
