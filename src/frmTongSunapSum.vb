' Builds a payment summary over a date range from yearly payment tables and shows it in the
' sprList grid, either as a per-row list with business subtotals or as day, month or year totals.
' mSearch reads the filters from Public_Main and picks the path. snSqlUnion builds one query
' across the years, saRecordSetting turns each result row into an snAggregateRecord, and
' saStructureJoin adds records together for subtotals and totals. In the totals path, snjipDataAdd
' first rewrites the matching rows of the snjip table, and aggregateList then reads grouped sums
' back from it. In list mode the grid can be written back to snjip with btnSave or removed by
' filter with btnDelete, and both write paths send one multi-row REPLACE.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Public Class frmTongSunapSum
    ''' <summary>
    ''' Holds the main statistics form whose controls supply every search filter: business,
    ''' inpatient/outpatient, type, and start and end dates. The field is public, so the filters are
    ''' read from whatever instance it holds when a search, delete or print runs.
    ''' </summary>
    Public Public_Main As New frmStatMain

    Private Rows As Integer

    Private SaupChk1 As String = ""
    Private PerSChk1 As String = "", PerEChk1 As String = ""
    Private OptChk1 As String = ""
    Private tagchk As Integer = 0

    ''' <summary>
    ''' Handed to the print dialog in mPrint.
    ''' </summary>
    Private PrintSetting As Printing.PrinterSettings

    ''' <summary>
    ''' One payment row, or the running sum of many rows when used as a subtotal or total. The
    ''' amount fields are Doubles added together by saStructureJoin, and spreadInsert formats them
    ''' for display.
    ''' </summary>
    Private Structure snAggregateRecord
        Dim Saup As String
        Dim Weibgu As String
        Dim Ymd As String
        Dim Number As Double
        Dim Chart As String
        Dim Yuhyung As String
        Dim Suname As String
        Dim chongKumak As Double
        Dim chungKumak As Double
        Dim boninKumak As Double
        Dim bigupKumak As Double
        Dim jangKumak As Double
        Dim jiwonKumak As Double
        Dim sangKumak As Double
        Dim gaeKumak As Double
        Dim buKumak As Double
        Dim snKumak As Double
        Dim misuKumak As Double
        Dim dcKumak As Double
        Dim All100 As Double
        Dim Username As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim nExist As Boolean                        '--> 실제 환자 리스트에 존재하지 않는 미수금 환자
        Dim Gubun As String
        ''' <summary>
        ''' p100bon and p100chung come from the joined st table's st_gbelow and st_gbelowchung
        ''' columns, and p100chong is their sum.
        ''' </summary>
        Dim p100chong As Double
        Dim p100bon As Double
        Dim p100chung As Double

        ''' <summary>
        ''' Call this before filling or reusing a record. A structure variable used as an
        ''' accumulator keeps its earlier sums until it is cleared here.
        ''' </summary>
        Sub Initialize()
            Me.Saup = ""
            Me.Weibgu = ""
            Me.Ymd = ""
            Me.Number = 0
            Me.Chart = ""
            Me.Yuhyung = ""
            Me.Suname = ""

            Me.chongKumak = 0
            Me.chungKumak = 0
            Me.boninKumak = 0
            Me.bigupKumak = 0
            Me.jangKumak = 0
            Me.jiwonKumak = 0
            Me.sangKumak = 0
            Me.gaeKumak = 0
            Me.buKumak = 0
            Me.snKumak = 0
            Me.misuKumak = 0
            Me.dcKumak = 0

            Me.p100chong = 0
            Me.p100bon = 0
            Me.p100chung = 0

            Me.Username = ""
            Me.Etc1 = ""
            Me.Etc2 = ""
            Me.Etc3 = ""
            Me.Etc4 = ""
            Me.Etc5 = ""
            Me.nExist = False
            Me.Gubun = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Calls TableCreate for the snjip table on the shared connection during construction, before
    ''' any search, save or delete uses that table.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        TableCreate(myCon, "", WSREC.DBDir, "snjip")
    End Sub

    ''' <summary>
    ''' Escapes a string with MySqlHelper.EscapeString so it can sit inside a single-quoted SQL
    ''' literal, and maps Nothing to an empty string.
    ''' </summary>
    Private Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Entry point for a search. It checks the select right, clears the grid, shows the progress
    ''' panel, turns the Public_Main controls into filter codes, checks the date order, and then
    ''' runs either the totals path or the list path.
    ''' </summary>
    Public Sub mSearch()

        Dim Saup As String = ""
        Dim Weibgu As String = ""
        Dim Symd As String = "", Eymd As String = ""
        Dim midAdd As String = "0"
        Dim dayIndex As String = "0"        '--> 0:defalut
        Dim yuList As List(Of String)                                           '--> 선택 유형 코드 집합
        ' Only a select right of exactly "1" may search.
        If Trim(CurrentUserRecord.aSelect) <> "1" Then
            Msg(CurrentUserRecord.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Clears earlier results so rows from a previous search are not mixed with the new ones.
        With sprList.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        ' The progress panel is sized to the grid width less 20 pixels and placed at a fixed
        ' position over it.
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "수납 집계 중..."

        '--> 03.01.01. 사업구분 초기화
        Saup = Trim(Microsoft.VisualBasic.Left(Public_Main.com_saup.Text, 2))

        '--> 03.01.02. 외래/입원 초기화
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            ' Weibgu codes: "1" when opt_Ib is checked, "2" when opt_We is checked, and "9"
            ' otherwise. Every query builder treats "9" as no inpatient/outpatient filter.
            Weibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            Weibgu = "2"
        Else
            Weibgu = "9"
        End If

        '--> 03.01.03. 유형 초기화
        Dim validArryYuhyung() As String = Split(Public_Main.com_Yuhyung.Tag, ",")
        ' Keeps only the codes "04" to "09" from the comma-separated Tag. For example, a Tag of
        ' "01,04,07" gives a list of "04" and "07". If no code survives, the list is empty and the
        ' queries add no type filter.
        yuList = validArryYuhyung.Where(Function(s) s = "04" Or s = "05" Or s = "06" Or s = "07" Or s = "08" Or s = "09").ToList

        '--> 03.01.04. 수납일자 초기화
        Symd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        ' Both dates are fixed-width yyyyMMdd strings, so the string comparison below orders them
        ' the same way the dates are ordered.
        Eymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        If Trim(Symd) > Trim(Eymd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", vbInformation, "예 시 회 사 (주)")
            ' The panel is hidden before leaving, because the normal hide at the end is not
            ' reached.
            pnlBar.Visible = False
            Exit Sub
        End If

        '--> 03.01.05. 중간수납 추가 여부
        If chk_Mid.Checked Then midAdd = "1"

        '--> 03.02.01. 일자/월별/년도별 선택
        If Opt_Month.Checked Then
            ' dayIndex is "0" for daily, "1" for monthly and "2" for yearly. It only controls how
            ' spreadInsert formats the date column. aggregateList chooses the grouping itself from
            ' the same radio buttons.
            dayIndex = "1"
        Else
            If Opt_Year.Checked Then dayIndex = "2"
        End If

        ' The totals path reads snjip only when snjipDataAdd returns True, meaning a query was
        ' built and returned rows. snjipDataAdd deletes the matching snjip rows before it checks
        ' anything, so a False result still leaves those rows removed.
        If Opt_Jip.Checked Then         '--> 03.02.02. 집계[등록 후 출력]
            If snjipDataAdd(Saup, Weibgu, yuList, Symd, Eymd, midAdd) Then aggregateList(Saup, Weibgu, yuList, Symd, Eymd, dayIndex)
        Else                           '--> 03.02.03. 리스트[등록함]
            ' The list path fills the grid directly from the payment tables and writes nothing to
            ' snjip.
            snAggregate(Saup, Weibgu, yuList, Symd, Eymd, midAdd)
        End If

        pnlBar.Visible = False

    End Sub

    ''' <summary>
    ''' Returns one SELECT per calendar year from the start year to the end year, joined with UNION
    ''' ALL. Each SELECT reads table sn&lt;year&gt; left-joined to st&lt;year&gt; and is clipped to
    ''' the part of the range inside that year. Years without an sn table are skipped, and if no
    ''' year has a table the result is an empty string.
    ''' </summary>
    Private Function snSqlUnion(Saup As String _
                                , Weibgu As String _
                                , yuList As List(Of String) _
                                , Symd As String _
                                , Eymd As String) As String

        Dim unionSql As String = ""
        Dim sYear As String = ""
        Dim ssYmd As String
        Dim seYmd As String
        Dim Year As String
        Dim stTable As String
        Dim qry As String

        sYear = Microsoft.VisualBasic.Left(Symd, 4)
        ' The years are four-digit strings, so the string comparison with the end year works as a
        ' numeric one.
        Do While Not (Trim(sYear) > Microsoft.VisualBasic.Left(Eymd, 4))

            '--> 02.02.01 데이터베이스 존재하는 년도인가?
            If Trim(sYear) = Microsoft.VisualBasic.Left(Symd, 4) Then
                ssYmd = Symd
                If Trim(sYear) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                    seYmd = Eymd
                Else
                    seYmd = sYear & "1231"
                End If
            Else
                If Trim(sYear) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                    ssYmd = sYear & "0101"
                    seYmd = Eymd
                Else
                    ssYmd = sYear & "0101"
                    seYmd = sYear & "1231"
                End If
            End If

            Year = "sn" & sYear
            ' A missing year table is skipped. The year must be advanced before Continue Do, or
            ' the loop would test the same year forever.
            If Not TableExist(myCon, "sunap", WSREC.DBDir, Year, False) Then
                sYear = Format(Val(sYear) + 1, "0000")
                Continue Do
            End If
            ' The LEFT JOIN on sn_auto = st_snauto keeps payments that have no st row. Their
            ' st_gbelow columns come back as nulls, which saRecordSetting turns into 0.
            stTable = String.Format("st{0}", sYear)
            ' The same yearly table fills both the column prefix and the FROM clause. Rows with an
            ' empty sn_chart are never selected.
            qry = String.Format(vbCrLf &
            "            SELECT {0}.*, st_gbelow, st_gbelowchung FROM {1} " & vbCrLf &
            "            LEFT JOIN {2}" & vbCrLf &
            "            ON sn_auto = st_snauto" & vbCrLf &
            "            WHERE sn_chart <> '' " & vbCrLf &
            "            AND sn_ymd >= '{3}' " & vbCrLf &
            "            AND sn_ymd <= '{4}' ",
                    Year, Year, stTable, ssYmd, seYmd)
            ' A business code of "00" means all businesses, and "9" means both inpatient and
            ' outpatient. Each type code in yuList becomes one quoted entry in the IN list.
            If Trim(Saup) <> "00" Then qry &= vbLf & "  AND sn_saup = '" & SqlText(Saup) & "' "
            If Trim(Weibgu) <> "9" Then qry &= vbLf & "  AND sn_weibgu = '" & Weibgu & "'  "
            If Not yuList Is Nothing Then
                If yuList.Count > 0 Then
                    qry &= String.Format(" AND sn_yuhyung IN ('{0}') ", Join(yuList.ToArray, "','"))
                End If
            End If
            ' The payment kind (sn_sunapgu) is limited by the inpatient/outpatient choice: "1"
            ' takes kinds 2, 3 and 4, "2" takes only kind 1, and any other choice takes kinds 1 to
            ' 4.
            Select Case Trim(Weibgu)
                Case "1"
                    qry &= vbLf & " AND sn_sunapgu IN ( '2', '3', '4' ) "
                Case "2"
                    qry &= vbLf & " AND sn_sunapgu = '1' "
                Case Else
                    qry &= vbLf & " AND sn_sunapgu IN ('1', '2', '3', '4') "
            End Select

            ' The first yearly SELECT starts the text, and each later one is added after UNION
            ' ALL, which keeps duplicate rows.
            If Trim(unionSql) = "" Then
                unionSql = qry
            Else
                unionSql &= vbLf & " UNION ALL " & vbLf & qry
            End If

            sYear = Format(Val(sYear) + 1, "0000")
        Loop

        '--> 02.04.01 쿼리 마지막 리턴
        If Trim(unionSql) <> "" Then
            ' Placed after the last SELECT, the ORDER BY sorts the whole union. snAggregate
            ' depends on rows arriving grouped by sn_saup to detect where each business subtotal
            ' ends.
            unionSql &= vbLf & " ORDER BY sn_saup ASC, sn_ymd ASC, sn_number ASC "
        End If

        Return unionSql
    End Function

    ''' <summary>
    ''' Turns one joined payment row into a record. It copies the identity fields and amounts,
    ''' zeroes the charge amounts for some payment kinds, splits the patient share into insured and
    ''' uninsured parts, sums what was paid, and tops up the unpaid amount so that every charge is
    ''' accounted for.
    ''' </summary>
    Private Function saRecordSetting(dR As DataRow, midAdd As String) As snAggregateRecord
        Dim saR As New snAggregateRecord
        Dim sunapgu As String : Dim etc6 As String
        Dim tbPt As DataTable = Nothing                             '--> 08.01.01 환자 정보 추가
        Dim Chart As String                                         '--> 08.01.02 환자 정보 추가
        Dim nExist As Boolean = False                               '--> 08.01.03 환자 정보 추가

        ' Appending "" turns a DBNull column into an empty string before Trim.
        sunapgu = Trim(dR!sn_sunapgu & "")
        etc6 = Trim(dR!sn_etc6 & "")
        ' This chart value comes from sn_num1, not sn_chart. It is used only in the unpaid top-up
        ' test further down.
        Chart = Trim(dR!sn_num1 & "")

        saR.Initialize()
        saR.Saup = Trim(dR!sn_saup & "")
        saR.Weibgu = Trim(dR!sn_weibgu & "")
        saR.Ymd = Trim(dR!sn_ymd & "")
        saR.Number = dR!sn_number
        saR.Chart = Trim(dR!sn_chart & "")
        saR.Yuhyung = Trim(dR!sn_yuhyung & "")
        saR.Suname = Trim(dR!sn_suname & "")
        ' When the row has no patient name, it is looked up by chart number through sunameSeek.
        If Trim(saR.Suname) = "" Then saR.Suname = sunameSeek(saR.Chart)

        saR.chongKumak = dR!sn_chongkumak               '--> 01.01.06. 총금액
        saR.chungKumak = dR!sn_chungkumak               '--> 01.01.07. 청구액
        saR.boninKumak = dR!sn_boninkumak               '--> 01.01.08. 본인금액
        saR.bigupKumak = dR!sn_bigupkumak               '--> 01.01.09. 비급여금액
        saR.jangKumak = dR!sn_jangkumak                 '--> 01.02.02. 장애인기금
        ' The support amount is parsed from the text column sn_etc1 with Val, which gives 0 when
        ' the text does not start with a number.
        saR.jiwonKumak = Val(Trim(dR!sn_etc1 & ""))     '--> 01.02.03. 지원금
        saR.sangKumak = dR!sn_sanghankumak              '--> 01.02.04. 상한초과금
        saR.Username = Trim(dR!sn_username & "")

        ' All100 is copied as it is and is not part of the zeroing below.
        saR.All100 = dR!sn_all100                    '--> 집계항목추가 20160705

        '--> 08.03.10. 100/100미만 금액
        Dim p100bon As Object = dR.Item("st_gbelow")
        Dim p100chung As Object = dR.Item("st_gbelowchung")
        saR.p100bon = CType(If(IsNumeric(p100bon), p100bon, "0"), Double)
        saR.p100chung = CType(If(IsNumeric(p100chung), p100chung, "0"), Double)
        ' For example, a p100bon of 3,000 and a p100chung of 7,000 give a p100chong of 10,000.
        saR.p100chong = saR.p100bon + saR.p100chung


        ' The etc columns are copied as raw text. Etc1 is the same text that was parsed into
        ' jiwonKumak above.
        saR.Etc1 = Trim(dR!sn_etc1 & "")            '--> 지원금
        saR.Etc2 = Trim(dR!sn_etc2 & "")            '--> 장애인기금출력
        saR.Etc3 = Trim(dR!sn_etc3 & "")
        saR.Etc4 = Trim(dR!sn_etc4 & "")
        saR.Etc5 = Trim(dR!sn_etc5 & "")

        '--> 07.02.01 수납변경내역 확정 후 내역 처리
        '-->      01) 사업구분 변경 05.22
        '-->          가. 영수증 출력 후 변경된 것이므로, 후 변경된 정보는 수납조회 상에서는 
        '-->              01) 영수증에 출력되지 않은 중간수납 금액만 존재해야 한다. 
        '-->          가.2
        '-->              01) 즉, 가장 최근의 수납은 영수증이 출력되지 않은 중간수납의 총금액을 보여주어야 한다.
        '-->          나. 중간수납의 총금액 <- 중간수납의 총금액을 총금액으로
        '-->              01) 중간수납의 부과액 <- 중간수납 총금액 - 중간수납 본인금액 : 조회액
        '-->                  01.1. 환자정보에서 수납가능액을 확인하여 중간수납의 실제 수납 가능 금액보다 크게 될 경우에는
        '-->                        이 금액을 독봉조회하여 미납금으로 처리되도록 한다.
        '-->              02) 중간수납 본인금액 <- 공란
        '-->              03) 중간수납 총금액 <- 공란
        '-->      02) 사업구분 변경시에는 수납집계 수정방법
        '-->          가. 변경전사업에서는 실제수납가능금액 중 중간수납총금액만을 처리해주어야 한다.
        '-->              01) 중간수납총금액을 총금액으로 처리하여야 하기 때문
        '-->          나. 사업변경후에는 둘 중의 하나
        '-->              01) 중간수납금액만 존재할 경우 : 중간수납의 총금액 <- 0
        '-->                  01. 왜냐하면, 사업변경 전에 처리된 금액은 사업변경전에 처리되기 때문
        '-->              02) 중간수납금액뿐만 아니라 이전에 수납한 금액이 존재할 경우
        '-->                  01. 중간수납의 총금액은 0, 그외의 본인금액,비급여금액 등은 그대로 표현


        '--> 08.02.01 외입변경 가능 유형 확인
        '--> 08.02.02 유형변경 가능 유형 확인
        nExist = False
        ' Decides whether the charge amounts of this row count. Kind "3" zeroes inpatient rows
        ' when the mid-payment option is off, and otherwise zeroes only when sn_etc6 is "1". Kind
        ' "4" always zeroes. Every other kind zeroes only when sn_etc6 is "1".
        Select Case Trim(sunapgu)
            Case "3"            '--> 사업구분변경
                If Trim(saR.Weibgu) = "1" And Trim(midAdd) <> "1" Then
                    nExist = True           '--> 화면에 출력 적용시 새로운 수납금액의 경우 적용
                Else
                    If Trim(etc6) = "1" Then nExist = True          '--> 08.02.01. 실제 수납이 없는 것은 0으로 실제 수납액은 미수금이 됨.
                End If

            Case "4"        '--> 유형변경
                nExist = True

            Case Else
                If Trim(etc6) = "1" Then nExist = True
        End Select
        ' Only the charge amounts are cleared. Cash, card, unpaid and discount amounts are read
        ' from the row afterwards, so a zeroed row still contributes what was actually paid.
        If nExist Then
            saR.chongKumak = 0
            saR.chungKumak = 0
            saR.boninKumak = 0
            saR.bigupKumak = 0
            saR.jangKumak = 0
            saR.jiwonKumak = 0
            saR.sangKumak = 0
            saR.p100bon = 0
            saR.p100chung = 0
            saR.p100chong = 0
        End If

        ' The order matters. gaeKumak keeps the full patient share before boninKumak is reduced to
        ' its insured part. For example, sn_boninkumak 50,000 with sn_bigupkumak 20,000 gives
        ' gaeKumak 50,000 and boninKumak 30,000.
        saR.gaeKumak = saR.boninKumak
        saR.boninKumak = saR.gaeKumak - saR.bigupKumak
        ' The amount received is the sum of the cash, card and cashyong columns.
        saR.snKumak = dR!sn_cash + dR!sn_card + dR!sn_cashyongkumak
        saR.misuKumak = dR!sn_misukumak
        saR.dcKumak = dR!sn_dckumak
        ' When sn_num1 is empty and the kind is not "4", any part of the patient share not covered
        ' by payment, unpaid or discount is added to unpaid. For example, a share of 50,000 with
        ' 30,000 paid, 5,000 unpaid and 0 discount leaves 15,000, so unpaid becomes 20,000. A
        ' zeroed row has a share of 0, so no top-up happens.
        If Trim(Chart) = "" And Trim(sunapgu) <> "4" And saR.gaeKumak - saR.snKumak - saR.misuKumak - saR.dcKumak > 0 Then saR.misuKumak = saR.misuKumak + (saR.gaeKumak - saR.snKumak - saR.misuKumak - saR.dcKumak)

        ' The returned record always has nExist False. The zeroing decision above used only the
        ' local variable.
        saR.nExist = False
        Return saR

    End Function

    ''' <summary>
    ''' Adds each amount of osaR to a copy of saR and returns that copy. The identity text fields of
    ''' saR stay as they were. The structure is passed by value, so callers must assign the result
    ''' back.
    ''' </summary>
    Private Function saStructureJoin(saR As snAggregateRecord, osaR As snAggregateRecord) As snAggregateRecord
        saR.chongKumak += osaR.chongKumak
        saR.chungKumak += osaR.chungKumak
        saR.boninKumak += osaR.boninKumak
        saR.bigupKumak += osaR.bigupKumak
        saR.gaeKumak += osaR.gaeKumak
        saR.jangKumak += osaR.jangKumak
        saR.jiwonKumak += osaR.jiwonKumak
        saR.sangKumak += osaR.sangKumak
        saR.snKumak += osaR.snKumak
        saR.buKumak += osaR.buKumak
        saR.misuKumak += osaR.misuKumak
        saR.dcKumak += osaR.dcKumak

        saR.p100chong += osaR.p100chong
        saR.p100bon += osaR.p100bon
        saR.p100chung += osaR.p100chung
        saR.All100 += osaR.All100
        Return saR
    End Function

    ''' <summary>
    ''' List path. It writes each payment row to the grid, adds a green subtotal row whenever the
    ''' business code changes, and ends with the last business subtotal and a blue grand total.
    ''' </summary>
    Public Sub snAggregate(Saup As String, Weibgu As String, yuList As List(Of String), Symd As String, Eymd As String, midAdd As String)
        Dim sr As DataTable = Nothing
        Dim sqlQuery As String = ""
        Dim saR As New snAggregateRecord
        Dim Row As Integer = -1
        Dim oldSaup As String = ""
        Dim saupRecord As New snAggregateRecord
        Dim totalRecord As New snAggregateRecord

        '--> 04.01.01. union처리 query => sqlQuery로 리턴
        sqlQuery = snSqlUnion(Saup, Weibgu, yuList, Symd, Eymd)
        ' An empty query means no year in the range has a payment table, so the grid stays empty.
        If Trim(sqlQuery) = "" Then Exit Sub
        sr = My_SELECT(myCon, sqlQuery, WSREC.DBDir)

        '--> 04.02.01. union해당 년도가 없을 경우
        If sr.Rows.Count < 1 Then
            sr.Dispose()
            sr = Nothing
            Exit Sub
        End If

        '--> 04.02.02. 집계 및 스프레드에 표시
        saupRecord.Initialize()
        totalRecord.Initialize()
        With sprList.Sheets(0)
            For Each r As DataRow In sr.Rows
                saR = saRecordSetting(r, midAdd)
                ' oldSaup starts empty, so no subtotal is written before the first group.
                If Trim(oldSaup) <> Trim(saR.Saup) Then
                    If Trim(oldSaup) <> "" Then
                        Row += 1
                        ' The subtotal label is the previous business code followed by "사업자".
                        spreadInsert(Row, saupRecord, "1", oldSaup & "사업자")
                    End If
                    saupRecord.Initialize()
                    oldSaup = saR.Saup
                End If

                ' Row is advanced before each write, so the first row written is row 0.
                Row += 1
                spreadInsert(Row, saR)
                saupRecord = saStructureJoin(saupRecord, saR)
                totalRecord = saStructureJoin(totalRecord, saR)
            Next
            Row += 1
            ' After the loop, saR holds the last row, whose business code matches the open group.
            spreadInsert(Row, saupRecord, "1", saR.Saup & "사업자")
            Row += 1
            spreadInsert(Row, totalRecord, "2")

            ' spreadInsert grows the sheet 50 rows at a time, so the row count is cut back to the
            ' last row that holds data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        '--> 04.02.03. Close
        sr.Dispose()
        sr = Nothing

    End Sub
    ''' <summary>
    ''' Writes one record to grid row Row. dispGubun "1" writes a business subtotal label and "2" a
    ''' grand total label, each with a row color. Otherwise it writes either just the period (when
    ''' aggregateTrue) or the full set of identity columns. All amount columns follow in every case.
    ''' Columns are found by the string key passed to Columns.
    ''' </summary>
    Private Sub spreadInsert(ByRef Row As Integer, saR As snAggregateRecord, Optional dispGubun As String = "0", Optional dispMessage As String = "", Optional aggregateTrue As Boolean = False, Optional dayIndex As String = "0")
        With sprList.Sheets(0)
            Dim getColIndex = Function(tagStr As String) .Columns(tagStr).Index

            '--> 05.01.01 신규 입력 Range 일경우
            If .RowCount < Row + 1 Then .RowCount += 50

            '--> 05.02.01 사업자별 합계 및 전체 합계
            Select Case Trim(dispGubun)
                Case "1"            '--> 사업자별 합계
                    ' Places the label with an arrow at column 0 through AddSpanSet,
                    ' right-aligned, and colors the whole row.
                    AddSpanSet(sprList.Sheets(0), Row, 0, 1, 4, dispMessage & " =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightGreen

                Case "2"            '--> 전체 합계
                    AddSpanSet(sprList.Sheets(0), Row, 0, 1, 4, "합계 =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightSkyBlue

                Case Else
                    If aggregateTrue Then
                        Select Case Trim(dayIndex)
                            Case "1"
                                ' A monthly period keeps the first six digits, so yyyyMM is shown
                                ' as "yyyy-MM" through the numeric format "0000-00".
                                .Cells(Row, getColIndex("수납일자")).Value = Format(Val(Microsoft.VisualBasic.Left(saR.Ymd, 6)), "0000-00")
                            Case "2"
                                ' A yearly period shows the first four digits.
                                .Cells(Row, getColIndex("수납일자")).Value = Format(Val(Microsoft.VisualBasic.Left(saR.Ymd, 4)), "0000")
                            Case Else
                                ' A daily period turns the eight-digit date into "yyyy-MM-dd"
                                ' through the numeric format "0000-00-00".
                                .Cells(Row, getColIndex("수납일자")).Value = Format(Val(saR.Ymd), "0000-00-00")
                        End Select
                    Else
                        ' These detail columns are what spreadToStructure reads back when saving.
                        ' Subtotal and total rows leave the 사업 column empty, which btnSave uses to
                        ' skip them.
                        .Cells(Row, getColIndex("구분")).Value = saR.Gubun
                        .Cells(Row, getColIndex("차트번호")).Value = saR.Chart
                        .Cells(Row, getColIndex("유형")).Value = saR.Yuhyung
                        .Cells(Row, getColIndex("수진자명")).Value = saR.Suname
                        .Cells(Row, getColIndex("수납일자")).Value = Format(Val(saR.Ymd), "0000-00-00")
                        .Cells(Row, getColIndex("Number")).Value = saR.Number
                        .Cells(Row, getColIndex("사업")).Value = saR.Saup
                        .Cells(Row, getColIndex("외입")).Value = saR.Weibgu
                    End If
            End Select

            '--> 05.03.01. 금액 항목
            .Cells(Row, getColIndex("총진료비")).Value = Format(saR.chongKumak, "#,##0")               '--> 일반 진료금액
            .Cells(Row, getColIndex("청구액")).Value = Format(saR.chungKumak, "#,##0")                 '--> 청구액
            .Cells(Row, getColIndex("급여본인")).Value = Format(saR.boninKumak, "#,##0")               '--> 본인금액
            .Cells(Row, getColIndex("비급여")).Value = Format(saR.bigupKumak, "#,##0")                 '--> 비급여금액
            .Cells(Row, getColIndex("본인부담금")).Value = Format(saR.gaeKumak, "#,##0")               '--> 본인부담금
            .Cells(Row, getColIndex("장애인기금")).Value = Format(saR.jangKumak, "#,##0")              '--> 장애인 기금
            .Cells(Row, getColIndex("지원금")).Value = Format(saR.jiwonKumak, "#,##0")                 '--> 지원금 기금
            .Cells(Row, getColIndex("상한초과금")).Value = Format(saR.sangKumak, "#,##0")             '--> 상한초과금
            .Cells(Row, getColIndex("부과액")).Value = Format(saR.buKumak, "#,##0")
            .Cells(Row, getColIndex("수납액")).Value = Format(saR.snKumak, "#,##0")
            .Cells(Row, getColIndex("미납금")).Value = Format(saR.misuKumak, "#,##0")
            .Cells(Row, getColIndex("감면액")).Value = Format(saR.dcKumak, "#,##0")

            .Cells(Row, .Columns("100/100총액").Index).Value = Format(saR.All100, "#,##0")
            .Cells(Row, .Columns("100/100미만총액").Index).Value = Format(saR.p100chong, "#,##0")
            .Cells(Row, .Columns("100/100미만본인부담").Index).Value = Format(saR.p100bon, "#,##0")
            .Cells(Row, .Columns("100/100미만청구액").Index).Value = Format(saR.p100chung, "#,##0")
        End With

    End Sub
    ''' <summary>
    ''' Turns one grouped row from aggregateList into a record, using the SUM aliases. Ymd holds
    ''' eight, six or four digits depending on the grouping.
    ''' </summary>
    Private Function aggregateSetting(dR As DataRow) As snAggregateRecord
        Dim saR As New snAggregateRecord

        saR.Initialize()
        saR.Ymd = Trim(dR!snjip_ymd & "")
        saR.chongKumak = dR!chongkumak
        saR.chungKumak = dR!chungkumak
        saR.boninKumak = dR!boninkumak
        saR.bigupKumak = dR!bigupkumak
        saR.gaeKumak = dR!gaekumak
        saR.jangKumak = dR!jangkumak
        saR.jiwonKumak = dR!jiwonkumak
        saR.sangKumak = dR!sangkumak
        saR.snKumak = dR!snkumak
        saR.buKumak = dR!bukumak
        saR.misuKumak = dR!misukumak
        saR.dcKumak = dR!dckumak
        saR.p100chong = dR!p100chong
        saR.p100bon = dR!p100bon
        saR.p100chung = dR!p100chung
        saR.All100 = dR!all100


        Return saR
    End Function

    '--> 07.02.01 수납집계테이블에 집계테이블 추가
    '-->      01) 수납집계테이블의 Key Index는 Date + number 가 기본
    '-->          01. date, 환자번호까지도 큰 의미는 없다.  같은날이며, 같은환자가 아니여도 정보를 입력할 수 없기 때문이다.
    '-->          02. 정산금액 계산 시에 발생할 수 있는 문제의 확인 필요, 있으면 반드시 존재한다.
    '-->              01) date별로 합계를 집계하고, 본인부담금 계산 오류 확인
    '-->          03. 년도별, 월별로 집계테이블을 출력할 수 있도록 한다.
    Public Function snjipDataAdd(Saup As String, Weibgu As String, yuList As List(Of String), Symd As String, Eymd As String, midAdd As String) As Boolean

        ' Rebuilds snjip for the current filters. It deletes the matching rows, reads the payment
        ' tables through snSqlUnion, turns each row into a record with saRecordSetting, and
        ' inserts them all in one REPLACE. It returns False when no year table exists or no rows
        ' match.
        Dim sr As DataTable = Nothing
        Dim sqlQuery As String = ""
        Dim saR As New snAggregateRecord

        ' Deleting first with the same filters removes rows that no longer appear in the payment
        ' tables for this range before the fresh rows go in.
        snjipDelete(Saup, Weibgu, yuList, Symd, Eymd)

        '--> 06.01.01. union처리 query => sqlQuery로 리턴
        sqlQuery = snSqlUnion(Saup, Weibgu, yuList, Symd, Eymd)
        If Trim(sqlQuery) = "" Then Return False
        sr = My_SELECT(myCon, sqlQuery, WSREC.DBDir)

        '--> 06.01.02 해당 년도가 없을 경우
        If sr.Rows.Count < 1 Then
            sr.Dispose()
            sr = Nothing
            Return False
        End If

        '--> 06.01.03. function 수정
        Dim snjipQueryValues As New List(Of String)
        For Each r As DataRow In sr.Rows
            saR = saRecordSetting(r, midAdd)
            ' Each payment row becomes one VALUES tuple.
            snjipQueryValues.Add(getQuerySnJip_values(saR))
        Next
        Dim snjipQuery As String = getQuerySnJip_replace()
        ' The tuples are joined with commas into a single statement. The earlier row-count check
        ' guarantees at least one tuple.
        snjipQuery &= Join(snjipQueryValues.ToArray, ",")
        My_EXECUTE(myCon, snjipQuery, WSREC.DBDir)
        sr.Dispose()

        Return True
    End Function
    ''' <summary>
    ''' Column list for the multi-row REPLACE. A row whose unique key matches an existing snjip row
    ''' replaces it. The 29 columns must stay in the same order as the values from
    ''' getQuerySnJip_values.
    ''' </summary>
    Public Function getQuerySnJip_replace() As String
        Return " " & vbCrLf & "        REPLACE INTO snjip(" & vbCrLf &
            "            snjip_saup, snjip_weibgu, snjip_ymd, snjip_number, snjip_chart, snjip_yuhyung" & vbCrLf &
            "        , snjip_suname, snjip_chongkumak, snjip_chungkumak, snjip_boninkumak, snjip_bigupkumak, snjip_jangkumak" & vbCrLf &
            "        , snjip_jiwonkumak, snjip_sangkumak, snjip_gaekumak, snjip_bukumak, snjip_snkumak, snjip_misukumak" & vbCrLf &
            "        , snjip_gamkumak, snjip_p100chong, snjip_p100bon, snjip_p100chung, snjip_all100, snjip_username, snjip_etc1" & vbCrLf &
            "        , snjip_etc2, snjip_etc3, snjip_etc4, snjip_etc5 ) VALUES "
    End Function

    ''' <summary>
    ''' Builds one VALUES tuple in the column order of getQuerySnJip_replace. Text fields are
    ''' escaped and quoted, and numbers are inserted unquoted. dcKumak fills snjip_gamkumak.
    ''' snjip_username gets the current user's ID rather than saR.Username, and the five etc columns
    ''' are written empty.
    ''' </summary>
    Private Function getQuerySnJip_values(saR As snAggregateRecord) As String
        Return String.Format("            " & vbCrLf &
            "        ( " & vbCrLf &
            "          '{0}' , '{1}' , '{2}', {3}, '{4}', '{5}'" & vbCrLf &
            "        , '{6}', {7}, {8}, {9}, {10}, {11}" & vbCrLf &
            "        , {12}, {13}, {14}, {15}, {16}, {17}" & vbCrLf &
            "        , {18}, {19}, {20}, {21}, {22}, '{23}', ''" & vbCrLf &
            "        , '', '', '', '' " & vbCrLf &
            "        ) ",
                        SqlText(saR.Saup), SqlText(saR.Weibgu), SqlText(saR.Ymd), saR.Number, SqlText(saR.Chart), SqlText(saR.Yuhyung) _
                        , SqlText(saR.Suname), saR.chongKumak, saR.chungKumak, saR.boninKumak, saR.bigupKumak, saR.jangKumak _
                        , saR.jiwonKumak, saR.sangKumak, saR.gaeKumak, saR.buKumak, saR.snKumak, saR.misuKumak _
                        , saR.dcKumak, saR.p100chong, saR.p100bon, saR.p100chung, saR.All100, SqlText(CurrentUserRecord.ID))
    End Function


    ''' <summary>
    ''' Totals path. It sums snjip amounts per day, month or year for the same filters, writes one
    ''' grid row per period, and ends with a grand total row.
    ''' </summary>
    Public Sub aggregateList(Saup As String, Weibgu As String, yuList As List(Of String), Symd As String, Eymd As String, dayIndex As String)

        Dim sr As DataTable = Nothing
        Dim sqlQuery As String = ""
        Dim saR As New snAggregateRecord
        Dim Row As Integer = -1
        Dim totalRecord As New snAggregateRecord
        Dim tmpWhere As String = ""

        sqlQuery = ""
        ' The month and year choices cut snjip_ymd to six or four characters under the same alias,
        ' so GROUP BY and ORDER BY work on the period.
        If Opt_Day.Checked Then
            sqlQuery &= vbLf & " SELECT snjip_ymd, "
        ElseIf Opt_Month.Checked Then
            sqlQuery &= vbLf & " SELECT LEFT(snjip_ymd, 6) AS snjip_ymd, "
        ElseIf Opt_Year.Checked Then
            sqlQuery &= vbLf & " SELECT LEFT(snjip_ymd, 4) AS snjip_ymd, "
        End If

        sqlQuery &= String.Format(" " & vbCrLf &
        "        SUM(snjip_chongkumak) AS chongkumak, SUM(snjip_chungkumak) AS chungkumak, SUM(snjip_boninkumak) AS boninkumak, SUM(snjip_bigupkumak) AS bigupkumak, " & vbCrLf &
        "        SUM(snjip_gaekumak) AS gaekumak, SUM(snjip_jangkumak) AS jangkumak, SUM(snjip_jiwonkumak) AS jiwonkumak, SUM(snjip_sangkumak) AS sangkumak, " & vbCrLf &
        "        SUM(snjip_buKumak) AS buKumak, SUM(snjip_snkumak) AS snkumak, SUM(snjip_misukumak) AS misukumak, SUM(snjip_gamKumak) AS dcKumak," & vbCrLf &
        "        IFNULL(SUM(snjip_p100chong), 0) p100chong, IFNULL(SUM(snjip_p100bon), 0) p100bon, IFNULL(SUM(snjip_p100chung), 0) p100chung," & vbCrLf &
        "        IFNULL(SUM(snjip_all100), 0) all100" & vbCrLf &
        "        FROM snjip" & vbCrLf &
        "        WHERE snjip_chart <> '' " & vbCrLf &
        "        AND snjip_ymd >= '{0}' " & vbCrLf &
        "        AND snjip_ymd <= '{1}' ", Symd, Eymd)
        ' These are the same business, inpatient/outpatient and type filters that snjipDelete
        ' used, so the sums cover exactly the rows just rewritten.
        If Trim(Saup) <> "00" Then sqlQuery &= vbLf & "  AND snjip_saup = '" & SqlText(Saup) & "' "
        If Trim(Weibgu) <> "9" Then sqlQuery &= vbLf & " AND snjip_weibgu = '" & Weibgu & "' "
        If Not yuList Is Nothing Then
            If yuList.Count > 0 Then
                sqlQuery &= String.Format(" AND snjip_yuhyung IN ('{0}') ", Join(yuList.ToArray, "','"))
            End If
        End If
        If Opt_Day.Checked Then
            sqlQuery &= vbLf & " GROUP BY snjip_ymd  "
        ElseIf Opt_Month.Checked Then
            sqlQuery &= vbLf & " GROUP BY LEFT(snjip_ymd , 6 )   "
        ElseIf Opt_Year.Checked Then
            sqlQuery &= vbLf & " GROUP BY LEFT(snjip_ymd , 4 )   "
        End If

        ' Sorting by the alias puts the periods in time order, because the period strings are
        ' fixed-width digits.
        sqlQuery &= vbLf & " ORDER BY snjip_ymd ASC  "

        sr = My_SELECT(myCon, sqlQuery, WSREC.DBDir)
        '--> 06.01.02 해당 년도가 없을 경우
        If sr.Rows.Count < 1 Then
            sr.Dispose()
            sr = Nothing
            Exit Sub
        End If

        totalRecord.Initialize()
        With sprList.Sheets(0)
            For Each r As DataRow In sr.Rows
                saR = aggregateSetting(r)
                Row += 1
                ' aggregateTrue makes spreadInsert write only the period and the amounts.
                spreadInsert(Row, saR, "0", "", True, dayIndex)
                totalRecord = saStructureJoin(totalRecord, saR)
            Next
            Row += 1
            ' The grand total row has no period. Its "2" label takes the place of the date.
            spreadInsert(Row, totalRecord, "2", "", True)

            ' The row count is cut back to the last row that holds data, as in the list path.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        sr.Dispose()
        sr = Nothing

    End Sub

    ''' <summary>
    ''' Handles both mode radio buttons. Save and delete are enabled only in list mode, where the
    ''' grid holds detail rows. List mode also checks Opt_Day and disables pnlCsa, and totals mode
    ''' enables pnlCsa again.
    ''' </summary>
    Private Sub Opt_List_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_List.CheckedChanged, Opt_Jip.CheckedChanged
        If Opt_List.Checked Then
            btnSave.Enabled = True
            btnDelete.Enabled = True

            Opt_Day.Checked = True

            pnlCsa.Enabled = False
        Else
            btnSave.Enabled = False
            btnDelete.Enabled = False

            pnlCsa.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Checks the select right (the same right searching uses), asks for confirmation, and then
    ''' lays out and prints the sheet through TSPshow.
    ''' </summary>
    Public Sub mPrint()
        Dim dlgPrint As New PrintDialog()
        Dim l, u As Integer
        Dim Result As System.Windows.Forms.DialogResult

        dlgPrint.UseEXDialog = True

        l = 1 : u = sprList.Sheets(0).RowCount - 1

        If Trim(CurrentUserRecord.aSelect) <> "1" Then
            Msg(CurrentUserRecord.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Result = Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "")

        If Result = Windows.Forms.DialogResult.No Then
            Msg("취소하였습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        dlgPrint.PrinterSettings = PrintSetting
        TSPshow(True, False)

    End Sub

    ''' <summary>
    ''' Builds the print header (title, inpatient/outpatient label, print date, period, type text,
    ''' page numbers), sets margins and landscape layout, and scales the sheet to one page wide
    ''' before printing.
    ''' </summary>
    Private Sub TSPshow(Optional ByVal preview As Boolean = False, Optional ByVal ShowPrtDialog As Boolean = False)

        Dim pInfo As New PrintInfo
        Dim pMargin As New PrintMargin
        Dim PTitle As String = ""
        Dim Prt1 As String = ""
        Dim size1 As String = "", style As String = ""
        Dim Today As String = ""
        Dim S_Ymd As String = "", E_Ymd As String = ""
        Dim S_Yul As String = "", gubun As String = ""

        S_Yul = Public_Main.com_Yuhyung.Text

        If Public_Main.opt_Ib.Checked = True Then
            gubun = "입원"
        ElseIf Public_Main.opt_We.Checked = True Then
            gubun = "외래"
        ElseIf Public_Main.opt_All.Checked = True Then
            gubun = "외래/입원 전체"
        End If

        ' An empty grid is reported, and nothing is printed.
        If sprList.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 존재하지 않습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' This expects the current culture to render Date.Now with the year in the first four
        ' characters and the month and day starting at positions 6 and 9.
        Today = Mid(Date.Now, 1, 4) & "-" & Mid(Date.Now, 6, 2) & "-" & Mid(Date.Now, 9, 2)


        ' These are Spread header codes: /fn font name, /fz size, /fb bold, /fi italic, /fu
        ' underline, /fk strikeout. Further on, /c, /l and /r set the alignment and /n starts a
        ' new line.
        size1 = "/fn""돋움""/fz""18""/fb1/fi0/fu0/fk0"
        style = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"


        PTitle = "/c" & size1 & "<    수    납    집    계    >/n /n"

        ' The picker Text is cut at the same positions as the print date, giving a dotted date.
        S_Ymd = Microsoft.VisualBasic.Left(Public_Main.dt_sYmd.Text, 4) & "." & Mid(Public_Main.dt_sYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_sYmd.Text, 9, 2)
        E_Ymd = Microsoft.VisualBasic.Left(Public_Main.dt_eYmd.Text, 4) & "." & Mid(Public_Main.dt_eYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_eYmd.Text, 9, 2)
        Prt1 = "/l" & style & "[" & gubun & "] /n"
        Prt1 = Prt1 & "/l" & style & "출력일자 : " & Today & "/c" & style & "기간 : " & S_Ymd & " ~ " & E_Ymd & "        " & S_Yul & "/rPage: /pc///p" & ""
        With sprList.Sheets(0).PrintInfo
            .Header = PTitle & Prt1
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = PrintOrientation.Landscape
            .ShowColor = False
            .PrintType = PrintType.All

            .Centering = Centering.Horizontal

            Dim SPRI As New SmartPrintRulesCollection
            ' The scale rule shrinks the sheet from 100% down to 60% in steps of 1% until it fits
            ' one page wide. A height of 1000 pages effectively leaves the page count free.
            SPRI.Add(New ScaleRule(ResetOption.All, 1, 0.6, 0.01))
            .SmartPrintRules = SPRI
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

        End With

        sprList.SafePrint(sprList, 0)

    End Sub

    Private Sub frmTongSunapSum_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
    End Sub

    ''' <summary>
    ''' Returns 0 for an empty or non-numeric cell, so blank grid amounts save as 0.
    ''' </summary>
    Private Function getSpreadNumericValue(Row As Integer, Col As Integer) As Double
        Dim retD As Double = 0
        With sprList.Sheets(0)
            retD = If(IsNumeric(.Cells(Row, Col).Value), .Cells(Row, Col).Value, 0)
        End With
        Return retD
    End Function

    ''' <summary>
    ''' Reads one grid row back into a record, reversing the detail layout of spreadInsert. The
    ''' 100/100 columns are not read, so those fields stay at 0 in the record.
    ''' </summary>
    Private Function spreadToStructure(Row As Integer) As snAggregateRecord
        Dim saR As New snAggregateRecord

        saR.Initialize()

        With sprList.Sheets(0)
            Dim getColIndex = Function(tagStr As String) .Columns(tagStr).Index

            '--> 08.01.01. 항목
            saR.Gubun = Trim(.Cells(Row, getColIndex("구분")).Value)
            saR.Chart = Trim(.Cells(Row, getColIndex("차트번호")).Value)
            saR.Yuhyung = Trim(.Cells(Row, getColIndex("유형")).Value)
            saR.Suname = Trim(.Cells(Row, getColIndex("수진자명")).Value)
            ' Removing the dashes turns "yyyy-MM-dd" back into the yyyyMMdd form that snjip
            ' stores.
            saR.Ymd = Replace(.Cells(Row, getColIndex("수납일자")).Value, "-", "")
            saR.Number = getSpreadNumericValue(Row, getColIndex("Number"))
            saR.Saup = Trim(.Cells(Row, getColIndex("사업")).Value)                    '--> 사업구분
            saR.Weibgu = Trim(.Cells(Row, getColIndex("외입")).Value)                    '--> 외래/입원구분

            '--> 08.01.02. 금액 항목
            saR.chongKumak = getSpreadNumericValue(Row, getColIndex("총진료비"))
            saR.chungKumak = getSpreadNumericValue(Row, getColIndex("청구액"))
            saR.boninKumak = getSpreadNumericValue(Row, getColIndex("급여본인"))
            saR.bigupKumak = getSpreadNumericValue(Row, getColIndex("비급여"))
            saR.gaeKumak = getSpreadNumericValue(Row, getColIndex("본인부담금"))
            saR.jangKumak = getSpreadNumericValue(Row, getColIndex("장애인기금"))
            saR.jiwonKumak = getSpreadNumericValue(Row, getColIndex("지원금"))
            saR.sangKumak = getSpreadNumericValue(Row, getColIndex("상한초과금"))
            saR.buKumak = getSpreadNumericValue(Row, getColIndex("부과액"))
            saR.snKumak = getSpreadNumericValue(Row, getColIndex("수납액"))
            saR.misuKumak = getSpreadNumericValue(Row, getColIndex("미납금"))                 '--> 미납금
            saR.dcKumak = getSpreadNumericValue(Row, getColIndex("감면액"))                 '--> 감면
        End With

        Return saR
    End Function

    ''' <summary>
    ''' Saves the list grid into snjip with one REPLACE. Each row up to the last one holding data
    ''' becomes a tuple, and rows with an empty 사업 column, such as subtotal and total rows, are
    ''' skipped.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim Row As Integer = 0
        Dim saR As New snAggregateRecord

        ' Saving needs the insert right to be exactly "1".
        If Trim(CurrentUserRecord.aInsert) <> "1" Then
            MsgBox(CurrentUserRecord.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", vbInformation, "예 시 회 사 (주)")
            Exit Sub
        End If

        With sprList.Sheets(0)
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                MsgBox("저장할 데이터가 없습니다.!!", vbInformation, "예 시 회 사 (주)")
                Exit Sub
            End If
            '--> 08.02.01. function 수정
            Dim snjipQueryValues As New List(Of String)
            For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                saR = spreadToStructure(Row)
                If Trim(saR.Saup) = "" Then
                    Continue For
                End If
                snjipQueryValues.Add(getQuerySnJip_values(saR))
            Next
            ' The statement is sent only when at least one detail row was collected.
            If snjipQueryValues.Count > 0 Then
                Dim snjipQuery As String = getQuerySnJip_replace()
                snjipQuery &= Join(snjipQueryValues.ToArray, ",")
                My_EXECUTE(myCon, snjipQuery, WSREC.DBDir)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes snjip rows for the current filters after a confirmation. Unlike a search, it takes
    ''' one type code from the first two characters of the type text and uses "99" to mean all
    ''' types.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim sql As String = ""
        Dim Saup As String = "" : Dim Weibgu As String = "" : Dim Symd As String = "" : Dim Eymd As String = ""
        Dim Yuhyung As String = ""


        If Trim(CurrentUserRecord.aDelete) <> "1" Then
            Msg(CurrentUserRecord.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        '--> 03.01.01. 사업구분 초기화
        Saup = Trim(Microsoft.VisualBasic.Left(Public_Main.com_saup.Text, 2))

        '--> 03.01.02. 외래/입원 초기화
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            Weibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            Weibgu = "2"
        Else
            Weibgu = "9"
        End If

        '--> 03.01.03. 유형 초기화
        Yuhyung = Microsoft.VisualBasic.Left(Public_Main.com_Yuhyung.Text, 2)
        Select Case Trim(Yuhyung)
            ' Codes "04" to "09" are kept as they are, and anything else becomes "99".
            Case "04", "05", "06", "07", "08", "09"
            Case Else
                Yuhyung = "99"
        End Select

        '--> 03.01.04. 수납일자 초기화
        Symd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Eymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        ' The same yyyyMMdd string comparison as in mSearch.
        If Trim(Symd) > Trim(Eymd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", vbInformation, "예 시 회 사 (주)")
            Exit Sub
        End If

        If MsgBox("해당기간의 수납집계 데이터를 삭제하시겠습니까?", MsgBoxStyle.YesNo, "예 시 회 사 (주)") = Microsoft.VisualBasic.MsgBoxResult.No Then
            Exit Sub
        End If

        ' Rows with an empty snjip_chart are never deleted, matching the non-empty chart rule used
        ' when reading.
        sql = " DELETE FROM snjip "
        sql &= vbLf & " WHERE snjip_chart <> '' "
        If Trim(Saup) <> "00" Then sql &= vbLf & "  AND snjip_saup = '" & SqlText(Saup) & "' "
        If Trim(Weibgu) <> "9" Then sql &= vbLf & " AND snjip_weibgu = '" & Weibgu & "' "
        If Trim(Yuhyung) <> "99" Then sql &= vbLf & "  AND snjip_yuhyung = '" & Yuhyung & "' "
        sql &= vbLf & " AND snjip_ymd >= '" & Symd & "' "
        sql &= vbLf & " AND snjip_ymd <= '" & Eymd & "' "
        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Deletes snjip rows matching the filters that snSqlUnion applies, except the payment-kind
    ''' filter. snjipDataAdd calls it before inserting fresh rows.
    ''' </summary>
    Private Sub snjipDelete(Saup As String, Weibgu As String, yuList As List(Of String), Symd As String, Eymd As String)
        Dim sqlQuery As String = ""
        sqlQuery = " DELETE FROM snjip "
        sqlQuery &= vbLf & " WHERE snjip_chart <> '' "
        If Trim(Saup) <> "00" Then sqlQuery &= vbLf & "  AND snjip_saup = '" & SqlText(Saup) & "' "
        If Trim(Weibgu) <> "9" Then sqlQuery &= vbLf & " AND snjip_weibgu = '" & Weibgu & "' "
        If Not yuList Is Nothing Then
            If yuList.Count > 0 Then
                sqlQuery &= String.Format(" AND snjip_yuhyung IN ('{0}') ", Join(yuList.ToArray, "','"))
            End If
        End If
        sqlQuery &= vbLf & " AND snjip_ymd >= '" & Symd & "' "
        sqlQuery &= vbLf & " AND snjip_ymd <= '" & Eymd & "' "
        My_EXECUTE(myCon, sqlQuery, WSREC.DBDir)
    End Sub

End Class
End Namespace
