' Fills the form's statistics spreadsheet with patient counts and supplies two date helpers that
' read the ich table. JssQuery runs one grouped COUNT query per category bucket against the JSS
' table named by COMNAME. It adds up the returned counts and writes each total into the sprList
' cell that the matching MindRecord entry points to. IlsuAdd and ReIbwonIl embed their arguments
' in queries on ich through myCon after passing each value through SqlEscape. IlsuAdd totals
' inclusive day spans up to a cap date, and ReIbwonIl picks a start date by walking back through
' earlier periods.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon

Namespace lanraLio
Partial Public Class frmTongMind
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Seven groups of buckets are handled in turn: sex, type code, age, day count, diagnosis code,
    ''' gubun, and the first digit of ibyuhyung. Each bucket is one query and one cell. A bucket
    ''' whose query returns no rows leaves its cell untouched, so the cell keeps whatever it held
    ''' before this call.
    ''' </summary>
    Private Sub JssQuery()
        '========================================================================
        '== 퇴원환자's 성별, 상병, 연령, 입원일수, 질병 등 실인원을 나타낸다.

        Dim MyData As DataTable
        Dim sSql As String = ""
        Dim k As Integer
        Dim ii As Integer
        Dim i As Integer
        Dim cnt As Integer

        ' Every cell write below goes to the first sheet of sprList.
        With sprList.Sheets(0)
            For k = 1 To 2
                ii = 0
                ' The table name is built by appending COMNAME to "JSS", so every query in this
                ' method reads the table chosen by that value.
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                '---- 성별 ----
                If k = 1 Then
                    sSql = sSql & vbCrLf & " WHERE jss_sex = 'M' "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_sex = 'F' "
                End If

                ' Grouping returns one row per jss_chart and jss_fymd pair, holding that pair's
                ' row count. Adding the CHART values gives the total number of matching rows:
                ' groups of 2, 1 and 3 give ii = 6.
                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "
                MyData = My_SELECT(myCon, sSql, "test")
                ' A non-zero row count is taken as True. With zero rows the cell is skipped, not
                ' set to 0.
                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        ' Non-numeric or null CHART values are skipped, and cnt is reset to 0
                        ' before each numeric one is copied in.
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        ' The "###,###,###" pattern adds group separators, so 1234567 shows as
                        ' "1,234,567". Because the pattern has no zero placeholder, a total of 0
                        ' shows as an empty string.
                        .Cells(MindRecord.M.Row.Index, MindRecord.M.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.F.Row.Index, MindRecord.F.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 본인부담제외대상 ----
            For k = 1 To 4
                ii = 0
                ' The yuhyung and jongbl conditions compare text, so the ordering is character by
                ' character and not numeric.
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "

                '---- 본인부담제외대상 ----
                If k = 1 Then
                    sSql = sSql & vbCrLf & " WHERE jss_yuhyung = '04' "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_yuhyung = '05' "
                    sSql = sSql & vbCrLf & " AND jss_jongbl = '1' "
                ElseIf k = 3 Then
                    sSql = sSql & vbCrLf & " WHERE jss_yuhyung = '05' "
                    sSql = sSql & vbCrLf & " AND jss_jongbl = '2' "
                ElseIf k = 4 Then
                    ' The OR sits at the top level of the WHERE. This bucket takes code '05' with
                    ' jongbl sorting above '2', plus every yuhyung sorting after '05' as text,
                    ' such as '06' or '10'. Codes sorting below '04' fall into none of these four
                    ' buckets.
                    sSql = sSql & vbCrLf & " WHERE  (jss_yuhyung = '05' AND jss_jongbl > '2') "
                    sSql = sSql & vbCrLf & " OR (jss_yuhyung > '05') "
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "
                MyData = My_SELECT(myCon, sSql, "test")
                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        .Cells(MindRecord.Bohum.Row.Index, MindRecord.Bohum.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.Jong1.Row.Index, MindRecord.Jong1.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 3 Then
                        .Cells(MindRecord.Jong2.Row.Index, MindRecord.Jong2.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 4 Then
                        .Cells(MindRecord.BohumKita.Row.Index, MindRecord.BohumKita.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 연령 ----
            For k = 1 To 8
                ii = 0
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                If k = 1 Then
                    ' The age ranges are ten-year bands up to 59, then 60–64 and 65 and over, so
                    ' each integer age lands in exactly one bucket.
                    sSql = sSql & vbCrLf & " WHERE jss_nai < 10 "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 10 AND jss_nai <= 19 "
                ElseIf k = 3 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 20 AND jss_nai <= 29 "
                ElseIf k = 4 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 30 AND jss_nai <= 39 "
                ElseIf k = 5 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 40 AND jss_nai <= 49 "
                ElseIf k = 6 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 50 AND jss_nai <= 59 "
                ElseIf k = 7 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 60 AND jss_nai <= 64 "
                ElseIf k = 8 Then
                    sSql = sSql & vbCrLf & " WHERE jss_nai >= 65 "
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "

                MyData = My_SELECT(myCon, sSql, "test")
                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        .Cells(MindRecord.Under10.Row.Index, MindRecord.Under10.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.Under20.Row.Index, MindRecord.Under20.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 3 Then
                        .Cells(MindRecord.Under30.Row.Index, MindRecord.Under30.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 4 Then
                        .Cells(MindRecord.Under40.Row.Index, MindRecord.Under40.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 5 Then
                        .Cells(MindRecord.Under50.Row.Index, MindRecord.Under50.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 6 Then
                        .Cells(MindRecord.Under60.Row.Index, MindRecord.Under60.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 7 Then
                        .Cells(MindRecord.Under65.Row.Index, MindRecord.Under65.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 8 Then
                        .Cells(MindRecord.Over65.Row.Index, MindRecord.Over65.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 입원일수 ----
            For k = 1 To 8
                ii = 0
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                If k = 1 Then
                    ' The day-count ranges are half-open with the lower bound included. For
                    ' example, 29 goes to k=1, 30 to k=2, 3649 to k=7 and 3650 to k=8.
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu < 30 "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 30 ANd jss_ilsu < 90 "
                ElseIf k = 3 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 90 ANd jss_ilsu < 180 "
                ElseIf k = 4 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 180 ANd jss_ilsu < 365 "
                ElseIf k = 5 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 365 ANd jss_ilsu < 1095 "
                ElseIf k = 6 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 1095 ANd jss_ilsu < 1825 "
                ElseIf k = 7 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 1825 ANd jss_ilsu < 3650 "
                ElseIf k = 8 Then
                    sSql = sSql & vbCrLf & " WHERE jss_ilsu >= 3650 "
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "

                MyData = My_SELECT(myCon, sSql, "test")
                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        .Cells(MindRecord.Under1month.Row.Index, MindRecord.Under1month.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.Under3months.Row.Index, MindRecord.Under3months.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 3 Then
                        .Cells(MindRecord.Under6months.Row.Index, MindRecord.Under6months.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 4 Then
                        .Cells(MindRecord.Under1year.Row.Index, MindRecord.Under1year.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 5 Then
                        .Cells(MindRecord.Under3years.Row.Index, MindRecord.Under3years.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 6 Then
                        .Cells(MindRecord.Under5years.Row.Index, MindRecord.Under5years.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 7 Then
                        .Cells(MindRecord.Under10years.Row.Index, MindRecord.Under10years.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 8 Then
                        .Cells(MindRecord.Over10years.Row.Index, MindRecord.Over10years.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 주요상병 ----
            For k = 1 To 9
                ii = 0
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                If k = 1 Then
                    ' Code ranges are text comparisons. 'F20' through 'F209' takes 'F20' and
                    ' 'F200' to 'F209', but 'F2091' sorts after 'F209' and is left out.
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F20' AND jss_skcode <= 'F209' "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F30' AND jss_skcode <= 'F319' "
                ElseIf k = 3 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F10' AND jss_skcode <= 'F109' "
                ElseIf k = 4 Then
                    ' The upper bound 'F39' has no trailing digit. So 'F32' to 'F389' and 'F39'
                    ' itself are counted here, but 'F391' sorts after 'F39' and lands in the k=9
                    ' remainder.
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F32' AND jss_skcode <= 'F39' "
                ElseIf k = 5 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F70' AND jss_skcode <= 'F79' "
                ElseIf k = 6 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F00' AND jss_skcode <= 'F059' "
                ElseIf k = 7 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'F40' AND jss_skcode <= 'F489' "
                ElseIf k = 8 Then
                    sSql = sSql & vbCrLf & " WHERE jss_skcode >= 'G40' AND jss_skcode <= 'G409' "
                ElseIf k = 9 Then
                    ' The remainder bucket is the negation of the eight ranges above. A row with a
                    ' NULL jss_skcode makes the comparisons unknown under SQL's three-valued
                    ' logic, so it is counted in none of the nine buckets.
                    sSql = sSql & vbCrLf & " WHERE NOT( (jss_skcode >= 'F20' AND jss_skcode <= 'F209' )"
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F30' AND jss_skcode <= 'F319' ) "
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F10' AND jss_skcode <= 'F109' ) "
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F32' AND jss_skcode <= 'F39' )"
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F70' AND jss_skcode <= 'F79' )"
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F00' AND jss_skcode <= 'F059' )"
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'F40' AND jss_skcode <= 'F489' )"
                    sSql = sSql & vbCrLf & " OR (jss_skcode >= 'G40' AND jss_skcode <= 'G409' ) )"
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "
                MyData = My_SELECT(myCon, sSql, "test")

                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        ' The buckets map to cells in query order: F20 to Bun, F30 to Jo, F10 to
                        ' Al, F32–F39 to Wo, F70 to Jiche, F00 to Chi, F40 to Sin, G40 to
                        ' Epilepsy, and the remainder to SKKita.
                        .Cells(MindRecord.Bun.Row.Index, MindRecord.Bun.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.Jo.Row.Index, MindRecord.Jo.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 3 Then
                        .Cells(MindRecord.Al.Row.Index, MindRecord.Al.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 4 Then
                        .Cells(MindRecord.Wo.Row.Index, MindRecord.Wo.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 5 Then
                        .Cells(MindRecord.Jiche.Row.Index, MindRecord.Jiche.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 6 Then
                        .Cells(MindRecord.Chi.Row.Index, MindRecord.Chi.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 7 Then
                        .Cells(MindRecord.Sin.Row.Index, MindRecord.Sin.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 8 Then
                        .Cells(MindRecord.Epilepsy.Row.Index, MindRecord.Epilepsy.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 9 Then
                        .Cells(MindRecord.SKKita.Row.Index, MindRecord.SKKita.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 1,2종 구분 ----
            For k = 1 To 2
                ii = 0
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                ' Exactly '2' goes to TeSum and every other value goes to IbSum. A NULL jss_gubun
                ' satisfies neither condition and is counted in neither.
                If k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE jss_gubun = '2' "
                Else
                    sSql = sSql & vbCrLf & " WHERE jss_gubun <> '2' "
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "
                MyData = My_SELECT(myCon, sSql, "test")

                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        .Cells(MindRecord.IbSum.Row.Index, MindRecord.IbSum.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.TeSum.Row.Index, MindRecord.TeSum.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If
                MyData = Nothing
            Next k

            '---- 입원사유 ----
            For k = 1 To 6
                ii = 0
                sSql = " SELECT COUNT(jss_chart) AS CHART FROM JSS" & COMNAME & " "
                If k = 1 Then
                    ' LEFT takes the first character as text and compares it with a number, so the
                    ' database converts it for the comparison. For example, '3A' gives 3 and falls
                    ' into k=3.
                    sSql = sSql & vbCrLf & " WHERE LEFT(jss_ibyuhyung, 1) = 1 "
                ElseIf k = 2 Then
                    sSql = sSql & vbCrLf & " WHERE LEFT(jss_ibyuhyung, 1) = 2 "
                ElseIf k = 3 Then
                    sSql = sSql & vbCrLf & " WHERE LEFT(jss_ibyuhyung, 1) = 3 "
                ElseIf k = 4 Then
                    sSql = sSql & vbCrLf & " WHERE LEFT(jss_ibyuhyung, 1) = 4 "
                ElseIf k = 5 Then
                    sSql = sSql & vbCrLf & " WHERE LEFT(jss_ibyuhyung, 1) = 9 "
                ElseIf k = 6 Then
                    ' The last bucket takes first digits other than 1, 2, 3, 4 and 9. Note the
                    ' mapping below: digit 9 (k=5) goes to IbKita, while this remainder (k=6) goes
                    ' to Agree.
                    sSql = sSql & vbCrLf & " WHERE NOT( ( LEFT(jss_ibyuhyung, 1) = 1 ) "
                    sSql = sSql & vbCrLf & " OR ( LEFT(jss_ibyuhyung, 1) = 2 ) "
                    sSql = sSql & vbCrLf & " OR ( LEFT(jss_ibyuhyung, 1) = 3 ) "
                    sSql = sSql & vbCrLf & " OR ( LEFT(jss_ibyuhyung, 1) = 4 ) "
                    sSql = sSql & vbCrLf & " OR ( LEFT(jss_ibyuhyung, 1) = 9 ) ) "
                End If

                sSql = sSql & vbCrLf & " GROUP BY jss_chart, jss_fymd "
                MyData = My_SELECT(myCon, sSql, "test")

                If MyData.Rows.Count Then
                    For i = 0 To MyData.Rows.Count - 1
                        If IsNumeric(MyData.Rows(i)!CHART) Then
                            cnt = 0
                            cnt = MyData.Rows(i)!CHART
                            ii = cnt + ii
                        End If
                    Next i

                    If k = 1 Then
                        .Cells(MindRecord.Self.Row.Index, MindRecord.Self.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 2 Then
                        .Cells(MindRecord.Bohoja.Row.Index, MindRecord.Bohoja.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 3 Then
                        .Cells(MindRecord.Haengjeong.Row.Index, MindRecord.Haengjeong.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 4 Then
                        .Cells(MindRecord.Emergency.Row.Index, MindRecord.Emergency.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 5 Then
                        .Cells(MindRecord.IbKita.Row.Index, MindRecord.IbKita.Column.Index).Value = Format(ii, "###,###,###")
                    ElseIf k = 6 Then
                        .Cells(MindRecord.Agree.Row.Index, MindRecord.Agree.Column.Index).Value = Format(ii, "###,###,###")
                    End If
                End If

            Next k
        End With
    End Sub

    ''' <summary>
    ''' A Nothing argument becomes an empty string. Any other value has quotes and backslashes
    ''' escaped by the MySQL connector so it can sit inside the single-quoted literals that IlsuAdd
    ''' and ReIbwonIl build.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Returns a day count for one admission. When ich has matching periods, each period
    ''' contributes its inclusive span, clipped to a cap date. When there are none, a single span is
    ''' counted from IbYmd or NewIbymd up to EndYmd or LastYmd. Invalid dates contribute 0.
    ''' </summary>
    Private Function IlsuAdd(ByVal Chart As String, ByVal IbYmd As String, ByVal Startymd As String, ByVal Saup As String, ByVal EndYmd As String, ByVal LastYmd As String, ByVal NewIbymd As String) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim sSql As String
        Dim IlsuData As DataTable

        Dim StartYmd2 As String
        Dim EndYmd2 As String

        Dim LastYmd2 As String

        ' The cap is EndYmd when it is not blank, otherwise LastYmd. No period is counted past
        ' this date.
        If Trim(EndYmd) <> "" Then
            LastYmd2 = Trim(EndYmd)
        Else
            LastYmd2 = Trim(LastYmd)
        End If

        sSql = " SELECT ch_startymd, ch_endymd FROM ich "
        sSql = sSql & vbCrLf & " WHERE ch_chart = '" & SqlEscape(Chart) & "' "
        sSql = sSql & vbCrLf & " AND ch_ibymd = '" & SqlEscape(IbYmd) & "' "
        ' Dates are compared as text here and below. That orders correctly only for the same-width
        ' yyyymmdd strings that the "0000-00-00" formatting further down expects.
        sSql = sSql & vbCrLf & " AND ch_startymd >= '" & SqlEscape(NewIbymd) & "' "
        sSql = sSql & vbCrLf & " AND ch_saup = '" & SqlEscape(Saup) & "' "
        ' Only periods whose ch_jabo sorts below '1' as text are included.
        sSql = sSql & vbCrLf & " AND ch_jabo < '1' "
        sSql = sSql & vbCrLf & " ORDER BY ch_startymd ASC "
        IlsuData = My_SELECT(myCon, sSql, WSREC.DBDir)

        If IlsuData.Rows.Count Then
            j = 0
            For i = 0 To IlsuData.Rows.Count - 1
                StartYmd2 = Trim(IlsuData.Rows(i)!ch_startymd)
                EndYmd2 = Trim(IlsuData.Rows(i)!ch_endymd)

                ' A period starting after the cap is skipped. An open period (blank end) or one
                ' ending past the cap is cut at the cap.
                If Not (Trim(StartYmd2) > Trim(LastYmd2)) Then
                    If Trim(EndYmd2) = "" Then
                        EndYmd2 = Trim(LastYmd2)
                    ElseIf Trim(EndYmd2) > Trim(LastYmd2) Then
                        EndYmd2 = Trim(LastYmd2)
                    End If

                    ' Val strips the text to a number and Format inserts dashes, so an 8-digit
                    ' value becomes yyyy-mm-dd for IsDate and DateDiff. Adding 1 makes the count
                    ' inclusive: a start on the 3rd and an end on the 5th of one month gives 2 + 1
                    ' = 3 days. A row with either date invalid adds nothing.
                    If IsDate(Format(Val(StartYmd2), "0000-00-00")) And IsDate(Format(Val(EndYmd2), "0000-00-00")) Then
                        j = j + DateDiff("d", Format(Val(StartYmd2), "0000-00-00"), Format(Val(EndYmd2), "0000-00-00")) + 1
                    End If
                End If
            Next i

            ' Each period adds its own span independently, so the ascending order does not change
            ' the total, and overlapping periods are each counted in full.
            IlsuAdd = j
        Else
            ' With no ich periods, counting starts at IbYmd when the admission date equals
            ' Startymd, and at NewIbymd otherwise.
            If Trim(IbYmd) = Trim(Startymd) Then
                StartYmd2 = Trim(IbYmd)
            Else
                StartYmd2 = Trim(NewIbymd)
            End If

            If Trim(EndYmd) = "" Then
                EndYmd2 = Trim(LastYmd)
            Else
                EndYmd2 = Trim(EndYmd)
            End If

            If IsDate(Format(Val(StartYmd2), "0000-00-00")) And IsDate(Format(Val(EndYmd2), "0000-00-00")) Then
                ' The same inclusive rule applies, so a start and end on the same day gives 1.
                IlsuAdd = DateDiff("d", Format(Val(StartYmd2), "0000-00-00"), Format(Val(EndYmd2), "0000-00-00")) + 1
            Else
                IlsuAdd = 0
            End If
        End If

        IlsuData = Nothing
    End Function

    '=================================================================================================================
    '=================================================================================================================

    Private Function ReIbwonIl(ByVal Chart As String, ByVal IbYmd As String, ByVal Startymd As String)
        ' Chooses the date from which a stay is counted for this chart and admission, based on the
        ' ich periods that start before Startymd. It returns IbYmd when there are no such periods
        ' or none of them has ch_gubun "2".
        Dim sSql As String
        Dim JobData As DataTable

        sSql = " SELECT ch_gubun, ch_startymd FROM ich "
        sSql = sSql & vbCrLf & " WHERE ch_chart = '" & SqlEscape(Chart) & "' "
        sSql = sSql & vbCrLf & " AND ch_ibymd = '" & SqlEscape(IbYmd) & "' "
        sSql = sSql & vbCrLf & " AND ch_startymd < '" & SqlEscape(Startymd) & "' "
        ' Descending order makes the loop start from the period nearest before Startymd and walk
        ' backward in time.
        sSql = sSql & vbCrLf & " ORDER BY ch_startymd DESC "
        JobData = My_SELECT(myCon, sSql, WSREC.DBDir)

        Dim StartYmd2 As String
        Dim 응급동원 As Boolean
        Dim gubun As String

        If JobData.Rows.Count = 0 Then
            ' No earlier periods means the admission date itself is the answer.
            Return Trim(IbYmd)
        End If

        응급동원 = False
        ' StartYmd2 stays empty unless at least one period is passed before a "2" is found.
        StartYmd2 = ""
        ' The loop records each period's start until it meets the first period with ch_gubun "2",
        ' then stops without recording that one. StartYmd2 thus ends as the earliest start in the
        ' unbroken run of non-"2" periods after the latest "2" period.
        For i As Integer = 0 To JobData.Rows.Count - 1
            gubun = Trim(JobData.Rows(i)!ch_gubun)
            If Trim(gubun) = "2" Then
                응급동원 = True
                Exit For
            End If

            StartYmd2 = Trim(JobData.Rows(i)!ch_startymd)
        Next i

        JobData = Nothing

        ' For example, earlier periods starting on days 30, 20 and 10 with gubun "1", "1", "2"
        ' return day 20. If the nearest earlier period is itself "2", nothing was recorded and
        ' Startymd is returned. Without any "2", IbYmd is returned.
        If 응급동원 Then
            If Trim(StartYmd2) = "" Then
                StartYmd2 = Trim(Startymd)
            End If
        Else
            StartYmd2 = IbYmd
        End If

        Return Trim(StartYmd2)
    End Function
End Class
End Namespace
