Imports System.Globalization

Namespace Global.EditBukStartTime

    ''' <summary>
    ''' The backup schedule. 日週月区分 is 毎日, 毎週, 隔週 or 毎月; 指定日 is 月初, 5, 10 or 月末 (毎月
    ''' only); 曜日 is 月 to 日 (毎週 and 隔週 only); 時刻 is HH:MM. Results are "yyyy/MM/dd HH:mm:ss"
    ''' in the invariant culture, or "" when the inputs make no schedule.
    ''' </summary>
    Public Class EditBukStartTime

        Private Const StartTimeFormat As String = "yyyy/MM/dd HH:mm:ss"

        ''' <summary>
        ''' The first start at or after now.
        ''' </summary>
        Public Sub GetFirstStartTime(ByVal 日週月区分 As String, ByVal 指定日 As String, ByVal 曜日 As String, ByVal 時刻 As String, ByRef 開始日時Str As String)

            開始日時Str = ""
            Dim 時刻Date As DateTime
            If Not DateTime.TryParseExact(時刻, "H:mm", CultureInfo.InvariantCulture, DateTimeStyles.None, 時刻Date) Then
                Exit Sub
            End If
            Dim 開始日時 As DateTime = Today.Add(時刻Date.TimeOfDay)

            Select Case 日週月区分
                Case "毎日"
                    If 開始日時 < Now Then 開始日時 = 開始日時.AddDays(1)
                Case "毎週", "隔週"
                    Dim 曜日No As Integer = "日月火水木金土".IndexOf(曜日)
                    If 曜日 = "" OrElse 曜日No < 0 Then Exit Sub
                    開始日時 = 開始日時.AddDays((曜日No - 開始日時.DayOfWeek + 7) Mod 7)
                    If 開始日時 < Now Then 開始日時 = 開始日時.AddDays(7)
                Case "毎月"
                    If Not MonthDay(開始日時, 指定日, 0, 開始日時) Then Exit Sub
                    If 開始日時 < Now Then MonthDay(開始日時, 指定日, 1, 開始日時)
                Case Else
                    Exit Sub
            End Select
            開始日時Str = 開始日時.ToString(StartTimeFormat, CultureInfo.InvariantCulture)

        End Sub

        ''' <summary>
        ''' The start after 現在の開始日時: 毎日 a day later, 毎週 7 days, 隔週 14 days, 毎月 the 指定日 of
        ''' the next month.
        ''' </summary>
        Public Sub NextStartTim(ByVal 日週月区分 As String, ByVal 指定日 As String, ByVal 曜日 As String, ByVal 現在の開始日時 As String, ByRef 次の開始日時Str As String)

            次の開始日時Str = ""
            Dim 開始日時 As DateTime
            If Not DateTime.TryParse(現在の開始日時, CultureInfo.InvariantCulture, DateTimeStyles.None, 開始日時) Then
                Exit Sub
            End If

            Select Case 日週月区分
                Case "毎日"
                    開始日時 = 開始日時.AddDays(1)
                Case "毎週"
                    開始日時 = 開始日時.AddDays(7)
                Case "隔週"
                    開始日時 = 開始日時.AddDays(14)
                Case "毎月"
                    If Not MonthDay(開始日時, 指定日, 1, 開始日時) Then Exit Sub
                Case Else
                    Exit Sub
            End Select
            次の開始日時Str = 開始日時.ToString(StartTimeFormat, CultureInfo.InvariantCulture)

        End Sub

        ''' <summary>
        ''' The 指定日 (月初 the 1st, 5, 10, 月末 the last day) of the month 月数 months after 基準日時,
        ''' at its time of day. False when 指定日 is none of these.
        ''' </summary>
        Private Function MonthDay(ByVal 基準日時 As DateTime, ByVal 指定日 As String, ByVal 月数 As Integer, ByRef 開始日時 As DateTime) As Boolean

            Dim 月初日時 As DateTime = 基準日時.Date.AddDays(1 - 基準日時.Day).AddMonths(月数).Add(基準日時.TimeOfDay)
            Select Case 指定日
                Case "月初"
                    開始日時 = 月初日時
                Case "5", "10"
                    開始日時 = 月初日時.AddDays(CInt(指定日) - 1)
                Case "月末"
                    開始日時 = 月初日時.AddMonths(1).AddDays(-1)
                Case Else
                    Return False
            End Select
            Return True

        End Function

    End Class

End Namespace
