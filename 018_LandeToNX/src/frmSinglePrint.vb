' Builds a preview-and-print window for one photo, printing the image scaled into the page margins
' with an optional text block: date, comment and camera data. The caller sets the photo, date,
' comment and type through the write-only properties before showing the form. Load restores saved
' window, font, colour, paper and margin settings, assembles the camera-data line and fills the
' printer list. Shown then draws the first preview and sets LoadSw, so option changes redraw the
' preview only after that. Preview and real printing both go through the one PrintPage handler,
' and closing the form writes the settings back.
Imports System.Drawing.Printing

Public Class frmSinglePrint
	''' <summary>
	''' Becomes True only at the end of frmPrint_Shown; the printer, radio and checkbox handlers
	''' test it so that control changes made during Load do not trigger a preview.
	''' </summary>
	Dim LoadSw As Boolean		'フォーム初期表示時に処理を抑制する
	Dim OrgImage As Image		'元になる写真
	Dim orgDate As Date			'印刷したい写真の日付
	Dim orgComment As String	'印刷したい写真のコメント
	Dim ImgType As Integer		'印刷したい写真の種類   1=大内表示用
	Dim PaperName As String
	Dim ExifStr As String
	''' <summary>
	''' Set in Load from the screen DPI divided by 96, so 120 dpi gives 1.25; used to scale the
	''' fixed pixel offsets in Resize and PrintPage.
	''' </summary>
	Public perDPIX As Single, perDPIY As Single		'倍率（0.975、1.1125など）
	'****************************************************
	Private Enum mBoxStyle
		Critical = MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground			'停止
		Information = MsgBoxStyle.OKOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground 	 '情報
		Exclamation = MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground			'警告
	End Enum
	Dim MainBgColor As Color
	Dim BaseColor, BaseMiddleColor, BaseMiddleColor2, BaseLightColor As Color
	Dim DarkMode As Boolean

	Public WriteOnly Property cmdImgTypePro As Integer
		Set(value As Integer)
			ImgType = value
		End Set
	End Property

	Public WriteOnly Property cmdImageDataPro As Image
		Set(value As Image)
			OrgImage = value
		End Set
	End Property


	Public WriteOnly Property cmdDatePro As Date
		Set(value As Date)
			orgDate = value
			' An unset Date equals Nothing (the default Date value), so a missing date prints as
			' today.
			If value = Nothing Then orgDate = Today
		End Set
	End Property

	Public WriteOnly Property cmdCommentDataPro As String
		Set(value As String)
			orgComment = value
		End Set
	End Property

	Private Sub frmPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		'フォームの初期処理
		LoadSw = False
		Label2.Text = ""
		With CreateGraphics()
			perDPIX = .DpiX / 96
			perDPIY = .DpiY / 96
			.Dispose()
		End With

		' Colours and dark mode are read from the main application's settings, not from this
		' window's "LandeTo.NX" key.
		MainBgColor = ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888")) 'ツールメニュー
		Dim BaseColorOBJ As New TALNOREL_ClassLibrary.BaseColorComp(MainBgColor, "render")
		BaseColor = BaseColorOBJ.BaseColorPro
		BaseMiddleColor = BaseColorOBJ.BaseMiddleColorPro
		BaseMiddleColor2 = BaseColorOBJ.BaseMiddleColor2Pro
		BaseLightColor = BaseColorOBJ.BaseLightColorPro

		DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", False)
		Dim DarkModeOBJ As New TALNOREL_ClassLibrary.DarkMode()
		DarkModeOBJ.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
		If DarkMode Then
			Button2.FlatAppearance.BorderSize = 1
		End If

		'画面位置をレジストリから取得
		RegistryGetSub()

		'コメントにタブ記号がある場合は空白に変換する
		If orgComment <> "" Then orgComment = orgComment.Trim
		' A Nothing comment compares equal to "" in VB, so it skips these steps and leaves the
		' comment checkbox disabled.
		If orgComment <> "" Then orgComment = orgComment.Replace(Chr(9), " ")
		If orgComment = "" Then CheckBox2.Enabled = False

		'イメージの撮影データを取得
		Dim objExifInfo As New TALNOREL_ClassLibrary.ExifInfo
		objExifInfo.GetExifInfo(OrgImage, "")
		Dim mDateTimeOriginal As String = objExifInfo.DateTimeOriginal, mCameraType As String = objExifInfo.CameraType
		Dim mExposure As String = objExifInfo.Exposure, mFNumber As String = objExifInfo.FNumber
		Dim mISOSpeedRate As String = objExifInfo.ISOSpeedRate, mExposureBias As String = objExifInfo.ExposureBias

		'印刷するExif情報を集める
		ExifStr = ""
		If mDateTimeOriginal <> "" OrElse mCameraType <> "" OrElse mExposure <> "" OrElse mFNumber <> "" OrElse mISOSpeedRate <> "" OrElse mExposureBias <> "" Then
			If mDateTimeOriginal <> "" Then
				' Drops the last three characters and overwrites the 5th and 8th characters with
				' "/", so a "YYYY:MM:DD hh:mm:ss" value becomes "YYYY/MM/DD hh:mm".
				Dim mStr As String = mDateTimeOriginal.Substring(0, mDateTimeOriginal.Length - 3)
				Mid(mStr, 5, 1) = "/" : Mid(mStr, 8, 1) = "/"
				ExifStr = "撮影日時:" & mStr
			End If
			' Each later item is appended with a leading space, so the line starts with a space
			' when there is no shooting date.
			If mCameraType <> "" Then ExifStr &= " カメラ:" & mCameraType
			If mExposure <> "" Then ExifStr &= " 露出:" & mExposure
			If mFNumber <> "" Then ExifStr &= " F値:" & mFNumber
			If mISOSpeedRate <> "" Then ExifStr &= " ISO感度:" & mISOSpeedRate
			' An exposure bias of exactly "0" prints as "無し" instead of the number.
			If mExposureBias <> "" Then ExifStr &= " 露出補正:" & IIf(mExposureBias = "0", "無し", mExposureBias)
		End If
		If ExifStr = "" Then CheckBox3.Enabled = False

		'プリンタを選択するコンボボックスをセットアップ
		PrinterSelectSub()

		'前回の用紙サイズを選択しておく
		For Each objPaperSize As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
			' PaperName was read from the registry in RegistryGetSub, so that call must come
			' before this loop; if no paper of the printer matches, the current default paper is
			' kept.
			If objPaperSize.PaperName = PaperName Then
				PrintDocument1.DefaultPageSettings.PaperSize = objPaperSize
				Exit For
			End If
		Next

		'縦横方向と余白はレジストリから取得する
		PrintDocument1.DefaultPageSettings.Landscape = GetSetting("LandeTo.NX", "print", "LandScp", False)
		' GetSetting returns strings here, and VB converts them implicitly to the integer margin
		' values; the defaults give zero margins.
		PrintDocument1.DefaultPageSettings.Margins.Top = GetSetting("LandeTo.NX", "print", "marginTop", "0")
		PrintDocument1.DefaultPageSettings.Margins.Bottom = GetSetting("LandeTo.NX", "print", "marginBottom", "0")
		PrintDocument1.DefaultPageSettings.Margins.Left = GetSetting("LandeTo.NX", "print", "marginLeft", "0")
		PrintDocument1.DefaultPageSettings.Margins.Right = GetSetting("LandeTo.NX", "print", "marginRight", "0")

		'印刷設定を表示する
		PrinterAttributeDispSub()

		'初期設定
		RadioButton1.Checked = True

		' Type 1 hides the text options and the comment label, although the text checkboxes still
		' take effect in PrintPage.
		If ImgType = 1 Then
			GroupBox2.Visible = False		'大内表示の時は印刷しない
			Label2.Visible = False
		End If
	End Sub

	Public Sub frmPrint_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
		Dim GradationOBJ As New TALNOREL_ClassLibrary.Gradation
		GradationOBJ.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
	End Sub

	Private Sub frmSinglePrint_Resize(sender As Object, e As EventArgs) Handles Me.Resize
		'フォームサイズ変更時の処理
		Dim btnWidth As Integer
		' Keeps the span from HelpBtn to CloseBtn centred, places PrintBtn 50 DPI-scaled pixels
		' right of HelpBtn's left edge and CloseBtn 4 pixels after PrintBtn.
		btnWidth = CloseBtn.Right - HelpBtn.Left
		HelpBtn.Left = (ClientSize.Width - btnWidth) \ 2
		PrintBtn.Left = (HelpBtn.Left) + (50 * perDPIX)
		CloseBtn.Left = PrintBtn.Right + 4
	End Sub

	Private Sub frmPrint_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		'フォーム初期表示後に処理
		doPrintPreviewControlSub()
		Label2.Text = orgComment
		Label12.Select()
		' The first preview is drawn above, before this flag lets the control handlers redraw it.
		LoadSw = True
	End Sub

	Private Sub frmPrint_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
		'フォームを閉じる時に処理
		RegistryUpdateSub()
		'ヘルプ画面が表示されている場合は閉じる
		For Each CheckForm As Form In Application.OpenForms
			' Only the first open form named frmHelp is closed before the loop exits.
			If CheckForm.Name = "frmHelp" Then CheckForm.Close() : Exit For
		Next
	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
		'プリンタを選択
		If LoadSw = False Then Exit Sub
		' Strips the "●" mark that PrinterSelectSub puts on the default printer, leaving the real
		' printer name.
		PrintDocument1.PrinterSettings.PrinterName = Replace(ComboBox1.Text, "●", "")
		doPrintPreviewControlSub()
	End Sub
	
	Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
		'写真の縦横比率
		If LoadSw = False Then Exit Sub
		doPrintPreviewControlSub()
	End Sub

	Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox1.CheckedChanged
		'印刷する文字データ
		If LoadSw = False Then Exit Sub
		doPrintPreviewControlSub()
	End Sub

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		'色の選択
		Dim objColorDialog As New TALNOREL_ClassLibrary.ColorDialogClass(Panel1.BackColor)
		' A result of 1 means a colour was chosen; the text colour is kept in Panel1.BackColor,
		' which PrintPage reads and which is saved at once as a Win32 colour value.
		If objColorDialog.ResultPro = 1 Then
			Panel1.BackColor = objColorDialog.newColorPro
			'文字色のレジストリ設定
			SaveSetting("LandeTo.NX", "print", "CharaColor", ColorTranslator.ToWin32(Panel1.BackColor))
			doPrintPreviewControlSub()
		End If
		objColorDialog = Nothing
	End Sub

	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		'フォントの選択
		Using fntDialog As New FontDialog
			With fntDialog
				.FontMustExist = True		'ユーザーが存在しないフォント名またはスタイル名を指定したときに、エラーメッセージが表示する
				.ShowColor = False			'色の選択項目を表示するかどうか
				.ShowEffects = False		'取り消し線と下線、および色のオプションを指定するコントロールを有効にするかどうかを決定する
				.MinSize = 8				'ユーザーが選択できる最小ポイントサイズを指定する
				.MaxSize = 20				'ユーザーが選択できる最大ポイントサイズを指定する
				.AllowVerticalFonts = False	'「文字の向き[縦書き/横書き]」の選択項目を表示するかどうか
				.FixedPitchOnly = False		'固定ピッチフォントのみを選択できるかどうか
				.AllowVectorFonts = True	'ベクトルフォントを選択できるかどうか
				Using initFont As New Font(Label5.Text, CInt(Label6.Text))
					.Font = initFont
					If .ShowDialog = Windows.Forms.DialogResult.OK Then
						Label5.Text = .Font.Name
						' The size is rounded to a whole number because Label6 is parsed with CInt
						' the next time this dialog opens; the two labels are the font state read
						' by PrintPage and saved by RegistryUpdateSub.
						Label6.Text = Math.Round(.Font.Size).ToString
						doPrintPreviewControlSub()
					End If
				End Using
			End With
		End Using
	End Sub

	Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
		'ウィンドウを閉じる
		Me.Close()
	End Sub

	Private Sub PrintBtn_Click(sender As Object, e As EventArgs) Handles PrintBtn.Click
		'印刷
		doPrintSub()
	End Sub

	Private Sub PageSetBtn_Click(sender As Object, e As EventArgs) Handles PageSetBtn.Click
		doPageSetteiSub()
	End Sub

	Private Sub frmSinglePrint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape Then Me.Close()
	End Sub

	Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn.MouseEnter
		' The picture box's ErrorImage and InitialImage serve as the hovered and normal button
		' images.
		HelpBtn.Image = HelpBtn.ErrorImage
	End Sub

	Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn.MouseLeave
		HelpBtn.Image = HelpBtn.InitialImage
	End Sub

	Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn.MouseClick
		Dim newHelp As New TALNOREL_Help.NX.frmHelp
		newHelp.cmdLinkAddress = "Print.htm#0067"
		newHelp.Show(Me)
	End Sub

	Private Sub doPrintPreviewControlSub()
		'Exception:張ってあるイメージファイルが無かった場合に表示する 
		Try
			PrintPreviewControl1.Document = PrintDocument1		'プレビュー
			' Forces the preview to rerun the PrintPage handler, so the preview reflects the
			' current options.
			PrintPreviewControl1.InvalidatePreview()			'ダイアログ表示を更新してくれる
		Catch ex As Exception
			MsgBox("プレビュー中に異常が発生しました。" & vbCrLf & vbCrLf & ex.Message, mBoxStyle.Exclamation, "徒然Diary.NX")
		End Try
	End Sub
	
	Private Sub doPageSetteiSub()
		'用紙サイズ、印刷の向きなどを指定するページ設定用ダイアログを開く
		Try
			PageSetupDialog1.Document = PrintDocument1	' print document
			PageSetupDialog1.AllowMargins = True		' allow Margins方向を指定可能にする 
			PageSetupDialog1.AllowOrientation = True	' allow Orientation方向を指定可能にする 
			PageSetupDialog1.AllowPaper = True			' allow Paper用紙を指定可能にする 
			PageSetupDialog1.AllowPrinter = True		' allow Print用プリンタを指定可能にする 
			PageSetupDialog1.ShowHelp = False			' hide Help
			If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
				'地域に依る単位表示を変換する
				If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
					' The dialog edits PrintDocument1's page settings, so these rounded margins
					' are what is displayed and saved below; for example, 100 becomes 254 / 10 =
					' 25.4, rounds to 25, and is stored as 250.
					PageSetupDialog1.PageSettings.Margins.Top = Math.Round(PageSetupDialog1.PageSettings.Margins.Top * 2.54 / 10) * 10
					PageSetupDialog1.PageSettings.Margins.Bottom = Math.Round(PageSetupDialog1.PageSettings.Margins.Bottom * 2.54 / 10) * 10
					PageSetupDialog1.PageSettings.Margins.Left = Math.Round(PageSetupDialog1.PageSettings.Margins.Left * 2.54 / 10) * 10
					PageSetupDialog1.PageSettings.Margins.Right = Math.Round(PageSetupDialog1.PageSettings.Margins.Right * 2.54 / 10) * 10
				End If
				'設定を取り込む
				RegistryUpdateSub()
				' Margins, paper and orientation are redisplayed and saved only when the dialog
				' returns OK.
				PrinterAttributeDispSub()
				doPrintPreviewControlSub()
			End If
		Catch ex As Exception
			MsgBox("プリンタ設定中に異常が発生しました。" & vbCrLf & vbCrLf & ex.Message, mBoxStyle.Exclamation, "徒然Diary.NX")
		End Try
	End Sub

	Private Sub doPrintSub()
		'[印刷]ボタンを押した時
		Using PrintDialog1 As New System.Windows.Forms.PrintDialog
			Try
				PrintDialog1.Document = PrintDocument1   ' PrintDocument to print from
				PrintDialog1.UseEXDialog = False         ' Use a different print dialog box
				PrintDialog1.AllowPrintToFile = True     ' Allow printing to file
				PrintDialog1.AllowSelection = False      ' Don't allow printing only selected page
				PrintDialog1.AllowSomePages = False      ' Don't allow printing only specified pages
				PrintDialog1.ShowHelp = False            ' Don't show help
				If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
					' Print runs the same PrintPage handler as the preview, so the output matches
					' what is shown. プレビューが文書に残した PrintController（Mono）ではなくプリンターへ出力する
					PrintDocument1.PrintController = New StandardPrintController
					' Printing happens only when the print dialog returns OK; a cancel leaves
					' nothing printed.
					PrintDocument1.Print()
				End If
			Catch ex As Exception
				MsgBox("印刷中に異常が発生しました。" & vbCrLf & vbCrLf & ex.Message, mBoxStyle.Exclamation, "徒然PhotoPrint.NX")
			End Try
		End Using
	End Sub

	Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
		Dim CharlFmt As New StringFormat
		Dim PicWidth As Integer, PicHeight As Integer, PicX As Integer
		Dim PicY As Integer = 0, TextLeft As Integer
		Dim prtFont As New Font(Label5.Text, Label6.Text)   'フォント設定

		'プリントイメージのサイズを決定する
		Dim marginLeft As Rectangle = e.MarginBounds	'e.MarginBoundsでは余白部分を除いたサイズを得る
		' The text block's right reference point is 40 DPI-scaled pixels inside the right margin
		' edge.
		TextLeft = marginLeft.X + marginLeft.Width - (40 * perDPIX)

		If RadioButton1.Checked Then
			Dim objPictureSizeFit As New clsPictureSizeFit
			'縦横比率を変えないで印刷領域に収まるPicWidth, PicHeightを得る
			objPictureSizeFit.PhotoSizeFit(OrgImage, PicWidth, PicHeight, marginLeft.Width, marginLeft.Height)
		ElseIf RadioButton2.Checked Then
			PicWidth = marginLeft.Width		'縦横比が変わる
			PicHeight = marginLeft.Height
		Else
			Dim objPictureSizeFit As New clsPictureSizeFit
			objPictureSizeFit.PhotoSizeFit(OrgImage, PicWidth, PicHeight, marginLeft.Width, marginLeft.Height)
			' Fill mode scales the fitted size by the larger of the two ratios so the picture
			' covers the margin box and overflows the other way; a fitted 800x600 in an 800x1000
			' box gives ratios 1 and 1.67, so the width becomes 800 × 1000 / 600 ≈ 1333 and the
			' height 1000.
			If marginLeft.Width / PicWidth >= marginLeft.Height / PicHeight Then
				PicHeight *= marginLeft.Width / PicWidth
				PicWidth = marginLeft.Width
			Else
				PicWidth *= marginLeft.Height / PicHeight
				PicHeight = marginLeft.Height
			End If
		End If
		' Centring uses the final size, so in fill mode PicX or PicY goes negative and the
		' overflow is spread evenly past both edges.
		PicX = marginLeft.X + ((marginLeft.Width - PicWidth) / 2)		'横位置をセンター配置に再設定する
		PicY = marginLeft.Y + ((marginLeft.Height - PicHeight) / 2)		'縦位置をセンター配置に再設定する

		e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic   '画像を滑らかにリサイズする
		e.Graphics.DrawImage(OrgImage, New Rectangle(PicX, PicY, PicWidth, PicHeight))

		Dim CharaBrush As New SolidBrush(Panel1.BackColor)				'文字色
		Dim dateStr As String = orgDate.ToString("yyyy/MM/dd")			'日記の年月日
		' MeasureString is limited to a width of 2000, so longer text wraps when measured and its
		' height grows.
		Dim dateSize As Size = e.Graphics.MeasureString(dateStr, prtFont, 2000, CharlFmt).ToSize		'日付のプリントサイズ
		Dim CommentFontSize As Size = e.Graphics.MeasureString(orgComment, prtFont, 2000, CharlFmt).ToSize	'コメント部分のプリントサイズ
		Dim ExifFontSize As Size = e.Graphics.MeasureString(ExifStr, prtFont, 2000, CharlFmt).ToSize	'Exif部分のプリントサイズ

		Dim TextH As Integer = 0		'次々印刷するデータの高さ分を計算する
		If CheckBox1.Checked Then TextH += dateSize.Height
		If CheckBox2.Checked Then TextH += CommentFontSize.Height
		If CheckBox3.Checked Then TextH += ExifFontSize.Height
		' PicY is reused as the top of the text block: the margin bottom minus the checked text
		' heights minus 30 DPI-scaled pixels; with top 100, height 900, TextH 60 and a factor of 1
		' this gives 910, and each printed line then moves it down.
		PicY = marginLeft.Top + marginLeft.Height - TextH - (30 * perDPIY)

		If CheckBox1.Checked Then
			CharlFmt.Trimming = StringTrimming.EllipsisCharacter
			' The helper returns "left/width" as one string; the first part is converted with CSng
			' and the second converts implicitly when the rectangle is built.
			Dim LeftLengthInfo() As String = LeftLengthCompSub(dateSize, TextLeft).Split("/")
			e.Graphics.DrawString(dateStr, prtFont, CharaBrush, _
								  New RectangleF(CSng(LeftLengthInfo(0)), PicY, LeftLengthInfo(1), dateSize.Height), CharlFmt)
			PicY += dateSize.Height
		End If

		If CheckBox2.Checked Then
			CharlFmt.Trimming = StringTrimming.EllipsisCharacter
			Dim LeftLengthInfo() As String = LeftLengthCompSub(CommentFontSize, TextLeft).Split("/")
			e.Graphics.DrawString(orgComment, prtFont, CharaBrush, New RectangleF(CSng(LeftLengthInfo(0)), PicY, LeftLengthInfo(1), CommentFontSize.Height), CharlFmt)
			PicY += CommentFontSize.Height		'次々印刷に対応して高さを計算する
		End If

		If CheckBox3.Checked Then
			CharlFmt.Trimming = StringTrimming.EllipsisCharacter
			Dim LeftLengthInfo() As String = LeftLengthCompSub(ExifFontSize, TextLeft).Split("/")
			e.Graphics.DrawString(ExifStr, prtFont, CharaBrush, New RectangleF(CSng(LeftLengthInfo(0)), PicY, LeftLengthInfo(1), ExifFontSize.Height), CharlFmt)
		End If

		CharaBrush.Dispose()
		prtFont.Dispose()
		CharlFmt.Dispose()
		e.HasMorePages = False		'True=次ページ(ページ、ページ,,,単位で印刷する) / False=後続ページなし
	End Sub

	Private Function LeftLengthCompSub(DataSize As Size, SheetWidth As Integer) As String
		'印刷する文字の左位置と幅を計算する
		Dim retStr As String
		' Text wider than SheetWidth starts at 20 and is limited to SheetWidth, so the ellipsis
		' trimming cuts it.
		If DataSize.Width > SheetWidth Then
			retStr = "20/" & SheetWidth.ToString
		Else
			' Otherwise the text is right-aligned: with SheetWidth 760 and a width of 200 this
			' returns "580/201", so the text ends at 781, 21 past SheetWidth.
			retStr = (SheetWidth - DataSize.Width + 20).ToString & "/" & (DataSize.Width + 1).ToString
		End If
		Return retStr
	End Function

	Private Sub PrinterSelectSub()
		'プリンタを選択するコンボボックスをセットアップ
		Dim PrintDocument1 As New PrintDocument
		' A temporary PrintDocument, which hides the field of the same name, is used only to read
		' the system default printer's name.
		Dim DefaultPrinterName As String = PrintDocument1.PrinterSettings.PrinterName
		PrintDocument1.Dispose()


		ComboBox1.Items.Clear()
		' 99 marks "no default found"; in that case printing is disabled, and otherwise selecting
		' the default happens while LoadSw is False, so no preview runs.
		Dim defaultIndex As Integer = 99
		For kaisu As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
			If PrinterSettings.InstalledPrinters(kaisu) = DefaultPrinterName Then
				ComboBox1.Items.Add("●" & PrinterSettings.InstalledPrinters(kaisu))
				defaultIndex = kaisu
			Else
				ComboBox1.Items.Add(PrinterSettings.InstalledPrinters(kaisu))
			End If
		Next
		If defaultIndex <> 99 Then
			ComboBox1.SelectedIndex = defaultIndex
			PrintBtn.Enabled = True
		Else
			MsgBox("利用できるプリンタがありません", mBoxStyle.Information, "徒然PhotoAlbum.NX")
			PrintBtn.Enabled = False
		End If
	End Sub
	
	Private Sub PrinterAttributeDispSub()
		'印刷設定をラベルに表示する
		Label1.Text = "余白　　　　" & (PrintDocument1.DefaultPageSettings.Margins.Left / 10) & "," & (PrintDocument1.DefaultPageSettings.Margins.Right / 10) & "," & _
								    (PrintDocument1.DefaultPageSettings.Margins.Top / 10) & "," & (PrintDocument1.DefaultPageSettings.Margins.Bottom / 10) & "（左､右､上､下）" & vbCrLf
		Label1.Text &= "用紙サイズ　" & PrintDocument1.DefaultPageSettings.PaperSize.PaperName & vbCrLf
		Label1.Text &= "用紙の向き　" & IIf(PrintDocument1.DefaultPageSettings.Landscape = True, "横方向", "縦方向")
	End Sub

	Private Sub RegistryGetSub()
		'ウィンドウの前回位置を戻す
		Me.WindowState = CInt(GetSetting("LandeTo.NX", "print", "meWinState", "0"))
		' Each position and size falls back to the form's current value, and WindowState is
		' restored before them.
		Me.Top = CInt(GetSetting("LandeTo.NX", "print", "meTop", Me.Top))
		Me.Left = CInt(GetSetting("LandeTo.NX", "print", "meLeft", Me.Left))
		Me.Width = CInt(GetSetting("LandeTo.NX", "print", "meWidth", Me.Width))
		Me.Height = CInt(GetSetting("LandeTo.NX", "print", "meHeight", Me.Height))
		Panel1.BackColor = ColorTranslator.FromWin32(GetSetting("LandeTo.NX", "print", "CharaColor", ColorTranslator.ToWin32(Color.Orange)))
		'用紙サイズ
		PaperName = GetSetting("LandeTo.NX", "print", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
		'フォント
		Label5.Text = GetSetting("LandeTo.NX", "print", "FontName", "メイリオ")
		' The font name and size stay as label text; PrintPage builds its Font from these strings.
		Label6.Text = GetSetting("LandeTo.NX", "print", "FontSize", "12")
	End Sub

	Private Sub RegistryUpdateSub()
		'現在のウィンドウ位置をレジストリに保存する
		SaveSetting("LandeTo.NX", "print", "meWinState", Me.WindowState)
		SaveSetting("LandeTo.NX", "print", "meTop", Me.Top)
		SaveSetting("LandeTo.NX", "print", "meLeft", Me.Left)
		SaveSetting("LandeTo.NX", "print", "meWidth", Me.Width)
		SaveSetting("LandeTo.NX", "print", "meHeight", Me.Height)
		'マージンを設定する
		SaveSetting("LandeTo.NX", "print", "marginTop", PrintDocument1.DefaultPageSettings.Margins.Top)
		SaveSetting("LandeTo.NX", "print", "marginBottom", PrintDocument1.DefaultPageSettings.Margins.Bottom)
		SaveSetting("LandeTo.NX", "print", "marginLeft", PrintDocument1.DefaultPageSettings.Margins.Left)
		SaveSetting("LandeTo.NX", "print", "marginRight", PrintDocument1.DefaultPageSettings.Margins.Right)
		SaveSetting("LandeTo.NX", "print", "LandScp", PrintDocument1.DefaultPageSettings.Landscape)
		SaveSetting("LandeTo.NX", "print", "PaperName", PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
		'フォント
		SaveSetting("LandeTo.NX", "print", "FontName", Label5.Text)
		SaveSetting("LandeTo.NX", "print", "FontSize", Label6.Text)
	End Sub
End Class
