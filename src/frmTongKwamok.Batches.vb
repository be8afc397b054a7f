' Lists the claim batches matching the options chosen on the main screen and lets the user tick
' them in a grid. The structures hold per-subject money totals, the key of a claim classification,
' and the screen's selection conditions. ChasuList reads hospital-type, site, inpatient/outpatient
' and month range from Public_Main, plus the paper/disk choice on this form. It then builds a SQL
' query over chasulist and binds the rows to sprChasu with a checkbox first column. Clicking that
' column's header flips every row's checkbox through allChecked, and the header cell's Tag
' remembers which way the next click goes.
Option Strict Off
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports cspModCommon


Namespace lanraLio
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    '과목별 금액
    Private Structure kwaRecord
        ''' <summary>
        ''' All amounts are Double accumulators, unlike the Single amounts in Kwamok.
        ''' </summary>
        Dim Cnt As Double            '환자수
        Dim Ilsu As Double           '입원일수
        Dim drugMargin As Double    '의약품마진
        '/* 전체청구금액 */
        Dim sChong As Double         '합계
        Dim Chong As Double          '전체진료비
        Dim Chung As Double          '청구액
        '/* 본인부담금 */
        Dim Bon As Double            '본부부담금
        Dim Kikum As Double          '기금
        Dim Jiwon As Double          '지원금
        Dim Daebulkum As Double     '대불금
        Dim AChongKumak As Double   '추가청구금
        '/* 공단부담금 */
        Dim Gundang As Double        '공단부담금
        Dim Ildang As Double         '일당정액
        Dim ChongKumak As Double    '총금액
        '/* 심사 */
        Dim bChung As Double         '심사전
        Dim bhBonKumak As Double     '본부부담금
        Dim bChong As Double         '본인부담금
        Dim aChong As Double         '심사후
        '/* 지불 */
        Dim pchongKumak As Double   '공단부담금
        Dim pbonKumak As Double      '본부부담금 (지불)
        Dim pchungKumak As Double    '본인부담금
        Dim pbchungKumak As Double   '대불금


        ''' <summary>
        ''' Zeroes each field so an existing variable can be reused for a fresh total without
        ''' carrying over earlier sums.
        ''' </summary>
        Public Sub Initialize()
            Me.Cnt = 0
            Me.Ilsu = 0
            Me.drugMargin = 0
            Me.sChong = 0
            Me.Chong = 0
            Me.Chung = 0
            Me.Bon = 0
            Me.Kikum = 0
            Me.Jiwon = 0
            Me.Daebulkum = 0
            Me.AChongKumak = 0
            Me.Gundang = 0
            Me.Ildang = 0
            Me.ChongKumak = 0
            Me.bChung = 0
            Me.bhBonKumak = 0
            Me.bChong = 0
            Me.aChong = 0
            Me.pchongKumak = 0
            Me.pbonKumak = 0
            Me.pchungKumak = 0
            Me.pbchungKumak = 0
        End Sub
    End Structure

    'DB 구분 청구분류
    Private Structure dbGubunRecord
        Dim Saup As String    '사업장번호
        Dim Ym As String      '년월
        Dim Chasu As String   '차수
        Dim Weibgu As String  '외래/입원
        Dim Gubun As String   '구분
        Dim Yuhyung As String '유형

        ''' <summary>
        ''' Sets every key part to an empty string rather than leaving it Nothing, so later
        ''' concatenation and comparison see a definite value.
        ''' </summary>
        Public Sub Initialize()
            Me.Saup = ""
            Me.Ym = ""
            Me.Chasu = ""
            Me.Weibgu = ""
            Me.Gubun = ""
            Me.Yuhyung = ""
        End Sub
    End Structure

    '화면에서 선택한 조건
    Private Structure selectRecord
        Dim Hanbang As Boolean      '양외한방통합
        Dim Sde As String           '상대가치
        Dim Saup As String          '사업장번호
        Dim Weibgu As String        '외래,입원구분
        Dim Symd As String          '해당진료시작일
        Dim Eymd As String          '해당진료시작종료일
        Dim coronaIndex As String   '코로나 당일
        Dim dgR() As dbGubunRecord  '청구분류
        Public Sub Initialize()
            Me.Hanbang = False
            Me.Sde = ""
            Me.Saup = ""
            Me.Weibgu = ""
            Me.Symd = ""
            Me.Eymd = ""
            ' The default is the string "0", not an empty string, unlike the other fields.
            Me.coronaIndex = "0"
            ' Dropping the array and then ReDim Preserve to index 0 leaves a one-element array, so
            ' UBound on it returns 0 instead of failing on Nothing.
            Me.dgR = Nothing
            ReDim Preserve Me.dgR(0)
        End Sub
    End Structure


    ''' <summary>
    ''' Per-subject row of counts and amounts, filled only through the constructor.
    ''' </summary>
    Private Structure Kwamok
        Dim il As String
        Dim ibGubun As String
        Dim Yoohyung As String
        Dim Gunsoo As Integer
        Dim ilsoo As Integer
        Dim Yakje As Single
        Dim Sujinja As Single
        Dim Yoyang As Single
        Dim Chunggoo As Single
        Dim Bonin As Single
        Dim JangE As Single
        Dim Jiwon As Single
        Dim Sanghan As Single
        Dim HundredTwo As Single
        Dim Gundang As Single
        Dim ildang As Single
        Dim Jinryo As Single
        Dim BohoonChunggoo As Single
        Dim BohoonBonin As Single
        Dim BohoonBikeub As Single
        Dim BohoonHundredTwo As Single

        Sub New(Kwamok As String, ibGubun As String, Yoohyung As String, Gunsoo As Integer, ilsoo As Integer,
                Yakje As Single, Sujinja As Single, Yoyang As Single, Chunggoo As Single, Bonin As Single,
                JangE As Single, Jiwon As Single, Sanghan As Single, HundredTwo As Single,
                Gundang As Single, ildang As Single, Jinryo As Single, BohoonChunggoo As Single,
                BohoonBonin As Single, BohoonBikeub As Single, BohoonHundredTwo As Single)
            ' The constructor parameter named Kwamok is stored in the field il.
            Me.il = Kwamok
            Me.ibGubun = ibGubun
            Me.Yoohyung = Yoohyung
            Me.Gunsoo = Gunsoo
            Me.ilsoo = ilsoo
            Me.Yakje = Yakje
            Me.Sujinja = Sujinja
            Me.Yoyang = Yoyang
            Me.Chunggoo = Chunggoo
            Me.Bonin = Bonin
            Me.JangE = JangE
            Me.Jiwon = Jiwon
            Me.Sanghan = Sanghan
            Me.HundredTwo = HundredTwo
            Me.Gundang = Gundang
            Me.ildang = ildang
            Me.Jinryo = Jinryo
            Me.BohoonChunggoo = BohoonChunggoo
            Me.BohoonBonin = BohoonBonin
            Me.BohoonBikeub = BohoonBikeub
            Me.BohoonHundredTwo = BohoonHundredTwo
        End Sub
    End Structure
    ''' <summary>
    ''' Rebuilds the batch grid from the database each time it is called, using the current
    ''' main-screen and form options.
    ''' </summary>
    Sub ChasuList()
        Dim strSelect As String
        Dim rsRec As DataTable
        Dim hanbangGbn As String
        Dim hanbangTxt As String = ""
        Dim saupNo As String
        Dim weibgu As String
        Dim ilsi As String
        Dim ilsiYear As String
        Dim gubun As String
        Dim clhyung As String = ""

        Dim dgRec() As dbGubunRecord

        ' The Hanbang option becomes "1" or "0" and is matched against cl_yh.
        hanbangGbn = If(Me.Public_Main.opt_Hanbang.Checked, "1", "0")
        saupNo = Me.Public_Main.com_Saup.SelectedValue

        '외래입원 구분
        weibgu = If(Me.Public_Main.opt_Ib.Checked, "1",
                 If(Me.Public_Main.opt_We.Checked, "2", "9"))

        ' Taking the first six characters of the yyyyMMdd text keeps year and month. Because both
        ' sides are fixed-width digit strings, the string comparisons with cl_ym order them like
        ' numbers.
        ilsi = Mid(Format(Me.Public_Main.dt_Symd.Value, "yyyyMMdd"), 1, 6)
        ilsiYear = Mid(Format(Me.Public_Main.dt_Eymd.Value, "yyyyMMdd"), 1, 6)


        ' Paper gives "s" and disk gives "d". Anything else falls back to "e", and the result is
        ' matched against cl_sde.
        gubun = If(Me.opt_Paper.Checked, "s",
                    If(Me.opt_Disk.Checked, "d", "e"))

        '청구분류 선택
        dgRec = dbGubunSeekFromCombo(hanbangTxt, clhyung)

        ' The grid is emptied before querying, so an empty result or a failed query leaves no
        ' stale batches on screen.
        With Me.sprChasu.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        ' The constant 0 in column c becomes the unticked checkbox value once column 0 is given a
        ' checkbox cell type below.
        strSelect = " SELECT 0 AS c, cl_ym, "
        strSelect &= vbCrLf & " CASE WHEN cl_weibgu ='1' THEN '입원' "
        strSelect &= vbCrLf & "	   ELSE '외래' "
        strSelect &= vbCrLf & " END AS weibgu, "
        strSelect &= vbCrLf & " cl_chasu, "
        strSelect &= vbCrLf & " CASE WHEN cl_gubun = 'b' THEN CONCAT(cl_gubun,' 의과') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'i' THEN CONCAT(cl_gubun,' 일반') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'j' THEN CONCAT(cl_gubun,' 자동차보험') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'k' THEN CONCAT(cl_gubun,' 자보(장기요양)') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 's' THEN CONCAT(cl_gubun,' 산재보험') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'f' THEN CONCAT(cl_gubun,' 산재후유증상') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'h' THEN CONCAT(cl_gubun,' 보험100%') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'n' THEN CONCAT(cl_gubun,' 정신과정액') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'd' THEN CONCAT(cl_gubun,' DRG') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'p' THEN CONCAT(cl_gubun,' 보훈정신과정액') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'l' THEN CONCAT(cl_gubun,' 장기요양') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'm' THEN CONCAT(cl_gubun,' 보훈무자격') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'o' THEN CONCAT(cl_gubun,' DRG(보훈)') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'c' THEN CONCAT(cl_gubun,' 외국인/노숙자') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'w' THEN CONCAT(cl_gubun,' 호스피스') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 't' THEN CONCAT(cl_gubun,' 혈액투석정액') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'x' THEN CONCAT(cl_gubun,' 가정형호스피스') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'q' THEN CONCAT(cl_gubun,' 한방첩약시범사업') "
        strSelect &= vbCrLf & "	   WHEN cl_gubun = 'u' THEN CONCAT(cl_gubun,' 보훈(장기)') "
        strSelect &= vbCrLf & " END AS gubun, "
        strSelect &= vbCrLf & " CASE WHEN cl_yuhyung = '04' THEN  CONCAT(cl_yuhyung, ' 건강보험') "
        strSelect &= vbCrLf & "	   WHEN cl_yuhyung = '05' THEN CONCAT(cl_yuhyung,' 의료급여') "
        strSelect &= vbCrLf & "	   WHEN cl_yuhyung = '06' THEN CONCAT(cl_yuhyung,' 일반') "
        strSelect &= vbCrLf & "	   WHEN cl_yuhyung = '07' THEN CONCAT(cl_yuhyung,' 자보') "
        strSelect &= vbCrLf & "	   WHEN cl_yuhyung = '08' THEN CONCAT(cl_yuhyung,' 산재') "
        strSelect &= vbCrLf & "	   WHEN cl_yuhyung = '09' THEN CONCAT(cl_yuhyung,' 보험100%') "
        strSelect &= vbCrLf & " END AS yuhyung, "
        strSelect &= vbCrLf & " CASE WHEN cl_week = '0' THEN '월단위' "
        strSelect &= vbCrLf & "	   WHEN cl_week = '1' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   WHEN cl_week = '2' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   WHEN cl_week = '3' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   WHEN cl_week = '4' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   WHEN cl_week = '5' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   WHEN cl_week = '6' THEN CONCAT(cl_week ,'주차') "
        strSelect &= vbCrLf & "	   ELSE '월통합' "
        strSelect &= vbCrLf & " END AS week, "

        ' Code '2' splits on cl_etc3: with '1' it reads 추가청구, otherwise 누락청구, the same label that
        ' code '4' gets. Any unlisted code shows 원청구.
        strSelect &= vbCrLf & " CASE WHEN cl_chunggu = '1' THEN '보완청구' "
        strSelect &= vbCrLf & "	   WHEN cl_chunggu = '2' AND cl_etc3 = '1' THEN '추가청구' "
        strSelect &= vbCrLf & "	   WHEN cl_chunggu = '2' AND cl_etc3 <> '1' THEN '누락청구' "
        strSelect &= vbCrLf & "	   WHEN cl_chunggu = '3' THEN '분리청구' "
        strSelect &= vbCrLf & "	   WHEN cl_chunggu = '4' THEN '누락청구' "
        strSelect &= vbCrLf & "	   ELSE '원청구'"
        strSelect &= vbCrLf & " END AS chunggu, "
        ' The raw codes are selected after the display labels, so the grid keeps the keys
        ' alongside the readable text.
        strSelect &= vbCrLf & " cl_sde, cl_gubun, cl_saup,  cl_yuhyung, cl_weibgu "
        strSelect &= vbCrLf & " FROM chasulist"
        strSelect &= vbCrLf & " WHERE cl_yh = '" & hanbangGbn & "' "
        strSelect &= vbCrLf & " AND cl_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(saupNo) & "' "
        strSelect &= vbCrLf & " AND cl_sde = '" & gubun & "' "
        strSelect &= vbCrLf & " AND cl_ym >= '" & ilsi & "' "
        strSelect &= vbCrLf & " AND cl_ym <= '" & ilsiYear & "' "
        ' Trim guards against padding around the code. Only a real '1' or '2' restricts cl_weibgu.
        If Trim(weibgu) <> "9" Then strSelect &= vbCrLf & " AND cl_weibgu = '" & weibgu & "' "
        ' The IN lists are added only when the classification array has at least two elements.
        ' hanbangTxt and clhyung start empty, and the query relies on dbGubunSeekFromCombo having
        ' filled them.
        If UBound(dgRec) > 0 Then
            strSelect &= vbCrLf & " AND cl_gubun IN (" & hanbangTxt & ") "
            strSelect &= vbCrLf & " AND cl_yuhyung IN (" & clhyung & ") "
        End If
        ' Rows with cl_dc equal to '1' are always left out.
        strSelect &= vbCrLf & " AND cl_dc <> '1' "
        ' Sorting by month, then inpatient/outpatient, classification, batch number, type and week
        ' groups each month's batches together in the grid.
        strSelect &= vbCrLf & " ORDER BY cl_ym, cl_weibgu, cl_gubun ASC,  cl_chasu ASC, cl_yuhyung ASC, cl_week ASC "

        Try
            rsRec = modCommon.My_SELECT(myCon, strSelect, WSREC.DBDir)

            If rsRec.Rows.Count > 0 Then

                ' The cell type is set after binding. Setting DataSource replaces the sheet's
                ' columns, so column 0 only shows as a checkbox if it is assigned afterwards.
                sprChasu.Sheets(0).DataSource = rsRec
                With sprChasu.Sheets(0)
                    Dim chk As New CheckBoxCellType
                    .Columns(0).CellType = chk
                End With
            End If

            rsRec.Dispose()
            rsRec = Nothing

        Catch ex As Exception
            ' Any failure in querying or binding is shown as a warning, and the grid stays empty
            ' from the clear above.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Handles clicks on the column header only. Clicks on data cells leave at once.
    ''' </summary>
    Private Sub sprChasu_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChasu.CellClick

        If e.ColumnHeader = False Then Exit Sub

        With Me.sprChasu.ActiveSheet

            Select Case e.Column

                Case 0
                    Dim lbAllChk As Boolean
                    With .ColumnHeader.Cells(e.Row, 0)
                        ' A Tag of "C" in any letter case means the last header click checked
                        ' everything, so this click unchecks. An empty Tag, as on the first click,
                        ' means check. For example, the first click sets every row True and stores
                        ' "C", and the second sets them False and clears the Tag.
                        lbAllChk = If(UCase(.Tag) = "C", False, True)
                    End With

                    allChecked(lbAllChk)
                    ' The Tag is written after the rows change, so it records the state the rows
                    ' now hold.
                    .ColumnHeader.Cells(e.Row, 0).Tag = If(lbAllChk, "C", "")

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the same Boolean into column 0 of every row up to the last one holding data.
    ''' </summary>
    Private Sub allChecked(ByVal nChecked As Boolean)
        With Me.sprChasu.ActiveSheet

            Dim i As Integer
            ' The loop bound comes from the last row with data rather than RowCount, so trailing
            ' empty rows are not touched.
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                .Cells(i, 0).Value = nChecked
            Next

        End With
    End Sub


    ''' <summary>
    ''' Sets the checkbox of one row only, leaving the header Tag unchanged.
    ''' </summary>
    Private Sub oneChecked(ByVal Row As Integer, ByVal nChecked As Boolean)
        With Me.sprChasu.ActiveSheet
            .Cells(Row, 0).Value = nChecked
        End With
    End Sub

End Class
End Namespace
