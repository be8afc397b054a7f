Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports MySql.Data.MySqlClient

Namespace cspAccounting

    ''' <summary>
    ''' The bill calculator behind the 진료 half of the daily report, loaded by file name and called
    ''' late-bound. billStatNew opens a run, billStatCalc bills the visits of one unit and month from
    ''' their order lines, billStatTotal hands back what a unit's outpatient ("2") or inpatient ("1")
    ''' visits came to, and billStatDispose closes the run.
    ''' </summary>
    Public Class clsBill

        Private Structure billTotal
            Dim Chong As Double     ' 총금액: every billed line
            Dim Sujin As Double     ' 수진자총액: what the patient pays (본인부담 + 비급여)
            Dim Chung As Double     ' 청구액: the insurer's part of the covered lines
            Dim Bonin As Double     ' 본인부담: the patient's part of the covered lines + the 100/100 lines
            Dim Bigup As Double     ' 비급여: non-covered lines
        End Structure

        ''' <summary>The totals of the run, by unit and 입/외 (saup &amp; weibgu).</summary>
        Private billTotals As Dictionary(Of String, billTotal)

        ''' <summary>Opens a run with no visits billed.</summary>
        Public Sub billStatNew()
            billTotals = New Dictionary(Of String, billTotal)
        End Sub

        ''' <summary>Closes the run and drops its totals.</summary>
        Public Sub billStatDispose()
            billTotals = Nothing
        End Sub

        ''' <summary>
        ''' Bills the visits of unit saup in month ym (tables jr &amp; ym and jy &amp; ym of database
        ''' db, read on con) from their order lines dated symd to eymd, and adds each visit to the
        ''' totals of its unit and 입/외. Cancelled visits and lines (*_dc = '1') are left out.
        ''' By jy_gu a line is: 5, 6, 9 not billed (deleted, free); 2, 8 비급여; 3, 7 100/100, paid
        ''' whole by the patient; any other covered, the patient paying the rate of boninRate. A
        ''' visit's share of its covered lines is cut to whole 10 won; the insurer claims the rest.
        ''' </summary>
        Public Sub billStatCalc(con As MySqlConnection, db As String, ym As String, saup As String, symd As String, eymd As String)
            Dim sql As String = String.Format(
                "SELECT jr_auto, jr_weibgu, jr_yuhyung, jy_gu, jy_kumak" &
                " FROM `{0}`.`jr{1}` INNER JOIN `{0}`.`jy{1}` ON jy_jrauto = jr_auto" &
                " WHERE jr_saup = @saup AND jr_dc <> '1' AND jy_dc <> '1'" &
                " AND jy_ymd >= @symd AND jy_ymd <= @eymd" &
                " ORDER BY jr_auto", db, ym)

            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@saup", saup)
                cmd.Parameters.AddWithValue("@symd", symd)
                cmd.Parameters.AddWithValue("@eymd", eymd)
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using

            For Each visit In dt.Rows.Cast(Of DataRow)().GroupBy(Function(dr) CLng(dr("jr_auto")))
                Dim weibgu As String = Trim(visit.First()("jr_weibgu") & "")
                Dim yuhyung As String = Trim(visit.First()("jr_yuhyung") & "")

                ' Set on each visit: a Dim in a loop keeps its value from the last pass.
                Dim kupyo As Double = 0, bonRaw As Double = 0, jeonak As Double = 0, bigup As Double = 0
                For Each dr As DataRow In visit
                    Dim gu As String = UCase(Trim(dr("jy_gu") & ""))
                    Dim kumak As Double = CDbl(dr("jy_kumak"))
                    Select Case gu
                        Case "5", "6", "9"
                        Case "2", "8"
                            bigup += kumak
                        Case "3", "7"
                            jeonak += kumak
                        Case Else
                            kupyo += kumak
                            bonRaw += kumak * boninRate(yuhyung, weibgu, gu) / 100
                    End Select
                Next
                ' A whole share (일반, 100%) is not cut.
                Dim bonin As Double = If(bonRaw < kupyo, Fix(bonRaw / 10) * 10, kupyo)

                Dim key As String = saup & weibgu
                Dim tot As billTotal = Nothing
                billTotals.TryGetValue(key, tot)
                tot.Chong += kupyo + jeonak + bigup
                tot.Chung += kupyo - bonin
                tot.Bonin += bonin + jeonak
                tot.Bigup += bigup
                tot.Sujin += bonin + jeonak + bigup
                billTotals(key) = tot
            Next
            dt.Dispose()
        End Sub

        ''' <summary>What the visits of unit saup and 입/외 weibgu billed so far in this run came to; 0 when none.</summary>
        Public Sub billStatTotal(saup As String, weibgu As String, ByRef chongKumak As Double, ByRef sujinKumak As Double,
                                 ByRef chungKumak As Double, ByRef boninKumak As Double, ByRef bigupKumak As Double)
            Dim tot As billTotal = Nothing
            billTotals.TryGetValue(saup & weibgu, tot)
            chongKumak = tot.Chong
            sujinKumak = tot.Sujin
            chungKumak = tot.Chung
            boninKumak = tot.Bonin
            bigupKumak = tot.Bigup
        End Sub

        ''' <summary>
        ''' The patient's per cent of a covered line by the visit's 유형 and 입/외: 일반 (06) and
        ''' 보험100% (09) 100; 자보 (07) and 산재 (08) 0, the insurer paying it all; 의료급여 (05)
        ''' 10 inpatient, 15 outpatient; 건강보험 (04, and any other type) 20 inpatient, 30
        ''' outpatient. Under 건강보험 and 의료급여 the selective lines A, B, D, E take 50, 80, 30, 90.
        ''' </summary>
        Private Shared Function boninRate(yuhyung As String, weibgu As String, gu As String) As Double
            Dim rate As Double
            Select Case yuhyung
                Case "06", "09"
                    Return 100
                Case "07", "08"
                    Return 0
                Case "05"
                    rate = If(weibgu = "1", 10, 15)
                Case Else
                    rate = If(weibgu = "1", 20, 30)
            End Select

            Select Case gu
                Case "A" : Return 50
                Case "B" : Return 80
                Case "D" : Return 30
                Case "E" : Return 90
            End Select
            Return rate
        End Function

    End Class

End Namespace
