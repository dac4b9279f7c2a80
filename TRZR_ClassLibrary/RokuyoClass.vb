Imports System.Globalization

''' <summary>
''' 指定日の六曜（旧暦の月＋日から求める）を返すクラス
''' RokuyoStringPro：先勝・友引・先負・仏滅・大安・赤口（旧暦の範囲外の日は空文字）
''' </summary>
Public Class RokuyoClass
    Private _rokuyo As String = ""
    ''' <summary>
    ''' The names are ordered so that (month + day) mod 6 indexes the array directly. Lunar 1/1
    ''' gives 2, which is 先勝.
    ''' </summary>
    Private Shared ReadOnly RokuyoName() As String = {"大安", "赤口", "先勝", "友引", "先負", "仏滅"}

    Public Sub New(ByVal targetDate As Date)
        Try
            Dim cal As New JapaneseLunisolarCalendar
            ' Dates outside the calendar's supported range leave the value empty.
            If targetDate < cal.MinSupportedDateTime OrElse targetDate > cal.MaxSupportedDateTime Then Exit Sub
            Dim y As Integer = cal.GetYear(targetDate)
            Dim era As Integer = cal.GetEra(targetDate)
            Dim m As Integer = cal.GetMonth(targetDate)
            Dim leap As Integer = cal.GetLeapMonth(y, era)
            ' 閏月のある年は、閏月以降の月番号が１つずれる（閏月は前の月と同じ月として扱う）
            If leap > 0 AndAlso m >= leap Then m -= 1
            Dim d As Integer = cal.GetDayOfMonth(targetDate)
            ' For example, the 15th day of the 8th month gives 23 mod 6 = 5, which is 仏滅.
            _rokuyo = RokuyoName((m + d) Mod 6)
        Catch ex As Exception
            _rokuyo = ""
        End Try
    End Sub

    Public ReadOnly Property RokuyoStringPro As String
        Get
            Return _rokuyo
        End Get
    End Property
End Class
