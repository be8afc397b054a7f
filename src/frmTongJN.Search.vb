' Runs this form's statistics search. mSearch clears the grids and copies the search options from
' the main and local controls into SelectedRecord. It then calls tempTableCreate and runs either
' the payment summary or the outpatient and/or inpatient treatment summaries, then displays the
' result. The helpers split per-day order lines by Jinchal, find or add statistics rows by a
' Jinchal-plus-Kwamok key, and add each order line's amounts into fee-category and total buckets.
' These record arrays leave slot 0 unused: searches and loops start at index 1, and new entries go
' to UBound+1 through ReDim Preserve.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon


Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "JnClear"
    ''' <summary>
    ''' Resets all result grids before a new search and chooses which grid and check boxes are shown
    ''' for the current options.
    ''' </summary>
    Private Sub jnClear()
        Dim ix As Integer
        Dim hanbang As Boolean = False

        With sprSunap.Sheets(0)
            ' ClearRange takes start row, start column, row count, column count and a data-only
            ' flag. Here it clears rows 0 to 20 from column 1 on, plus row 23, so column 0 and
            ' rows 21 and 22 keep their contents.
            .ClearRange(0, 1, 21, 13, True)
            .ClearRange(23, 0, 1, 14, True)
        End With

        If sprSunap.Sheets.Count > 1 Then
            ' Extra sheets are removed from the last index down to 1, so each removal leaves the
            ' indices still to be visited unchanged and sheet 0 always remains.
            For ix = sprSunap.Sheets.Count - 1 To 1 Step -1
                sprSunap.Sheets.Remove(sprSunap.Sheets(ix))
            Next
        End If

        With JinryoSheet.Sheets(0)
            .ClearRange(0, 1, 21, 23, True)
            .ClearRange(23, 0, 1, 24, True)
        End With

        If JinryoSheet.Sheets.Count > 1 Then
            For ix = JinryoSheet.Sheets.Count - 1 To 1 Step -1
                JinryoSheet.Sheets.Remove(JinryoSheet.Sheets(ix))
            Next
        End If

        With HanbangJinryoSheet.Sheets(0)
            .ClearRange(0, 1, 21, 15, True)
            .ClearRange(23, 0, 1, 16, True)
        End With

        If HanbangJinryoSheet.Sheets.Count > 1 Then
            For ix = HanbangJinryoSheet.Sheets.Count - 1 To 1 Step -1
                HanbangJinryoSheet.Sheets.Remove(HanbangJinryoSheet.Sheets(ix))
            Next
        End If

        With sprList.Sheets(0)
            ' Both list sheets are emptied whichever of them is shown, so a later search never
            ' mixes in rows from the other mode.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        With sprList.Sheets(1)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With


        With sprKwamok.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        hanbang = False
        If Public_Main.opt_Hanbang.Checked = True Then hanbang = True
        ' With opt_Sn only the payment grid and the mid-value box are shown. Otherwise one grid is
        ' chosen in this order: the Kwamok grid, then the list grid, then the detail sheet for 한방
        ' or Western.
        If opt_Sn.Checked = True Then
            sprSunap.Visible = True
            sprKwamok.Visible = False
            JinryoSheet.Visible = False
            HanbangJinryoSheet.Visible = False
            sprList.Visible = False
            chk_Mid.Visible = True
            chk_Er.Visible = False
            chk_List.Visible = False
            chk_Gajung.Visible = False
            chkKwamok.Visible = False
        Else
            sprSunap.Visible = False
            chk_Mid.Visible = False
            chk_Er.Visible = True
            chk_List.Visible = True

            chkKwamok.Visible = True

            ' The 개진 box is offered only for non-한방 outpatient searches, which matches
            ' selectRecordSetting forcing gajungCheck to "0" for any other Weibgu.
            If hanbang = True Then
                chk_Gajung.Visible = False
            Else
                If Public_Main.opt_We.Checked = True Then
                    chk_Gajung.Visible = True
                Else
                    chk_Gajung.Visible = False
                End If
            End If

            If chkKwamok.Checked = True Then
                sprKwamok.Visible = True
                sprList.Visible = False
                JinryoSheet.Visible = False
                HanbangJinryoSheet.Visible = False
                sprSunap.Visible = False
            ElseIf chk_List.Checked = True Then
                sprList.Visible = True
                sprKwamok.Visible = False
                JinryoSheet.Visible = False
                HanbangJinryoSheet.Visible = False
                sprSunap.Visible = False

                '2010-10-27
                If hanbang = True Then
                    sprList.Sheets(1).Visible = True
                    sprList.Sheets(0).Visible = False
                Else
                    sprList.Sheets(0).Visible = True
                    sprList.Sheets(1).Visible = False
                End If
            Else
                If hanbang = True Then
                    HanbangJinryoSheet.Visible = True
                    JinryoSheet.Visible = False
                Else
                    JinryoSheet.Visible = True
                    HanbangJinryoSheet.Visible = False
                End If
                sprKwamok.Visible = False
                sprSunap.Visible = False
                sprList.Visible = False
            End If
        End If
    End Sub
#End Region

#Region "subMainFunctionOrderExcution(주함수들)"
    ''' <summary>
    ''' Builds a comma-separated list of 유형 codes from the tag of com_Yuhyung. The tag is read as
    ''' alternating entries, and only the even positions (0, 2, 4, …) are kept.
    ''' </summary>
    Private Function yuhyungSqlSeek() As String
        Dim strList() As String
        ''''''''''''''''''''''''''''''''''''''''''''
        strList = Public_Main.com_Yuhyung.tag.ToString.Split(New Char, ",")
        ' A first entry of "99" gives an empty result. For example, a tag "11,A,12,B" gives "11,
        ' 12".
        If strList(0).ToString = "99" Then
            yuhyungSqlSeek = ""
        Else
            yuhyungSqlSeek = ""
            For ix As Integer = 0 To UBound(strList)
                If ix Mod 2 <> 0 Then Continue For
                If Trim(yuhyungSqlSeek) = "" Then
                    yuhyungSqlSeek = strList(ix)
                Else
                    yuhyungSqlSeek = yuhyungSqlSeek & ", " & strList(ix)
                End If
            Next
        End If


    End Function

    ''' <summary>
    ''' Copies every search option from the controls into oslR and returns False, after a message,
    ''' when the date range is reversed; mSearch then stops before creating tables.
    ''' </summary>
    Private Function selectRecordSetting(ByRef oslR As selectRecord) As Boolean
        oslR.Initialize()
        oslR.Saup = Microsoft.VisualBasic.Left(Public_Main.com_Saup.Text, 2)            '사업장
        ' Weibgu is "2" for outpatient, "1" for inpatient and "0" otherwise. mSearch runs both
        ' treatment summaries for "0".
        oslR.Weibgu = "0"
        If Public_Main.opt_We.Checked = True Then '외래 
            oslR.Weibgu = "2"
        ElseIf Public_Main.opt_Ib.Checked = True Then '입원 
            oslR.Weibgu = "1"
        End If

        oslR.yuhyungSql = yuhyungSqlSeek()
        oslR.yuhyungName = Trim(Public_Main.com_Yuhyung.Text)


        oslR.Jinchal = Microsoft.VisualBasic.Left(com_Jinchal.Text, 2)                 '진찰과
        oslR.Symd = Format(Public_Main.dt_sYmd.value, "yyyyMMdd")
        oslR.Eymd = Format(Public_Main.dt_eYmd.value, "yyyyMMdd")

        oslR.sChart = txtChart.Text                              '차트번호
        ' A chart number that is zero or not numeric means no chart filter. Otherwise it is
        ' zero-padded to eight digits, e.g. "123" becomes "00000123". The start and end chart are
        ' always the same.
        If myVal(oslR.sChart) = 0.0# Then
            oslR.sChart = ""
        Else
            oslR.sChart = Format(myVal(oslR.sChart), "00000000")
        End If
        oslR.eChart = oslR.sChart                                '차트번호

        '       통계구분(1:성내, 2:지사, 3:진찰과, 4:주민번호)
        If opt_Sn.Checked = True Then '(성내)
            oslR.statType = "1"
        ElseIf opt_Te.Checked = True Then '(지사)
            oslR.statType = "2"
        ElseIf opt_Jin.Checked = True Then '(진찰과)
            oslR.statType = "3"
        Else
            oslR.statType = "4"
        End If

        '       자료구분(0:본원, 1:검진)
        oslR.dataGubun = "0"
        If opt_Chung.Checked = True Then
            oslR.dataGubun = "1"
        End If

        '       중간값 구분(0: no, 1: Yes)
        oslR.midCheck = "0"
        If chk_Mid.Checked = True Then
            oslR.midCheck = "1"
        End If

        '       응급값 구분(0: no, 1: Yes)
        oslR.erCheck = "0"
        If chk_Er.Checked = True Then
            oslR.erCheck = "1"
        End If

        '       진료리스트 사용유무(0: no, 1: Yes)
        oslR.listCheck = "0"
        If chk_List.Checked = True Then
            oslR.listCheck = "1"
        End If

        ' 개진   '2005-05-06
        oslR.gajungCheck = "0"
        If chk_Gajung.Checked = True Then
            oslR.gajungCheck = "1"
        End If
        ' The 개진 option is dropped for anything other than outpatient, even if the box is still
        ' checked.
        If Trim(oslR.Weibgu) <> "2" Then oslR.gajungCheck = "0"

        '한방 구분자
        oslR.Hanbang = False
        If Public_Main.opt_Hanbang.Checked = True Then oslR.Hanbang = True

        oslR.allPrint = "0"
        If chkAllPrint.Checked = True Then oslR.allPrint = "1"

        ' These lines read SelectedRecord, not oslR. mSearch passes SelectedRecord itself by
        ' reference, so they see the Hanbang and dataGubun values just set above; a call with
        ' another record would pick up stale values.
        If SelectedRecord.Hanbang = True Then
            oslR.dbName = WSREC.MisDir & SelectedRecord.Saup
            oslR.jinryoDir = "hjinryo"
            If Trim(SelectedRecord.dataGubun) = "1" Then
                oslR.jinryoDir = "hchung"
            End If
        Else
            oslR.dbName = WSREC.JinryoDir & SelectedRecord.Saup
            oslR.jinryoDir = "jinryo"
            If Trim(SelectedRecord.dataGubun) = "1" Then
                oslR.jinryoDir = "chung"
            End If
        End If

        oslR.kwamokCheck = chkKwamok.Checked

        '       시작날짜가 끝난 날짜보다 나중일때 에러 메세지 띄움.
        If Trim(oslR.Symd) > Trim(oslR.Eymd) Then
            Call Msg("시작일자가 종료일자보다 더 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        oslR.Pymd = Format(Public_Main.dt_pYmd.value, "yyyyMMdd")
        Return True
    End Function

    ''' <summary>
    ''' Entry point of a search. The order matters: clear the grids, fill SelectedRecord, which the
    ''' summing code reads, then create the tables, summarize and display.
    ''' </summary>
    Public Sub mSearch()

        '  집계하기 전에 초기화 시켜준다.
        Call jnClear()

        '       자료집계 설정
        If selectRecordSetting(SelectedRecord) = False Then
            Exit Sub
        End If

        '       임시테이블 생성
        Call tempTableCreate()

        '       통계구분에 따른 주함수 실행(수납통계 1:성내, 2:지사, 3:진찰과, 4:주민번호 ! 1이면 외래수납통계, 2이상이면 진료통계)
        If Trim(SelectedRecord.statType) = "1" Then
            '       외래수납통계
            Call sunapSummary()
        Else
            If Trim(SelectedRecord.Weibgu) = "2" Or Trim(SelectedRecord.Weibgu) = "0" Then
                '       외래진료통계 집계
                Call jinryoWereSummary()
            End If

            If Trim(SelectedRecord.Weibgu) = "1" Or Trim(SelectedRecord.Weibgu) = "0" Then
                '       입원진료통계 집계
                Call jinryoIbwonSummary()
            End If
        End If

        '       데이터 표시
        Call dataDisplay()
    End Sub
#End Region

#Region "adRecordCopySetting"

    ''' <summary>
    ''' Fills the patient part of an account record from the calculation list entry and the patient
    ''' record. Age is the numeric value of the first three characters returned by NaiGaesan for the
    ''' start date and 주민번호.
    ''' </summary>
    Private Sub apiRecordSetting(ByRef apiR As accountPatientInfoRecord, wjR As wjtRecord, clR As calculateListRecord, bsCode As String)
        apiR.Saup = clR.Saup
        apiR.Weibgu = clR.Weibgu
        apiR.Chart = clR.Chart
        apiR.Yuhyung = clR.Yuhyung
        apiR.Jinchal = clR.Jinchal
        apiR.Suname = (wjR.Suname)
        apiR.Sex = (wjR.Sex)
        apiR.Age = Val(Microsoft.VisualBasic.Left(NaiGaesan(clR.Symd, wjR.Jumin), 3))
        apiR.birthDay = (wjR.BirthDay)
        apiR.Jumin = (wjR.Jumin)
        apiR.Symd = clR.Symd
        apiR.Eymd = clR.Eymd
        apiR.bsCode = bsCode
    End Sub
#End Region

#Region "adArray"
    ''' <summary>
    ''' Appends adR at UBound+1. The array must already be allocated, and slot 0 stays as a
    ''' placeholder that the loops here skip.
    ''' </summary>
    Private Sub adArrayInsert(ByRef adRs() As calculateDateRecord, adR As calculateDateRecord)
        Dim adIx As Integer = 0
        adIx = UBound(adRs)
        adIx = adIx + 1
        ReDim Preserve adRs(adIx)
        adRs(adIx) = adR
    End Sub

    ''' <summary>
    ''' Returns the index of the entry in adRs whose Jinchal matches, searching from index 1. If
    ''' none matches, it appends a copy of adR's header fields with Jinchal replaced and an
    ''' order-line array holding only slot 0.
    ''' </summary>
    Private Function adsIndexSeek(ByRef adRs() As calculateDateRecord, adR As calculateDateRecord, Jinchal As String) As Integer
        Dim jx As Integer = 0
        Dim adFind As Boolean = False
        Dim ix As Integer = 0

        ix = 0
        adFind = False

        For jx = 1 To UBound(adRs)
            If Trim(adRs(jx).jrR.Jinchal) = Trim(Jinchal) Then
                adFind = True
                ix = jx
                Exit For
            End If
        Next

        If adFind = False Then
            ix = UBound(adRs) + 1
            ReDim Preserve adRs(ix)
            With adRs(ix)
                ' The new entry copies every header record from adR but none of its order lines,
                ' so adArraySeparate can move in just the lines that belong to this Jinchal.
                .Initialize()
                .Kwamok = adR.Kwamok
                .jsKwamok = adR.jsKwamok
                .tKwamok = adR.tKwamok
                .drgCode = adR.drgCode
                .drgAddKumak = adR.drgAddKumak
                .ldrgCode = adR.ldrgCode
                .adrgCode = adR.adrgCode
                .suJungji = adR.suJungji
                .Jumymd = adR.Jumymd

                .kbysR = adR.kbysR
                .hinfoR = adR.hinfoR
                .chkR = adR.chkR

                .jrR = adR.jrR
                .jsR = adR.jsR
                .jcR = adR.jcR
                .msg4R = adR.msg4R
                .careR = adR.careR
                .swR = adR.swR
                .trR = adR.trR
                .dsR = adR.dsR

                .jrR.Jinchal = Jinchal
                .jyR = Nothing
                ReDim Preserve .jyR(0)
            End With
        End If
        adsIndexSeek = ix
    End Function
    ''' <summary>
    ''' Splits one day record into per-Jinchal records: each order line goes to the adRs entry for
    ''' its own Jinchal, which is created on first use. Lines keep their original order within each
    ''' entry.
    ''' </summary>
    Private Sub adArraySeparate(ByRef adRs() As calculateDateRecord, adR As calculateDateRecord)
        Dim adT As New calculateDateRecord

        Dim jx As Integer = 0
        Dim kx As Integer = 0
        Dim ix As Integer = 0

        For jx = 1 To UBound(adR.jyR)
            kx = adsIndexSeek(adRs, adR, adR.jyR(jx).Jinchal)
            With adRs(kx)
                ix = UBound(.jyR) + 1
                ReDim Preserve .jyR(ix)
                .jyR(ix) = adR.jyR(jx)
            End With
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the day's order table has at least one line, not marked jy_dc "1", with
    ''' hcode "01" and mcode "50" for the same jr auto number, chart and date.
    ''' </summary>
    Private Function gajungCodeSeek(dbName As String, jyTbl As String, ojrR As jrRecord) As Boolean
        '_______________________________________________________________________________________'
        '2014-08-28                                                                             '
        '개인진료(야간, 토, 공휴) 추가요금(50, 1) 체크하는 루틴                                    '
        '_______________________________________________________________________________________'
        Dim wkQry As String
        Dim wkTbl As DataTable

        gajungCodeSeek = False
        wkQry = " SELECT jy_yscode FROM " & jyTbl & " "
        wkQry = wkQry & " WHERE jy_jrauto = " & ojrR.Auto & " "
        ' Backslashes are doubled and single quotes doubled before the values are placed in the
        ' query text.
        wkQry = wkQry & " AND jy_chart = '" & Replace(Replace(ojrR.Chart & "", "\", "\\"), "'", "''") & "' "
        wkQry = wkQry & " AND jy_ymd = '" & Replace(Replace(ojrR.Ymd & "", "\", "\\"), "'", "''") & "' "
        wkQry = wkQry & " AND jy_hcode = '01' "
        wkQry = wkQry & " AND jy_mcode = '50' "
        wkQry = wkQry & " AND jy_dc <> '1' "
        wkTbl = My_SELECT(myCon, wkQry, dbName)

        If wkTbl.Rows.Count < 1 Then
            gajungCodeSeek = False
        Else
            gajungCodeSeek = True
        End If
        wkTbl = Nothing

    End Function

    ''' <summary>
    ''' Returns the index in stjR of the statistics row for this visit's key, appending a new row
    ''' when none matches. For example, Jinchal "01" and Kwamok "23" give key "0123", or "9923" for
    ''' an emergency visit.
    ''' </summary>
    Private Function stjRecordSetting(ByRef stjR() As statJinryoRecord, acR As accountCalculateRecord, adR As calculateDateRecord) As Integer
        Dim sx As Integer = 0
        Dim sFind As Boolean = False
        Dim wkJinchal As String = ""
        Dim wkKey As String = ""

        wkJinchal = adR.jrR.Jinchal
        ' The key is built after the emergency override, so emergency visits are kept apart from
        ' non-emergency visits with the same Jinchal and Kwamok.
        ' The emergency check runs only for outpatient visits when the emergency option is on.
        If Trim(adR.jrR.Weibgu) = "2" And Trim(SelectedRecord.erCheck) = "1" Then
            If erCheck(adR.jrR.Saup, adR.jrR.Chart, adR.jrR.Yuhyung, adR.jrR.Jinchal, adR.jrR.Ymd) = True Then
                wkJinchal = "99"
            End If
        End If
        wkKey = wkJinchal & adR.jrR.Kwamok


        sx = 0
        sFind = False
        For ix = 1 To UBound(stjR)
            If Trim(stjR(ix).Key) = Trim(wkKey) Then
                sx = ix
                sFind = True
                Exit For
            End If
        Next

        ' A new row takes its account fields from acR and trR from adR. An existing row is
        ' returned as it is, with no fields changed.
        If sFind = False Then
            sx = UBound(stjR)
            sx = sx + 1
            ReDim Preserve stjR(sx)
            stjR(sx).Initialize()

            With stjR(sx)
                .Jinchal = wkJinchal
                .Kwamok = adR.jrR.Kwamok
                .Key = wkKey
                .AccountRecord.suJungji = acR.suJungji
                .AccountRecord.clR = acR.clR
                .AccountRecord.wjR = acR.wjR
                .AccountRecord.itR = acR.itR
                .AccountRecord.swR = acR.swR
                .AccountRecord.apiR = acR.apiR
                .AccountRecord.trR = adR.trR
            End With
        End If

        stjRecordSetting = sx
    End Function

    ''' <summary>
    ''' When Local is "M" or the site's kSetup28 is "Y", returns True only for the last row, for a
    ''' row whose next row has a different jr_ymd, or for an outpatient visit. Otherwise it returns
    ''' True for every row.
    ''' </summary>
    Private Function changeDayCheck(dT As DataTable, Inx As Integer, Saup As String, Weibgu As String, Yuhyung As String, Ymd As String, Kwamok As String) As Boolean
        Dim nRow As DataRow
        If UCase(Trim(WSREC.Local)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
            ' Example: for inpatient rows 3 and 4 dated the same day, row 3 gives False (the
            ' function's default) and row 4 gives True if it is last or the next date differs.
            If dT.Rows.Count - 1 = Inx Then
                changeDayCheck = True
            Else
                nRow = dT.Rows(Inx + 1)
                If Trim(Ymd) <> Trim(nRow("jr_ymd") & "") Then
                    changeDayCheck = True
                ElseIf Trim(Weibgu) = "2" Then
                    changeDayCheck = True
                End If
            End If
        Else
            changeDayCheck = True
        End If
    End Function

    ''' <summary>
    ''' Clears the account record before each use and sets its calculation list entry, so no totals
    ''' carry over from the previous record.
    ''' </summary>
    Private Sub baseAdRecordSetting(ByRef oacR As accountCalculateRecord, oclR As calculateListRecord)
        oacR.Initialize()
        oacR.clR = oclR
    End Sub

    ''' <summary>
    ''' Adds the order lines of one day record, from index 1, into the account: each line into the
    ''' fee category of its hcode (meals are hcode "02" with an mcode of 9x; a code without a column
    ''' of its own goes to Kita) and into the totals. By jy_gu: 5, 6 (deleted) and 9 (free) are not
    ''' charged; 2 and 8 (Self) are non-covered; 3 and 7 are paid in full by the patient (100/100);
    ''' A, B, D and E are covered with the patient paying 50, 80, 30 and 90 per cent, which also
    ''' makes the "under 100" totals; every other line is covered and claimed in full.
    ''' </summary>
    Private Sub statTypeJoin(ByRef acR As accountCalculateRecord, adR As calculateDateRecord)
        ' Each line's amount goes into only one field of lnR: bigupKumak, allKumak or Kumak1,
        ' chosen by Gu. lnR is then added to the category bucket.
        Dim lnR As snTotalSubRecord
        Dim bonRate As Double
        Dim bonKumak As Double
        Dim hanbang As Boolean = SelectedRecord.Hanbang

        For jx As Integer = 1 To UBound(adR.jyR)
            With adR.jyR(jx)
                lnR = New snTotalSubRecord
                Select Case UCase(Trim(.Gu))
                    Case "5", "6", "9"
                        ' Skipped lines leave both the totals and allChongKumak unchanged.
                        Continue For
                    Case "2", "8"
                        lnR.bigupKumak = .Kumak
                        acR.totR.bigupKumak += .Kumak
                    Case "3", "7"
                        lnR.allKumak = .Kumak
                        acR.totR.Kumak3 += .Kumak
                    Case Else
                        ' bonRate is set for every covered line, so no rate carries over from the
                        ' previous line. Example: Kumak 10000 with Gu "B" gives bonKumak 8000 and
                        ' a claim of 2000. It also adds to the three p totals. Gu "1" gives
                        ' bonRate 0, so the whole 10000 is claimed and the p totals are unchanged.
                        Select Case UCase(Trim(.Gu))
                            Case "A" : bonRate = 50
                            Case "B" : bonRate = 80
                            Case "D" : bonRate = 30
                            Case "E" : bonRate = 90
                            Case Else : bonRate = 0
                        End Select
                        bonKumak = .Kumak * bonRate / 100
                        lnR.Kumak1 = .Kumak
                        acR.totR.chongKumak += .Kumak
                        acR.totR.bonKumak += bonKumak
                        acR.totR.chungKumak += .Kumak - bonKumak
                        If bonRate > 0 Then
                            acR.totR.pChongKumak += .Kumak
                            acR.totR.pBonKumak += bonKumak
                            acR.totR.pChungKumak += .Kumak - bonKumak
                        End If
                End Select
                ' Runs for every line not skipped above, whatever its Gu, so allChongKumak is the
                ' sum of all charged lines.
                acR.totR.allChongKumak += .Kumak

                ' The Western sheet has a column for each hcode 01 to 10, the 한방 sheet for some.
                Select Case Trim(.hCode)
                    Case "01"
                        acR.sntR.Jin = snTotalSubRecordJoin(acR.sntR.Jin, lnR)
                    Case "02"
                        If Microsoft.VisualBasic.Left(Trim(.mCode), 1) = "9" Then
                            acR.sntR.Diet = snTotalSubRecordJoin(acR.sntR.Diet, lnR)
                        Else
                            acR.sntR.Ib = snTotalSubRecordJoin(acR.sntR.Ib, lnR)
                        End If
                    Case "03"
                        acR.sntR.Toyak1 = snTotalSubRecordJoin(acR.sntR.Toyak1, lnR)
                    Case "04"
                        ' In 한방 mode hcodes 04, 05 and 10 go to Kita, while 06 goes to hMulri and
                        ' 08 to hSisul.
                        If hanbang Then
                            acR.sntR.Kita = snTotalSubRecordJoin(acR.sntR.Kita, lnR)
                        Else
                            acR.sntR.Jusa1 = snTotalSubRecordJoin(acR.sntR.Jusa1, lnR)
                        End If
                    Case "05"
                        If hanbang Then
                            acR.sntR.Kita = snTotalSubRecordJoin(acR.sntR.Kita, lnR)
                        Else
                            acR.sntR.Machi = snTotalSubRecordJoin(acR.sntR.Machi, lnR)
                        End If
                    Case "06"
                        If hanbang Then
                            acR.sntR.hMulri = snTotalSubRecordJoin(acR.sntR.hMulri, lnR)
                        Else
                            acR.sntR.Ihak = snTotalSubRecordJoin(acR.sntR.Ihak, lnR)
                        End If
                    Case "07"
                        acR.sntR.Jong = snTotalSubRecordJoin(acR.sntR.Jong, lnR)
                    Case "08"
                        If hanbang Then
                            acR.sntR.hSisul = snTotalSubRecordJoin(acR.sntR.hSisul, lnR)
                        Else
                            acR.sntR.Susul = snTotalSubRecordJoin(acR.sntR.Susul, lnR)
                        End If
                    Case "09"
                        acR.sntR.Lab = snTotalSubRecordJoin(acR.sntR.Lab, lnR)
                    Case "10"
                        If hanbang Then
                            acR.sntR.Kita = snTotalSubRecordJoin(acR.sntR.Kita, lnR)
                        Else
                            acR.sntR.Xray = snTotalSubRecordJoin(acR.sntR.Xray, lnR)
                        End If
                    Case Else
                        acR.sntR.Kita = snTotalSubRecordJoin(acR.sntR.Kita, lnR)
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Adds each amount field of the second record to the first and returns the sum. Callers store
    ''' the returned value back into the bucket they passed in.
    ''' </summary>
    Private Function snTotalSubRecordJoin(sntsR As snTotalSubRecord, sntsR2 As snTotalSubRecord)
        sntsR.Kumak1 += sntsR2.Kumak1                       '항생제주사료
        sntsR.Kumak2 += sntsR2.Kumak2                       '방사선료
        sntsR.allKumak += sntsR2.allKumak                       '총진료비(보험금액+가산금액)
        sntsR.bigupKumak += sntsR2.bigupKumak                   '급여금액
        sntsR.selectKumak += sntsR2.selectKumak                 '선택금액
        sntsR.chongKumak += sntsR2.chongKumak                   '총진료비(급여금액+선택금액)
        sntsR.bonKumak += sntsR2.bonKumak                       '본인부담금액 (선택금액+보험의총진료비-보험자부담금액)
        sntsR.chungKumak += sntsR2.chungKumak               '보험자부담금액

        sntsR.tKumak1 += sntsR2.tKumak1                      '선택수가급여금액(진찰료)
        sntsR.tKumak2 += sntsR2.tKumak2                      '선택수가급여금액(재료대)
        sntsR.tKumak3 += sntsR2.tKumak3                      '선택수가급여금액(약제)
        sntsR.tKumak4 += sntsR2.tKumak4                      '선택수가급여금액

        Return sntsR
    End Function
    ''' <summary>
    ''' Same as the two-argument version, but adds the fields of both the second and third records.
    ''' </summary>
    Private Function snTotalSubRecordJoin(sntsR As snTotalSubRecord, sntsR2 As snTotalSubRecord, sntsR3 As snTotalSubRecord)
        sntsR.Kumak1 += (sntsR2.Kumak1 + sntsR3.Kumak1)                       '항생제주사료
        sntsR.Kumak2 += (sntsR2.Kumak2 + sntsR3.Kumak2)                       '방사선료
        sntsR.allKumak += (sntsR2.allKumak + sntsR3.allKumak)                       '총진료비(보험금액+가산금액)
        sntsR.bigupKumak += (sntsR2.bigupKumak + sntsR3.bigupKumak)                   '급여금액
        sntsR.selectKumak += (sntsR2.selectKumak + sntsR3.selectKumak)                 '선택금액
        sntsR.chongKumak += (sntsR2.chongKumak + sntsR3.chongKumak)                   '총진료비(급여금액+선택금액)
        sntsR.bonKumak += (sntsR2.bonKumak + sntsR3.bonKumak)                       '본인부담금액 (선택금액+보험의총진료비-보험자부담금액)
        sntsR.chungKumak += (sntsR2.chungKumak + sntsR3.chungKumak)               '보험자부담금액

        sntsR.tKumak1 += (sntsR2.tKumak1 + sntsR3.tKumak1)                      '선택수가급여금액(진찰료)
        sntsR.tKumak2 += (sntsR2.tKumak2 + sntsR3.tKumak2)                      '선택수가급여금액(재료대)
        sntsR.tKumak3 += (sntsR2.tKumak3 + sntsR3.tKumak3)                      '선택수가급여금액(약제)
        sntsR.tKumak4 += (sntsR2.tKumak4 + sntsR3.tKumak4)                      '선택수가급여금액

        Return sntsR
    End Function

End Class
End Namespace
