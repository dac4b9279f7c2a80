' Shows a year of memorial days as twelve month grids and lets the user edit them by clicking a
' day or dragging entries between days. Load runs in a fixed order: colours, DPI scale, header
' labels, grids and their layout, dark mode, XML load, then DataGridViewEditSub fills the day
' numbers and colours and SetToolTipSub builds the per-month tooltips. The drag handlers share the
' highlight fields (senderSave, ColIdxSave, RowIdxSave, BgColorSave), TextData and MMDDSave, so
' DragEnter, DragOver and DragDrop must run in that order for one drag. Edits live in xmlDoc, and
' Closing writes xmlDoc to disk only when updateSw is True.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices.ComTypes
Imports System.Text
Imports System.Windows
Imports System.Windows.Forms
Imports System.Xml
Imports TALNOREL_ClassLibrary

Public Class frmMain
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Header labels for the twelve grids; index 0 is the first month and the layout code uses the
    ''' same index for label and grid.
    ''' </summary>
    Private yyLabel(11) As Label
    ''' <summary>
    ''' Each grid is named "DataGridView1_NN", where NN is its zero-based month index; several
    ''' handlers recover the month from the last two characters of the name.
    ''' </summary>
    Public DataGridView1(11) As DataGridView
    Private XMLPath As String
    Private AllListFlag As Boolean = False
    Private senderSave As DataGridView = Nothing
    ''' <summary>
    ''' ColIdxSave = -1 means no cell is currently greyed by a drag; the other drag fields are only
    ''' meaningful while it is not -1.
    ''' </summary>
    Private ColIdxSave As Integer = -1
    Private RowIdxSave As Integer = -1
    Private BgColorSave As Color = Nothing
    ''' <summary>
    ''' Third tab field of the current drag text, kept so DragOver can reject a day that already
    ''' holds the same text.
    ''' </summary>
    Private TextData As String

    Public WriteOnly Property KinenbiXMLPath As String
        Set(ByVal Value As String)
            ' Copied into kinenbiXmlFile during Load, so it has to be set before the form is
            ' shown.
            XMLPath = Value
        End Set
    End Property

    ''' <summary>
    ''' 記念日XMLのドキュメント。メイン画面が渡し、閉じた後に更新後のものを読み戻す
    ''' </summary>
    Public Property xmlDocLink As System.Xml.XmlDocument
        Get
            ' Returns the document loaded from kinenbiXmlFile in Load, including any edits made by
            ' drag-and-drop.
            Return xmlDoc
        End Get
        Set(ByVal value As System.Xml.XmlDocument)
            xmlDoc = value
        End Set
    End Property

    Public WriteOnly Property BgColor As Color
        Set(ByVal value As Color)
            MainBgColor = value
        End Set
    End Property

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The stored setting is a string such as "&H888888"; VB converts it to the Integer that
        ' FromWin32 expects.
        MainBgColor = System.Drawing.ColorTranslator.FromWin32(GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))

        Dim colorComp As New BaseColorComp(MainBgColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro

        ' Scale factors relative to 96 DPI; at 144 DPI both are 1.5, so a grid becomes 105 * 1.5 =
        ' 157.5, rounded to 158 pixels, and each row 30 pixels.
        Dim g As Graphics = CreateGraphics()
        perDPIX = g.DpiX / 96
        perDPIY = g.DpiY / 96
        g.Dispose()
        ' The labels must exist before DataGridViewInitSub, because that routine positions them
        ' next to the grids.
        GetudoAreaInitSub()
        DataGridViewInitSub()

        DarkMode = GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False")
        Dim DarkModeClass As New DarkMode()
        DarkModeClass.ControlDarkMode(DarkMode, Me, BaseMiddleColor, BaseMiddleColor2, BaseLightColor)
        For ii As Integer = 0 To 11
            DarkModeClass.DarkMode_DataGridView_Sub(DarkMode, DataGridView1(ii), BaseMiddleColor, BaseMiddleColor2)
        Next

        ' Legend colours match the cell colours set in DataGridViewEditSub: LightGreen holiday,
        ' Pink memorial day, Aqua both.
        Label9.BackColor = Color.LightGreen
        Label5.BackColor = Color.Pink
        Label1.ForeColor = Color.Red
        Label11.BackColor = Color.Aqua
        If DarkMode = True Then
            AllListBtn.FlatAppearance.BorderSize = 1
            closeBtn.FlatAppearance.BorderSize = 1
            AllListBtn.FlatAppearance.BorderColor = BaseMiddleColor2
            closeBtn.FlatAppearance.BorderColor = BaseMiddleColor2
        End If

        fmMain = Me
        ' Parenting Label2 to PictureBox1 lets its background show the gradient painted in
        ' PictureBox1_Paint.
        Label2.Parent = PictureBox1
        ' Closing writes the XML only when updateSw is True; it starts False here.
        updateSw = False
        Label1.Text = ""

        CheckBox1.BackColor = Color.Transparent

        ' The path and the XML load must come before DataGridViewEditSub and SetToolTipSub, which
        ' both query xmlDoc.
        kinenbiXmlFile = XMLPath
        kinenbiXmlInitializeSub()

        ' The stored "True"/"False" string converts to Boolean; a checked box turns tooltips off
        ' through Check1_CheckStateChanged.
        CheckBox1.Checked = GetSetting("TorbeRa.NP", "KinenBi", "ToolTipFlag", "False")
        Label10.Text = "が国民の祝日です｡（この画面の成人､体育､春分の日は" & Format(Today, "yyyy") & "年度分です）"

        DataGridViewEditSub()
        ' Handlers are attached in code because the grids are created at run time rather than in
        ' the designer.
        For ii As Integer = 0 To 11
            AddHandler DataGridView1(ii).CellClick, AddressOf DataGridView1_CellClick
            AddHandler DataGridView1(ii).DragEnter, AddressOf DataGridView1_DragEnter
            AddHandler DataGridView1(ii).DragOver, AddressOf DataGridView1_DragOver
            AddHandler DataGridView1(ii).DragDrop, AddressOf DataGridView1_DragDrop
            AddHandler DataGridView1(ii).DragLeave, AddressOf DataGridView1_DragLeave

            AddHandler DataGridView1(ii).MouseEnter, AddressOf DataGridView1_MouseEnter
            AddHandler DataGridView1(ii).MouseLeave, AddressOf DataGridView1_MouseLeave
            AddHandler DataGridView1(ii).MouseMove, AddressOf DataGridView1_MouseMove
        Next

        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.Active = True
        SetToolTipSub()
    End Sub

    Public Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Grad As New Gradation()
        Grad.ControlGradation(Me, e.Graphics, BaseMiddleColor2, SystemColors.Control, SystemColors.Control, 3)

    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim Grad As New Gradation()
        Grad.ControlGradation(PictureBox1, e.Graphics, BaseMiddleColor2, BaseLightColor, SystemColors.Control, 1)
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Label2.Select()
        LoadSw = True
    End Sub

    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If fmAllList IsNot Nothing Then
            fmAllList.Close()
        End If
        SaveSetting("TorbeRa.NP", "KinenBi", "ToolTipFlag", CheckBox1.Checked.ToString)
        If updateSw = True Then
            Try
                ' The attribute is reset to Normal and then Archive before saving, so a read-only
                ' flag on the file does not make Save fail.
                If File.Exists(kinenbiXmlFile) Then
                    File.SetAttributes(kinenbiXmlFile, System.IO.FileAttributes.Normal)
                    File.SetAttributes(kinenbiXmlFile, System.IO.FileAttributes.Archive)
                End If
                xmlDoc.Save(kinenbiXmlFile)
            Catch xmlex As Exception
                MsgBox("XMLファイルの更新の際エラーが発生しました。" & vbCrLf & vbCrLf & xmlex.ToString,
                       vbCritical)
            End Try
        End If

        ' Exit For matters: closing a form removes it from OpenForms, and continuing the
        ' enumeration afterwards would throw.
        For Each f As Form In Application.OpenForms
            If f.Name = "frmHelp" Then
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Private Sub AllListBtn_Click(sender As Object, e As EventArgs) Handles AllListBtn.Click
        ' A new list window is created on each click; disabling the button keeps this form from
        ' opening a second one.
        fmAllList = New frmAllList
        fmAllList.Owner = Me
        fmAllList.Show()
        Activate()
        AllListBtn.Enabled = False
    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Close()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        ' Month index from the grid name: "DataGridView1_03" gives 3, so fmInp.Tuki becomes 4.
        Dim tuki As Short = Microsoft.VisualBasic.Right(CType(sender, DataGridView).Name, 2)
        Dim hi As String = CType(sender, DataGridView).CurrentCell.Value
        ' Blank trailing cells hold "" and are ignored; only day cells open the input dialog.
        If hi <> "" Then
            Dim fmInp As New frmInput
            fmInp.Tuki = tuki + 1
            fmInp.Hi = hi
            fmInp.ShowDialog()
            fmInp.Dispose()
            closeBtn.Focus()
        End If
        ' Clearing the selection and current cell leaves no day highlighted after the dialog
        ' closes.
        CType(sender, DataGridView).ClearSelection()
        CType(sender, DataGridView).CurrentCell = Nothing
        SetToolTipSub()
    End Sub

    Private Sub kinenbiXmlInitializeSub()
        xmlDoc = New System.Xml.XmlDocument()
        ' A missing file is created with an empty 記念日Root root, so the Load below always has a
        ' document to read.
        If Not File.Exists(kinenbiXmlFile) Then
            Dim newXml = "<?xml version='1.0' encoding='shift_jis'?>" &
                                    "<記念日Root></記念日Root>"
            Try
                xmlDoc.LoadXml(newXml)
                xmlDoc.Save(kinenbiXmlFile)
            Catch xmlex As XmlException
                MsgBox("記念日XMlの初期化の際にエラーが発生しました。" & vbCrLf &
                       xmlex.ToString, vbCritical)
                ' Returns without loading, leaving xmlDoc as a new empty document and xmlRoot
                ' unset.
                Return
            End Try
        End If
        Try
            xmlDoc.Load(kinenbiXmlFile)
            xmlRoot = xmlDoc.DocumentElement
        Catch ex As Exception
            MsgBox("記念日XMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Creates and styles the twelve header labels; their size and position are set later in
    ''' DataGridViewInitSub.
    ''' </summary>
    Private Sub GetudoAreaInitSub()
        For ii As Integer = 0 To 11
            yyLabel(ii) = New Label
            Controls.Add(yyLabel(ii))
            yyLabel(ii).BackColor = BaseMiddleColor2
            yyLabel(ii).BorderStyle = BorderStyle.FixedSingle
            yyLabel(ii).TextAlign = ContentAlignment.MiddleCenter
            Dim ff As New FontFamily("Times New Roman")
            yyLabel(ii).Font = New Font(ff, 10, FontStyle.Bold Or FontStyle.Italic)
            yyLabel(ii).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Builds twelve 5×7 grids sized from the designer's BaseLabel width, then lays out labels and
    ''' grids in three rows of four months.
    ''' </summary>
    Private Sub DataGridViewInitSub()
        For iBase As Integer = 0 To 11
            DataGridView1(iBase) = New DataGridView()
            DataGridView1(iBase).Name = "DataGridView1_" & iBase.ToString("00")
            DataGridView1(iBase).Size = New Size(BaseLabel.Width, 105 * perDPIY)
            DataGridView1(iBase).Cursor = Cursors.Hand
            DataGridView1(iBase).AllowUserToResizeColumns = False ' "列" の大きさ変更を不許可
            DataGridView1(iBase).AllowUserToResizeRows = False ' "行" の大きさ変更を不許可
            DataGridView1(iBase).ShowCellToolTips = False
            DataGridView1(iBase).AllowDrop = True
            Controls.Add(DataGridView1(iBase))
            ' 5 rows × 7 columns gives 35 cells, enough for a 31-day month with the rest left
            ' blank.
            DataGridView1(iBase).RowCount = 5
            DataGridView1(iBase).ColumnCount = 7
            DataGridView1(iBase).AutoSizeRowsMode =
                                DataGridViewAutoSizeRowsMode.None
            DataGridView1(iBase).ScrollBars = ScrollBars.None
            DataGridView1(iBase).ColumnHeadersVisible = False
            For ii As Integer = 0 To DataGridView1(iBase).ColumnCount - 1
                DataGridView1(iBase).Columns(ii).AutoSizeMode =
                                    DataGridViewAutoSizeColumnMode.AllCells
                DataGridView1(iBase).Columns(ii).FillWeight = 10
            Next
            DataGridView1(iBase).RowHeadersVisible = False
            DataGridView1(iBase).RowsDefaultCellStyle.Font = New Font("Arial", 12)
            For ii As Integer = 0 To DataGridView1(iBase).RowCount - 1
                ' Five rows of 20 * perDPIY fit inside the 105 * perDPIY grid height, which is why
                ' scroll bars can be turned off.
                DataGridView1(iBase).Rows(ii).Height = 20 * perDPIY
            Next
            DataGridView1(iBase).CellBorderStyle = DataGridViewCellBorderStyle.None

            For ii As Integer = 0 To DataGridView1(iBase).ColumnCount - 1
                DataGridView1(iBase).Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            For ii As Integer = 0 To DataGridView1(iBase).ColumnCount - 1
                DataGridView1(iBase).Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            DataGridView1(iBase).SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGridView1(iBase).ClearSelection()
        Next
        ' 年月欄ラベル座標セット
        yyLabel(0).Width = DataGridView1(0).Width
        yyLabel(0).Height = BaseLabel.Height
        yyLabel(0).Left = BaseLabel.Left
        yyLabel(0).Top = BaseLabel.Top

        DataGridView1(0).Left = yyLabel(0).Left
        DataGridView1(0).Top = yyLabel(0).Bottom + 1

        ' baseNo = yi * 4 + ti maps the 3×4 layout to months; for yi = 1, ti = 2, baseNo is 6,
        ' placed right of label 5 and below grid 2 with a 4-pixel scaled gap. Month 0 was placed
        ' above.
        For yi As Integer = 0 To 2
            For ti As Integer = 0 To 3
                Dim baseNo As Integer = yi * 4 + ti
                If baseNo > 0 Then
                    yyLabel(baseNo).Width = yyLabel(0).Width
                    yyLabel(baseNo).Height = yyLabel(0).Height
                    If ti = 0 Then
                        yyLabel(baseNo).Left = yyLabel(0).Left
                        DataGridView1(baseNo).Left = yyLabel(0).Left
                    Else
                        yyLabel(baseNo).Left = yyLabel(baseNo - 1).Right + 4 * perDPIX
                        DataGridView1(baseNo).Left = yyLabel(baseNo).Left
                    End If
                    If yi = 0 Then
                        yyLabel(baseNo).Top = yyLabel(0).Top
                        DataGridView1(baseNo).Top = DataGridView1(0).Top
                    Else
                        yyLabel(baseNo).Top = DataGridView1(baseNo - 4).Bottom + 4 * perDPIY
                        DataGridView1(baseNo).Top = yyLabel(baseNo).Bottom + 1
                    End If
                    yyLabel(baseNo).Visible = True
                    DataGridView1(baseNo).Visible = True
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Refills every grid with day numbers and recolours it; it is called again after each drop so
    ''' colours follow the current XML.
    ''' </summary>
    Private Sub DataGridViewEditSub()
        Dim zYear As String
        Dim d As Date

        d = Microsoft.VisualBasic.Today
        zYear = Year(CDate(d.ToString("yyyy/MM/dd")))
        For iBase As Integer = 0 To 11
            yyLabel(iBase).Text = iBase + 1
            ' tuki is the zero-based last day; February always uses 29 days, so tuki is 28 for it
            ' in every year.
            Dim tuki As Integer = (New Integer() {31, 29, 31, 30, 31, 30,
                                                 31, 31, 30, 31, 30, 31})(iBase) - 1
            For ii As Integer = 0 To DataGridView1(iBase).RowCount - 1
                For jj As Integer = 0 To DataGridView1(iBase).ColumnCount - 1
                    ' Day numbers flow left to right from the first cell regardless of weekday;
                    ' for April (tuki 29), row 4 column 1 gives 4*7+1 = 29 ≤ 29, so day 30, and
                    ' column 2 gives 30 > 29, so blank.
                    DataGridView1(iBase).Rows(ii).Cells(jj).Value =
                                        IIf(ii * 7 + jj <= tuki, ii * 7 + jj + 1, "")
                    ' Resetting the colour first keeps a day that lost its entries from staying
                    ' Pink or Aqua.
                    DataGridView1(iBase).Rows(ii).Cells(jj).Style.BackColor = Color.Empty
                Next
            Next

            For ii As Integer = 0 To tuki
                ' A day index maps back to its cell as row ii \ 7, column ii Mod 7; day 17 has ii
                ' = 16, so row 2, column 2.
                With New KokuminSyukujitsu(zYear & "/" & Format(iBase + 1, "00") & "/" & Format(ii + 1, "00"))
                    If .SyukujitsuPro <> "" Then
                        DataGridView1(iBase).Rows(ii \ 7).Cells(ii Mod 7).Style.BackColor = Color.LightGreen
                    End If
                End With
            Next

            ' This pass must follow the holiday pass, because a LightGreen cell with an entry
            ' turns Aqua and any other cell with an entry turns Pink.
            For ii As Integer = 0 To tuki
                Dim mmdd As String = (iBase + 1).ToString("00") & "/" & (ii + 1).ToString("00")
                xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & mmdd & "']")
                If xmlNode IsNot Nothing Then
                    If DataGridView1(iBase).Rows(ii \ 7).Cells(ii Mod 7).Style.BackColor = Color.LightGreen Then
                        DataGridView1(iBase).Rows(ii \ 7).Cells(ii Mod 7).Style.BackColor = Color.Aqua

                    Else
                        DataGridView1(iBase).Rows(ii \ 7).Cells(ii Mod 7).Style.BackColor = Color.Pink
                    End If
                End If
            Next

        Next
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As DragEventArgs)
        dragData = e.Data.GetData(DataFormats.Text)

        ' Only text starting with "*" and a tab is accepted; its tab fields are used as [1] source
        ' MM/dd, [2] text and [3] colour, and any other drag source is refused.
        If dragData Is Nothing OrElse Not dragData.StartsWith("*" & vbTab, StringComparison.Ordinal) Then ' テーブル内のドラッグ以外はキャンセル
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Dim saveAry As String() = dragData.Split(vbTab)
        TextData = saveAry(2)
        e.Effect = DragDropEffectSet(e)
    End Sub

    Private Sub DataGridView1_DragOver(sender As Object, e As DragEventArgs)
        ' Relies on dragData set in DragEnter for the same drag.
        If dragData Is Nothing OrElse Not dragData.StartsWith("*" & vbTab, StringComparison.Ordinal) Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Dim senderTemp As DataGridView = CType(sender, DataGridView)
        doDragOverSub(e, senderTemp)
        sender = senderTemp

    End Sub

    ''' <summary>
    ''' Runs on every DragOver: it restores the previously greyed cell, hit-tests the pointer, greys
    ''' the cell under it and decides whether a drop is allowed there.
    ''' </summary>
    Public Sub doDragOverSub(ByRef e As DragEventArgs, ByRef sender As DataGridView)
        If ColIdxSave <> -1 Then
            sender(ColIdxSave, RowIdxSave).Style.BackColor = BgColorSave
            ColIdxSave = -1
            RowIdxSave = -1
            senderSave = Nothing
        End If

        ' DragEventArgs gives screen coordinates, so they are converted to grid client coordinates
        ' before hit testing.
        Dim p As Point = sender.PointToClient(New Point(e.X, e.Y))
        Dim columnIndex As Integer = sender.HitTest(p.X, p.Y).ColumnIndex
        Dim rowIndex As Integer = sender.HitTest(p.X, p.Y).RowIndex
        If columnIndex < 0 OrElse rowIndex < 0 Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Dim MM As String = sender(columnIndex, rowIndex).Value

        If MM = "" Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        senderSave = sender
        ColIdxSave = columnIndex
        RowIdxSave = rowIndex

        BgColorSave = sender(columnIndex, rowIndex).Style.BackColor
        sender(columnIndex, rowIndex).Style.BackColor = Color.Gray

        ' Builds the target key from the grid and the day; grid "DataGridView1_11" and day 5 give
        ' "12/05". DragDrop later writes to this key.
        MMDDSave = (CInt(Microsoft.VisualBasic.Right(sender.Name, 2)) + 1).ToString("00") &
                   "/" &
                   CInt(MM).ToString("00")

        XmlReadSub(MMDDSave)
        ' After XmlReadSub, a Nothing DataArray is treated as a day with no entries, so the drop
        ' is allowed.
        If DataArray Is Nothing Then

            e.Effect = DragDropEffectSet(e)
            Label1.Text = ""
            Exit Sub
        End If
        ' An upper bound of 4 means five entries already exist, which is the limit for one day.
        If TextArray.GetUpperBound(0) = 4 Then
            e.Effect = DragDropEffects.None
            Label1.Text = "５件登録済みです"
            Exit Sub
        End If
        ' Same-text entries are refused, which also blocks dropping back onto the source day.
        For II As Integer = 0 To TextArray.GetUpperBound(0)
            If TextArray(II) = TextData Then
                e.Effect = DragDropEffects.None
                Label1.Text = "ドラッグ元、又は同じテキストがあります"
                Exit Sub
            End If
        Next

        e.Effect = DragDropEffectSet(e)
        Label1.Text = ""

    End Sub

    Private Function DragDropEffectSet(ByRef e As DragEventArgs) As Integer
        ' KeyState bit 8 is the Ctrl key: Ctrl gives Copy and anything else Move, matching the
        ' Ctrl check in AfterDrop_DragDataDeleteSub.
        Return IIf(CBool(e.KeyState And 8),
                   DragDropEffects.Copy, DragDropEffects.Move)
    End Function

    ''' <summary>
    ''' Appends the dragged entry to TextArray and ColorArray as left by the last DragOver for
    ''' MMDDSave, so the drop relies on DragOver having read the target day.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(sender As Object, e As DragEventArgs)
        Dim ArrayMax As Integer
        ' A day with no entries gets index 0; one with two entries (upper bound 1) gets index 2.
        If TextArray Is Nothing Then
            ArrayMax = 0
        Else
            ArrayMax = TextArray.GetUpperBound(0) + 1
        End If
        ReDim Preserve TextArray(ArrayMax)
        ReDim Preserve ColorArray(ArrayMax)
        Dim temp As String() = dragData.Split(vbTab)
        TextArray(ArrayMax) = temp(2)
        ColorArray(ArrayMax) = temp(3)


        Dim TextSave As String = String.Join(",", TextArray)
        Dim ColorSave As String = ""
        For II As Integer = 0 To ColorArray.GetUpperBound(0)
            ' When DarkMode is True, a colour equal to White is stored as Black; every other
            ' colour is written back unchanged as a Win32 integer.
            Dim iint As Integer = ColorTranslator.ToWin32(IIf(DarkMode = True AndAlso System.Drawing.ColorTranslator.FromWin32(ColorArray(II)) = Color.White,
                                                              Color.Black,
                                                              System.Drawing.ColorTranslator.FromWin32(ColorArray(II))))
            ColorSave = IIf(
                    ColorSave = "",
                        iint,
                        ColorSave & "," & iint)
        Next
        ' Stored record format is "text1,text2" TAB "colour1,colour2", which SetToolTipSub and
        ' AfterDrop_DragDataDeleteSub split the same way.
        Dim tempDataSave As String = TextSave & vbTab & ColorSave
        ' The target is written before the source is cleaned up, because
        ' AfterDrop_DragDataDeleteSub reads the source day into the same TextArray and ColorArray.
        XmlWriteSub(MMDDSave, tempDataSave)
        AfterDrop_DragDataDeleteSub(dragData)
        ColIdxSave = -1
        RowIdxSave = -1
        senderSave = Nothing
        ' Grids, the list window and tooltips are all rebuilt so every view reflects both the
        ' changed target and source days.
        DataGridViewEditSub()
        fmAllList.AllListEditSub()
        fmAllList.DataGridView1.ClearSelection()
        SetToolTipSub()
    End Sub

    Private Sub AfterDrop_DragDataDeleteSub(pDragData As String)
        ' Ctrl held at drop time means a copy, so the source entry is kept.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then Exit Sub ' CTRL押下の場合ドラッグ元を残す
        Dim B As String() = pDragData.Split(vbTab)
        XmlReadSub(B(1))
        ' The first matching text is removed by shifting later items down; ["A","B","C"] minus "B"
        ' becomes ["A","C","C"] and is then trimmed to ["A","C"].
        Dim ArrayMax As Integer = TextArray.GetUpperBound(0)
        For II As Integer = 0 To ArrayMax
            If TextArray(II) = B(2) Then
                For JJ As Integer = II To ArrayMax - 1
                    TextArray(JJ) = TextArray(JJ + 1)
                    ColorArray(JJ) = ColorArray(JJ + 1)
                Next
                If ArrayMax = 0 Then
                    TextArray = Nothing
                    ColorArray = Nothing
                Else
                    ReDim Preserve TextArray(ArrayMax - 1)
                    ReDim Preserve ColorArray(ArrayMax - 1)
                End If
                Exit For
            End If
        Next
        If TextArray IsNot Nothing Then
            Dim tempDataSave As String = String.Join(",", TextArray) & vbTab & String.Join(",", ColorArray)
            XmlWriteSub(B(1), tempDataSave)
        Else
            ' With no entries left, a lone tab is written, giving empty text and colour fields.
            XmlWriteSub(B(1), vbTab)
        End If
    End Sub

    Private Sub DataGridView1_DragLeave(sender As Object, e As EventArgs)
        ' Restores the colour of the cell greyed by DragOver when the pointer leaves the grid
        ' without dropping.
        If ColIdxSave <> -1 Then
            CType(sender, DataGridView).Item(ColIdxSave, RowIdxSave).Style.BackColor = BgColorSave
            ColIdxSave = -1
            RowIdxSave = -1
            senderSave = Nothing
        End If
        Label1.Text = ""
    End Sub

    Private Sub DataGridView1_MouseMove(sender As Object, e As EventArgs)
        Me.Select()
    End Sub

    Private Sub DataGridView1_MouseEnter(sender As Object, e As EventArgs)
        ' Shows the month's tooltip at the grid's top-right corner as soon as the pointer enters,
        ' instead of waiting for the usual delay.
        ToolTip1.Show(ToolTip1.GetToolTip(sender), sender, sender.width, 0)
    End Sub

    Private Sub DataGridView1_MouseLeave(sender As Object, e As EventArgs)
        ToolTip1.Hide(sender)
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        ' The tooltip title comes from the grid name; "DataGridView1_00" gives "1月".
        Dim temp As Integer = CInt(Microsoft.VisualBasic.Right(e.AssociatedControl.Name, 2))

        ToolTip1.ToolTipTitle = (temp + 1).ToString & "月"
    End Sub

    Private Sub Check1_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckStateChanged
        If CheckBox1.CheckState = CheckState.Checked Then
            ToolTip1.Active = False
        Else
            ToolTip1.Active = True
        End If

    End Sub

    ''' <summary>
    ''' Builds one tooltip per grid listing each day that has entries or a holiday: an "M/D" line,
    ''' then each item on its own line indented by five spaces, with holidays prefixed "(祝)".
    ''' </summary>
    Private Sub SetToolTipSub()
        For kounouMonth As Integer = 1 To 12
            Dim thisYear As String = Year(CDate(Today.ToString("yyyy/MM/dd")))
            Dim dm As Integer = (New Integer() {31, 29, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31})(kounouMonth - 1)

            Dim allkinenbi As String = ""
            For kounouDay As Integer = 1 To dm
                Dim zArrayList As New ArrayList
                Dim MMDD As String = kounouMonth.ToString("00") & "/" & kounouDay.ToString("00")
                xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & MMDD & "']")
                If xmlNode IsNot Nothing Then
                    ' Only the text part before the tab is used; it is split on commas and each
                    ' item has trailing spaces removed.
                    Dim hoge As String() = xmlNode.FirstChild.Value.Split(vbTab)(0).Split(",")
                    For ii As Integer = 0 To hoge.GetUpperBound(0)
                        zArrayList.Add(RTrim(hoge(ii)))
                    Next
                End If
                Dim sy As String
                With New KokuminSyukujitsu(thisYear &
                                       "/" & kounouMonth.ToString("00") &
                                       "/" & kounouDay.ToString("00"))
                    sy = .SyukujitsuPro
                End With
                If sy <> "" Then zArrayList.Add("(祝)" & sy)
                If zArrayList.Count > 0 Then
                    allkinenbi = allkinenbi & kounouMonth.ToString & "/" & kounouDay.ToString & vbCrLf

                    For Each s As String In zArrayList
                        allkinenbi = allkinenbi & New String(" ", 5) & s & vbCrLf
                    Next
                End If
                zArrayList = Nothing
            Next

            ToolTip1.SetToolTip(DataGridView1(kounouMonth - 1), allkinenbi)
        Next

    End Sub

    Private Sub HelpBtn_MouseEnter(sender As Object, e As EventArgs) Handles HelpBtn.MouseEnter
        ' ErrorImage and InitialImage serve as the hover and normal pictures of the help button.
        HelpBtn.Image = HelpBtn.ErrorImage
    End Sub

    Private Sub HelpBtn_MouseLeave(sender As Object, e As EventArgs) Handles HelpBtn.MouseLeave
        HelpBtn.Image = HelpBtn.InitialImage
    End Sub

    Private Sub HelpBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles HelpBtn.MouseClick
        Dim hf As New TALNOREL_Help.NX.frmHelp
        hf.cmdLinkAddress = "Hojo.htm#0010"
        hf.Show(Me)
    End Sub
End Class
