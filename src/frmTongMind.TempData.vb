' Builds a statistics work table for the survey tally shown on the progress label. It reads
' inpatient rows from it that overlap the selected date range. For each admission it walks the
' stay-segment rows in ich, newest first, and writes a row into the jss table named with COMNAME
' whenever the computed stay value changes. Each row is enriched with the first matching code from
' the monthly js table. TempTableCreate must run before the loop and JssQuery only after it, while
' cBar reports progress and DoEvents keeps the form responsive.
Imports pelnodexModCommon.modCommon

Namespace lanraLio
Partial Public Class frmTongMind
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Runs the whole tally; the only early exit happens when no inpatient rows match, before the
    ''' progress panel is shown, so nothing needs resetting there.
    ''' </summary>
    Private Sub IbTestSave()
        Dim mS_Sql As String

        Dim S_fromYMD As String                     '시작일자
        Dim S_toYMD As String                       '종료일자

        Dim S_JINCHAL As String                     '진료과목 
        Dim S_WEMODE As String                      '외래입원구분

        Dim S_suname As String
        Dim S_itJinchal As String                   '진찰의

        Dim S_CHART As String                       '챠트번호
        Dim S_ibymd As String                       '입원일자
        Dim S_endymd As String                      '종료일자
        Dim S_startymd As String                    '시작일자

        Dim s_knaejuk As String
        Dim S_fymd As String                        '최초입원일자
        Dim S_jumin As String
        Dim S_ipw As String                         '비회원구분
        Dim S_naiValue As String
        Dim S_ilsucheck As String

        Dim S_ibwonil As String
        Dim S_bensaOrcode As String
        Dim S_chEtc2 As String
        Dim s_ilsu As Integer

        Dim S_itSaup As String
        Dim S_skcode As String

        Dim S_OLD_buwi As String
        Dim S_jsDir As String

        '사업자번호
        Dim S_saup As String

        Dim Sy_Count As Integer = 0
        Dim Wcount As Integer = 0

        ' Must precede the loop because every stay is written with REPLACE INTO jss, which needs
        ' the table to exist.
        Call TempTableCreate()

        S_fromYMD = Format(Me.Public_Main.dt_sYmd.Value, "yyyyMMdd")
        S_toYMD = Format(Me.Public_Main.dt_eYmd.Value, "yyyyMMdd")

        ' A blank or "00" business number means all businesses, so the saup filter below is
        ' skipped for either value.
        S_saup = Public_Main.com_saup.SelectedValue
        S_JINCHAL = Trim(Strings.Left(com_Jinchal.SelectedValue, 2))

        mS_Sql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
        ' Dates are yyyyMMdd strings, so plain string comparison orders them chronologically. An
        ' admission qualifies if it began by the end date and, when it_gubun is '2', its it_teymd
        ' is on or after the start date; any other it_gubun keeps the row whatever its end.
        mS_Sql = mS_Sql & vbCrLf & " WHERE it_ibymd <= '" & S_toYMD & "' "
        mS_Sql = mS_Sql & vbCrLf & " AND ( ( it_gubun = '2' AND it_teymd >= '" & S_fromYMD & "' ) "
        mS_Sql = mS_Sql & vbCrLf & " OR ( it_gubun <> '2' )) "
        If Trim(S_saup) <> "" And Trim(S_saup) <> "00" Then
            mS_Sql = mS_Sql & vbCrLf & " AND it_saup = '" & SqlText(S_saup) & "'  "
        End If
        If Trim(S_JINCHAL) <> "00" Then
            mS_Sql = mS_Sql & vbCrLf & " AND it_jinchal = '" & SqlText(S_JINCHAL) & "' "
        End If
        mS_Sql = mS_Sql & vbCrLf & " ORDER BY it_chart ASC, it_ibymd ASC "
        Dim itRows As DataTable = My_SELECT(myCon, mS_Sql, WSREC.DBDir)
        If itRows.Rows.Count = 0 Then
            MsgBox(" 해당하는 기간에 입원중인 환자가 없습니다.!!", MsgBoxStyle.Information, "예시 시스템 (주)")
            itRows = Nothing
            Exit Sub
        End If

        ' The js directory follows the selected business's kSetup11 flag and is set once for the
        ' run, even though S_saup is later overwritten per segment.
        If WKSREC(S_saup).kSetup11 <> "Y" Then
            S_jsDir = WSREC.JinryoDir & S_saup
        Else
            S_jsDir = WSREC.MisDir & S_saup
        End If

        Dim ichRows As DataTable

        Wcount = 0                      '전체 카운트 

        Sy_Count = itRows.Rows.Count
        pnlBar.Visible = True
        Me.cBar.Value = 0

        For i1 As Int32 = 0 To itRows.Rows.Count - 1
            Me.lblInfo.Text = "정신의료기관현황조사표 통계 집계중..."
            Wcount = Wcount + 1

            System.Windows.Forms.Application.DoEvents()

            S_itSaup = itRows.Rows(i1).Item("it_saup")
            ' A blank business on an admission falls back to "01", so the ch_saup filter below is
            ' then applied.
            If S_itSaup = "" Then
                S_itSaup = "01"
            End If


            ' Resetting every value keeps a previous patient's data from carrying into this one.
            S_CHART = ""
            S_ibymd = ""
            S_fymd = ""
            S_bensaOrcode = ""
            S_suname = ""
            S_itJinchal = ""
            S_jumin = ""
            S_naiValue = ""
            S_ilsucheck = ""
            s_knaejuk = ""
            S_startymd = ""
            S_endymd = ""
            S_ipw = ""
            s_ilsu = 0
            S_WEMODE = ""
            S_chEtc2 = ""

            S_CHART = Trim(itRows.Rows(i1).Item("it_chart"))
            S_ibymd = Trim(itRows.Rows(i1).Item("it_ibymd"))
            S_fymd = Trim(itRows.Rows(i1).Item("it_fymd"))
            S_bensaOrcode = Trim(itRows.Rows(i1).Item("it_etc3"))
            S_suname = Trim(itRows.Rows(i1).Item("it_suname"))
            S_jumin = DecryptValue(Trim(itRows.Rows(i1).Item("itjumin")), Trim(itRows.Rows(i1).Item("it_enctype")))

            S_itJinchal = Trim(itRows.Rows(i1).Item("it_jinchal"))
            s_knaejuk = doctorKwamokSeek(S_itJinchal, S_fromYMD)

            ' Only the first three characters of NaiGaesan2's result are kept, and Val turns them
            ' into the number inserted unquoted below, so a non-numeric prefix becomes 0.
            S_ilsucheck = Val(Strings.Left(NaiGaesan2(S_toYMD, S_jumin, S_naiValue), 3))

            S_ibwonil = Trim(S_ibymd)
            ' Cleared per admission so its first segment always writes a row.
            S_OLD_buwi = ""

            '재원일수 계산 변동처리  
            mS_Sql = " SELECT * FROM ich "
            mS_Sql = mS_Sql & vbCrLf & " WHERE ch_chart = '" & SqlText(S_CHART) & "' "
            mS_Sql = mS_Sql & vbCrLf & " AND ch_ibymd = '" & SqlText(S_ibymd) & "' "
            mS_Sql = mS_Sql & vbCrLf & " AND ch_startymd  <= '" & S_toYMD & "'  "
            If Trim(S_itSaup) <> "00" Then
                mS_Sql = mS_Sql & vbCrLf & " AND ch_saup = '" & SqlText(S_itSaup) & "' "
            End If
            mS_Sql = mS_Sql & vbCrLf & " AND ch_jabo < '1' "
            ' Segments come newest start date first; only those starting by the end date count,
            ' and ch_jabo values of '1' or above are excluded.
            mS_Sql = mS_Sql & vbCrLf & " ORDER BY ch_startymd DESC "
            ichRows = My_SELECT(myCon, mS_Sql, WSREC.DBDir)
            If ichRows.Rows.Count <> 0 Then

                For k As Int32 = 0 To ichRows.Rows.Count - 1
                    S_WEMODE = Trim(ichRows.Rows(k).Item("ch_yuhyung"))                  '외래입원구분 
                    S_startymd = Trim(ichRows.Rows(k).Item("ch_startymd"))
                    S_endymd = Trim(ichRows.Rows(k).Item("ch_endymd"))
                    ' S_saup now holds the segment's business and is what IlsuAdd receives.
                    S_saup = Trim(ichRows.Rows(k).Item("ch_saup"))
                    S_chEtc2 = Trim(ichRows.Rows(k).Item("ch_etc2"))
                    S_ipw = Trim(ichRows.Rows(k).Item("ch_gubun"))                       '비회원 

                    S_ibwonil = ReIbwonIl(S_CHART, S_ibymd, S_startymd)        '재원일수 
                    s_ilsu = IlsuAdd(S_CHART, S_ibymd, S_startymd, S_saup, S_endymd, S_toYMD, S_ibwonil)       '일수계산 

                    If Trim(S_ipw) = "2" Then
                        ' For ch_gubun '2' the segment must overlap the range: it must end on or
                        ' after the start date and start on or before the end date. The first
                        ' segment that fails stops this admission, so its remaining older segments
                        ' are not written.
                        If Not (Trim(S_endymd) >= Trim(S_fromYMD) And Trim(S_startymd) <= Trim(S_toYMD)) Then
                            ichRows = Nothing
                            Exit For
                        End If
                    Else
                        S_endymd = ""
                    End If

                    ' Consecutive segments with the same stay value collapse into one row, so
                    ' values A, A, B write two rows.
                    If Trim(S_OLD_buwi) <> Trim(S_ibwonil) Then
                        If s_knaejuk = "03" Then
                            ' With department code "03", the stay value replaces fymd for both the
                            ' js lookup and the stored row, and the replacement persists for this
                            ' admission's later segments.
                            S_fymd = S_ibwonil
                        End If
                        S_skcode = ""
                        ' The js tables are monthly: the first six characters of S_fymd (yyyyMM)
                        ' pick the table and characters 7–8 give the starting day. The earliest
                        ' inpatient entry (js_weibgu '1') on or after that day supplies the code;
                        ' if none is found, the code stays blank.
                        mS_Sql = " SELECT js_skcode FROM `js" & Strings.Left(S_fymd, 6).Replace("`", "``") & "`"
                        mS_Sql = mS_Sql & vbCrLf & " WHERE js_dd >= '" & SqlText(Mid(S_fymd, 7, 2)) & "' "
                        mS_Sql = mS_Sql & vbCrLf & " AND js_chart = '" & SqlText(S_CHART) & "' "
                        mS_Sql = mS_Sql & vbCrLf & " AND js_weibgu = '1' "
                        mS_Sql = mS_Sql & vbCrLf & " ORDER BY js_dd ASC, js_dup ASC "
                        Dim jsRows As DataTable = My_SELECT(myCon, mS_Sql, S_jsDir)
                        If jsRows.Rows.Count <> 0 Then S_skcode = jsRows.Rows(0).Item("js_skcode")
                        jsRows = Nothing

                        ' REPLACE INTO overwrites a row with the same key instead of duplicating
                        ' it; the sixteen values must follow the table's column order.
                        mS_Sql = " REPLACE INTO jss" & COMNAME & " VALUES "
                        mS_Sql = mS_Sql & vbCrLf & " ( '" & SqlText(S_CHART) & "' , '" & SqlText(S_ibwonil) & "' , '" & SqlText(S_fymd) & "' , "
                        mS_Sql = mS_Sql & vbCrLf & " '" & SqlText(S_WEMODE) & "' , '" & SqlText(S_chEtc2) & "' , '" & SqlText(S_ipw) & "' ,  '" & SqlText(S_itJinchal) & "' ,'" & SqlText(s_knaejuk) & "' ,  '" & SqlText(S_bensaOrcode) & "' ,  "
                        ' The age-derived number and the day count go in unquoted as numbers; the
                        ' last three columns are written empty.
                        mS_Sql = mS_Sql & vbCrLf & " '" & SqlText(S_naiValue) & "' , " & S_ilsucheck & " ,  '" & SqlText(S_skcode) & "'  , " & s_ilsu & ", '' , '' , '' ) "
                        Call My_EXECUTE(myCon, mS_Sql, "test")
                        S_OLD_buwi = Trim(S_ibwonil)
                    End If
                Next
            End If
            ichRows = Nothing

            ' Percent complete as a whole number: after 1 of 3 admissions, 33.33 becomes 33, and
            ' the last admission gives 100.
            Me.cBar.Value = CType((Wcount / Sy_Count) * 100, Long)
            Me.cBar.ProgressText = CType((Wcount / Sy_Count) * 100, Long) & "%"

        Next
        itRows = Nothing

        ' Called once, after jss holds the rows for every admission.
        Call JssQuery()

        pnlBar.Visible = False
        Me.cBar.Value = 0

    End Sub

    ''' <summary>
    ''' Escapes quotes and backslashes with the MySQL connector helper so values can sit inside
    ''' single-quoted literals; Nothing is returned unchanged, and string concatenation then treats
    ''' it as empty.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function


End Class
End Namespace
