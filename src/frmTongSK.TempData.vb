' Gathers visit records for a business unit into two temporary tables, then shows per-diagnosis
' counts in a grid and a chart. DataAdd calls tmpDataAdd, which walks the start-to-end range one
' calendar month at a time. For each month it queries that month's js and jr tables and writes
' rows into SLTABLE and SKTABLE with batched REPLACE INTO statements. DataDisplay later groups
' SKTABLE into sprList rows and builds per-code totals in Glist. GraphValue sorts Glist by count
' to feed Graph, which must first be created in TongGraph1_Load.
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels
Imports pelnodexModComSpread

Namespace lanraLio
Partial Public Class frmTongSK
    Inherits DevComponents.DotNetBar.OfficeForm

    '차트

    Private Structure SKModel
        ''' <summary>
        ''' Diagnosis code as shown in the grid, in upper case and trimmed.
        ''' </summary>
        Dim Code As String
        ''' <summary>
        ''' Sum of skcnt over every grid row sharing this code, so one code counts once even when it
        ''' spans several name/subject rows.
        ''' </summary>
        Dim Gunsu As Integer

        Public Sub New(Code As String, Gunsu As Integer)
            Me.Code = Code
            Me.Gunsu = Gunsu
        End Sub
    End Structure

    ''' <summary>
    ''' Rebuilds sprList and Glist from SKTABLE. It writes one grid row per grouped result and
    ''' finishes with a highlighted total row.
    ''' </summary>
    Private Sub DataDisplay()
        Dim lstCode As String
        Dim lstSunab As Long = 0
        Dim miCount As Long = 0
        Dim miTCount As Long = 0
        Dim myTCount As Long = 0
        Dim myTotal As Long = 0
        Dim lstCodeName As String = ""

        lblInfo.Text = ""
        pnlBar.Visible = True

        sprList.Sheets(0).RowCount = 0
        Glist.Clear()

        ' The grid and Glist are already emptied, so a missing temp table leaves an empty list
        ' with nothing to chart.
        If TableExists("test", SKTABLE) = False Then       '상병집계 Tmp Table
            pnlBar.Visible = False
            Exit Sub
        End If

        lstCode = ""
        ' One result row per code/name/subject combination. Ordering by code keeps all rows of a
        ' code next to each other, which the control break below relies on.
        lstCode += vbLf + "SELECT tc_skcode, tc_myung, tc_kwamok, COUNT(*) AS skcnt, tc_kwamokMyung "
        lstCode += vbLf + "FROM " & SKTABLE
        lstCode += vbLf + "GROUP BY tc_skcode, tc_myung, tc_kwamok "
        lstCode += vbLf + "ORDER BY tc_skcode, tc_myung, tc_kwamok "

        Dim dt As DataTable
        dt = My_SELECT(myCon, lstCode, "test")

        sprList.SuspendLayout()

        If dt.Rows.Count > 0 Then
            ChartCheckingBool(True)
            ' One row more than the result set, reserved for the total row written after the loop.
            miCount = dt.Rows.Count + 1
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(0).RowCount = miCount
            myTCount = 0

            For Each row As DataRow In dt.Rows()
                With sprList.Sheets(0)
                    myTCount = row("skCnt")

                    ' Control break. When the code changes, the running sum of the previous code
                    ' goes into Glist. For example, rows A01 (3), A01 (2), B02 (4) add (A01, 5)
                    ' when B02 is reached; B02's 4 is added after the loop.
                    If lstCodeName <> UCase(Trim(row("tc_skcode") & "")) And lstCodeName <> "" Then
                        Glist.Add(New SKModel(lstCodeName, CInt(lstSunab)))
                        lstSunab = 0
                    End If

                    .Cells(CInt(miTCount), .Columns("상병코드").Index).Value = UCase(Trim(row("tc_skcode") & ""))
                    .Cells(CInt(miTCount), .Columns("상병명칭").Index).Value = Trim(row("tc_myung") & "")
                    .Cells(CInt(miTCount), .Columns("과목").Index).Value = Trim(row("tc_kwamok") & "") + ",  " + Trim(row("tc_kwamokMyung") & "")
                    .Cells(CInt(miTCount), .Columns("건수").Index).Value = Format(myTCount, "###,###,##0")
                    .Cells(CInt(miTCount), .Columns("차트번호").Index).Value = ""
                    .Cells(CInt(miTCount), .Columns("유형").Index).Value = ""
                    .Cells(CInt(miTCount), .Columns("성명").Index).Value = ""
                    .Cells(CInt(miTCount), .Columns("성").Index).Value = ""
                    .Cells(CInt(miTCount), .Columns("생년월일").Index).Value = " "
                    .Cells(CInt(miTCount), .Columns("전화번호").Index).Value = " "
                    .Cells(CInt(miTCount), .Columns("주소").Index).Value = " "
                    .Cells(CInt(miTCount), .Columns("병실").Index).Value = " "

                    lstCodeName = UCase(Trim(row("tc_skcode") & ""))
                    lstSunab += myTCount
                    myTotal += myTCount
                End With
                miTCount += 1
                ' Progress is measured against miCount, which includes the total row, so it stops
                ' short of 100. With 4 data rows, miCount is 5 and the last step shows 4/5 = 80%.
                cBar.Value = CInt(miTCount / miCount * 100)
                cBar.ProgressText = CLng(miTCount / miCount * 100) & "%"
            Next

            ' Pushes the group still open after the last row, which the control break never
            ' reaches.
            Glist.Add(New SKModel(lstCodeName, CInt(lstSunab)))

            dt = Nothing


            With sprList.Sheets(0)
                ' miTCount now equals the data row count, which is the index of the reserved last
                ' row. These cells use fixed column indexes rather than named columns, so they
                ' depend on the sheet's column order.
                .Cells(CInt(miTCount), 1).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"
                .Cells(CInt(miTCount), 3).Value = Format(myTotal, "##,###,##0")
                .Cells(CInt(miTCount), 4).Value = ""
                .Cells(CInt(miTCount), 5).Value = ""
                .Cells(CInt(miTCount), 6).Value = ""
                .Cells(CInt(miTCount), 7).Value = ""
                .Cells(CInt(miTCount), 8).Value = ""

                ' Colours columns 0 through 8 of the total row only.
                .Cells(CInt(miTCount), 0, CInt(miTCount), 8).ForeColor = Color.Blue
                .Cells(CInt(miTCount), 0, CInt(miTCount), 8).BackColor = Color.FromArgb(213, 233, 222)
            End With
        Else
            ' With no rows, False is passed to TongGraph1.chkGraphVisible.
            ChartCheckingBool(False)
        End If

        sprList.ResumeLayout()

        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Wraps tmpDataAdd with status text. DoEvents lets the label repaint before the long month
    ''' loop blocks the UI thread.
    ''' </summary>
    Private Sub DataAdd(ByVal Saup As String, _
                              ByVal WeibGu As String, _
                              ByVal Yuhyung() As String, _
                              ByVal YuChk As String, _
                              ByVal Jinchal As String, _
                              ByVal Symd As String, _
                              ByVal Eymd As String, _
                              ByVal ImpSk As String, _
                              ByVal List() As String _
                              )

        Dim dt As New DataTable

        pnlBar.Visible = True

        lblInfo.Text = "진료데이터 집계중..."
        Application.DoEvents()

        tmpDataAdd(Saup, WeibGu, Yuhyung, YuChk, Jinchal, Symd, Eymd, ImpSk, List)

        lblInfo.Text = "조회완료!!"

        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Fills SLTABLE and SKTABLE for every month from Symd to Eymd inclusive. Yuhyung, code list,
    ''' visit type and dup filters are added to each month's query.
    ''' </summary>
    Private Sub tmpDataAdd(ByVal Saup As String, _
                              ByVal WeibGu As String, _
                              ByVal tYuhyung() As String, _
                              ByVal tYuChk As String, _
                              ByVal Jinchal As String, _
                              ByVal Symd As String, _
                              ByVal Eymd As String, _
                              ByVal ImpSk As String, _
                              ByVal List() As String _
                              )

        pnlBar.Visible = True

        Dim lstSql As String = ""
        Dim lstInsert As String = ""
        Dim lstSaveSql As String = ""

        Dim YuhyungCnt As Integer
        Dim Db As String
        Dim ctb As String
        Dim stb As String
        Dim kt_tb As String             '/* 수가코드 테이블

        ' UBound of an empty array is -1, which switches off the type filter below.
        YuhyungCnt = UBound(tYuhyung)

        Dim tmpjr As String
        Dim tmpjs As String

        ' Both bounds fall back to DateTime.MinValue when getDate cannot read them.
        Dim mySymd As DateTime = getDate(Symd, DateTime.MinValue)
        Dim myEymd As DateTime = getDate(Eymd, DateTime.MinValue)

        Dim tmpSymd As DateTime = mySymd
        Dim tmpEymd As DateTime = myEymd
        '공단
        If WKSREC(CInt(Saup)).kSetup11 <> "Y" Then
            ' Without kSetup11 = "Y", the jinryo directory with the sk/kt lookup tables is used;
            ' otherwise the MisDir database with hsk/hkt.
            ctb = "jinryo"
            Db = WSREC.JinryoDir & Saup
            stb = "sk"
            kt_tb = "kt"
        Else
            ctb = "hjinryo"
            Db = WSREC.MisDir & Saup
            stb = "hsk"
            kt_tb = "hkt"
        End If

        Dim tmpCnt As Integer = 0
        Dim tm_cnt As Integer = 0
        ' Counts months for the progress bar by stepping until the yyyyMM string passes the end
        ' month. Fixed-width yyyyMM strings compare in date order. A start month and an end two
        ' months later give tm_cnt = 3.
        Do
            tm_cnt += 1
            tmpSymd = tmpSymd.AddMonths(1)
            If tmpSymd.ToString("yyyyMM") > tmpEymd.ToString("yyyyMM") Then
                Exit Do
            End If
        Loop

        tmpSymd = mySymd

        Do

            tmpCnt += 1
            ' Percentage of months processed so far; tmpCnt runs from 1 to tm_cnt.
            cBar.Value = Int(tmpCnt / tm_cnt * 100)
            cBar.ProgressText = cBar.Value.ToString + "%"
            Application.DoEvents()

            ' Each month's data lives in its own pair of tables, named jr/js plus yyyyMM.
            tmpjr = String.Format("jr{0:yyyyMM}", tmpSymd)
            tmpjs = String.Format("js{0:yyyyMM}", tmpSymd)

            ' The loop below starts at index 1, so List(0) is never used as a code. A listCnt of 0
            ' means no codes were picked.
            Dim listCnt As Integer = UBound(List)

            ' Maps the two-digit yuhyung code to the label stored in both temp tables; unknown
            ' codes become an empty string.
            Dim Duhyung = Function(Yu As String) As String
                              Select Case Yu
                                  Case "04"
                                      Return "보험"
                                  Case "05"
                                      Return "의급"
                                  Case "06"
                                      Return "일반"
                                  Case "07"
                                      Return "자보"
                                  Case "08"
                                      Return "산재"
                                  Case "09"
                                      Return "100%"
                                  Case Else
                                      Return ""
                              End Select
                          End Function

            ' Joins each js row to its jr row on unit, weibgu, chart, type, jinchal and date.
            ' Subqueries add the subject name (kt code "16" + kwamok) and the phone number. They
            ' also add the diagnosis name valid on the visit date unless js_etc4 already holds
            ' one, and, for weibgu "1" only, the latest bsh code. Every interpolated value goes
            ' through SqlText.
            lstSql = $"
			SELECT js_weibgu, js_chart, js_yuhyung, js_jinchal, js_skcode, js_kwamok, js_ymd, js_etc4, jr_suname, jr_sex, jr_birthday
                  , (SELECT kt_myung FROM {WSREC.DBDir}.{kt_tb} WHERE kt_code = CONCAT('16', js_kwamok)) kt_myung 
				  , (SELECT wj_tel FROM {WSREC.DBDir}.wj WHERE wj_chart = js_chart ) AS wjtel
				  , CASE WHEN js_etc4 = '' 
                    THEN (SELECT sk_kormyung FROM {WSREC.DBDir}.{stb} WHERE sk_code = js_skcode And sk_ymd <= js_ymd ORDER BY sk_ymd DESC LIMIT 1 ) 
                    ELSE js_etc4
                    END skmyung
                  , CASE WHEN js_weibgu = '1'
                    THEN ( SELECT bsh_bscode FROM {WSREC.DBDir}.bsh WHERE bsh_chart = js_chart AND bsh_ymd <= js_ymd AND bsh_ymd >= bsh_ibymd ORDER BY bsh_ymd DESC LIMIT 1 )
                    ELSE ''
                    END bscode
			FROM {tmpjs}
			INNER JOIN {tmpjr}
			ON js_saup =  jr_saup
			AND js_weibgu = jr_weibgu
			AND js_chart = jr_chart
			AND js_yuhyung = jr_yuhyung
			AND js_jinchal = jr_jinchal
			AND js_ymd = jr_ymd
			AND js_saup = '{SqlText(Saup)}'
			AND js_ymd >= '{SqlText(Symd)}'
			AND js_ymd <= '{SqlText(Eymd)}'			
			WHERE js_saup =  jr_saup"

            ' "9" selects every weibgu, so no condition is added.
            If Trim(WeibGu) <> "9" Then
                lstSql += String.Format(" " & vbCrLf & _
                    "			AND js_weibgu = '{0}' ", SqlText(WeibGu))
            End If

            ' Builds an OR group. For example, {"04","05"} gives (js_yuhyung = '04' OR js_yuhyung
            ' = '05'). It applies only when YuChk is "1".
            If YuhyungCnt >= 0 And Trim(tYuChk) = "1" Then
                lstSql += vbLf + "AND ( "
                For i As Integer = 0 To YuhyungCnt Step 1
                    If i < YuhyungCnt Then
                        lstSql += String.Format("{0} js_yuhyung = '{1}' OR ", vbLf, SqlText(tYuhyung(i)))
                    Else
                        lstSql += String.Format("{0} js_yuhyung = '{1}' ", vbLf, SqlText(tYuhyung(i)))
                    End If
                Next
                lstSql += vbLf + ") "
            End If

            ' When chk_All is checked, every code is taken and List is ignored.
            If chk_All.Checked = False Then
                If listCnt = 0 Then
                    Msg("코드를 선택해 주세요", MessageBoxButtons.OK, 1, "")
                    ' Return leaves tmpDataAdd itself. listCnt never changes, so this happens on
                    ' the first month before any query runs; DataAdd still hides the panel
                    ' afterwards.
                    Return
                Else

                    lstSql += vbLf + "AND ( "
                    For j As Integer = 1 To listCnt Step 1
                        If j < listCnt Then
                            ' Dots are stripped on both sides, so "A01.1" in the list matches a
                            ' stored "A011" and the reverse.
                            lstSql += String.Format("{0} REPLACE(js_skcode, '.', '' ) = '{1}' OR ", vbLf, SqlText(Replace(List(j), ".", "")))
                        Else
                            lstSql += String.Format("{0} REPLACE(js_skcode, '.', '' ) = '{1}' ", vbLf, SqlText(Replace(List(j), ".", "")))
                        End If
                    Next
                    lstSql += vbLf + ") "
                End If
            End If

            ''외래, 입원 구분
            If Trim(Jinchal) <> "00" Then
                ' "00" means both outpatient and inpatient, so no condition is added.
                lstSql += String.Format("{0}  AND js_jinchal = '{1}' ", vbLf, SqlText(Jinchal))
            End If

            ' "0" keeps rows with js_dup = 1 and "1" keeps rows with js_dup > 1; any other value
            ' adds no dup filter.
            If ImpSk = "0" Then
                lstSql += vbLf + "  AND js_dup = 1 "
            ElseIf ImpSk = "1" Then
                lstSql += vbLf + "  AND js_dup > 1 "
            End If

            lstSql += vbLf + "ORDER BY js_chart, js_yuhyung, js_jinchal, js_skcode "

            '============================================================================================
            Dim dt As DataTable
            ' Runs against the database chosen from kSetup11 above; the results are written to the
            ' "test" database.
            dt = My_SELECT(myCon, lstSql, Db)

            If dt.Rows.Count > 0 Then
                ' REPLACE INTO overwrites existing rows with the same key, so rerunning a range
                ' does not add duplicates. Each month's rows go out as one multi-row statement per
                ' table.
                lstSaveSql = String.Format("REPLACE INTO {0} VALUES  ", SLTABLE)
                lstInsert = String.Format("REPLACE INTO {0} VALUES  ", SKTABLE)

                Dim InsertDatas As New List(Of String)
                Dim InsertSK As New List(Of String)
                For Each row As DataRow In dt.Rows()
                    Dim jsrec As New pelnodexCalculateStructure.clsCalculateStructure.jsRecord
                    With jsrec
                        .Chart = Trim(row("js_chart") & "")
                        .Weibgu = Trim(row("js_weibgu") & "")
                        .Jinchal = Trim(row("js_jinchal") & "")
                        .Ymd = Trim(row("js_ymd") & "")
                        .Yuhyung = Trim(row("js_yuhyung") & "")
                        .skCode = Trim(row("js_skcode") & "")
                        .skMyung = Trim(row("skmyung") & "")
                        .Kwamok = Trim(row("js_kwamok") & "")
                    End With

                    Dim jrsex As String = Trim(row("jr_sex") & "")
                    Dim jrbirth As String = Trim(row("jr_birthday") & "")
                    Dim jrtel As String = Trim(row("wjtel") & "")
                    Dim jrSuname As String = Trim(row("jr_suname") & "")
                    Dim jrKwamok As String = Trim(row("kt_myung") & "")
                    Dim jrYuhyung As String = Duhyung(jsrec.Yuhyung)

                    Dim bscode As String = Trim(row("bscode") & "")

                    ' Patient rows are written only when jr_suname is not empty. Diagnosis rows
                    ' are written for every row.
                    If jrSuname <> "" Then
                        InsertDatas.Add(String.Format(" (
                            '{0}', '{1}', '{2}', '{3}', '{4}',
                            '{5}', '{6}', '{7}', '{8}', '{9}', '{10}', '{11}' 
                            ) ", SqlText(Saup), SqlText(jsrec.Weibgu), SqlText(jsrec.Chart), SqlText(jsrec.Yuhyung), SqlText(jrYuhyung), SqlText(jsrec.Jinchal), SqlText(jsrec.Ymd), SqlText(jrSuname), SqlText(jrsex), SqlText(jrbirth), SqlText(jrtel), SqlText(bscode)))
                    End If

                    ' A diagnosis with no name from either js_etc4 or the sk table is stored under
                    ' a fixed placeholder label.
                    Dim acp_gubun As String = If(jsrec.skMyung = "", "미 등 록 상 병", jsrec.skMyung)

                    InsertSK.Add(String.Format(" (
                    '{0}', '{1}', '{2}', '{3}', '{4}',
                    '{5}', '{6}', '{7}', '{8}', '{9}', '{10}'
                    ) ", SqlText(Saup), SqlText(jsrec.Weibgu), SqlText(jsrec.Chart), SqlText(jsrec.Yuhyung), SqlText(jrYuhyung), SqlText(jsrec.Jinchal), SqlText(jsrec.Ymd), SqlText(jsrec.skCode), SqlText(acp_gubun), SqlText(jsrec.Kwamok), SqlText(jrKwamok)))
                Next

                If InsertDatas.Count > 0 Then
                    ' The value tuples are joined with commas after the shared REPLACE INTO
                    ' prefix.
                    My_EXECUTE(myCon, lstSaveSql + Join(InsertDatas.ToArray(), ","), "test")
                End If

                If InsertSK.Count > 0 Then
                    My_EXECUTE(myCon, lstInsert + Join(InsertSK.ToArray(), ","), "test")
                End If
            End If

            dt.Dispose()

            ' The month check sits at the end of the loop, so at least one month is always
            ' processed, even when the end month comes before the start month.
            tmpSymd = tmpSymd.AddMonths(1)
            If tmpSymd.ToString("yyyyMM") > tmpEymd.ToString("yyyyMM") Then
                Exit Do
            End If
        Loop

        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Turns null into an empty string, doubles backslashes, then doubles single quotes. For
    ''' example, O'Ha\x becomes O''Ha\\x.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(If(value, ""), "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Graph is created only here, and GraphValue and the series handler both use it.
    ''' </summary>
    Private Sub TongGraph1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles TongGraph1.Load
        Me.TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        Graph = New pelnodexModComSpread.SpreadGraphController(sprList_Sheet1)
        SetCmbOptionItemAdd()
        TongGraphDesignLocation()
    End Sub

    Private Sub TongGraphDesignLocation()

        Me.TongGraph1.SetCmbOptionSeriesLocation(81, 1)
        Me.TongGraph1.SetpnlTxt(3, 27)
    End Sub

    Private Sub SetCmbOptionItemAdd()
        Me.TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        Me.TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub ChartCheckingBool(ByVal bool As Boolean)
        Me.TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub TongGraph1_chkGraphChecked(ByVal sender As Object, ByVal e As EventArgs) Handles TongGraph1.chkGraphChecked
        ' sender carries the checkbox state as a Boolean. Unchecking hides the sheet header and
        ' the graph controls.
        If sender Then
            Call GraphValue()
            Me.TongGraph1.SetDesignVisible(TongGraph1, True, False, False, True, False)
        Else
            Graph.SetSheetHeaderVisible(False)
            Me.TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        End If
    End Sub

    Private Sub GraphValue()
        Graph.Clear()

        ' Val gives 0 for an empty or non-numeric entry, which means all codes. Otherwise the
        ' entry is how many top codes to chart.
        Dim value As Integer = Val(Me.TongGraph1.GetTxt())
        Dim subValue As Integer
        If value = 0 Then '전체
            subValue = Glist.Count - 1
        Else '선택상병개
            ' subValue is the last zero-based index to chart. For example, an entry of 3 gives
            ' subValue 2, which charts indices 0, 1 and 2.
            subValue = value - 1
        End If

        ' Clamps to the last Glist index. With an empty Glist this gives -1 and no series are
        ' added.
        If subValue > Glist.Count - 1 Then
            subValue = Glist.Count - 1
        End If

        Dim index As Integer = -1

        ' LINQ OrderBy is stable, so codes with equal counts keep their Glist order, which is code
        ' order.
        For Each item In (From g In Glist Order By g.Gunsu Descending Select New With {g.Code, g.Gunsu}).ToArray '건수별 내림차순 Pair
            index += 1
            Graph.YSeriesAdd(item.Code, item.Gunsu, "건수")
            If subValue = index Then
                Exit For
            End If
        Next

        Graph.YPlotAreaAdd("상병통계", "건수")
        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)
    End Sub

    Private Sub TongGraph1_KeyDownValue(ByVal sender As Object) Handles TongGraph1.KeyDownValue
        Call GraphValue()
    End Sub

    Private Sub TongGraph1_cmbOptionSeries(ByVal sender As Object, ByVal e As EventArgs) Handles TongGraph1.cmbOptionSeries
        ' sender is the chosen option text. Text that matches no case leaves the series kind
        ' unchanged, but the chart is still redrawn.
        Select Case sender
            Case "bar"
                Me.Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Me.Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Me.Graph.SetSeries(SpreadGraphController.KindOfSeries.ClusterBar)
            Case "Point"
                Me.Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Me.Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select
        Call GraphValue()
    End Sub

    ''' <summary>
    ''' Redraws whichever view is active. With chk_List checked the detail list comes from
    ''' ListDisplay; otherwise the grouped counts are rebuilt.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartDate.CheckedChanged
        If chk_List.Checked = True Then
            ListDisplay()
        Else
            DataDisplay()
        End If
    End Sub

End Class
End Namespace
