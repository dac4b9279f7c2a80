' Extends the Windows Forms DateTimePicker with a blank "null" display, a flat or 3D appearance,
' and a stored ScrollBars value. The private _Nullable flag is the shared state. The Nullable
' setter blanks the text to a single space, hides the check box and up-down buttons, and unchecks
' the box. SelectedDateTime, Checked, Text and the OnValueChanged and OnValidated overrides flip
' that flag, some through the field to skip the setter's side effects. Appearance and BorderStyle
' keep each other's backing fields in step. Several overrides return before calling the base
' method, so the matching events are not raised in those states.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Namespace TorbeRa.NX
Public Class KDateTimePicker
  Inherits System.Windows.Forms.DateTimePicker
  '↑↑↑Windows.Forms.DateTimePickerを直接継承します

  Declare Function SendMessageAPI Lib "user32.dll" Alias "SendMessageA" _
    (ByVal hwnd As Integer, ByVal wMsg As Integer, _
     ByVal wParam As Integer, ByVal lParam As Integer) As Integer

  ''' <summary>
  ''' _Appearance and _BorderStyle are kept paired by their setters: Flat goes with FixedSingle, and
  ''' Standard goes with Fixed3D.
  ''' </summary>
  Private _Appearance As TextBoxAppearance
  Private _BorderStyle As BorderStyle
  Private _BorderColor As Color
  ''' <summary>
  ''' True while the control shows the single-space text instead of a date; read by the Text getter,
  ''' OnValueChanged, OnValidated and OnMouseLeave.
  ''' </summary>
  Private _Nullable As Boolean
  Private _SelValue As Date
  Private _MaxLength As Integer
  Private _ScrollBars As ScrollBars

#Region "BorderStyleの設定 - Appearance(ゴースト有=VB6 / ゴースト無=.NET)"
  <Browsable(True), Category("外観"), _
   Description("外観の設定を行います - VB6 or .Net")> _
  Public Overloads Property Appearance() As TextBoxAppearance
    Get
      Return _Appearance
    End Get
    Set(ByVal value As TextBoxAppearance)
      _Appearance = value
      ' Flat writes the border field directly and paints the background ivory. Any other value
      ' goes through the BorderStyle property, whose Fixed3D case sets _Appearance back to
      ' Standard.
      If value = TextBoxAppearance.Flat Then
        _BorderStyle = BorderStyle.FixedSingle
        BackColor = Color.Ivory
      Else
        BorderStyle = BorderStyle.Fixed3D
      End If

    End Set
  End Property
#End Region

#Region "BorderStyleの設定 - スクロールバーの表示"
  <Browsable(True), Category("表示"), _
    Description("スクロールバーの表示を設定します")> _
  Public Overloads Property ScrollBars() As ScrollBars
    Get
      Return _ScrollBars
    End Get
    Set(ByVal value As ScrollBars)
      ' The value is only stored; no case of the Select below changes how the control looks.
      _ScrollBars = value
      Select Case value
        Case ScrollBars.Horizontal
        Case ScrollBars.Vertical
          Exit Property
        Case ScrollBars.Both
          Exit Property
      End Select
    End Set
  End Property
#End Region

#Region "BorderStyleの設定 - 枠、スクロールバー"

  Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
    ' The base runs first, so the control's handle already exists when it is passed to the shared
    ' helper.
    MyBase.OnHandleCreated(e)
    MdDateTimePicker.LoadUpDownControlSub(Me)
  End Sub


  <Browsable(True), Category("外観"), _
    Description("コントロールの外観が変わります SunkenInner＞3D SunkenOuter＞Flat")> _
  Public Overloads Property BorderStyle() As BorderStyle
    Get
      Return _BorderStyle
    End Get
    Set(ByVal value As BorderStyle)
      _BorderStyle = value
      ' None is stored as FixedSingle with the Flat look, so the getter never returns None; unlike
      ' the FixedSingle case it leaves the background color unchanged.
      Select Case value
        Case BorderStyle.None
          _BorderStyle = BorderStyle.FixedSingle
          _Appearance = TextBoxAppearance.Flat
        Case BorderStyle.FixedSingle
          _Appearance = TextBoxAppearance.Flat
          BackColor = Color.Ivory
        Case BorderStyle.Fixed3D
          _Appearance = TextBoxAppearance.Standard
      End Select
    End Set
  End Property
#End Region

#Region "未入力状態 - 急激な初期値の変更はしない"
  Protected Overrides Sub OnValueChanged(ByVal eventargs As System.EventArgs)

    'Nullableプロパティが有効になっている場合

    If Me.Nullable Then
      'NULLまたは空文字を代入された場合


      If Me.Checked = False Then
        'NULLが表示されていることを示すフラグをセット
        _Nullable = True
        '値を表示
        MyBase.Text = " "
        '時刻として扱わないことをフラグにセット
        MyBase.ShowCheckBox = True
        '値がなにも表示されていないことを設定
        MyBase.ShowUpDown = True
        MyBase.Checked = False

        ' Returning here skips MyBase.OnValueChanged, so ValueChanged subscribers are not told
        ' about a change made while Nullable is on and the box is unchecked.
        Exit Sub

      End If

      'NULLが表示されていることを示すフラグをやめる
      _Nullable = False
      '時刻として扱うことをフラグにセット
      MyBase.ShowCheckBox = True
      MyBase.ShowUpDown = True
    End If

    ' Reached only when Nullable is off or the box is checked; only then is ValueChanged raised.
    MyBase.OnValueChanged(eventargs)

  End Sub
#End Region

#Region "コントロールフォーカスが外れた状態(Nullable = True)"
  Protected Overrides Sub OnValidated(ByVal eventargs As System.EventArgs)

    ' A blank text under Nullable reasserts the blank state and skips MyBase.OnValidated, so
    ' Validated is not raised. With Nullable off, every validation forces the custom yyyy/MM/dd
    ' display.
    If Me.Nullable Then

      If MyBase.Text = " " Then
        _Nullable = True
        MyBase.Text = " "
        MyBase.ShowCheckBox = True
        MyBase.ShowUpDown = True
        MyBase.Checked = False
        Exit Sub
      End If

    Else

      MyBase.CustomFormat = "yyyy/MM/dd" '日付のカスタマイズ書式
      MyBase.Format = DateTimePickerFormat.Custom '日付の表示書式

    End If

    MyBase.OnValidated(eventargs)

  End Sub
#End Region

#Region "コントロールフォーカスが外れた状態(Checked = False)"
  Protected Overrides Sub OnKeyUp(ByVal eventargs As System.Windows.Forms.KeyEventArgs)
    ' Space is consumed here: it re-shows the check box and up-down buttons, and the base KeyUp,
    ' with its KeyUp event, is skipped.
    If eventargs.KeyCode = Keys.Space Then
      MyBase.ShowCheckBox = True
      MyBase.ShowUpDown = True
      eventargs.Handled = True
      Exit Sub
    End If

    MyBase.OnKeyUp(eventargs)

  End Sub
#End Region

#Region "AllwaysEditFormatを無効にします"
  ''' <summary>
  ''' The function has no body, so it returns False without calling the base implementation.
  ''' </summary>
  <System.Security.Permissions.SecurityPermission( _
      System.Security.Permissions.SecurityAction.LinkDemand, _
      Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
  Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
  End Function
#End Region

#Region "NULL状態 - ポイントアウト時の処理"

  Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)

    If Me.Nullable Then
      ' Assigning True to an already True Nullable stops at the setter's unchanged check, so this
      ' branch only skips MyBase.OnMouseLeave and the MouseLeave event.
      Me.Nullable = True

      Exit Sub
    End If

    MyBase.OnMouseLeave(e)

  End Sub
#End Region

#Region "戻り値にNULLがある場合にNothingを返す → あきらめた。必ず日付を返す"

  <Browsable(False), [ReadOnly](True), DefaultValue(CType(Nothing, String))> _
  Public Overrides Property Text() As String
    Get
      ' While the flag is set, the getter reports a single space whatever date the base holds, so
      ' callers test for " " rather than an empty string.
      If Me.Nullable Then
        Return " "
      End If
      Return MyBase.Text
    End Get
    Set(ByVal Value As String)
      '空文字ならNULL
      If Value = " " Then
        ' Only exactly one space counts as null; an empty string goes to the parse branch, fails
        ' TryParse and is ignored.
        Me.Nullable = True
        Exit Property
      Else
        ' Any other string is parsed with the current culture; text that is not a date leaves the
        ' value unchanged.
        Dim v As DateTime

        'DateTimeへ安全に変換できればする
        If DateTime.TryParse(Value, v) Then
          Me.SelectedDateTime = v
        End If
      End If

    End Set
  End Property
#End Region

#Region "戻り値にNULLがある場合にNothingを返す → あきらめた。必ず日付を返す"
  <Browsable(False), DefaultValue(CType(Nothing, Object))> _
  Public Property SelectedDateTime() As DateTime
    Get
      Return MyBase.Value
    End Get
    Set(ByVal Value As DateTime)
      'NULL表示されていて値を代入されたら時刻として扱う
      If MyBase.ShowCheckBox = False Then
        MyBase.ShowCheckBox = True
        MyBase.ShowUpDown = True
      End If
      'チェックが付いていない状態なら処理を終了
      If MyBase.Checked = False Then Exit Property

      'NULL表示されていなくて値を代入されたら時刻としてあつかう
      _Nullable = True
      ' _Nullable was forced True just above, so the Nullable = False below passes the setter's
      ' unchanged check and rewrites the text as this value's short date. An unchecked box has
      ' already returned and stores nothing.
      MyBase.Value = Value

      'NULLが表示されていることを示すフラグをやめる
      Me.Nullable = False

    End Set
  End Property
#End Region

#Region "Xプロパティ"
  <Browsable(False), [ReadOnly](True), DefaultValue(CType(Nothing, Object))> _
  Public Overloads Property [Value]() As DateTime
    Get
      Return MyBase.Value
    End Get
    Set(ByVal Value As DateTime)
      ' Passes straight through to the base value without touching the null flag.
      MyBase.Value = Value
    End Set
  End Property
#End Region

#Region "Xプロパティ"
  <Browsable(False), [ReadOnly](True), DefaultValue(CType(Nothing, Boolean))> _
  Public Overloads Property Checked() As Boolean
    Get
      Return MyBase.Checked
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Checked = Value

      ' Unchecking sets the field, not the Nullable property, so the flag turns on without the
      ' setter blanking the text or hiding the check box.
      If MyBase.Checked = False Then
        _Nullable = True
      End If

    End Set
  End Property
#End Region

#Region "Xプロパティ"
  <Browsable(True), Category("動作"), DefaultValue(True) _
   , Description("未入力状態ならtrueを入力不可ならfalseを設定。Nullable = True 時、null表示")> _
  Public Overloads Property Nullable() As Boolean
    Get
      Return _Nullable
    End Get
    Set(ByVal Value As Boolean)
      '変更がない場合はなにもしない
      If _Nullable = Value Then Exit Property

      ' Repeated assignments of the same value return above without side effects. With AllowDrop
      ' True the flag is stored but the blank display is skipped. Otherwise True blanks the text,
      ' hides the check box and up-down buttons, and unchecks the box; False writes the base value
      ' as a short date.
      _Nullable = Value
      'NULL表示状態
      If Value = True Then
        'フォーマットを設定している場合はnull表示なし
        If MyBase.AllowDrop = True Then
          'nullを表示しないときはAllowDropをtrueにしてね
          Exit Property
        End If
        MyBase.Text = " "
        'チェックが表示されない状態にする
        MyBase.ShowCheckBox = False
        '時刻が表示されない状態にする
        MyBase.ShowUpDown = False
        'チェックが外れた状態に設定
        MyBase.Checked = False
        '日付を表示する
      Else
        MyBase.Text = MyBase.Value.ToShortDateString()
      End If
    End Set
  End Property
#End Region

#Region "表示"

  <System.Security.Permissions.SecurityPermission( _
  System.Security.Permissions.SecurityAction.LinkDemand, _
  Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
  Protected Overrides Sub WndProc(ByRef m As Message)

    ' Every message, including WM_SETCURSOR, reaches the base handler first, so the Return in the
    ' case below leaves that handling in place.
    MyBase.WndProc(m)
    Select Case m.Msg

      Case &H20 '&H20はWM_SETCURSOR
        If Not Me.DesignMode Then
          Return
        End If
    End Select

  End Sub
#End Region

End Class
End Namespace
