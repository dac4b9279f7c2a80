''' <summary>
''' 指定日が国民の祝日（振替休日・国民の休日を含む）ならその名称を返すクラス（祝日法施行の1948/7/20以降）
''' SyukujitsuPro：祝日名（祝日でなければ空文字）
''' </summary>
Public Class KokuminSyukujitsu
    Private _name As String = ""

    Public Sub New(ByVal targetDate As Date)
        ' The name is computed once here, so a different date needs a new instance.
        _name = SyukujitsuName(targetDate.Date)
    End Sub

    ''' <summary>
    ''' 日付文字列で指定（暦に無い日、例えば平年の "yyyy/02/29" は祝日無し）
    ''' </summary>
    Public Sub New(ByVal targetDate As String)
        ' A string that IsDate rejects leaves the name empty instead of throwing.
        If IsDate(targetDate) Then _name = SyukujitsuName(CDate(targetDate).Date)
    End Sub

    Public Property SyukujitsuPro As String
        Get
            Return _name
        End Get
        Set(value As String)
            ' The setter overwrites the computed name, and nothing recomputes it afterwards.
            _name = value
        End Set
    End Property

    Private Shared Function SyukujitsuName(ByVal d As Date) As String
        ' Dates before the law took effect never return a holiday.
        If d < New Date(1948, 7, 20) Then Return ""
        ' Named holidays take priority over substitute and in-between days.
        Dim name As String = KoteiName(d)
        If name <> "" Then Return name
        ' 振替休日：日曜の祝日の翌日以降の最初の平日（1973/4/12から、2006年までは翌月曜のみ）
        If d >= New Date(1973, 4, 12) AndAlso d.DayOfWeek <> DayOfWeek.Sunday Then
            ' p walks backward, starting from the day before d.
            Dim p As Date = d.AddDays(-1)
            If d.Year <= 2006 Then
                ' Up to 2006, only a Monday can be a substitute holiday, and only when the Sunday
                ' before it is a holiday.
                If d.DayOfWeek = DayOfWeek.Monday AndAlso KoteiName(p) <> "" Then Return "振替休日"
            Else
                ' From 2007, the walk crosses back over a run of consecutive holidays, and if any
                ' of them is a Sunday, d is the first free weekday after it. For example, on
                ' Tuesday 2008/5/6, p visits 5/5 and then 5/4, a Sunday holiday, so 5/6 is a
                ' substitute holiday.
                Do While KoteiName(p) <> ""
                    If p.DayOfWeek = DayOfWeek.Sunday Then Return "振替休日"
                    p = p.AddDays(-1)
                Loop
            End If
        End If
        ' 国民の休日：前日と翌日が祝日の日（1985/12/27から、日曜は除く）
        If d >= New Date(1985, 12, 27) AndAlso d.DayOfWeek <> DayOfWeek.Sunday Then
            ' Only named holidays count as the neighbours, not substitute days. For example, in
            ' 2015 the third Monday of September is the 21st and the equinox is the 23rd, so the
            ' 22nd is returned.
            If KoteiName(d.AddDays(-1)) <> "" AndAlso KoteiName(d.AddDays(1)) <> "" Then Return "国民の休日"
        End If
        Return ""
    End Function

    ' n番目の月曜日か
    Private Shared Function IsNthMonday(ByVal d As Date, ByVal n As Integer) As Boolean
        ' (Day−1)\7+1 gives the week of the month. Days 8–14 are week 2, so a Monday falling on
        ' the 15th to the 21st is the third Monday.
        Return d.DayOfWeek = DayOfWeek.Monday AndAlso (d.Day - 1) \ 7 + 1 = n
    End Function

    ''' <summary>
    ''' This approximates the March equinox day as a base day plus 0.242194 days per year from 1980,
    ''' minus the leap days that have built up. For 2024 it gives 20.8431+10.6565−11 = 20.50,
    ''' truncated to the 20th.
    ''' </summary>
    Private Shared Function SyunbunDay(ByVal y As Integer) As Integer
        If y <= 1979 Then Return CInt(Int(20.8357 + 0.242194 * (y - 1980) - Int((y - 1983) / 4)))
        If y <= 2099 Then Return CInt(Int(20.8431 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)))
        Return CInt(Int(21.851 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)))
    End Function

    ''' <summary>
    ''' The September equinox is found by the same formula. For 2024 it gives 23.2488+10.6565−11 =
    ''' 22.91, so the 22nd.
    ''' </summary>
    Private Shared Function SyubunDay(ByVal y As Integer) As Integer
        If y <= 1979 Then Return CInt(Int(23.2588 + 0.242194 * (y - 1980) - Int((y - 1983) / 4)))
        If y <= 2099 Then Return CInt(Int(23.2488 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)))
        Return CInt(Int(24.2488 + 0.242194 * (y - 1980) - Int((y - 1980) / 4)))
    End Function

    ' 振替・国民の休日を除いた祝日の名称
    Private Shared Function KoteiName(ByVal d As Date) As String
        If d < New Date(1948, 7, 20) Then Return ""
        Dim y As Integer = d.Year, m As Integer = d.Month, dd As Integer = d.Day
        Select Case m
            Case 1
                If dd = 1 Then Return "元日"
                ' Up to 1999 the holiday is fixed on the 15th, and from 2000 it moves to the
                ' second Monday.
                If y <= 1999 AndAlso dd = 15 Then Return "成人の日"
                If y >= 2000 AndAlso IsNthMonday(d, 2) Then Return "成人の日"
            Case 2
                If y >= 1967 AndAlso dd = 11 Then Return "建国記念の日"
                If y >= 2020 AndAlso dd = 23 Then Return "天皇誕生日"
                If y = 1989 AndAlso dd = 24 Then Return "昭和天皇の大喪の礼"
            Case 3
                If dd = SyunbunDay(y) Then Return "春分の日"
            Case 4
                If dd = 29 Then
                    If y <= 1988 Then Return "天皇誕生日"
                    If y <= 2006 Then Return "みどりの日"
                    Return "昭和の日"
                End If
                If y = 1959 AndAlso dd = 10 Then Return "皇太子明仁親王の結婚の儀"
            Case 5
                If dd = 3 Then Return "憲法記念日"
                If dd = 4 AndAlso y >= 2007 Then Return "みどりの日"
                If dd = 5 Then Return "こどもの日"
                If y = 2019 AndAlso dd = 1 Then Return "天皇の即位の日"
            Case 6
                If y = 1993 AndAlso dd = 9 Then Return "皇太子徳仁親王の結婚の儀"
            Case 7
                ' The 2020 and 2021 dates are checked first, so those years never reach the
                ' third-Monday rule.
                If y = 2020 Then
                    If dd = 23 Then Return "海の日"
                    If dd = 24 Then Return "スポーツの日"
                ElseIf y = 2021 Then
                    If dd = 22 Then Return "海の日"
                    If dd = 23 Then Return "スポーツの日"
                ElseIf y >= 2003 Then
                    If IsNthMonday(d, 3) Then Return "海の日"
                ElseIf y >= 1996 Then
                    If dd = 20 Then Return "海の日"
                End If
            Case 8
                If y = 2020 Then
                    If dd = 10 Then Return "山の日"
                ElseIf y = 2021 Then
                    If dd = 8 Then Return "山の日"
                ElseIf y >= 2016 AndAlso dd = 11 Then
                    Return "山の日"
                End If
            Case 9
                If y >= 2003 Then
                    If IsNthMonday(d, 3) Then Return "敬老の日"
                ElseIf y >= 1966 AndAlso dd = 15 Then
                    Return "敬老の日"
                End If
                ' The equinox is checked in every year, whichever branch of the 敬老の日 test above
                ' ran.
                If dd = SyubunDay(y) Then Return "秋分の日"
            Case 10
                If y >= 2022 Then
                    If IsNthMonday(d, 2) Then Return "スポーツの日"
                ElseIf y >= 2000 AndAlso y <= 2019 Then
                    If IsNthMonday(d, 2) Then Return "体育の日"
                ElseIf y >= 1966 AndAlso y <= 1999 AndAlso dd = 10 Then
                    Return "体育の日"
                End If
                If y = 2019 AndAlso dd = 22 Then Return "即位礼正殿の儀"
            Case 11
                If dd = 3 Then Return "文化の日"
                If dd = 23 Then Return "勤労感謝の日"
                If y = 1990 AndAlso dd = 12 Then Return "即位礼正殿の儀"
            Case 12
                If y >= 1989 AndAlso y <= 2018 AndAlso dd = 23 Then Return "天皇誕生日"
        End Select
        Return ""
    End Function
End Class
