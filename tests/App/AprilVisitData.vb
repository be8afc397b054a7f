Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' For the tests of 지역별통계, 연령별통계 and 진료비현황: the rows of 2025-04 (charts 14000001-14000099)
    ''' they put in the database, and the report opened on that month.
    ''' </summary>
    Friend Module AprilVisitData
        ''' <summary>Removes the rows of charts 14000001-14000099 from the tables these tests fill.</summary>
        Friend Sub ClearRows()
            If myCon Is Nothing OrElse myCon.State <> ConnectionState.Open Then lanraLio.AppStart.Connect()
            For Each t In {"cs2002.wj|wj", "jinryo01.jr202504|jr", "jinryo01.jy202504|jy", "hjinryo02.jr202504|jr",
                           "hjinryo02.jy202504|jy", "cs2002.it|it", "cs2002.ich|ch", "cs2002.bsh|bsh", "cs2002.sn2025|sn"}
                Dim p = t.Split("|"c)
                Exec("DELETE FROM " & p(0) & " WHERE " & p(1) & "_chart BETWEEN '14000001' AND '14000099'")
            Next
        End Sub

        ''' <summary>A patient: chart, resident number (stored encrypted) and postcode.</summary>
        Friend Sub AddPatient(chart As String, jumin As String, post As String)
            Exec("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_enctype, wj_post) VALUES (@p0, @p1, " & Encryptsql(jumin) & ", 'Y', @p2)",
                 chart, "환자" & Right(chart, 2), post)
        End Sub

        ''' <summary>A visit in 2025-04 of the unit's visit database; returns its jr_auto.</summary>
        Friend Function AddVisit(db As String, saup As String, weibgu As String, chart As String, jinchal As String, dd As String, Optional dc As String = "0") As Long
            Exec("INSERT INTO " & db & ".jr202504 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_dc, jr_kwamok) " &
                 "VALUES (@p0, @p1, @p2, '04', @p3, @p4, @p5, @p6, @p7)", saup, weibgu, chart, jinchal, "202504" & dd, dd, dc, If(db = "hjinryo02", "80", "01"))
            Using cmd As New MySqlCommand("SELECT LAST_INSERT_ID()", myCon)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>An order line of a visit in 2025-04, "hcode/mcode/gu/amount" (e.g. "03//A/2000").</summary>
        Friend Sub AddLine(db As String, jrAuto As Long, weibgu As String, chart As String, jinchal As String, dd As String, line As String)
            Dim f = line.Split("/"c)
            Exec("INSERT INTO " & db & ".jy202504 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dd, jy_hcode, jy_mcode, jy_gu, jy_kumak) " &
                 "VALUES (@p0, @p1, @p2, @p3, '04', @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                 jrAuto, If(db = "hjinryo02", "02", "01"), weibgu, chart, jinchal, "202504" & dd, dd, f(0), f(1), f(2), CDbl(f(3)))
        End Sub

        ''' <summary>
        ''' Three patients from chart first on: a man of 40 (06234, 서울) seen on 04-03 and 04-10, a woman
        ''' of 29 (48058, 부산) on 04-05, and a boy of 10 (postcode boysPost) whose visit of 04-07 is
        ''' cancelled and who is seen in the 한방 unit 02 on 04-08.
        ''' </summary>
        Friend Sub AddAprilVisits(first As Integer, boysPost As String)
            Dim chart = Function(i As Integer) CStr(first + i)
            AddPatient(chart(0), "8501011234567", "06234")
            AddPatient(chart(1), "9505052234567", "48058")
            AddPatient(chart(2), "1503033234567", boysPost)
            AddVisit("jinryo01", "01", "2", chart(0), "01", "03")
            AddVisit("jinryo01", "01", "2", chart(0), "01", "10")
            AddVisit("jinryo01", "01", "2", chart(1), "01", "05")
            AddVisit("jinryo01", "01", "2", chart(2), "01", "07", "1")
            AddVisit("hjinryo02", "02", "2", chart(2), "11", "08")
        End Sub

        ''' <summary>Starts the program, clicks the report's menu button and sets April 2025 as the period.</summary>
        Friend Function OpenInApril(proCode As String) As lanraLio.frmStatMain
            Dim main = Ui.StartMain()
            Ui.OpenReport(main, proCode, #4/1/2025#, #4/30/2025#)
            Return main
        End Function
    End Module

    ''' <summary>The tests on the rows of charts 14000001-14000099: the rows are cleared before each test and after it.</summary>
    Public MustInherit Class ClearsRowsBeforeAndAfterEachTest
        Inherits CleanedUpAroundEachTest

        Protected Overrides Sub Cleanup()
            ClearRows()
        End Sub
    End Class
End Namespace
