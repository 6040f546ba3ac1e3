Imports System.Globalization

''' <summary>
''' The schedule's rules (EditBukStartTime), on which the dialog's preview and the run's next start rest.
''' </summary>
<Collection("UI")>
Public Class ScheduleTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own schedule
    ''' object.
    ''' </summary>
    Private ReadOnly schedule As New EditBukStartTime.EditBukStartTime

    ''' <summary>
    ''' Each row gives kind, day, current start and expected next start, with Wednesday passed as
    ''' the weekday. The rows cross a year end: daily adds one day, weekly seven (12/30 to 01/06)
    ''' and biweekly fourteen (12/21 to 01/04). Month end on 2027/01/31 goes to 2027/02/28, and a
    ''' yearly kind gives an empty result.
    ''' </summary>
    <Theory>
    <InlineData("毎日", "", "2026/12/31 01:00:00", "2027/01/01 01:00:00")>
    <InlineData("毎週", "", "2026/12/30 02:30:00", "2027/01/06 02:30:00")>
    <InlineData("隔週", "", "2026/12/21 01:00:00", "2027/01/04 01:00:00")>
    <InlineData("毎月", "月初", "2026/12/01 01:00:00", "2027/01/01 01:00:00")>
    <InlineData("毎月", "10", "2026/12/10 01:00:00", "2027/01/10 01:00:00")>
    <InlineData("毎月", "月末", "2027/01/31 01:00:00", "2027/02/28 01:00:00")>
    <InlineData("毎年", "", "2026/12/31 01:00:00", "")>
    Public Sub Next_start_follows_the_kind(ByVal kind As String, ByVal day As String, ByVal current As String, ByVal expected As String)
        Dim result As String = Nothing
        schedule.NextStartTim(kind, day, "水", current, result)
        Assert.Equal(expected, result)
    End Sub

    <Fact>
    Public Sub First_start_is_the_next_matching_time()
        Dim result As String = Nothing
        ' By the time the test runs, today's 00:00 has passed, so the first daily start is
        ' tomorrow's midnight.
        schedule.GetFirstStartTime("毎日", "", "", "00:00", result)
        Assert.Equal(Today.AddDays(1), Parse(result))

        ' A biweekly first start lands on the next Friday within one week, not two weeks out.
        schedule.GetFirstStartTime("隔週", "", "金", "12:00", result)
        Dim biweekly As DateTime = Parse(result)
        Assert.Equal(DayOfWeek.Friday, biweekly.DayOfWeek)
        Assert.InRange(biweekly, Now, Now.AddDays(7))

        schedule.GetFirstStartTime("毎月", "5", "", "00:00", result)
        Dim monthly As DateTime = Parse(result)
        Assert.Equal(5, monthly.Day)
        Assert.InRange(monthly, Now, Now.AddMonths(1))
    End Sub

    ''' <summary>
    ''' The rows leave out, in turn, the kind, the weekday of a weekly schedule, the day of a
    ''' monthly one, and the time.
    ''' </summary>
    <Theory>
    <InlineData("", "", "", "01:00")>
    <InlineData("毎週", "", "", "01:00")>
    <InlineData("毎月", "", "", "01:00")>
    <InlineData("毎日", "", "", "")>
    Public Sub Half_filled_entries_give_no_schedule(ByVal kind As String, ByVal day As String, ByVal weekday As String, ByVal time As String)
        Dim result As String = Nothing
        schedule.GetFirstStartTime(kind, day, weekday, time, result)
        Assert.Equal("", result)
    End Sub

    ''' <summary>
    ''' The invariant culture keeps the slashes literal, so the parse does not depend on the
    ''' machine's date separator.
    ''' </summary>
    Private Shared Function Parse(ByVal text As String) As DateTime
        Return DateTime.ParseExact(text, "yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

End Class
