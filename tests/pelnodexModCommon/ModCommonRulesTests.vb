Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports Xunit

''' <summary>The date, age, rounding and month-range rules the reports slice and sum.</summary>
Public Class ModCommonRulesTests

    <Fact>
    Public Sub AgeIsYearsAndMonthsInFixedColumns()
        ' born 1979-05-20 (7th digit 1: 1900s); on 2024-08-19 the 20th is not reached yet
        Assert.Equal("045 02", NaiGaesan("20240819", "7905201234567"))
        ' On the 20th the month is complete, so 1979-05-20 to 2024-08-20 is 45 years and 3 months.
        Assert.Equal("045 03", NaiGaesan("20240820", "7905201234567"))
        ' 7th digit 4: born in the 2000s; sex from its parity
        Dim sex As String = ""
        ' Born 2011-01-01, the age on 2018-01-01 is exactly 7 years and 0 months.
        Assert.Equal("007 00", NaiGaesan2("20180101", "1101014234567", sex))
        Assert.Equal("F", sex)
        ' A number too short to read gives zero years and zero months.
        Assert.Equal("000 00", NaiGaesan("20240101", "bad"))
        Assert.Equal("000 00", NaiGaesan2("20240101", "", sex))
        ' An empty number also leaves sex empty.
        Assert.Equal("", sex)
        ' From 2011-02-28 to 2024-01-31 is 12 years plus 11 months, since day 31 has passed day
        ' 28.
        Assert.Equal("012 11", AgeCalculate("20240131", "20110228"))
    End Sub

    <Fact>
    Public Sub MonthRangeIsClippedToThePeriod()
        ' The year and month can be given as text or as numbers; 2024 is a leap year.
        Assert.Equal("29", NalsuGaesan2("2024", "02"))
        Assert.Equal("28", NalsuGaesan2(2023, 2))
        Dim s As String = "", e As String = ""
        ' February starts at the period start, the 15th, and ends on the last day of the month,
        ' the 29th.
        clsCalcModule.monthTermSeek("202402", "20240215", "20240410", s, e)
        Assert.Equal("20240215", s) : Assert.Equal("20240229", e)
        ' March lies wholly inside the period, so the full month is used.
        clsCalcModule.monthTermSeek("202403", "20240215", "20240410", s, e)
        Assert.Equal("20240301", s) : Assert.Equal("20240331", e)
        ' April is cut off at the period end, the 10th.
        clsCalcModule.monthTermSeek("202404", "20240215", "20240410", s, e)
        Assert.Equal("20240401", s) : Assert.Equal("20240410", e)
    End Sub

    <Fact>
    Public Sub RoundingIsHalfAwayFromZero()
        Assert.Equal(1500.0, RoundD(10000 * (15 / 100), 0, True, ""))
        Assert.Equal(3.0, RoundD(2.5, 0))
        Assert.Equal(-3.0, RoundD(-2.5, 0))
        ' 1.005 is held in binary as slightly less than 1.005, yet RoundD still gives 1.01.
        Assert.Equal(1.01, RoundD(1.005, 2, False, ""))
        Assert.Equal(1.5, Round(45 / 30, 2, False, ""))
        ' NaN goes through RoundD unchanged.
        Assert.True(Double.IsNaN(RoundD(0 / 0, 2)))
    End Sub

    <Fact>
    Public Sub TextFormsAreTheOnesCallersSlice()
        Assert.Equal("2024-03-15", Dtrim("20240315"))
        Assert.Equal("", Dtrim(DBNull.Value))
        Assert.Equal("09:30", Ttrim("0930"))
        Assert.Equal("09:30:15", Ttrim("093015"))
        Assert.Equal("", sFormat("", "0000-00-00"))
        Assert.Equal("1980-01-02", sFormat("19800102", "0000-00-00"))
        ' Commas are dropped before the value is read.
        Assert.Equal(1234567.5, myVal("1,234,567.5"))
        ' Text that is not a number reads as 0.
        Assert.Equal(0.0, myVal("abc"))
        ' Fields are split at tabs and numbered from 0; a field that does not exist gives an empty
        ' string.
        Assert.Equal("name", GetStr("name" & vbTab & "english", 0))
        Assert.Equal("", GetStr("name", 1))
        ' Eight digits are grouped 3-4-1.
        Assert.Equal("101-0203-1", Bstrim("10102031", 0))
        Assert.Equal(New Date(2024, 2, 29), getDate("20240229", Date.MinValue))
        ' 2023-02-29 is not a real date, so the fallback passed in comes back.
        Assert.Equal(Date.MinValue, getDate("20230229", Date.MinValue))
    End Sub

    <Fact>
    Public Sub BankDepositComesOutOfCashFirst()
        Dim cash As Double = 3000, receipt As Double = 2000
        ' The deposit of 4000 takes all 3000 in cash first, and the remaining 1000 comes out of
        ' the 2000 in receipts, which leaves 1000.
        clsCalcModule.cashAcctSplit(4000, cash, receipt)
        Assert.Equal(0.0, cash) : Assert.Equal(1000.0, receipt)
    End Sub

    ''' <summary>
    ''' The third argument picks the rounding: 1 rounds each dose up (3 doses of 0.2 make 3
    ''' packages), and 2 rounds the day's total up (0.6 makes 1).
    ''' </summary>
    <Fact>
    Public Sub FormulaBillsWholePackages()
        ' 3 doses of 0.4 units, 250 per unit, 500 per package: each dose 0.2 package, rounded up per dose
        Assert.Equal(3.0, clsCalcModule.ysFormulaCalculation(1.2, 3, "1", 250, 500, "0", 0))
        ' over the day: 0.6 package in all
        Assert.Equal(1.0, clsCalcModule.ysFormulaCalculation(1.2, 3, "2", 250, 500, "0", 0))
    End Sub

End Class
