Imports LANLALIO.Common
Imports Xunit

Public Class ParamAccRuleTests

    ''' <summary>
    ''' Valid sits at the top of each accepted range, such as BaudRate 5, LineData 6, Interval 3600
    ''' and 31 December 99 at 23:59:59; the next test steps each field past it.
    ''' </summary>
    Private Shared ReadOnly Valid As New ParamAcc.Parameter With {
        .BaudRate = 5, .BitParity = 2, .DecimalPont = 1, .LineData = 6, .Buzzer = 1, .Mode = 1,
        .Interval = 3600, .DateTime = 1, .DataType = 1, .DateOrder = 2, .OtherCompany = 1,
        .RecordMode = 1, .AllData = 1, .Destination = 1,
        .Year = 99, .Month = 12, .Day = 31, .Hour = 23, .Min = 59, .Sec = 59}

    <Fact>
    Public Sub CheckParameterKeepsValidValues()
        Dim prm As ParamAcc.Parameter = Valid
        Assert.True(ParamAcc.CheckParameter(prm))
        Assert.Equal(Valid, prm)
    End Sub

    <Fact>
    Public Sub CheckParameterResetsOutOfRangeFieldsToDefaults()
        Dim prm As New ParamAcc.Parameter With {
            .BaudRate = 6, .BitParity = 3, .DecimalPont = 2, .LineData = 7, .Buzzer = 2, .Mode = 2,
            .Interval = 1, .DateTime = 2, .DataType = 2, .DateOrder = 3, .OtherCompany = 2,
            .RecordMode = 2, .AllData = 2, .Destination = 2,
            .Year = 100, .Month = 13, .Day = 0, .Hour = 24, .Min = 60, .Sec = 60}
        Assert.False(ParamAcc.CheckParameter(prm))
        ' Each bad field falls back to its default, which is 0 except BaudRate 2, Interval 1,
        ' Month 1 and Day 1; Interval 1 was already valid.
        Assert.Equal(New ParamAcc.Parameter With {.BaudRate = 2, .Interval = 1, .Month = 1, .Day = 1}, prm)
    End Sub

    <Fact>
    Public Sub CheckParameterChecksTheDayAgainstYearAndMonth()
        Dim leap As ParamAcc.Parameter = Valid
        ' Year 24 is a leap year, so 29 February passes; year 23 is not, so the day falls back to
        ' 1 and the check fails.
        leap.Year = 24 : leap.Month = 2 : leap.Day = 29
        Assert.True(ParamAcc.CheckParameter(leap))
        Assert.Equal(29, leap.Day)

        Dim common As ParamAcc.Parameter = leap
        common.Year = 23
        Assert.False(ParamAcc.CheckParameter(common))
        Assert.Equal(1, common.Day)

        ' A month reset to 1 lets day 31 stand.
        Dim month As ParamAcc.Parameter = Valid
        ' Month 0 becomes 1, and day 31 is then checked against January and kept.
        month.Month = 0
        Assert.False(ParamAcc.CheckParameter(month))
        Assert.Equal(1, month.Month)
        Assert.Equal(31, month.Day)
    End Sub

    <Fact>
    Public Sub CheckParameterResetsAnUnlistedIntervalWithoutFailing()
        Dim prm As ParamAcc.Parameter = Valid
        ' Time 7 is not one of the listed intervals: it becomes 1, yet the check still returns
        ' True.
        prm.Interval = 7
        Assert.True(ParamAcc.CheckParameter(prm))
        Assert.Equal(1, prm.Interval)
    End Sub

    <Fact>
    Public Sub IntervalIndexAndTimeConvertBothWays()
        ' Indexes 0 to 14 map to the 15 interval times from 1 to 3600, index 9 being 300; index 15
        ' and time 7 fall back to 1 and to index 0.
        Assert.Equal(1, ParamAcc.ConvertSelectedIndexToIntervalTime(0))
        Assert.Equal(300, ParamAcc.ConvertSelectedIndexToIntervalTime(9))
        Assert.Equal(3600, ParamAcc.ConvertSelectedIndexToIntervalTime(14))
        Assert.Equal(1, ParamAcc.ConvertSelectedIndexToIntervalTime(15))

        Assert.Equal(0, ParamAcc.ConvertIntervalTimeToSelectedIndex(1))
        Assert.Equal(9, ParamAcc.ConvertIntervalTimeToSelectedIndex(300))
        Assert.Equal(14, ParamAcc.ConvertIntervalTimeToSelectedIndex(3600))
        Assert.Equal(0, ParamAcc.ConvertIntervalTimeToSelectedIndex(7))
    End Sub

End Class
