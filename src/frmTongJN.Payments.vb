' Builds and runs a statistics query over per-year payment tables, then turns each grouped row
' into a statTotalRecord and hands it to tempTableInsert. snSqlMaking splits the SelectedRecord
' date range into one SELECT per calendar year and joins them with UNION. sunapSummary runs that
' query and adjusts amounts by payment category. It also calls erCheck to relabel qualifying rows
' with Jinchal "99". dataDisplay picks the sheet renderer from SelectedRecord flags, and
' jinchalNameSeek resolves a doctor code to the name in force on a given date.
Imports System.Data.OleDb
Imports System.Math
Imports DevComponents
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Chart
Imports FarPoint.CalcEngine
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Imports pelnodexControls.clsMultiCombo
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.Models
Imports pelnodexModCommon.clsSql
Imports pelnodexModComSpread.modSpread
Imports pelnodexDrawPrint.clsPrintPreview
Imports pelnodexModCommon.clsRtf
Imports pelnodexModCommon.clsRtf.modInsertString

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes the value with MySqlHelper so it can sit
    ''' inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Walks the years from Symd to Eymd and builds one grouped SELECT per year whose sn table
    ''' exists. For example, Symd 20230315 and Eymd 20250110 give the ranges 20230315–20231231,
    ''' 20240101–20241231 and 20250101–20250110. The result is "" when no year's table exists.
    ''' </summary>
    Private Function snSqlMaking() As String
        Dim sqlStr1 As String = ""
        Dim Sno As String = ""
        Dim Symd As String = ""
        Dim Eymd As String = ""
        Dim tableName As String = ""
        Dim querys As String = ""

        sqlStr1 = ""
        Sno = Strings.Left(SelectedRecord.Symd, 4)
        ' The years are compared as strings; this is only correct because Sno stays exactly four
        ' digits, which the "0000" format at the bottom of the loop keeps.
        Do While Trim(Sno) <= Strings.Left(SelectedRecord.Eymd, 4)
            If Trim(Sno) = Strings.Left(SelectedRecord.Symd, 4) Then
                Symd = SelectedRecord.Symd
                If Trim(Sno) = Strings.Left(SelectedRecord.Eymd, 4) Then
                    Eymd = SelectedRecord.Eymd
                Else
                    Eymd = Sno & "1231"
                End If
            Else
                If Trim(Sno) = Strings.Left(SelectedRecord.Eymd, 4) Then
                    Symd = Sno & "0101"
                    Eymd = SelectedRecord.Eymd
                Else
                    Symd = Sno & "0101"
                    Eymd = Sno & "1231"
                End If
            End If
            tableName = "sn" & Sno

            ' A year with no table is skipped silently, so a gap year just adds nothing to the
            ' UNION.
            If TableExist(myCon, "sunap", WSREC.DBDir, tableName, False) = False Then
            Else
                querys = " ( SELECT sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_sunapgu, sn_ymd, sn_suname, sn_etc6, "
                querys += " SUM(sn_chongkumak) AS chongkumak, SUM(sn_boninkumak) AS bonkumak, SUM(sn_chungkumak) AS chungkumak, "
                querys += " SUM(sn_jangkumak) AS jangkumak, SUM(sn_bigupkumak) AS bigup, "
                querys += " SUM(sn_all100) AS all100, SUM(sn_chong) AS chong, SUM(sn_achong) AS achong, SUM(sn_bchong) AS bchong, SUM(sn_bchung) AS bchung, "
                querys += " SUM(sn_card) AS cardkumak, SUM(sn_cash) AS cashkumak, SUM(sn_cashyongkumak) AS cashyongkumak, "
                querys += " SUM(sn_dckumak) AS dckumak, COUNT(*) AS gunsu, SUM(sn_etc1) AS jiwonkumak, SUM(sn_etc2) AS pregkumak, SUM(sn_drugmargin) AS drugmargin, "
                querys += " SUM(sn_schong) AS schong "
                querys = querys & " FROM " & tableName & " "
                querys = querys & " WHERE sn_saup = '" & SqlText(SelectedRecord.Saup) & "' "
                ' A Weibgu of "0", a Jinchal of "00" or an empty yuhyungSql leaves out that
                ' filter, so all values are included.
                If Trim(SelectedRecord.Weibgu) <> "0" Then querys = querys & " AND sn_weibgu = '" & SqlText(SelectedRecord.Weibgu) & "' "
                If Trim(SelectedRecord.Jinchal) <> "00" Then querys = querys & " AND sn_jinchal = '" & SqlText(SelectedRecord.Jinchal) & "' "
                If Trim(SelectedRecord.yuhyungSql) <> "" Then querys = querys & " AND sn_yuhyung IN ( " & SelectedRecord.yuhyungSql & " ) "
                querys = querys & " AND sn_ymd >= '" & SqlText(Symd) & "' "
                querys = querys & " AND sn_ymd <= '" & SqlText(Eymd) & "' "
                querys += " GROUP BY sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_sunapgu, sn_ymd, sn_etc6  "
                querys += " ORDER BY sn_chart ASC, sn_saup, sn_weibgu, sn_yuhyung ASC, sn_jinchal ASC, sn_sunapgu ASC ) "

                ' The first year's SELECT starts the string, and each later year is appended after
                ' UNION.
                If Trim(sqlStr1) = "" Then
                    sqlStr1 = querys
                Else
                    sqlStr1 = sqlStr1 & " UNION " & querys
                End If
            End If
            ' Adds one to the year through myVal and reformats it to four digits for the next
            ' pass.
            Sno = Format(myVal(Sno) + 1, "0000")
        Loop

        Return sqlStr1
    End Function
    ''' <summary>
    ''' Returns True only when jd has a row flagged jd_er = 'Y' for this visit key and its jd_time
    ''' falls in the after-hours window for that weekday. An Ymd that does not form a valid date
    ''' returns False before any query runs.
    ''' </summary>
    Public Function erCheck(Saup As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String) As Boolean
        Dim dbCon As DataTable
        Dim querys As String
        Dim Stime As String
        Dim Week As Integer

        If IsDate(Format(myVal(Ymd), "0000-00-00")) = False Then Return False

        ' With vbSunday, 1 is Sunday and 7 is Saturday; for example, 20240305 is formatted as
        ' 2024-03-05, which is a Tuesday (3).
        Week = Weekday(Format(myVal(Ymd), "0000-00-00"), vbSunday)

        querys = " SELECT jd_er, jd_time FROM jd "
        querys = querys & " WHERE jd_ymd = '" & SqlText(Ymd) & "' "
        querys = querys & " AND jd_chart = '" & SqlText(Chart) & "' "
        querys = querys & " AND jd_jinchal = '" & SqlText(Jinchal) & "' "
        querys = querys & " AND jd_saup = '" & SqlText(Saup) & "' "
        querys = querys & " AND jd_yuhyung = '" & SqlText(Yuhyung) & "' "
        querys = querys & " AND jd_er = 'Y' "

        dbCon = My_SELECT(myCon, querys, WSREC.DBDir)

        If dbCon.Rows.Count < 1 Then
            dbCon = Nothing
            Return False
        End If

        ' Only the first matching row's time is used, compared as an HHMMSS string.
        Stime = Trim(dbCon.Rows(0).Item("jd_time") & "")

        ' On Sunday any time counts. On Saturday the window is 150000 onward or before 090000. On
        ' other days it is 190000 onward or before 090000. So "163000" is True on a Saturday and
        ' False on a Tuesday.
        If Week = 1 Then
            Return True
        ElseIf Week = 7 Then
            If (Trim(Stime) >= "150000" And Trim(Stime) <= "240000") Or (Trim(Stime) >= "000000" And Trim(Stime) < "090000") Then
                Return True
            Else
                Return False
            End If
        Else
            If (Trim(Stime) >= "190000" And Trim(Stime) <= "240000") Or (Trim(Stime) >= "000000" And Trim(Stime) < "090000") Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns False when the query gives no rows. Otherwise it writes one adjusted record per row
    ''' through tempTableInsert and moves barMain from 0 to 100.
    ''' </summary>
    Private Function sunapSummary() As Boolean
        Dim dbCon As DataTable = Nothing
        Dim tpKumak As statTotalRecord
        Dim dr As DataRow
        Dim querys As String = ""
        Dim inFactPrecEr As Boolean
        Dim iCnt As Integer = 0
        Dim ibTotCnt As Integer = 0
        Dim sunapGu As String = ""
        Dim ibYmd As String = ""
        Dim vsYmd As String = ""

        Dim bTuyakCheck As Boolean
        bTuyakCheck = clsBaseList.Exists("영수증진료실설정", "사용")

        barMain.Value = 0

        querys = snSqlMaking()
        dbCon = My_SELECT(myCon, querys, WSREC.DBDir)

        If dbCon.Rows.Count < 1 Then
            Return False
        End If

        iCnt = 0
        ibTotCnt = dbCon.Rows.Count
        For Each dr In dbCon.Rows
            iCnt = iCnt + 1
            ' Calls DoEvents every 50 rows so the form keeps repainting during long loops.
            If iCnt Mod 50 = 0 Then Application.DoEvents()

            tpKumak.Initialize()
            sunapGu = Trim(dr("sn_sunapgu") & "")
            ibYmd = Trim(dr("sn_ymd") & "")

            tpKumak.Saup = Trim(dr("sn_saup") & "")
            tpKumak.Weibgu = Trim(dr("sn_weibgu") & "")
            tpKumak.Chart = Trim(dr("sn_chart") & "")
            tpKumak.Yuhyung = Trim(dr("sn_yuhyung") & "")
            tpKumak.Jinchal = Trim(dr("sn_jinchal") & "")
            tpKumak.Ibymd = ""
            tpKumak.ibJinchal = ""
            tpKumak.bsCode = ""
            tpKumak.Suname = Trim(dr("sn_suname") & "")
            tpKumak.cardKumak = dr("CardKumak")
            tpKumak.cashKumak = dr("CashKumak")
            tpKumak.cashYongKumak = dr("CashYongKumak")
            tpKumak.dcKumak = dr("DcKumak")

            ' When sn_etc6 is "1", only the payment-method amounts (card, cash, cashYong, dc) and
            ' the key fields are taken. Gunsu and the charge amounts stay as Initialize left them.
            If Trim(dr("sn_etc6") & "") <> "1" Then
                tpKumak.Gunsu = dr("Gunsu")
                tpKumak.chongKumak = dr("ChongKumak")
                tpKumak.bonKumak = dr("BonKumak")
                tpKumak.chungKumak = dr("ChungKumak")
                tpKumak.jangKumak = dr("JangKumak")
                tpKumak.jiwonKumak = dr("JiwonKumak") + dr("pregKumak")
                tpKumak.all100Kumak = dr("All100")
                tpKumak.bigupKumak = dr("Bigup")
                tpKumak.achongKumak = dr("AChong")
                tpKumak.bchongKumak = dr("BChong")
                tpKumak.allChongKumak = dr("Chong")
                tpKumak.bchungKumak = dr("BChung")
                tpKumak.drugMargin = dr("drugMargin")
                tpKumak.schongKumak = dr("sChong")
                tpKumak.pchongKumak = 0
                tpKumak.pbonKumak = 0
                tpKumak.pchungKumak = 0
                tpKumak.pbchungKumak = 0
            End If

            ' The bigup amount is taken out of the total. If the total is below 1, it is first
            ' raised to the bigup amount so it ends at 0: total 0 with bigup 5000 gives 0, and
            ' total 30000 with bigup 5000 gives 25000.
            If tpKumak.chongKumak < 1 And tpKumak.bigupKumak > 0 Then
                tpKumak.chongKumak = tpKumak.bigupKumak
            End If
            tpKumak.chongKumak = tpKumak.chongKumak - tpKumak.bigupKumak

            ' The copayment is only reduced when it is positive, so zero or negative values pass
            ' through unchanged.
            If tpKumak.bonKumak > 0 Then tpKumak.bonKumak = tpKumak.bonKumak - tpKumak.bigupKumak

            tpKumak.boKumak = 0  '퇴원늑감제 부담금
            tpKumak.midKumak = 0 '중간지급

            ' When inFactPrecEr ends False, every charge amount is zeroed below but the
            ' payment-method amounts are kept.
            inFactPrecEr = True
            Select Case Trim(sunapGu)
                Case "3"
                    ' Category "3" keeps its charges only when SelectedRecord.midCheck is "1", and
                    ' always records its cash, card and cashYong sum in midKumak.
                    If Trim(SelectedRecord.midCheck) <> "1" Then inFactPrecEr = False
                    tpKumak.midKumak = tpKumak.cashKumak + tpKumak.cardKumak + tpKumak.cashYongKumak

                Case "4"
                    ' Category "4" keeps its charges but counts no cases and records its payment
                    ' sum in boKumak.
                    tpKumak.Gunsu = 0
                    tpKumak.boKumak = tpKumak.cashKumak + tpKumak.cardKumak + tpKumak.cashYongKumak

                Case "5"
                    inFactPrecEr = False

                    ' Category "5" zeroes the charges and negates the payments, so they subtract
                    ' when totals are summed.
                    tpKumak.cashKumak = -tpKumak.cashKumak
                    tpKumak.cashYongKumak = -tpKumak.cashYongKumak
                    tpKumak.cardKumak = -tpKumak.cardKumak
                Case "6"
                    inFactPrecEr = False

            End Select

            If inFactPrecEr = False Then
                tpKumak.chongKumak = 0
                tpKumak.bonKumak = 0
                tpKumak.chungKumak = 0
                tpKumak.jangKumak = 0
                tpKumak.jiwonKumak = 0
                tpKumak.all100Kumak = 0
                tpKumak.bigupKumak = 0
                tpKumak.achongKumak = 0
                tpKumak.bchongKumak = 0
                tpKumak.allChongKumak = 0
                tpKumak.bchungKumak = 0
                tpKumak.drugMargin = 0
                tpKumak.schongKumak = 0
                tpKumak.pchongKumak = 0
                tpKumak.pbonKumak = 0
                tpKumak.pchungKumak = 0
                tpKumak.pbchungKumak = 0
            End If

            ' Only rows with Weibgu "2" are checked, and only when SelectedRecord.erCheck is "1".
            ' Each checked row runs one more jd query through erCheck.
            If Trim(tpKumak.Weibgu) = "2" And Trim(SelectedRecord.erCheck) = "1" Then
                If erCheck(tpKumak.Saup, tpKumak.Chart, tpKumak.Yuhyung, tpKumak.Jinchal, ibYmd) Then tpKumak.Jinchal = "99"
            End If

            tempTableInsert(tpKumak)

            ' The percentage reaches 100 on the last row; for example, row 25 of 200 gives 12.5.
            barMain.Value = iCnt / ibTotCnt * 100
            barMain.Text = barMain.Value
        Next

        dbCon = Nothing
        Return True
    End Function
    ''' <summary>
    ''' statType "1" shows the sunap sheet; any other statType shows list or jinryo output.
    ''' kwamokCheck overrides both. For jinryo, the Hanbang flag picks HanbangJinryoSheet or
    ''' JinryoSheet.
    ''' </summary>
    Private Sub dataDisplay()
        If Trim(SelectedRecord.statType) = "1" Then
            If SelectedRecord.kwamokCheck = True Then
                kwamokDisplay()
            Else
                sunapDisplay()
            End If
        Else
            If SelectedRecord.kwamokCheck = True Then
                kwamokDisplay()
            Else
                If Trim(SelectedRecord.listCheck) = "1" Then
                    listDisplay(SelectedRecord.Hanbang)
                Else
                    If SelectedRecord.Hanbang = True Then
                        jinryoDisplay(HanbangJinryoSheet, SelectedRecord.Hanbang)
                    Else
                        jinryoDisplay(JinryoSheet, SelectedRecord.Hanbang)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the doctor_myung of the newest doctor row for this code with doctor_ymd on or before
    ''' Ymd, or "" when there is none. This way a name change after Ymd does not affect earlier
    ''' dates.
    ''' </summary>
    Private Function jinchalNameSeek(Jinchal As String, Ymd As String) As String
        Dim dbCon As DataTable
        Dim querys As String = ""

        querys = " SELECT doctor_myung FROM doctor "
        querys = querys & " WHERE doctor_code = '" & SqlText(Jinchal) & "' "
        querys = querys & " AND doctor_ymd <= '" & SqlText(Ymd) & "' "
        querys += " ORDER BY doctor_ymd DESC "

        dbCon = My_SELECT(myCon, querys, WSREC.DBDir)

        If dbCon.Rows.Count < 1 Then
            dbCon = Nothing
            Return ""
        End If

        jinchalNameSeek = Trim(dbCon.Rows(0).Item("doctor_myung") & "")

        dbCon = Nothing
    End Function
End Class
End Namespace
