Imports pelnodexCalculateStructure
Imports pelnodexModCommon.modCommon
Imports Xunit

''' <summary>cspCalculate's clsCalculate, loaded and called the way the report forms do it.</summary>
Public Class CalculateTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run in declaration order, so this scope repoints myCon and WSREC.DBDir at
    ''' the test database before calc below is loaded. xUnit builds a new instance for each test, so
    ''' each test gets its own connection.
    ''' </summary>
    Private ReadOnly db As New CspDb.Scope
    ' Late-bound, as TongSATempDataBuilder and frmTongJN call it.
    Private ReadOnly calc As Object = DllReflection("cspCalculate.dll", "clsCalculate")

    ''' <summary>
    ''' xUnit calls this after each test; it closes the test connection and puts the program's
    ''' globals back.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    <Fact>
    Public Sub HospitalInfoRead_TakesTheRowInForceOnTheDate()
        ' The test tables are permanent, so rows left by an earlier run are deleted before the
        ' fixed rows go in.
        Exec("DELETE FROM test.hospitalinfo WHERE hinfo_saup IN ('97', '98')")
        ' Columns in order are saup, ymd, check, secu, infect, infectgrade, infectgasan and
        ' ldrgquality.
        Exec("INSERT INTO test.hospitalinfo VALUES ('97', '20200101', '1', '2', '1', '3', '', '1')")
        Exec("INSERT INTO test.hospitalinfo VALUES ('97', '20230701', '1', '1', '1', '1', '1', '2')")
        ' Site 98 has a row dated 20230601, later than 97's first row, so the lookup must also
        ' match on the site and not just take the latest row before the date.
        Exec("INSERT INTO test.hospitalinfo VALUES ('98', '20230601', '', '', '', '2', '', '3')")

        ' On 20230630 only the 20200101 row has started, so secu is 2, infectgrade 3 (the char
        ' column read as a number) and ldrgquality 1.
        Dim hR As clsCalculateStructure.hospitalInfoDateRecord = calc.hospitalInfoRead("97", "20230630")
        Assert.Equal("2", hR.hinfoSecu)
        Assert.Equal(3, hR.hinfoInfectGrade)
        Assert.Equal("1", hR.hinfoLDRGQuality)

        ' The day a new row starts, that row is in force.
        hR = calc.hospitalInfoRead("97", "20230701")
        Assert.Equal("1", hR.hinfoSecu)
        Assert.Equal(1, hR.hinfoInfectGrade)
        Assert.Equal("1", hR.hinfoInfectGasan)
        Assert.Equal("2", hR.hinfoLDRGQuality)
    End Sub

    <Fact>
    Public Sub HospitalInfoRead_BeforeTheFirstRowGivesNoGrades()
        Exec("DELETE FROM test.hospitalinfo WHERE hinfo_saup = '97'")
        Exec("INSERT INTO test.hospitalinfo VALUES ('97', '20200101', '1', '2', '1', '3', '1', '1')")

        ' The date is one day before the earliest row, so no row is in force: strings come back
        ' empty and the grade comes back as 0.
        Dim hR As clsCalculateStructure.hospitalInfoDateRecord = calc.hospitalInfoRead("97", "20191231")
        Assert.Equal("", hR.hinfoCheck)
        Assert.Equal("", hR.hinfoSecu)
        Assert.Equal(0, hR.hinfoInfectGrade)
        Assert.Equal("", hR.hinfoLDRGQuality)
    End Sub

    <Fact>
    Public Sub JumsuDangGaesan_PointsTimesUnitPriceRoundedToTenWon()
        ' 153.6 points at 89.4 won = 13,731.84 won -> 13,730.
        Assert.Equal(13730.0, CDbl(calc.JumsuDangGaesan("20240101", 153.6, 89.4)))
        ' An exact 5 won rounds up: 2.5 points at 10 won = 25 -> 30.
        Assert.Equal(30.0, CDbl(calc.JumsuDangGaesan("20240101", 2.5, 10.0)))
    End Sub

    <Fact>
    Public Sub InjukReadFromChart_FillsThePatientAndReturnsTrue()
        Exec("DELETE FROM test.wj WHERE wj_chart = '99990001'")
        Exec("DELETE FROM test.pt WHERE pt_post = '99901'")
        Exec("INSERT INTO test.pt (pt_post, pt_myung) VALUES ('99901', '서울 중구 태평로')")
        ' No birthday and no street address stored: both are worked out.
        Exec("INSERT INTO test.wj (wj_chart, wj_suname, wj_jumin, wj_enctype, wj_sex, wj_birthday, wj_post, wj_bunji, wj_juso, wj_tel, wj_hptel)" &
             " VALUES ('99990001', '홍길동', " & Encryptsql("0503153123456") & ", 'Y', '', '', '99901', '1가', '', '02-123-4567', '010-1234-5678')")

        ' Suname is preset so the test can see the call overwrite it, and empty it when the chart
        ' is not found.
        Dim wjR As New clsCalculateStructure.wjtRecord With {.Suname = "이전 환자"}
        ' The record comes back filled through its argument, and the Boolean reports whether the
        ' chart exists.
        Dim found As Boolean = calc.injukReadFromChart(wjR, "99990001", "04", "20240101")

        Assert.True(found)
        Assert.Equal("홍길동", wjR.Suname)
        ' The number is stored encrypted and comes back in plain form.
        Assert.Equal("0503153123456", wjR.Jumin)
        ' The seventh digit of the number is 3, which is odd, so the sex is worked out as M even
        ' though wj_sex is empty.
        Assert.Equal("M", wjR.Sex)
        ' A seventh digit of 3 places the birth in the 2000s, so 050315 becomes 20050315.
        Assert.Equal("20050315", wjR.BirthDay)
        ' The address starts with the place name found in pt through wj_post, followed by a space.
        Assert.StartsWith("서울 중구 태평로 ", wjR.juso)
        ' hpTel takes wj_hptel, not the landline in wj_tel.
        Assert.Equal("010-1234-5678", wjR.hpTel)
    End Sub

    <Fact>
    Public Sub InjukReadFromChart_UnknownChartReturnsFalseAndEmptiesTheRecord()
        Exec("DELETE FROM test.wj WHERE wj_chart = '99990002'")

        Dim wjR As New clsCalculateStructure.wjtRecord With {.Suname = "이전 환자"}
        Dim found As Boolean = calc.injukReadFromChart(wjR, "99990002", "04", "20240101")

        Assert.False(found)
        Assert.Equal("", wjR.Suname)
    End Sub

End Class
