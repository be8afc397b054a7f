' Builds the claim statistics grid from an aggregated temporary table and prints it. DataDisplay
' runs one grouped query against tmpTable through myCon, writes a grid row for each result row,
' and keeps a running group subtotal (sKwa) and a grand total (totKwa). It calls SogaeDisplay to
' write and colour those summary rows. While it runs it also refills the shared KList and hands
' the group names to CmbKwamokItem. mPrint reads period and care-type choices from Public_Main,
' builds the page header text and prints sheet 0 of sprList with smart-print scaling.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Namespace lanraLio
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' Rebuilds the grid from tmpTable, grouped by the axis picked with opt_Sk or opt_Jinchal (ward
    ''' otherwise). Each group gets a subtotal row, and a grand total row is added at the end.
    ''' </summary>
    Private Sub DataDisplay()
        ' Holds the aggregated query result for the loop below; it is released at the end of the
        ' method.
        Dim DtTmp As New DataTable
        ' Disabled before any work. It is re-enabled only after a non-empty result has been shown,
        ' so it stays disabled when the table is missing or the query returns no rows.
        TongChkEnabled(False)
        Dim Sql As String
        ' nRecCnt is the total number of result rows and nRecCnt2 the number handled so far;
        ' together they drive the progress bar percentage.
        Dim nRecCnt As Long = 0
        Dim nRecCnt2 As Long = 0
        ' Trimmed group name and type of the previous result row, used to detect a group change
        ' and to avoid repeating the 유형 cell.
        Dim oldKwamok As String = ""
        Dim oldYumyung As String = ""
        ' Index of the grid row being written. The loop keeps a blank row at this index before
        ' each write.
        Dim sRowCnt As Integer = 0
        Dim nFound As Boolean = False
        Dim Kwa As kwaRecord = New kwaRecord ''부서별 집계
        Dim sKwa As kwaRecord = New kwaRecord ''부서별 소계
        Dim totKwa As kwaRecord = New kwaRecord ''부서별 총계
        ' KwaItem grows by one entry per group opened. KwaCnt indexes its last entry, and -1 means
        ' no group is open yet, which forces the first row to open one.
        Dim KwaItem() As String = Nothing
        Dim KwaCnt As Integer = -1
        Dim sp As FarPoint.Win.Spread.SheetView = sprList.Sheets(0)
        ' Drops every existing grid row so each call starts from an empty sheet.
        If sp.RowCount > 0 Then
            sp.RemoveRows(0, sp.RowCount)
            End If
        sp.RowCount = 0
        sp = Nothing

        ' Stops with a message when tmpTable cannot be found, leaving the grid empty.
        If TableExist(myCon, "", "test", tmpTable, False) = False Then
            Msg("집계데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
            End If

        Sql = ""
        ' Each axis aliases its code and name columns to kwamok and kwamyung, so the loop reads
        ' the same column names whatever option is checked.
        If opt_Sk.Checked = True Then
            Sql = Sql & vbLf & "SELECT kwa_kwamok AS kwamok, kwa_kwamyung AS kwamyung, "
        ElseIf opt_Jinchal.Checked = True Then
            Sql = Sql & vbLf & "SELECT kwa_jinchal AS kwamok, kwa_jinmyung AS kwamyung, "
        Else
            Sql = Sql & vbLf & "SELECT kwa_ward AS kwamok, kwa_wardname AS kwamyung, "
        End If
        ' One result row per group name, care type and in/out label, with a row count and the sums
        ' of every amount column.
        Sql = Sql & vbLf & "  kwa_yumyung, kwa_weibmyung, COUNT(*) AS cnt, SUM(kwa_ilsu) AS ilsu, SUM(kwa_chong) AS chong, SUM(kwa_chung) AS chung"
        Sql = Sql & vbLf & " , SUM(kwa_bon) AS bon, SUM(kwa_kikum) AS kikum, SUM(kwa_daebulkum) AS daebulkum ,SUM(kwa_jiwon) as jiwon, SUM(kwa_bchung) as bchung"
        Sql = Sql & vbLf & " , SUM(kwa_drugmargin) AS drugmargin, SUM(kwa_schong) AS schong, SUM(kwa_chongkumak) AS chongkumak, SUM(kwa_bhbonkumak) AS bhbonkumak"
        Sql = Sql & vbLf & " , SUM(kwa_achong) AS achong, SUM(kwa_bchong) AS bchong, SUM(kwa_achongkumak) AS achongkumak, SUM(kwa_pchongkumak) AS pchongkumak"
        Sql = Sql & vbLf & " , SUM(kwa_pbonkumak) AS pbonkumak, SUM(kwa_pchungkumak) AS pchungkumak, SUM(kwa_pbchungkumak) AS pbchungkumak "
        Sql = Sql & vbLf & "FROM " & tmpTable & " "
        ' Rows are grouped by name but ordered by code and type code, which is the order in which
        ' groups and their subtotals appear in the grid.
        If opt_Sk.Checked = True Then
            Sql = Sql & vbLf & "GROUP BY kwa_kwamyung, kwa_yumyung, kwa_weibmyung "
            Sql = Sql & vbLf & "ORDER BY kwa_kwamok, kwa_yuhyung, kwa_weibgu "
        ElseIf opt_Jinchal.Checked = True Then
            Sql = Sql & vbLf & "GROUP BY kwa_jinmyung, kwa_yumyung, kwa_weibmyung "
            Sql = Sql & vbLf & "ORDER BY kwa_jinchal, kwa_yuhyung, kwa_weibgu "
        Else
            ' The ward branch groups by the select alias kwamyung rather than the table column.
            Sql = Sql & vbLf & "GROUP BY kwamyung, kwa_yumyung, kwa_weibmyung "
            Sql = Sql & vbLf & "ORDER BY kwa_ward, kwa_yuhyung, kwa_weibgu "
        End If
        DtTmp = My_SELECT(myCon, Sql, "test")
        ' Cleared before the loop so KList holds only rows from this run.
        KList.Clear()
        ' On an empty result nothing is written and no subtotal or total row is added.
        If DtTmp.Rows.Count > 0 Then
            nRecCnt = DtTmp.Rows.Count
            sKwa.Initialize()
            totKwa.Initialize()
            sRowCnt = 0
            ' Opens the first blank row at index 0, where the first group label and data are
            ' written.
            sprList.Sheets(0).AddRows(sRowCnt, 1)
            For Each Row As DataRow In DtTmp.Rows
                ' Lets the form repaint, keeping the progress bar updated during a long loop.
                System.Windows.Forms.Application.DoEvents()
                Kwa.Initialize()
                Kwa.Cnt = Row("Cnt")    ''건수
                Kwa.Ilsu = Row("Ilsu")  ''일수
                Kwa.Chong = Row("Chong") ''요양비용총액
                Kwa.Chung = Row("Chung") ''청구액
                Kwa.Bon = Row("Bon")     ''본인부담
                Kwa.Kikum = Row("Kikum") ''기금
                Kwa.Daebulkum = Row("Daebulkum") '대불금
                Kwa.Jiwon = Row("Jiwon")
                Kwa.bChung = Row("bChung") ''보훈청구액
                Kwa.drugMargin = Row("drugMargin") ''약제상한차액
                Kwa.sChong = Row("sChong") ''수진자총액
                ' Per-case average, e.g. Chong 150000 over Cnt 3 gives 50000. Cnt comes from
                ' COUNT(*), so it is at least 1 for a result row.
                Kwa.Gundang = Round(Kwa.Chong / Kwa.Cnt, 0, False, "")   ''건당
                Kwa.Ildang = 0 ''일당
                ' Per-day average is computed only for a positive day count, e.g. 150000 over 10
                ' days gives 15000. Otherwise it stays 0.
                If Kwa.Ilsu > 0 Then Kwa.Ildang = Round(Kwa.Chong / Kwa.Ilsu, 0, False, "") ''일당
                Kwa.AChongKumak = Row("AChongKumak") ''100/100
                Kwa.ChongKumak = Row("ChongKumak") ''총계
                Kwa.bhBonKumak = Row("bhBonKumak") ''본인부담
                Kwa.bChong = Row("bChong") ''보훈비급여
                Kwa.aChong = Row("aChong") ''보훈100/100
                Kwa.pchongKumak = Row("pchongkumak") ''100/100미만총액
                Kwa.pbonKumak = Row("pbonkumak") ''100/100미만본인부담
                Kwa.pchungKumak = Row("pchungkumak") ''100/100미만청구액
                Kwa.pbchungKumak = Row("pbchungkumak") ''100/100미만보훈청구액
                With sprList.Sheets(0)
                    ' Group change: the pending subtotal goes into the current blank row, then
                    ' writing moves down one row. The first row always opens a group, even when
                    ' its name is empty.
                    If KwaCnt < 0 OrElse Trim(oldKwamok) <> Trim(Row("Kwamyung") & "") Then
                        ' sRowCnt is 0 only for the first result row, when no subtotal is pending.
                        ' Example: group A fills rows 0 and 1, so group B writes A's subtotal in
                        ' row 2 and its own first row in row 3.
                        If sRowCnt <> 0 Then
                            SogaeDisplay(sKwa, sRowCnt, "【소 계】", 1)
                            sKwa.Initialize()
                            sRowCnt = sRowCnt + 1
                            .AddRows(sRowCnt, 1)
                        End If
                        ' An empty group name is shown as 기   타. The cell Tag keeps the trimmed
                        ' code from the kwamok alias.
                        CellX(sprList.Sheets(0), sRowCnt, "구분").Value = IIf((Row("Kwamyung") & "") = "", "기   타", Trim((Row("Kwamyung") & "")))
                        CellX(sprList.Sheets(0), sRowCnt, "구분").Tag = Trim(Row("kwamok") & "")
                        KwaCnt = KwaCnt + 1
                        ' Keeps the display name for each group in grid order, later passed to
                        ' CmbKwamokItem and used as the KList label.
                        ReDim Preserve KwaItem(KwaCnt)
                        KwaItem(KwaCnt) = IIf((Row("Kwamyung") & "") = "", "기   타", Trim((Row("Kwamyung") & "")))
                    End If
                    ' 유형 is written only when the group or the type changes, so a type shared by
                    ' consecutive rows appears once per run.
                    If Trim(oldKwamok) <> Trim(Row("Kwamyung") & "") Or Trim(oldYumyung) <> Trim(Row("kwa_yumyung") & "") Then
                        CellX(sprList.Sheets(0), sRowCnt, "유형").Value = Trim(Row("kwa_yumyung") & "")
                    End If
                    CellX(sprList.Sheets(0), sRowCnt, "외/입").Value = Trim(Row("kwa_weibmyung") & "")
                    CellX(sprList.Sheets(0), sRowCnt, "건수").Value = Format(Kwa.Cnt, "#,##0") ''건수
                    CellX(sprList.Sheets(0), sRowCnt, "일수").Value = Format(Kwa.Ilsu, "#,##0") ''일수
                    CellX(sprList.Sheets(0), sRowCnt, "약제상한차액").Value = Format(Kwa.drugMargin, "#,##0") ''약제상한차액
                    CellX(sprList.Sheets(0), sRowCnt, "수진자총액").Value = Format(Kwa.sChong, "#,##0") ''수진자총액
                    CellX(sprList.Sheets(0), sRowCnt, "요양비용총액").Value = Format(Kwa.Chong, "#,##0") ''요양비용총액
                    CellX(sprList.Sheets(0), sRowCnt, "청구액").Value = Format(Kwa.Chung, "#,##0") ''청구액
                    CellX(sprList.Sheets(0), sRowCnt, "본인부담").Value = Format(Kwa.Bon, "#,##0") ''본인부담
                    CellX(sprList.Sheets(0), sRowCnt, "장애인의료비").Value = Format(Kwa.Kikum, "#,##0") ''기금
                    CellX(sprList.Sheets(0), sRowCnt, "지원금").Value = Format(Kwa.Jiwon, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "상한초과금").Value = Format(Kwa.Daebulkum, "#,##0") ''대불금
                    CellX(sprList.Sheets(0), sRowCnt, "100/100").Value = Format(Kwa.AChongKumak, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "건당진료비").Value = Format(Kwa.Gundang, "#,##0") ''건당
                    CellX(sprList.Sheets(0), sRowCnt, "일당진료비").Value = Format(Kwa.Ildang, "#,##0") ''일당
                    CellX(sprList.Sheets(0), sRowCnt, "진료비총액").Value = Format(Kwa.ChongKumak, "#,##0") ''총계
                    CellX(sprList.Sheets(0), sRowCnt, "보훈청구액").Value = Format(Kwa.bChung, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "보훈본인부담").Value = Format(Kwa.bhBonKumak, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "보훈비급여").Value = Format(Kwa.bChong, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "보훈100/100").Value = Format(Kwa.aChong, "#,##0")
                    CellX(sprList.Sheets(0), sRowCnt, "100/100미만총액").Value = Format(Kwa.pchongKumak, "#,##0") ''100/100미만총액
                    CellX(sprList.Sheets(0), sRowCnt, "100/100미만본인부담").Value = Format(Kwa.pbonKumak, "#,##0") ''100/100미만본인부담
                    CellX(sprList.Sheets(0), sRowCnt, "100/100미만청구액").Value = Format(Kwa.pchungKumak, "#,##0") ''100/100미만청구액
                    CellX(sprList.Sheets(0), sRowCnt, "100/100미만보훈청구액").Value = Format(Kwa.pbchungKumak, "#,##0") ''100/100미만보훈청구액
                    ' Adds one Kwamok per result row, labelled with its group's display name. The
                    ' four 100/100미만 amounts are not passed here.
                    If KwaCnt >= 0 Then
                        KList.Add(New Kwamok(KwaItem(KwaCnt), Trim(Row("kwa_weibmyung") & ""), Trim(Row("kwa_yumyung") & ""), Kwa.Cnt, Kwa.Ilsu _
                            , Kwa.drugMargin, Kwa.sChong, Kwa.Chong, Kwa.Chung, Kwa.Bon _
                            , Kwa.Kikum, Kwa.Jiwon, Kwa.Daebulkum, Kwa.AChongKumak, Kwa.Gundang _
                            , Kwa.Ildang, Kwa.ChongKumak, Kwa.bChung, Kwa.bhBonKumak, Kwa.bChong _
                            , Kwa.aChong))
                    End If
                    ' After each data row a fresh blank row is added, which receives either the
                    ' next data row or the group subtotal.
                    sRowCnt = sRowCnt + 1
                    .AddRows(sRowCnt, 1)
                End With
                ' Every row is added to the running subtotal, which is displayed and reset at the
                ' next group change or after the loop.
                sKwa.Cnt = sKwa.Cnt + Kwa.Cnt ''건수
                sKwa.Ilsu = sKwa.Ilsu + Kwa.Ilsu ''일수
                sKwa.Chong = sKwa.Chong + Kwa.Chong '요양비용총액
                sKwa.Chung = sKwa.Chung + Kwa.Chung '청구액
                sKwa.Bon = sKwa.Bon + Kwa.Bon     '본인부담
                sKwa.Kikum = sKwa.Kikum + Kwa.Kikum '기금
                sKwa.Daebulkum = sKwa.Daebulkum + Kwa.Daebulkum '대불금
                sKwa.Jiwon = sKwa.Jiwon + Kwa.Jiwon '지원금
                sKwa.bChung = sKwa.bChung + Kwa.bChung '보훈청구액
                sKwa.drugMargin = sKwa.drugMargin + Kwa.drugMargin '약제상한차액
                sKwa.sChong = sKwa.sChong + Kwa.sChong '수진자총액
                sKwa.AChongKumak = sKwa.AChongKumak + Kwa.AChongKumak
                sKwa.ChongKumak = sKwa.ChongKumak + Kwa.ChongKumak
                sKwa.bhBonKumak = sKwa.bhBonKumak + Kwa.bhBonKumak
                sKwa.bChong = sKwa.bChong + Kwa.bChong
                sKwa.aChong = sKwa.aChong + Kwa.aChong
                sKwa.pchongKumak += Kwa.pchongKumak ''100/100미만총액
                sKwa.pbonKumak += Kwa.pbonKumak ''100/100미만본인부담
                sKwa.pchungKumak += Kwa.pchungKumak ''100/100미만청구액
                sKwa.pbchungKumak += Kwa.pbchungKumak ''100/100미만보훈청구액

                ' The grand total sums every row and is never reset inside the loop.
                totKwa.Cnt = totKwa.Cnt + Kwa.Cnt ''건수
                totKwa.Ilsu = totKwa.Ilsu + Kwa.Ilsu ''일수
                totKwa.Chong = totKwa.Chong + Kwa.Chong '요양비용총액
                totKwa.Chung = totKwa.Chung + Kwa.Chung '청구액
                totKwa.Bon = totKwa.Bon + Kwa.Bon     '본인부담
                totKwa.Kikum = totKwa.Kikum + Kwa.Kikum '기금
                totKwa.Daebulkum = totKwa.Daebulkum + Kwa.Daebulkum '대불금
                totKwa.Jiwon = totKwa.Jiwon + Kwa.Jiwon '지원금
                totKwa.bChung = totKwa.bChung + Kwa.bChung '보훈청구액
                totKwa.drugMargin = totKwa.drugMargin + Kwa.drugMargin '약제상한차액
                totKwa.sChong = totKwa.sChong + Kwa.sChong '수진자총액
                totKwa.AChongKumak = totKwa.AChongKumak + Kwa.AChongKumak
                totKwa.ChongKumak = totKwa.ChongKumak + Kwa.ChongKumak
                totKwa.bhBonKumak = totKwa.bhBonKumak + Kwa.bhBonKumak
                totKwa.bChong = totKwa.bChong + Kwa.bChong
                totKwa.aChong = totKwa.aChong + Kwa.aChong
                totKwa.pchongKumak += Kwa.pchongKumak ''100/100미만총액
                totKwa.pbonKumak += Kwa.pbonKumak ''100/100미만본인부담
                totKwa.pchungKumak += Kwa.pchungKumak ''100/100미만청구액
                totKwa.pbchungKumak += Kwa.pbchungKumak ''100/100미만보훈청구액

                ' Saved trimmed, matching the trimmed comparisons above, so trailing spaces do not
                ' start a new group.
                oldKwamok = Trim(Row("Kwamyung") & "")
                oldYumyung = Trim(Row("kwa_yumyung") & "")
                nRecCnt2 = nRecCnt2 + 1
                ' CLng rounds half to even, e.g. 25 of 200 rows is 12.5 and shows as 12.
                cBar.Value = CLng((nRecCnt2 / nRecCnt) * 100)
                cBar.ProgressText = CLng((nRecCnt2 / nRecCnt) * 100) & "%"
            Next Row
            CmbKwamokItem(KwaItem)
            TongChkEnabled(True)

            ''마지막소계
            SogaeDisplay(sKwa, sRowCnt, "【소 계】", 1)
            sKwa.Initialize()
            sRowCnt = sRowCnt + 1
            sprList.Sheets(0).AddRows(sRowCnt, 1)
            SogaeDisplay(totKwa, sRowCnt, "【총합계】", 2)
        End If
        DtTmp = Nothing
    End Sub
    ''' <summary>
    ''' Writes a summary row, putting the label in the 유형 column. Gundang and Ildang are recomputed
    ''' from the summed amounts instead of averaging row averages: rows of 100000 over 2 cases and
    ''' 50000 over 3 cases give 150000 over 5, which is 30000.
    ''' </summary>
    Private Sub SogaeDisplay(ByVal kwaR As kwaRecord, ByVal Row As Integer, ByVal Msg As String, ByVal Gubun As Integer)
        With sprList.Sheets(0)
            CellX(sprList.Sheets(0), Row, "유형").Value = Msg
            kwaR.Gundang = Round(kwaR.Chong / kwaR.Cnt, 0, False, "")   ''건당
            kwaR.Ildang = 0 ''일당
            If kwaR.Ilsu > 0 Then kwaR.Ildang = Round(kwaR.Chong / kwaR.Ilsu, 0, False, "") ''일당
            CellX(sprList.Sheets(0), Row, "건수").Value = Format(kwaR.Cnt, "#,##0") ''건수
            CellX(sprList.Sheets(0), Row, "일수").Value = Format(kwaR.Ilsu, "#,##0") ''일수
            CellX(sprList.Sheets(0), Row, "약제상한차액").Value = Format(kwaR.drugMargin, "#,##0") ''약제상한차액
            CellX(sprList.Sheets(0), Row, "수진자총액").Value = Format(kwaR.sChong, "#,##0") ''수진자총액
            CellX(sprList.Sheets(0), Row, "요양비용총액").Value = Format(kwaR.Chong, "#,##0") ''요양비용총액
            CellX(sprList.Sheets(0), Row, "청구액").Value = Format(kwaR.Chung, "#,##0") ''청구액
            CellX(sprList.Sheets(0), Row, "본인부담").Value = Format(kwaR.Bon, "#,##0") ''본인부담
            CellX(sprList.Sheets(0), Row, "장애인의료비").Value = Format(kwaR.Kikum, "#,##0") ''기금
            CellX(sprList.Sheets(0), Row, "지원금").Value = Format(kwaR.Jiwon, "#,##0")
            CellX(sprList.Sheets(0), Row, "상한초과금").Value = Format(kwaR.Daebulkum, "#,##0") ''대불금
            CellX(sprList.Sheets(0), Row, "100/100").Value = Format(kwaR.AChongKumak, "#,##0")
            CellX(sprList.Sheets(0), Row, "건당진료비").Value = Format(kwaR.Gundang, "#,##0") ''건당
            CellX(sprList.Sheets(0), Row, "일당진료비").Value = Format(kwaR.Ildang, "#,##0") ''일당
            CellX(sprList.Sheets(0), Row, "진료비총액").Value = Format(kwaR.ChongKumak, "#,##0") ''총계
            CellX(sprList.Sheets(0), Row, "보훈청구액").Value = Format(kwaR.bChung, "#,##0")
            CellX(sprList.Sheets(0), Row, "보훈본인부담").Value = Format(kwaR.bhBonKumak, "#,##0")
            CellX(sprList.Sheets(0), Row, "보훈비급여").Value = Format(kwaR.bChong, "#,##0")
            CellX(sprList.Sheets(0), Row, "보훈100/100").Value = Format(kwaR.aChong, "#,##0")
            CellX(sprList.Sheets(0), Row, "100/100미만총액").Value = Format(kwaR.pchongKumak, "#,##0") ''100/100미만총액
            CellX(sprList.Sheets(0), Row, "100/100미만본인부담").Value = Format(kwaR.pbonKumak, "#,##0") ''100/100미만본인부담
            CellX(sprList.Sheets(0), Row, "100/100미만청구액").Value = Format(kwaR.pchungKumak, "#,##0") ''100/100미만청구액
            CellX(sprList.Sheets(0), Row, "100/100미만보훈청구액").Value = Format(kwaR.pbchungKumak, "#,##0") ''100/100미만보훈청구액

            ' Gubun 1 marks a subtotal and gets a green background. Any other value marks the
            ' grand total and gets a light blue one. Both colour columns 0 to 20 of the row.
            If Gubun = 1 Then
                CellX(sprList.Sheets(0), Row, 0, Row, 20).BackColor = Color.FromArgb(221, 235, 211)
                CellX(sprList.Sheets(0), Row, 0, Row, 20).ForeColor = Color.Blue
            Else
                CellX(sprList.Sheets(0), Row, 0, Row, 20).BackColor = Color.FromArgb(172, 218, 251)
                CellX(sprList.Sheets(0), Row, 0, Row, 20).ForeColor = Color.Blue
            End If
        End With
    End Sub
    ''' <summary>
    ''' Prints sheet 0 of sprList in landscape. The title depends on the care type and on the
    ''' kSetup11 setting, and the footer text carries the print date, the period and page numbers.
    ''' </summary>
    Public Sub mPrint()
        ' Spread print-header codes: /c, /l and /r align text, /n breaks the line, and /p and /pc
        ' insert the page number and the page count.
        Dim FnsBO As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim FnsTO As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim Header As String
        Dim Footer As String
        Dim Gubun As String
        Dim dd, dd1 As String


        ''머리글
        If Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
            Gubun = "외 래"
        ElseIf Public_Main.opt_ib.CheckState = System.Windows.Forms.CheckState.Checked Then
            Gubun = "입 원"
        Else
            Gubun = "입/외"
        End If
        dd1 = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")
        ' The selected value must be numeric text because it is turned into an index into WKSREC
        ' with CInt, which throws on non-numeric text. kSetup11 equal to "Y" switches to the 한방
        ' title.
        Dim sSaup As String = Public_Main.com_saup.SelectedValue
        If WKSREC(CInt(sSaup)).kSetup11 <> "Y" Then
            Header = FnsBO & "/f1/c청구 과목별 통계(" & Gubun & " )/n /n"
        Else
            Header = FnsBO & "/f1/c한방 청구 과목별 통계(" & Gubun & " )/n /n"
        End If
        ' The period shown is the start and end dates from Public_Main, formatted yyyy-MM-dd.
        dd = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")
        Footer = "/f2/l출력일자 : " & dd1 & "/c 기간: " & dd & "/r" & "Page: " & "/p/" & "/" & "/pc /n"
        With Me.sprList.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            'Left, Right, Top, Bottom, Header, Footer 위치를 의미한다.
            .Margin.Top = 40
            '--------------------------------------------------------------
            .PrintType = FarPoint.Win.Spread.PrintType.All
            ' The smart-print rules keep landscape, best-fit the columns, and scale from 1 down to
            ' 0.3 in steps of 0.01. Combined with one page wide and up to 1000 pages tall, wide
            ' grids shrink to fit the width and long ones flow over pages.
            Dim Rules2 As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()
            Rules2.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            Rules2.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            Rules2.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3, 0.01))
            .SmartPrintRules = Rules2
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            ' Header and Footer are joined into the page header, so the date, period and page text
            ' print under the title at the top of each page.
            .Header = Header & Footer
        End With
        sprList.SafePrint(sprList, 0)
    End Sub
    '-------------------------------------------------------------------------------
End Class
End Namespace
