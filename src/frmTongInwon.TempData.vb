' Builds a temporary inpatient-statistics table for the selected site and date range, then fills
' it in two passes. tmpDataSummary checks the inputs, calls tmpTableCreate, and runs ibwonSummary
' over admissions. Unless optLastRoom is checked, it then runs wereSummary over the monthly jr
' tables. Each admission is either written as one row or split by bshCheck into one row per bsh
' history period, and every row goes through isTableInsert. Dates are yyyyMMdd strings, so plain
' string comparison gives chronological order, and each pass drives the shared Bar progress
' control.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongInwon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when either pass produced at least one row. It returns False on bad input or
    ''' when both passes find nothing.
    ''' </summary>
    Private Function tmpDataSummary() As Boolean

        '입원통계 Table 생성
        Dim ComCode As String = Microsoft.VisualBasic.Left(Public_Main.com_saup.SelectedValue, 2)
        Dim sYmd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        ' The filter code is the first three characters of cmbMore1 when optWard is checked,
        ' otherwise the first two.
        Dim sMyungCode As String = Microsoft.VisualBasic.Left(cmbMore1.Text, If(optWard.Checked, 3, 2))
        Dim isExist As Boolean = False

        ' A code that is non-numeric or zero becomes empty, which later means no filter is
        ' applied.
        If Val(sMyungCode) < 1 Then
            sMyungCode = ""
        End If

        ' ComCode must be numeric and at least 1. Because yyyyMMdd strings sort chronologically, a
        ' start string greater than the end string means the range is reversed.
        If Val(ComCode) < 1 Then
            MsgBox("사업자를 확인하세요.!!", vbInformation, "샘 플 회 사 (주)")
            Return False
        ElseIf Trim(sYmd) > Trim(eYmd) Then
            MsgBox("시작일자가 종료일자 보다 큽니다.!!", vbInformation, "샘 플 회 사 (주)")
            Return False
        End If

        ' The temporary table is created before either pass inserts rows.
        tmpTableCreate()

        If ibwonSummary(ComCode, sYmd, eYmd, sMyungCode) Then
            isExist = True
        End If

        ' In last-room mode the jr daily-record pass is skipped, so only admission rows are
        ' written.
        If Not optLastRoom.Checked Then
            If wereSummary(ComCode, sYmd, eYmd, sMyungCode) Then
                isExist = True
            End If
        End If

        Return isExist

    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string and otherwise escapes the value with
    ''' MySqlHelper.EscapeString. The result is only meant to sit inside a single-quoted SQL
    ''' literal.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Writes one record as a single statement. Text fields are escaped and quoted, while Days,
    ''' inCount, teCount, inDays and firstCount are written unquoted as numbers.
    ''' </summary>
    Private Sub isTableInsert(ByVal isR As inwonStatRecord)

        ' With MySQL REPLACE, a row that collides with an existing one on a primary or unique key
        ' replaces it instead of raising an error.
        Dim sSql As String = " REPLACE INTO " & isTable & " "

        sSql &= ControlChars.Lf & " ( is_auto, is_saup, is_weibgu, is_chart, is_yuhyung, is_jinchal, is_kwamok, is_ibymd, is_teymd, is_ymd, is_yuhyungname, is_jinchalname, is_kwamokname, is_suname, is_sex, is_age, "
        sSql &= ControlChars.Lf & " is_birthday, is_tel, is_bscode, is_wardname, is_symd, is_eymd, is_days, is_key, is_ibcount, is_tecount, is_indays, is_firstcount ) "
        sSql &= ControlChars.Lf & " VALUES ("
        sSql &= ControlChars.Lf & " NULL, '" & SqlText(isR.Saup) & "', '" & SqlText(isR.Weibgu) & "', '" & SqlText(isR.Chart) & "', '" & SqlText(isR.Yuhyung) & "', '" & SqlText(isR.Jinchal) & "', '" & SqlText(isR.Kwamok) & "', '" & SqlText(isR.Ibymd) & "', '" & SqlText(isR.Teymd) & "', '" & SqlText(isR.Ymd) & "', "
        sSql &= ControlChars.Lf & " '" & SqlText(isR.yuhyungName) & "', '" & SqlText(isR.jinchalName) & "', '" & SqlText(isR.kwamokName) & "', '" & SqlText(isR.Suname) & "', '" & SqlText(isR.Sex) & "', '" & SqlText(isR.Age) & "', '" & SqlText(isR.birthDay) & "', '" & SqlText(isR.Tel) & "', "
        sSql &= ControlChars.Lf & " '" & SqlText(isR.bsCode) & "', '" & SqlText(isR.wardName) & "', '" & SqlText(isR.Symd) & "', '" & SqlText(isR.Eymd) & "', " & isR.Days & ", '" & SqlText(isR.Key) & "', " & isR.inCount & ", " & isR.teCount & ", " & isR.inDays & ", " & isR.firstCount & " ) "

        My_EXECUTE(myCon, sSql, "test")

    End Sub

    ''' <summary>
    ''' First pass: it finds admissions whose ich periods overlap the query range, then builds one
    ''' record per admission. Each record is clipped to the range.
    ''' </summary>
    Private Function ibwonSummary(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sGubun As String)

        Dim sSql As String
        Dim rs As DataTable
        Dim isR As New inwonStatRecord

        Dim RecordCount As Integer = 0
        Dim RecordPosition As Integer = 0

        Dim oitAuto As Double = 0.0

        Bar.Value = 0

        ' ch_startymd is selected only in last-room mode, because only that mode reads it into
        ' Ymd.
        sSql = " " & ControlChars.CrLf & "      SELECT it_auto, it_chart, it_ibymd, it_teymd, it_teymd, ch_yuhyung, ch_kwamok, it_jinchal, it_bscode, wj_suname, wj_sex, wj_birthday, wj_tel, wj_hptel "
        If optLastRoom.Checked Then
            sSql &= ", ch_startymd "
        End If
        ' The range filter is an overlap test: the period starts no later than Eymd, and either
        ' has no end or ends on or after Symd.
        sSql &= String.Format(ControlChars.CrLf & "       FROM it" & ControlChars.CrLf &
                              "      INNER JOIN ich ON ( ch_itauto = it_auto )" & ControlChars.CrLf &
                              "      INNER JOIN wj ON ( wj_chart = it_chart )" & ControlChars.CrLf &
                              "      WHERE it_chart = ch_chart" & ControlChars.CrLf &
                              "      AND it_ibymd = ch_ibymd" & ControlChars.CrLf &
                              "      AND it_chart = wj_chart" & ControlChars.CrLf &
                              "      AND ch_startymd <= '{0}'" & ControlChars.CrLf &
                              "      AND ( ch_endymd = '' OR ( ch_endymd <> '' AND ch_endymd >= '{1}' ))" & ControlChars.CrLf &
                              "      AND ch_saup = '{2}'" & ControlChars.CrLf &
                              "      AND ch_jabo < '1' ", Eymd, Symd, Saup)

        ' Here the code is filtered by ch_yuhyung only in the default mode. Jinchal and ward
        ' filters depend on per-period values, so isInsert applies them after the rows are built.
        If Trim(sGubun) <> "" Then
            If Not Opt_Jinryo.Checked And Not optWard.Checked Then
                sSql &= String.Format(" " & ControlChars.CrLf &
                                      "          AND ch_yuhyung = '{0}' ", SqlText(sGubun))
            End If
        End If

        ' Last-room mode keeps only ich rows with ch_etc13 = '1'.
        If optLastRoom.Checked Then
            sSql &= ControlChars.CrLf & "        AND ch_etc13 = '1' "
        End If

        ' GROUP BY it_auto collapses several ich rows of one admission into a single row.
        sSql &= " " & ControlChars.CrLf & "      GROUP BY it_auto" & ControlChars.CrLf &
                                 "      ORDER BY it_chart ASC, it_ibymd ASC, ch_yuhyung ASC "

        rs = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' With no rows, the table is released and the pass reports nothing found.
        If rs.Rows.Count < 1 Then
            rs.Dispose()
            rs = Nothing
            Return False
        End If

        RecordCount = rs.Rows.Count

        ' DoEvents lets the form repaint and respond while a long loop runs.
        For Each dr As DataRow In rs.Rows

            System.Windows.Forms.Application.DoEvents()

            oitAuto = CDbl(dr.Item("it_auto"))

            RecordPosition += 1

            ' The same isR instance is reused, so Initialize resets it before each admission.
            isR.Initialize()

            isR.Saup = Saup
            isR.Weibgu = "1"
            isR.Chart = Trim(dr.Item("it_chart") & "")
            isR.Ibymd = Trim(dr.Item("it_ibymd") & "")
            isR.Teymd = Trim(dr.Item("it_teymd") & "")
            isR.Yuhyung = Trim(dr.Item("ch_yuhyung") & "")

            ' The period is clipped to the query range. Example: admitted 20240110 and not
            ' discharged, queried 20240201–20240229, gives Symd 20240201 and Eymd 20240229.
            isR.Symd = isR.Ibymd
            If Trim(isR.Symd) < Trim(Symd) Then
                isR.Symd = Symd
            End If

            ' An empty discharge date means the patient is still admitted, so the period runs to
            ' the query end.
            isR.Eymd = Trim(dr.Item("it_teymd") & "")
            If Trim(isR.Eymd) = "" OrElse Trim(isR.Eymd) > Trim(Eymd) Then
                isR.Eymd = Eymd
            End If

            If optLastRoom.Checked Then
                isR.Ymd = Trim(dr.Item("ch_startymd") & "")
            End If

            ' The code reads isR.bsCode and isR.moreExist right after this call, so it relies on
            ' IbwonJinchal to fill them.
            isR.Jinchal = IbwonJinchal(isR.Chart, isR.Ibymd, isR.Eymd, isR.bsCode, isR.Symd, isR.moreExist)
            isR.Kwamok = Trim(dr.Item("ch_kwamok") & "")
            isR.wardName = bsBaseNameSeek("0", Microsoft.VisualBasic.Left(isR.bsCode, 3))
            isR.yuhyungName = yuhyungNameSeek(isR.Yuhyung)
            isR.jinchalName = jinchalMyungSeek(isR.Jinchal, isR.Symd, "")
            isR.kwamokName = KwamokNameSeek(myCon, isR.Kwamok)
            isR.Suname = Trim(dr.Item("wj_suname") & "")
            isR.Sex = Trim(dr.Item("wj_sex") & "")
            isR.birthDay = Trim(dr.Item("wj_birthday") & "")
            isR.Age = Val(Microsoft.VisualBasic.Left(AgeCalculate(isR.Symd, isR.birthDay), 3))

            isR.Tel = Trim(dr.Item("wj_hptel") & "")
            If Trim(isR.Tel) = "" Then
                isR.Tel = Trim(dr.Item("wj_tel") & "")
            End If

            ' Format(Val(...), "0000-00-00") turns 20240201 into 2024-02-01 for DateDiff. The +1
            ' counts both ends, so 20240201–20240229 gives 29.
            isR.Days = DateDiff("d", Format(Val(isR.Symd), "0000-00-00"), Format(Val(isR.Eymd), "0000-00-00"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            isR.Key = isR.Chart & isR.Ibymd

            ' inCount is 1 only when the admission date itself falls inside the range.
            If Trim(isR.Ibymd) >= Trim(Symd) And Trim(isR.Ibymd) <= Trim(Eymd) Then
                isR.inCount = 1
            End If
            isR.inDays = isR.Days

            ' A discharge inside the range sets teCount and drops the discharge day from inDays.
            ' Example: discharged 20240215 in a February query gives Days 15 and inDays 14.
            If (Trim(isR.Teymd) <> "" AndAlso Not Trim(isR.Teymd) < Trim(Symd)) And Trim(isR.Teymd) <= Trim(Eymd) Then
                isR.teCount = 1
                isR.inDays = isR.Days - 1
            End If

            '외출 및 외박이 없는 경우!! 하나의 행으로 처리한다.!!
            If Not isR.moreExist OrElse optLastRoom.Checked Then
                ' When there are no extra periods, or in last-room mode, the admission becomes one
                ' row. Otherwise bshCheck splits it.
                isInsert(isR, sGubun)
            Else
                '외박이 있거나! 약식이 다른 경우!!
                bshCheck(isR, oitAuto, Symd, Eymd, sGubun) '입원중 병동 및 외박상태!! 
            End If

            ' Progress is position over count times 100, so row 3 of 8 gives CInt(37.5) = 38.
            Bar.Value = CInt(RecordPosition / RecordCount * 100)
            Bar.Text = Bar.Value & " %"
        Next

        rs.Dispose()
        rs = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Applies the jinchal or ward filter that ibwonSummary left out of its SQL. It returns False
    ''' without inserting when the record does not match.
    ''' </summary>
    Private Function isInsert(ByVal isR As inwonStatRecord, sGubun As String) As Boolean

        ' In ward mode only the first three characters of the code and of bsCode are compared.
        If Trim(sGubun) <> "" Then
            If Opt_Jinryo.Checked Then
                If Trim(sGubun) <> Trim(isR.Jinchal) Then Return False
            ElseIf optWard.Checked Then
                If Microsoft.VisualBasic.Left(sGubun, 3) <> Microsoft.VisualBasic.Left(isR.bsCode, 3) Then Return False
            End If
        End If

        isTableInsert(isR)

        Return True

    End Function

    ''' <summary>
    ''' Splits one admission into periods using bsh rows dated from admission up to the record's
    ''' clipped end. It walks backwards from the latest row, and each period ends the day before the
    ''' next later period starts.
    ''' </summary>
    Private Function bshCheck(ByVal oisR As inwonStatRecord, ByVal itAuto As Double, ByVal Symd As String, ByVal Eymd As String, ByVal sGubun As String) As Boolean

        Dim sSql As String
        Dim rs As DataTable
        Dim isR As New inwonStatRecord

        Dim bshYmd As String

        Dim prevEymd As String = ""
        Dim isFirst As Boolean = True

        ' The rows are read newest first, so prevEymd can carry each period's start back to the
        ' previous period.
        sSql = " SELECT bsh_ymd, bsh_jinchal, bsh_bscode FROM bsh" & ControlChars.CrLf &
               "            WHERE bsh_itauto = " & itAuto & " " & ControlChars.CrLf &
               "            AND bsh_ymd <= '" & oisR.Eymd & "'" & ControlChars.CrLf &
               "            AND bsh_ymd >= '" & oisR.Ibymd & "'" & ControlChars.CrLf &
               "            ORDER BY bsh_ymd DESC "

        rs = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' With no history rows, the admission is inserted unchanged as a single row.
        If rs.Rows.Count < 1 Then
            rs.Dispose()
            rs = Nothing
            isR = oisR
            '제일 처음에 insert
            isInsert(isR, sGubun)

            Return True

        End If

        ' Example: query 20240201–20240229, admitted 20240110, bsh rows 20240220 and 20240112. The
        ' rows become 20240220–20240229 (10 days), then 20240201–20240219 (19 days), and then the
        ' loop stops.
        For Each dr As DataRow In rs.Rows

            bshYmd = Trim(dr.Item("bsh_ymd") & "")

            ' The counts are cleared for each period so that admission and discharge are counted
            ' on one row at most.
            isR = oisR
            isR.inCount = 0
            isR.teCount = 0

            isR.Jinchal = Trim(dr.Item("bsh_jinchal") & "")

            isR.jinchalName = jinchalMyungSeek(isR.Jinchal, bshYmd, "")

            isR.bsCode = Trim(dr.Item("bsh_bscode") & "")
            isR.wardName = bsBaseNameSeek("0", Microsoft.VisualBasic.Left(isR.bsCode, 3))
            isR.Symd = Trim(dr.Item("bsh_ymd") & "")

            ' A period start is raised to the admission date, then to the query start.
            If Trim(isR.Symd) < Trim(isR.Ibymd) Then
                isR.Symd = isR.Ibymd
            End If
            '조회 시작일자와 같거나 크면..
            If Trim(isR.Symd) < Trim(Symd) Then
                isR.Symd = Symd
            End If

            ' The latest period ends at the query end and is cut back to the discharge date if one
            ' exists. Earlier periods end at prevEymd.
            isR.Eymd = If(Trim(prevEymd) = "", Eymd, prevEymd)
            If Trim(isR.Teymd) <> "" Then
                If Trim(isR.Eymd) > Trim(isR.Teymd) Then
                    isR.Eymd = isR.Teymd
                End If
            End If

            isR.Days = DateDiff("d", Format(Val(isR.Symd), "0000-00-00"), Format(Val(isR.Eymd), "0000-00-00"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            isR.Key = isR.Chart & isR.Ibymd

            isR.inDays = isR.Days
            ' isFirst is true only for the newest period, which is the one holding any discharge.
            ' That period alone gets inCount and teCount.
            If isFirst Then '이 루틴은 함수 통틀어서 한번만 실행한다.!!
                If Trim(isR.Ibymd) >= Trim(Symd) And Trim(isR.Ibymd) <= Trim(Eymd) Then
                    isR.inCount = 1
                End If
                isR.inDays = isR.Days

                If Trim(isR.Teymd) <> "" AndAlso Trim(isR.Teymd) >= Trim(Symd) AndAlso Not (Trim(isR.Teymd) > Trim(Eymd)) Then
                    isR.teCount = 1
                    isR.inDays = isR.Days - 1
                End If
                isFirst = False

            End If

            ' The day before this period's start becomes the end of the next, earlier period.
            ' 20240220 gives 20240219.
            prevEymd = Format(DateAdd("d", -1, Format(Val(isR.Symd), "0000-00-00")), "yyyyMMdd")

            isInsert(isR, sGubun)

            ' Once the next end would fall before the query start, the older rows lie outside the
            ' range and the loop stops.
            If Trim(prevEymd) < Trim(Symd) Then
                Exit For
            End If

        Next

        rs.Dispose()
        rs = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Builds a UNION ALL of one SELECT per month table jrYYYYMM from Symd's month to Eymd's month.
    ''' Months whose table TableExist does not find are skipped, and an empty string means none
    ''' exist.
    ''' </summary>
    Private Function jrTableUnion(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sGubun As String) As String

        ' When kSetup11 for the site is "Y", the database and table name passed to TableExist
        ' change. Either way the database name ends with the site code.
        Dim DbName As String = If(UCase(WKSREC(CType(Saup, Integer)).kSetup11) = "Y", WSREC.MisDir & Saup, WSREC.JinryoDir & Saup)
        Dim TableName As String = If(UCase(WKSREC(CType(Saup, Integer)).kSetup11) = "Y", "hjinryo", "jinryo")

        Dim sYymm As String
        Dim sYear, sMonth As Integer
        Dim jrtable As String
        Dim union As String = ""
        Dim sSql As String = ""

        sYymm = Microsoft.VisualBasic.Left(Symd, 6)
        ' Example: 20231215 to 20240210 visits 202312, 202401 and 202402. The month rolls over
        ' from 12 to 1 and the year goes up by one.
        Do Until Trim(sYymm) > Microsoft.VisualBasic.Left(Eymd, 6)

            sYear = Val(Microsoft.VisualBasic.Left(sYymm, 4))
            sMonth = Val(Mid(sYymm, 5, 2))

            jrtable = "jr" & sYymm

            If TableExist(myCon, TableName, DbName, jrtable, False) Then

                sSql = " ( SELECT jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_kwamok, wj_suname, wj_sex, wj_birthday, jr_age, jr_chojae, wj_tel, wj_hptel FROM " & DbName & "." & jrtable & ", " & WSREC.DBDir & ".wj "

                sSql &= " WHERE jr_chart = wj_chart "
                sSql &= " AND jr_saup = '" & Saup & "' "
                sSql &= " AND jr_weibgu = '2' "
                sSql &= " AND jr_ymd >= '" & Symd & "' "
                sSql &= " AND jr_ymd <= '" & Eymd & "' "

                If Trim(sGubun) <> "" Then
                    If Opt_Jinryo.Checked Then
                        sSql &= " AND jr_jinchal = '" & SqlText(sGubun) & "' "
                    Else
                        sSql &= " AND jr_yuhyung = '" & SqlText(sGubun) & "' "
                    End If
                End If

                sSql &= " AND jr_dc <> '1' "
                sSql &= " ORDER BY jr_chart ASC, jr_ymd ASC, jr_yuhyung ASC, jr_jinchal ASC ) "

                ' The separator is added only after the first part, so the result never starts
                ' with UNION ALL.
                union &= If(Trim(union) <> "", " UNION ALL ", " ") & sSql
            End If


            sMonth += 1
            If sMonth > 12 Then
                sMonth = 1
                sYear += 1
            End If
            sYymm = Format(sYear, "0000") & Format(sMonth, "00")

        Loop

        Return union

    End Function
    ''' <summary>
    ''' Returns 1 for the codes "1", "3" and "5", and 0 for any other value.
    ''' </summary>
    Private Function firstChojaeSeek(ByVal Chojae As String) As Integer

        Select Case UCase(Chojae)
            Case "1", "3", "5"
                Return 1
        End Select


        Return 0

    End Function
    ''' <summary>
    ''' Second pass: each jr row of the range becomes a one-day record marked with Weibgu "2". It
    ''' returns False when no month table exists or no rows match.
    ''' </summary>
    Private Function wereSummary(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sGubun As String)

        Dim sSql As String = jrTableUnion(Saup, Symd, Eymd, sGubun)
        Dim rs As DataTable
        Dim isR As New inwonStatRecord

        ' An empty union means there is no month table to query, so the SELECT is skipped.
        If Trim(sSql) = "" Then Return False

        Dim RecordCount As Integer = 0
        Dim RecordPosition As Integer = 0

        Bar.Value = 0

        rs = My_SELECT(myCon, sSql, WSREC.DBDir)

        If rs.Rows.Count < 1 Then
            rs.Dispose()
            rs = Nothing
            Return False
        End If

        RecordCount = rs.Rows.Count

        For Each dr As DataRow In rs.Rows

            System.Windows.Forms.Application.DoEvents()

            RecordPosition += 1

            isR.Initialize()

            isR.Saup = Saup
            isR.Weibgu = "2"
            isR.Chart = Trim(dr.Item("jr_chart") & "")
            isR.Ymd = Trim(dr.Item("jr_ymd") & "")
            isR.Yuhyung = Trim(dr.Item("jr_yuhyung") & "")
            isR.Kwamok = Trim(dr.Item("jr_kwamok") & "")

            ' Start and end are the same day, so Days and inDays are always 1.
            isR.Symd = isR.Ymd
            isR.Eymd = isR.Ymd

            isR.Jinchal = Trim(dr.Item("jr_jinchal") & "")
            isR.yuhyungName = yuhyungNameSeek(isR.Yuhyung)
            isR.jinchalName = jinchalMyungSeek(isR.Jinchal, isR.Symd, "")
            isR.kwamokName = KwamokNameSeek(myCon, isR.Kwamok)
            isR.Suname = Trim(dr.Item("wj_suname") & "")
            isR.Sex = Trim(dr.Item("wj_sex") & "")
            isR.birthDay = Trim(dr.Item("wj_birthday") & "")
            isR.Age = Val(Microsoft.VisualBasic.Left(AgeCalculate(isR.Symd, isR.birthDay), 3))

            isR.Tel = Trim(dr.Item("wj_hptel") & "")
            If Trim(isR.Tel) = "" Then
                isR.Tel = Trim(dr.Item("wj_tel") & "")
            End If

            isR.Days = DateDiff("d", Format(Val(isR.Symd), "0000-00-00"), Format(Val(isR.Eymd), "0000-00-00"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            isR.inDays = isR.Days

            isR.Key = isR.Chart & isR.Ibymd

            ' firstCount is set only in this pass. Admission rows keep whatever value Initialize
            ' leaves.
            isR.firstCount = firstChojaeSeek(Trim(dr.Item("jr_chojae") & ""))

            ' The rows are inserted directly, because jrTableUnion already applied the code filter
            ' in SQL.
            isTableInsert(isR)

            Bar.Value = CInt(RecordPosition / RecordCount * 100)
            Bar.Text = Bar.Value & " %"
        Next

        rs.Dispose()
        rs = Nothing

        Return True

    End Function

End Class
End Namespace
