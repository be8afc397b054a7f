' Builds a home-nursing statistics view for one business and date range. mSearch rebuilds a MySQL
' work table and fills it with one row per qualifying visit from the monthly jr tables. It then
' adds, or counts again, visits found through their jy order lines. Each row carries the visit's
' receipt totals from the yearly sn table and, when chkCalculate is checked, fee amounts worked
' out again from the order lines. Sheet 1 of sprList lists the rows with day and grand totals, and
' sheet 0 shows daily sums followed by a nurse-by-date count grid. mPrint prints a copy of
' whichever sheet is active.
Imports cspCalculateStructure.StructureCommon
Imports cspModCommon
Imports cspControls.commonControl
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModComSpread.modComSpread
Imports cspModels
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors

Namespace lanraLio
Public Class frmStatHomeNursing

    ''' <summary>
    ''' The owning form. mSearch reads the business from its com_saup and the range from dt_sYmd and
    ''' dt_eYmd, and mPrint also reads dt_pYmd, so it must be set before either runs.
    ''' </summary>
    Public Public_Main As frmStatMain
    ''' <summary>
    ''' Name of the work table, built once per form instance with COMNAME appended. tmpTableCreate
    ''' drops and recreates it, and every work-table query in this form uses it. snCheck declares
    ''' its own local tmpTable, naming the sn table, which hides this field inside that function.
    ''' </summary>
    Private tmpTable As String = "stathomenursing" & COMNAME

    ''' <summary>
    ''' One row of the work table: visit keys and patient data from jr, receipt totals from sn, and
    ''' the recalculated c* amounts. The same structure also serves as an accumulator for day and
    ''' grand totals in listDisplay and statDisplay, where only Count and the amounts are added.
    ''' </summary>
    Private Structure homeNursingRecord
        Dim Auto As Double
        Dim jrAuto As Double
        Dim Saup As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim Ymd As String
        Dim Chojae As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Suname As String
        Dim Sex As String
        Dim Age As String
        Dim yuhyungName As String
        Dim jinchalName As String
        Dim doctorName As String
        Dim chojaeName As String
        ''' <summary>
        ''' Slots 0 to 9 map to hn_nursename1..10, and slot 10 from Initialize is never stored.
        ''' Nothing in this form fills names here, so the columns are written empty; the names shown
        ''' in the nurse grid come from nlSetting.
        ''' </summary>
        Dim nurseName() As String
        ''' <summary>
        ''' Replaced in jrTableRead by the split of jr_etc19 and padded back to 11 slots. Slot 3 is
        ''' also overwritten from jy_etc10 for order lines whose jy_etc9 is 6, and that slot is what
        ''' hmTableUpdate writes to hn_nurselicense4.
        ''' </summary>
        Dim nurseLicense() As String
        Dim chongKumak As Double
        Dim chungKumak As Double
        Dim bonKumak As Double
        Dim bigupKumak As Double
        Dim allKumak As Double
        Dim jangKumak As Double
        Dim jiwonKumak As Double
        Dim Snymd As String
        Dim cashKumak As Double
        Dim cashYongKumak As Double
        Dim cardKumak As Double
        Dim acctKumak As Double
        Dim dcKumak As Double
        Dim misuKumak As Double
        Dim misuSunapKumak As Double
        Dim restKumak As Double
        ''' <summary>
        ''' Number of visits behind the row: 1 from jrTableRead, raised by hmTableUpdate for each
        ''' further jy match, and summed by structurePlus and by the stat query.
        ''' </summary>
        Dim Count As Integer
        ''' <summary>
        ''' The c* amounts are the recalculated counterparts of the receipt amounts above; they stay
        ''' 0 unless chkCalculate was checked while the table was filled.
        ''' </summary>
        Dim cchongKumak As Double
        Dim cchungKumak As Double
        Dim cbonKumak As Double
        Dim cbigupKumak As Double
        Dim callKumak As Double
        Dim cjangKumak As Double
        Dim cjiwonKumak As Double
        ''' <summary>
        ''' Copied from jr_etc27. A value of "1" lets chkPatient select the visit in jrSqlMaking and
        ''' colours the patient cells in spreadInsertList; the "0" from Initialize matches the
        ''' column default.
        ''' </summary>
        Dim patientIndex As String
        ''' <summary>
        ''' Must be called before a record is used, because the nurse arrays are Nothing in a
        ''' default structure and tmpTableInsert and hnReadFromDR index them. Every string is set to
        ''' "" so each NOT NULL column gets a value.
        ''' </summary>
        Public Sub Initialize()
            Auto = 0
            jrAuto = 0
            Saup = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""
            Chojae = ""
            Jongbl = ""
            Gongsang = ""
            Suname = ""
            Sex = ""
            Age = ""
            yuhyungName = ""
            jinchalName = ""
            doctorName = ""
            chojaeName = ""
            ReDim nurseName(10)
            ReDim nurseLicense(10)
            chongKumak = 0
            chungKumak = 0
            bonKumak = 0
            bigupKumak = 0
            allKumak = 0
            jangKumak = 0
            jiwonKumak = 0
            Snymd = ""
            cashKumak = 0
            cashYongKumak = 0
            cardKumak = 0
            acctKumak = 0
            dcKumak = 0
            misuKumak = 0
            misuSunapKumak = 0
            restKumak = 0
            Count = 0
            cchongKumak = 0
            cchungKumak = 0
            cbonKumak = 0
            cbigupKumak = 0
            callKumak = 0
            cjangKumak = 0
            cjiwonKumak = 0
            patientIndex = "0"
            Dim I As Integer
            For I = 0 To 10
                nurseName(I) = ""
                nurseLicense(I) = ""
            Next I
        End Sub
    End Structure

    ''' <summary>
    ''' Maps a visit date to its row in the nurse grid; spreadSetting fills Row and rowSeek reads
    ''' it. Slot 0 of these arrays is left unused and every search starts at 1.
    ''' </summary>
    Private Structure nurseDateRecord
        Dim Ymd As String
        Dim Row As Integer
        Public Sub Initialize()
            Ymd = ""
            Row = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Maps a nurse licence to its grid column and to the name shown in the header; spreadSetting
    ''' sets Col and colSeek reads it.
    ''' </summary>
    Private Structure nurseListRecord
        Dim nurseLicense As String
        Dim nurseName As String
        Dim Col As Integer
        Public Sub Initialize()
            nurseLicense = ""
            nurseName = ""
            Col = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Number of licence entries for one licence on one date.
    ''' </summary>
    Private Structure nurseDateCountRecord
        Dim Ymd As String
        Dim Count As Integer
        Public Sub Initialize()
            Ymd = ""
            Count = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Per-licence tally with a per-date breakdown in ndcR, whose slot 0 is an unused placeholder
    ''' created by Initialize; the grid reads only the per-date counts.
    ''' </summary>
    Private Structure nurseLicenseCountRecord
        Dim nurseLicense As String
        Dim Count As Integer
        Dim ndcR() As nurseDateCountRecord
        Public Sub Initialize()
            nurseLicense = ""
            Count = 0
            ReDim ndcR(0)
        End Sub
    End Structure
    ''' <summary>
    ''' Entry point for a search. The work table is rebuilt, then filled, then only the active sheet
    ''' is drawn from it, so the other sheet keeps whatever it showed before.
    ''' </summary>
    Public Sub mSearch()
        Dim saup As String = Public_Main.com_saup.SelectedValue
        ' Val of the selected value must be at least 1; an empty or non-numeric selection gives 0
        ' and stops the search.
        If Val(saup) < 1 Then
            Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Both bounds are yyyyMMdd strings, so the string comparison below orders them the same
        ' way as the dates, and the SQL also compares jr_ymd against them as text.
        Dim sYmd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        If Trim(sYmd) > Trim(eYmd) Then
            Msg("시작일자가 종료일자 보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        tmpTableCreate()
        ' When no visit matches, neither display method runs and the active sheet stays as
        ' tmpDataAdd cleared it.
        If tmpDataAdd(saup, sYmd, eYmd) = False Then
            Exit Sub
        End If

        ' Sheet 1 is the per-visit list and sheet 0 the daily summary; any other index draws
        ' nothing.
        Select Case sprList.ActiveSheetIndex
            Case 1
                listDisplay()
            Case 0
                statDisplay()
        End Select

    End Sub
    ''' <summary>
    ''' Drops and recreates the work table so each search starts empty. On Error Resume Next lets
    ''' the DROP fail when the table does not exist yet and carries on to the CREATE; errors from
    ''' the CREATE are passed over the same way.
    ''' </summary>
    Private Sub tmpTableCreate()
        On Error Resume Next
        Dim strSql As String = ""
        strSql = strSql & vbCrLf & " DROP TABLE " & tmpTable
        My_EXECUTE(myCon, strSql, "test")
        strSql = ""
        strSql = strSql & vbCrLf & " CREATE TABLE " & tmpTable & "( "
        ' hn_auto is the only unique key. tmpTableInsert passes NULL for it, so every insert gets
        ' a new number, and getHnAuto looks rows up by hn_jrauto, hn_chart and hn_ymd instead.
        strSql = strSql & vbCrLf & "hn_auto DOUBLE NOT NULL AUTO_INCREMENT,"
        strSql = strSql & vbCrLf & "hn_jrauto DOUBLE NOT NULL,"
        strSql = strSql & vbCrLf & "hn_saup VARCHAR(2) NOT NULL,"
        strSql = strSql & vbCrLf & "hn_chart VARCHAR(8) NOT NULL,"
        strSql = strSql & vbCrLf & "hn_yuhyung VARCHAR(2) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_jinchal VARCHAR(2) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_ymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_chojae VARCHAR(1) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_jongbl VARCHAR(1) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_gongsang VARCHAR(1) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_suname VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_sex VARCHAR(1) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_age VARCHAR(3) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_yuhyungname VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_jinchalname VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_doctorname VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_chojaename VARCHAR(50) NOT NULL, "
        ' The ten name and ten licence columns hold slots 0 to 9 of the record's arrays.
        strSql = strSql & vbCrLf & "hn_nursename1 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename2 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename3 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename4 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename5 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename6 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename7 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename8 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename9 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nursename10 VARCHAR(50) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense1 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense2 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense3 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense4 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense5 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense6 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense7 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense8 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense9 VARCHAR(10) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_nurselicense10 VARCHAR(10) NOT NULL, "

        strSql = strSql & vbCrLf & "hn_count INTEGER NOT NULL, "
        strSql = strSql & vbCrLf & "hn_chongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_chungkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_bonkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_bigupkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_allkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_jangkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_jiwonkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_snymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cashkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cashyongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cardkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_acctkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_dckumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_misukumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_misusunapkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_restkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cchongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cchungkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cbonkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cbigupkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_callkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cjangkumak DOUBLE NOT NULL, "
        strSql = strSql & vbCrLf & "hn_cjiwonkumak DOUBLE NOT NULL, "


        ' One character wide; only the value "1" is tested elsewhere in this form.
        strSql = strSql & vbCrLf & "hn_patientindex VARCHAR(1) NOT NULL DEFAULT '0', "


        strSql = strSql & vbCrLf & "PRIMARY KEY ( hn_auto ), "
        ' The secondary index covers the visit keys but is not unique, so it does not prevent two
        ' rows for the same visit.
        strSql = strSql & vbCrLf & "INDEX hnindex ( hn_saup, hn_chart, hn_yuhyung, hn_jinchal, hn_ymd )) "
        ' The table uses the MariaDB Aria engine without transactions, so each write stands on its
        ' own.
        strSql = strSql & vbCrLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        My_EXECUTE(myCon, strSql, "test")


        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Turns the visit type codes into the category label that homeNursingCalcuate matches by exact
    ''' text, so renaming a label here changes which rate applies. For type 04 the label comes from
    ''' Gongsang and for 05 from Jongbl; codes 07, 08 and 09 ignore both, and any other type is 일반.
    ''' The codes are upper-cased first, so a lower-case c also gives 차상위1종.
    ''' </summary>
    Private Function categoryNameSeek(ByVal Yuhyung As String, ByVal Jongbl As String, ByVal Gongsang As String) As String
        Select Case Trim(Yuhyung)
            Case "04"
                Select Case UCase(Gongsang)
                    Case "1"
                        Return "공상"
                    Case "4"
                        Return "보훈수급권자"
                    Case "7"
                        Return "보훈무자격자"
                    Case "C"
                        Return "차상위1종"
                    Case "E"
                        Return "차상위2종"
                    Case "F"
                        Return "차상위2종장애인"
                    Case "G"
                        Return "긴급복지의료지원대상자"
                    Case "H"
                        Return "희귀난치성질환지원대상자"
                    Case Else
                        Return "건강보험"
                End Select
            Case "05"
                Select Case UCase(Jongbl)
                    Case "1"
                        Return "의료급여 1종"
                    Case "2"
                        Return "의료급여 2종"
                    Case "4"
                        Return "의료급여 행려"
                    Case "7"
                        Return "의료급여 2종장애"
                    Case "9"
                        Return "의료급여 외국인/노숙자"
                    Case Else
                        Return "의료급여"
                End Select
            Case "07"
                Return "자동차보험"
            Case "08"
                Return "산재보험"
            Case "09"
                Return "보험100%"
            Case Else
                Return "일반"
        End Select
    End Function
    ''' <summary>
    ''' 재계산: works the visit's fees out again from its own order lines (the jy table of its month,
    ''' cancelled lines left out) into the c* amounts of hnR, which is passed ByRef. spreadInsertList
    ''' shows them beside the receipt's and marks the ones that differ. By jy_gu, 5 and 6 (deleted)
    ''' and 9 (free) are not charged, 2 and 8 are non-covered and 3 and 7 are 100/100, both paid by
    ''' the patient; every other line is covered. The patient's share of the covered amount is the
    ''' category's rate (categoryNameSeek), cut below 10 won; 장애인기금 or 지원금 pays it instead for
    ''' the categories that they support, and the rest is claimed. 본인부담금 is all the patient pays,
    ''' as restKumak in snCheck reads it, so the total is the claim plus 본인부담금, 장애인기금 and
    ''' 지원금. For example, a 건강보험 visit with 60,000 covered and 5,000 non-covered gives a total of
    ''' 65,000, a claim of 48,000 and 본인부담금 17,000.
    ''' </summary>
    Private Sub homeNursingCalcuate(ByRef hnR As homeNursingRecord)
        Dim dR As New DataTable
        Dim categoryName As String
        Dim coverKumak As Double = 0
        Dim bonRate As Double
        Dim shareKumak As Double

        ' The lines are in the visit database of the business, as in tmpDataAdd.
        Using cmd As New MySqlCommand(" SELECT jy_gu, jy_kumak FROM `" & WSREC.JinryoDir & hnR.Saup & "`.jy" & Strings.Left(hnR.Ymd, 6) & vbCrLf &
                                      "                WHERE jy_jrauto = @jrAuto " & vbCrLf &
                                      "                AND jy_chart = @chart " & vbCrLf &
                                      "                AND jy_dc <> '1' ", myCon)
            ' The visit keys are bound as parameters, while the database and month table names are
            ' joined into the text from Saup and the first six characters of Ymd.
            cmd.Parameters.AddWithValue("@jrAuto", hnR.jrAuto)
            cmd.Parameters.AddWithValue("@chart", hnR.Chart)
            Using dA As New MySqlDataAdapter(cmd)
                dA.Fill(dR)
            End Using
        End Using

        ' The c* amounts are still 0 from Initialize in jrTableRead.
        For Each jyR As DataRow In dR.Rows
            ' jy_gu is trimmed and upper-cased, and an empty code falls to Case Else, so such a
            ' line counts as covered.
            Select Case UCase(Trim(jyR!jy_gu & ""))
                ' Codes 5, 6 and 9 add nothing to any amount, so they are also left out of the
                ' total.
                Case "5", "6", "9"
                Case "2", "8"
                    hnR.cbigupKumak += jyR!jy_kumak
                Case "3", "7"
                    hnR.callKumak += jyR!jy_kumak
                Case Else
                    coverKumak += jyR!jy_kumak
            End Select
        Next
        dR.Dispose()
        dR = Nothing

        ' categoryName decides both the rate and, further down, which payer takes the share.
        categoryName = categoryNameSeek(hnR.Yuhyung, hnR.Jongbl, hnR.Gongsang)
        ' The patient's share of the covered amount, in per cent.
        Select Case categoryName
            Case "건강보험", "보훈무자격자", "긴급복지의료지원대상자", "희귀난치성질환지원대상자"
                bonRate = 20
            Case "차상위2종", "차상위2종장애인"
                bonRate = 14
            Case "의료급여 2종", "의료급여 2종장애"
                bonRate = 15
            Case "보험100%", "일반"
                bonRate = 100
            Case Else
                ' 공상, 보훈수급권자, 차상위1종, the other 의료급여 kinds, 자동차보험 and 산재보험.
                bonRate = 0
        End Select
        ' Fix cuts the share below 10 won. For example, 20% of 12,345 is 2,469, which becomes 2,460.
        shareKumak = Fix(coverKumak * bonRate / 100 / 10) * 10

        hnR.cchongKumak = coverKumak + hnR.cbigupKumak + hnR.callKumak
        ' The claim is the covered amount less the cut share, so the part cut below 10 won stays
        ' in the claim: 12,345 covered at 20% gives a share of 2,460 and a claim of 9,885.
        hnR.cchungKumak = coverKumak - shareKumak
        ' For the 장애인기금 and 지원금 categories, cbonKumak gets no covered share, only the non-covered
        ' and 100/100 amounts added next.
        Select Case categoryName
            Case "차상위2종장애인", "의료급여 2종장애"
                hnR.cjangKumak = shareKumak
            Case "긴급복지의료지원대상자", "희귀난치성질환지원대상자"
                hnR.cjiwonKumak = shareKumak
            Case Else
                hnR.cbonKumak = shareKumak
        End Select
        ' For 차상위2종장애인 with 10,000 covered and 3,000 non-covered, cjangKumak is 1,400, cchungKumak
        ' 8,600 and cbonKumak 3,000.
        hnR.cbonKumak += hnR.cbigupKumak + hnR.callKumak

    End Sub
    ''' <summary>
    ''' Adds the visit's receipts from the yearly sn table, named from the first four characters of
    ''' Ymd, into hnR, which is passed ByRef and still holds zeros from Initialize. Returns False
    ''' and leaves hnR untouched when no receipt matches; jrTableRead ignores the result, so such a
    ''' visit keeps zero amounts and an empty Snymd.
    ''' </summary>
    Private Function snCheck(ByRef hnR As homeNursingRecord) As Boolean
        Dim tmpTable As String
        Dim sql As String
        Dim dR As DataTable
        Dim snAuto As Double
        Dim snymd As String

        tmpTable = "sn" & Strings.Left(hnR.Ymd, 4)

        ' A receipt belongs to the visit when business, chart, type, jinchal and visit date all
        ' match. sn_sunapgu is compared as text, so only codes that sort below '5' are taken.
        sql = " SELECT * FROM " & tmpTable & vbCrLf &
                "                WHERE sn_saup = '" & hnR.Saup & "' " & vbCrLf &
                "                AND sn_weibgu = '2' " & vbCrLf &
                "                AND sn_chart = '" & hnR.Chart & "' " & vbCrLf &
                "                AND sn_yuhyung = '" & hnR.Yuhyung & "' " & vbCrLf &
                "                AND sn_jinchal = '" & hnR.Jinchal & "' " & vbCrLf &
                "                AND sn_jymd = '" & hnR.Ymd & "' " & vbCrLf &
                "                AND sn_sunapgu < '5' "

        dR = My_SELECT(myCon, sql, WSREC.DBDir)
        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Return False
        End If
        For Each snR As DataRow In dR.Rows
            ' snAuto and snymd carry this receipt's key and date to misuSunapCalculate.
            snAuto = snR!sn_auto
            snymd = Trim(snR!sn_ymd & "")
            ' Only receipts whose sn_etc6 is "0" add to the fee amounts, while every matched
            ' receipt adds its payments, discount and unpaid amount.
            If Trim(snR!sn_etc6 & "") = "0" Then
                hnR.chongKumak += snR!sn_chongkumak
                hnR.chungKumak += snR!sn_chungkumak
                hnR.bonKumak += snR!sn_boninkumak
                hnR.bigupKumak += snR!sn_bigupkumak
                hnR.allKumak += snR!sn_all100
                hnR.jangKumak += snR!sn_jangkumak
                ' sn_etc1 is read through Val, so an empty or non-numeric value adds 0.
                hnR.jiwonKumak += Val(snR!sn_etc1)
            End If
            ' With several receipts, Snymd ends up as the date of the last one returned.
            hnR.Snymd = Trim(snR!sn_ymd & "")
            hnR.cashKumak += snR!sn_cash
            hnR.cashYongKumak += snR!sn_cashyongkumak
            hnR.cardKumak += snR!sn_card
            ' A cash amount is also counted as an account deposit when sn_tongyn is Y in either
            ' case, so acctKumak is part of cashKumak rather than added to it.
            hnR.acctKumak += If(UCase(snR!sn_tongyn & "") = "Y", snR!sn_cash, 0)
            hnR.dcKumak += snR!sn_dckumak
            hnR.misuKumak += snR!sn_misukumak

            ' misuKumak is the running total, so once any receipt so far had an unpaid amount, the
            ' later-payment lookup runs for this receipt and every following one.
            If hnR.misuKumak > 0 Then
                hnR.misuSunapKumak += misuSunapCalculate(hnR.Saup, "2", snAuto, hnR.Chart, snymd)
            End If
            ' misuKumak cancels out, leaving bonKumak minus cash, cash-receipt, card, discount and
            ' later-paid amounts: 30,000 owed, 20,000 paid in cash and 10,000 left unpaid with
            ' 4,000 of it paid later gives 6,000. It is recomputed from the running totals on each
            ' pass, so the last pass holds the result.
            hnR.restKumak = hnR.bonKumak - hnR.cashKumak - hnR.cashYongKumak - hnR.cardKumak - hnR.dcKumak - hnR.misuKumak + (hnR.misuKumak - hnR.misuSunapKumak)

        Next

        dR.Dispose()
        dR = Nothing

        Return True

    End Function
    ''' <summary>
    ''' Sums cash, card and cash-receipt payments recorded in misu against one receipt (ms_prevauto
    ''' equal to its sn_auto) for the given chart and Weibgu and dated Msymd. snCheck passes the
    ''' receipt's own date, so only such payments made on that date are counted. IFNULL turns an
    ''' empty match into 0, and an empty result table also gives 0.
    ''' </summary>
    Private Function misuSunapCalculate(ByVal Saup As String, ByVal Weibgu As String, ByVal snAuto As Double, ByVal Chart As String, ByVal Msymd As String) As Double
        Dim sql As String
        Dim dR As DataTable

        sql = " SELECT IFNULL(SUM(ms_cash + ms_card + ms_cashyong ), 0) AS snkumak FROM misu " & vbCrLf &
                "                WHERE ms_saup = '" & Saup & "' " & vbCrLf &
                "                AND ms_weibgu = '" & Weibgu & "'" & vbCrLf &
                "                AND ms_chart = '" & Chart & "'" & vbCrLf &
                "                AND ms_prevauto = " & snAuto & " " & vbCrLf &
                "                AND ms_ymd = '" & Msymd & "' "

        dR = My_SELECT(myCon, sql, WSREC.DBDir)
        If dR.Rows.Count < 1 Then
            misuSunapCalculate = 0
        Else
            ' The total is read from the first row under the alias snkumak.
            misuSunapCalculate = dR.Rows(0).Item("snkumak")
        End If


        dR.Dispose()
        dR = Nothing


    End Function
    ''' <summary>
    ''' Turns one jr row into a record. Keys and patient data are trimmed copies, labels come from
    ''' the modCommon and modTong lookups, licences come from jr_etc19, and amounts come from
    ''' snCheck and, when chkCalculate is checked, homeNursingCalcuate. getHomeNurseFromJy and
    ''' tmpDataAdd both use it, so a row from either query needs every jr_ column read here.
    ''' </summary>
    Private Function jrTableRead(ByVal dR As DataRow) As homeNursingRecord
        Dim hnR As homeNursingRecord

        hnR.Initialize()
        hnR.jrAuto = dR!jr_auto
        hnR.Saup = Trim(dR!jr_saup & "")
        hnR.Chart = Trim(dR!jr_chart & "")
        hnR.Yuhyung = Trim(dR!jr_yuhyung & "")
        hnR.Jinchal = Trim(dR!jr_jinchal & "")
        hnR.Ymd = Trim(dR!jr_ymd & "")
        hnR.Chojae = Trim(dR!jr_chojae & "")
        hnR.Jongbl = Trim(dR!jr_jongbl & "")
        hnR.Gongsang = Trim(dR!jr_gongsang & "")
        hnR.Suname = Trim(dR!jr_suname & "")
        hnR.Sex = Trim(dR!jr_sex & "")
        hnR.Age = Trim(dR!jr_age & "")

        hnR.yuhyungName = modCommon.yuhyungCategorySeek(hnR.Yuhyung, hnR.Jongbl, hnR.Gongsang, Trim(dR!jr_saupkiho & ""))
        hnR.jinchalName = modCommon.jinchalMyungSeek2(hnR.Jinchal, hnR.Ymd, hnR.doctorName, "", "", "")
        hnR.chojaeName = modTong.chojaeNameSeek(hnR.Chojae, hnR.Ymd)


        hnR.patientIndex = Trim(dR!jr_etc27 & "")


        ' Every visit starts at one; hmTableUpdate adds one each time another jy match finds the
        ' row.
        hnR.Count = 1

        ' Only the text before the first tab is used, without its first character, and it is split
        ' on "/": a first piece "x111/222" puts "111" in slot 0 and "222" in slot 1. An empty
        ' jr_etc19 leaves a single empty slot.
        Dim tmpNurse() As String = Split(Trim(dR!jr_etc19 & ""), vbTab)
        hnR.nurseLicense = Split(Mid(tmpNurse(0), 2), "/")
        ' Split returns only as many slots as there are pieces, so the array is padded back to
        ' 0..10 for the fixed slot reads in tmpTableInsert and getHomeNurseFromJy; pieces beyond
        ' the eleventh are dropped.
        ReDim Preserve hnR.nurseLicense(10)


        ' snCheck and homeNursingCalcuate fill separate fields (receipt amounts versus c*
        ' amounts), so their order does not change either result.
        snCheck(hnR)

        If chkCalculate.Checked = True Then
            homeNursingCalcuate(hnR)
        End If

        Return hnR
    End Function
    ''' <summary>
    ''' Finds an existing work-table row for the same visit by jr_auto, chart and visit date;
    ''' getHomeNurseFromJy treats a value above 0 as a match. A visit already added by tmpDataAdd
    ''' carries the same keys, so it is found here.
    ''' </summary>
    Private Function getHnAuto(ByVal hnR As homeNursingRecord) As Double
        Dim sql As String

        sql = String.Format("
      SELECT hn_auto FROM {0}
      WHERE hn_jrauto = @jrAuto
      AND hn_chart = @chart
      AND hn_ymd = @ymd ", tmpTable)

        Return modCommon.DpQuerySingle(Of Double)(myCon, sql, New With {.jrAuto = hnR.jrAuto, .chart = hnR.Chart, .ymd = hnR.Ymd}, "test")
    End Function
    ''' <summary>
    ''' Builds one UNION ALL query over every month from Symd's month to Eymd's month. Each month's
    ''' jr table is joined to its jy table, keeping visits of Saup with jr_weibgu 2 that have an
    ''' uncancelled jy line with hcode 01 and mcode 50. Unlike jrSqlMaking, it sets no condition on
    ''' jr_chojae or jr_etc27 and adds jy_etc9 and jy_etc10 to the columns.
    ''' </summary>
    Private Function jySqlMaking(Saup As String, Symd As String, Eymd As String, jinryoDb As String) As String

        Dim tmpYmd As String = Strings.Left(Symd, 6)
        Dim YY As Integer
        Dim MM As Integer
        Dim tmpTable As String
        Dim tmpTable2 As String
        Dim ReturnValue As String = ""
        Dim tmpSymd As String = ""
        Dim tmpEymd As String = ""

        YY = Val(Strings.Left(tmpYmd, 4))
        MM = Val(Mid(tmpYmd, 5, 2))


        ' yyyyMM strings compare in date order because they have a fixed width; a range from month
        ' 11 of one year to month 02 of the next gives four monthly selects.
        Do While Trim(tmpYmd) <= Trim(Strings.Left(Eymd, 6))

            ' tmpSymd and tmpEymd, passed to monthTermSeek with the month and the full range, are
            ' the bounds written into this month's select.
            clsCalcModule.monthTermSeek(tmpYmd, Symd, Eymd, tmpSymd, tmpEymd)
            tmpTable = "jr" & tmpYmd
            tmpTable2 = "jy" & tmpYmd
            ' Called for each month's jr and jy pair before its select is added. Every month gets
            ' a select here, whereas jrSqlMaking skips months.
            modCommon.TableCreate(modCommon.myCon, "jinryo", jinryoDb, tmpTable, tmpTable2)

            If Trim(ReturnValue) <> "" Then
                ReturnValue = ReturnValue & " UNION ALL "
            End If
            ' The join gives one result row per matching jy line, so a visit with two such lines
            ' appears twice.
            ReturnValue = ReturnValue & String.Format(" ( 
        SELECT jr_auto, jr_saup, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_jongbl, jr_gongsang, jr_suname, jr_sex, jr_age, jr_etc19, jr_saupkiho, jr_etc27, jy_etc9, jy_etc10 FROM {0}
        INNER JOIN {1} ON ( jy_jrauto = jr_auto )
        WHERE jr_saup = '{2}' 
        AND jr_weibgu = '2' 
        AND jr_ymd >= '{3}'
        AND jr_ymd <= '{4}'         
        AND jy_hcode = '01' 
        AND jy_mcode = '50' 
        AND jr_dc <> '1' 
        AND jy_dc <> '1' 
        ) ", tmpTable, tmpTable2, Saup, tmpSymd, tmpEymd)

            ' Month 12 rolls over to month 1 of the next year, and tmpYmd is rebuilt from a
            ' four-digit year and a two-digit month.
            MM = MM + 1
            If MM > 12 Then
                YY = YY + 1
                MM = 1
            End If
            tmpYmd = Format(YY, "0000") & Format(MM, "00")
        Loop

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Second fill pass, run by tmpDataAdd after the jr pass. Each result row of jySqlMaking goes
    ''' through jrTableRead, so receipts and recalculation are worked out again. If the work table
    ''' already has the visit, only its count and fourth licence column change; otherwise a full new
    ''' row is inserted. Returns False with nothing written when the query finds no rows, and
    ''' tmpDataAdd ignores the result.
    ''' </summary>
    Private Function getHomeNurseFromJy(Saup As String, Symd As String, Eymd As String, jinryoDB As String) As Boolean
        Dim Sql As String
        Dim dR As DataTable
        Dim MaxRow As Integer
        Dim nowRow As Integer
        Dim hnR As homeNursingRecord

        Sql = jySqlMaking(Saup, Symd, Eymd, jinryoDB)

        dR = My_SELECT(myCon, Sql, jinryoDB)
        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Return False
        End If

        ' The progress bar starts again at 0 for this pass.
        Me.Bar.Value = 0
        Me.Bar.Text = ""

        MaxRow = dR.Rows.Count
        nowRow = 0

        hnR = Nothing

        MaxRow = dR.Rows.Count
        For Each ddR As DataRow In dR.Rows
            Application.DoEvents()
            nowRow = nowRow + 1
            hnR = jrTableRead(ddR)
            ' For a line whose jy_etc9 is "6", jy_etc10 replaces licence slot 3, which is the slot
            ' hmTableUpdate stores.
            If Trim(ddR!jy_etc9) = "6" Then
                hnR.nurseLicense(3) = ddR!jy_etc10
            End If
            ' Later rows of the same visit find the row inserted by an earlier one, so each extra
            ' line adds one to hn_count.
            hnR.Auto = getHnAuto(hnR)
            If hnR.Auto > 0 Then
                hmTableUpdate(hnR)
            Else
                tmpTableInsert(hnR)
            End If

            ' nowRow / MaxRow is floating-point division, so the bar reaches 100 on the last row,
            ' and CInt rounds the percentage.
            Me.Bar.Value = CInt(nowRow / MaxRow * 100)
            Me.Bar.Text = CInt(Me.Bar.Value) & " %"

        Next

        dR.Dispose()
        dR = Nothing

        Return True

    End Function
    ''' <summary>
    ''' Counts one more visit for the row hnR.Auto and replaces hn_nurselicense4 with slot 3 of hnR,
    ''' or an empty string when that slot is Nothing. The row's receipt amounts stay as they were.
    ''' </summary>
    Private Sub hmTableUpdate(ByVal hnR As homeNursingRecord)
        Dim sql As String

        sql = String.Format("
      UPDATE {0} SET 
      hn_count = hn_count + 1, 
      hn_nurselicense4 = @nurseLicense
      WHERE hn_auto = @auto ", tmpTable)

        DpExecute(myCon, sql, New With {.nurseLicense = If(hnR.nurseLicense(3), ""), .auto = hnR.Auto}, "test")
    End Sub
    ''' <summary>
    ''' First fill pass. It clears the active sheet, queries the monthly jr tables through
    ''' jrSqlMaking and inserts one work-table row per result row, then runs getHomeNurseFromJy over
    ''' the same range. Returns False only when the jr query finds nothing, and then the jy pass is
    ''' skipped too; otherwise it returns True whatever the jy pass finds.
    ''' </summary>
    Private Function tmpDataAdd(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String) As Boolean
        Dim sql As String
        Dim dR As DataTable
        Dim nowRow As Integer
        Dim MaxRow As Integer
        Dim hnR As homeNursingRecord
        Dim jinryoDb As String

        ' The visit tables are in the database named WSREC.JinryoDir followed by the business
        ' code.
        jinryoDb = WSREC.JinryoDir & Saup
        sql = jrSqlMaking(Saup, Symd, Eymd, jinryoDb)

        hnR = Nothing
        nowRow = 0

        Me.Bar.Value = 0
        Me.Bar.Text = ""

        ' Only the active sheet is emptied here; the display method that mSearch calls clears its
        ' own sheet again before drawing.
        With sprList.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        dR = My_SELECT(myCon, sql, jinryoDb)
        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Return False
        End If


        MaxRow = dR.Rows.Count

        ' Rows are inserted without a getHnAuto lookup, so this pass never merges rows.
        For Each ddR As DataRow In dR.Rows
            Application.DoEvents()
            nowRow = nowRow + 1
            hnR = jrTableRead(ddR)
            tmpTableInsert(hnR)

            Me.Bar.Value = CInt(nowRow / MaxRow * 100)
            Me.Bar.Text = CInt(Me.Bar.Value) & " %"
        Next


        dR.Dispose()
        dR = Nothing

        ' The jy pass runs after all jr rows are inserted, so its lookups see them.
        getHomeNurseFromJy(Saup, Symd, Eymd, jinryoDb)


        Return True

    End Function
    ''' <summary>
    ''' Builds the UNION ALL visit query over each month of the range, skipping months whose jr
    ''' table TableExist reports as missing. A visit must belong to Saup, have jr_weibgu 2 and
    ''' jr_chojae B or C (or, with chkPatient checked, jr_etc27 of 1) and not be cancelled. When
    ''' every month is skipped, the result is an empty string.
    ''' </summary>
    Private Function jrSqlMaking(Saup As String, Symd As String, Eymd As String, jinryoDb As String) As String
        Dim tmpYmd As String = Strings.Left(Symd, 6)
        Dim YY As Integer
        Dim MM As Integer
        Dim tmpTable As String
        Dim ReturnValue As String = ""
        Dim tmpSymd As String = ""
        Dim tmpEymd As String = ""
        Dim tmpTable2 As String
        Dim tmp2Ymd As Integer = 0

        YY = Val(Strings.Left(tmpYmd, 4))
        MM = Val(Mid(tmpYmd, 5, 2))


        Do While Trim(tmpYmd) <= Trim(Strings.Left(Eymd, 6))

            clsCalcModule.monthTermSeek(tmpYmd, Symd, Eymd, tmpSymd, tmpEymd)
            tmpTable = "jr" & tmpYmd
            ' The sn table is per year, so it is named from YY rather than from the month.
            tmpTable2 = "sn" & Format(YY, "0000")

            ' A month without a jr table adds no select, but the jump to NEXT_CALL still moves the
            ' loop on.
            If TableExist(myCon, "jinryo", jinryoDb, tmpTable, False) = False Then GoTo NEXT_CALL

            ' tmp2Ymd remembers the last year checked, so each year's sn table goes to TableExist
            ' once rather than once per month; starting at 0, it lets the first month's year be
            ' checked.
            If tmp2Ymd <> YY Then
                TableExist(myCon, "sunap", WSREC.DBDir, tmpTable2, True)
                tmp2Ymd = YY
            End If


            If Trim(ReturnValue) <> "" Then
                ReturnValue = ReturnValue & " UNION ALL "
            End If
            ReturnValue = ReturnValue & " ( SELECT jr_auto, jr_saup, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_jongbl, jr_gongsang, jr_suname, jr_sex, jr_age, jr_etc19, jr_saupkiho, jr_etc27 FROM " & tmpTable & vbCrLf &
                       "                       WHERE jr_saup = '" & Saup & "' " & vbCrLf &
                       "                       AND jr_weibgu = '2' " & vbCrLf &
                       "                       AND jr_ymd >= '" & tmpSymd & "'" & vbCrLf &
                       "                       AND jr_ymd <= '" & tmpEymd & "' "

            ' With chkPatient checked, the condition widens to also take visits whose jr_etc27 is
            ' 1, whatever their jr_chojae.
            If chkPatient.Checked = True Then
                ReturnValue = ReturnValue & "         AND ( jr_etc27 = '1' OR jr_chojae IN ( 'B', 'C' )) "
            Else
                ReturnValue = ReturnValue & "         AND jr_chojae IN ( 'B', 'C' ) "
            End If

            ' This closes the parenthesis opened at the start of the month's select.
            ReturnValue = ReturnValue & "         AND jr_dc <> '1' ) "

NEXT_CALL:
            MM = MM + 1
            If MM > 12 Then
                YY = YY + 1
                MM = 1
            End If
            tmpYmd = Format(YY, "0000") & Format(MM, "00")
        Loop

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Writes the record as a new row. REPLACE with NULL for hn_auto draws a fresh key, and because
    ''' hn_auto is the only unique key, no existing row is replaced. Each string goes through If(x,
    ''' "") so a Nothing field still fills its NOT NULL column; name and licence slot 10 are not
    ''' stored.
    ''' </summary>
    Private Sub tmpTableInsert(ByVal hnR As homeNursingRecord)
        Dim Sql As String

        Sql = String.Format(" 
        REPLACE INTO {0} 
        ( hn_auto, hn_jrauto, hn_saup, hn_chart, hn_yuhyung, hn_jinchal, hn_ymd, hn_chojae, hn_jongbl, hn_gongsang, hn_suname, hn_sex, hn_age, hn_yuhyungname, 
          hn_jinchalname, hn_doctorname, hn_chojaename, 
          hn_nursename1, hn_nursename2, hn_nursename3, hn_nursename4, hn_nursename5, hn_nursename6, hn_nursename7, hn_nursename8, hn_nursename9, hn_nursename10,
          hn_nurselicense1, hn_nurselicense2, hn_nurselicense3, hn_nurselicense4, hn_nurselicense5, hn_nurselicense6, hn_nurselicense7, hn_nurselicense8, hn_nurselicense9, hn_nurselicense10,
          hn_count, hn_chongkumak, hn_chungkumak, hn_bonkumak, hn_bigupkumak, hn_allkumak, hn_jangkumak, hn_jiwonkumak, 
          hn_snymd, hn_cashkumak, hn_cashyongkumak, hn_cardkumak, hn_acctkumak, hn_dckumak, hn_misukumak, hn_misusunapkumak, hn_restkumak, 
          hn_cchongkumak, hn_cchungkumak, hn_cbonkumak, hn_cbigupkumak, hn_callkumak, hn_cjangkumak, hn_cjiwonkumak, hn_patientindex )
        VALUES ( 
          NULL, @jrAuto, @saup, @chart, @yuhyung, @jinchal, @ymd, @chojae, @jongbl, @gongsang, @suname, @sex, @age, 
          @yuhyungName, @jinchalName, @doctorName, @chojaeName, 
          @nurseName1, @nurseName2, @nurseName3, @nurseName4, @nurseName5, @nurseName6, @nurseName7, @nurseName8, @nurseName9, @nurseName10,
          @nurseLicense1, @nurseLicense2, @nurseLicense3, @nurseLicense4, @nurseLicense5, @nurseLicense6, @nurseLicense7, @nurseLicense8, @nurseLicense9, @nurseLicense10,
          @count, @chongKumak, @chungKumak, @bonKumak, @bigupKumak, @allKumak, @jangKumak, @jiwonKumak, 
          @snymd, @cashKumak, @cashYongKumak, @cardKumak, @acctKumak, @dcKumak, @misuKumak, @misuSunapKumak, @restKumak, 
          @cchongKumak, @cchungKumak, @cbonKumak, @cbigupKumak, @callKumak, @cjangKumak, @cjiwonKumak, @patientIndex ) ", tmpTable)

        DpExecute(myCon, Sql, New With {
            .jrAuto = hnR.jrAuto,
            .saup = If(hnR.Saup, ""),
            .chart = If(hnR.Chart, ""),
            .yuhyung = If(hnR.Yuhyung, ""),
            .jinchal = If(hnR.Jinchal, ""),
            .ymd = If(hnR.Ymd, ""),
            .chojae = If(hnR.Chojae, ""),
            .jongbl = If(hnR.Jongbl, ""),
            .gongsang = If(hnR.Gongsang, ""),
            .suname = If(hnR.Suname, ""),
            .sex = If(hnR.Sex, ""),
            .age = If(hnR.Age, ""),
            .yuhyungName = If(hnR.yuhyungName, ""),
            .jinchalName = If(hnR.jinchalName, ""),
            .doctorName = If(hnR.doctorName, ""),
            .chojaeName = If(hnR.chojaeName, ""),
            .nurseName1 = If(hnR.nurseName(0), ""),
            .nurseName2 = If(hnR.nurseName(1), ""),
            .nurseName3 = If(hnR.nurseName(2), ""),
            .nurseName4 = If(hnR.nurseName(3), ""),
            .nurseName5 = If(hnR.nurseName(4), ""),
            .nurseName6 = If(hnR.nurseName(5), ""),
            .nurseName7 = If(hnR.nurseName(6), ""),
            .nurseName8 = If(hnR.nurseName(7), ""),
            .nurseName9 = If(hnR.nurseName(8), ""),
            .nurseName10 = If(hnR.nurseName(9), ""),
            .nurseLicense1 = If(hnR.nurseLicense(0), ""),
            .nurseLicense2 = If(hnR.nurseLicense(1), ""),
            .nurseLicense3 = If(hnR.nurseLicense(2), ""),
            .nurseLicense4 = If(hnR.nurseLicense(3), ""),
            .nurseLicense5 = If(hnR.nurseLicense(4), ""),
            .nurseLicense6 = If(hnR.nurseLicense(5), ""),
            .nurseLicense7 = If(hnR.nurseLicense(6), ""),
            .nurseLicense8 = If(hnR.nurseLicense(7), ""),
            .nurseLicense9 = If(hnR.nurseLicense(8), ""),
            .nurseLicense10 = If(hnR.nurseLicense(9), ""),
            .count = hnR.Count,
            .chongKumak = hnR.chongKumak,
            .chungKumak = hnR.chungKumak,
            .bonKumak = hnR.bonKumak,
            .bigupKumak = hnR.bigupKumak,
            .allKumak = hnR.allKumak,
            .jangKumak = hnR.jangKumak,
            .jiwonKumak = hnR.jiwonKumak,
            .snymd = If(hnR.Snymd, ""),
            .cashKumak = hnR.cashKumak,
            .cashYongKumak = hnR.cashYongKumak,
            .cardKumak = hnR.cardKumak,
            .acctKumak = hnR.acctKumak,
            .dcKumak = hnR.dcKumak,
            .misuKumak = hnR.misuKumak,
            .misuSunapKumak = hnR.misuSunapKumak,
            .restKumak = hnR.restKumak,
            .cchongKumak = hnR.cchongKumak,
            .cchungKumak = hnR.cchungKumak,
            .cbonKumak = hnR.cbonKumak,
            .cbigupKumak = hnR.cbigupKumak,
            .callKumak = hnR.callKumak,
            .cjangKumak = hnR.cjangKumak,
            .cjiwonKumak = hnR.cjiwonKumak,
            .patientIndex = If(hnR.patientIndex, "")
        }, "test")

    End Sub
    ''' <summary>
    ''' Reverse of tmpTableInsert for one work-table row: column n of the name and licence groups
    ''' goes to slot n-1. Initialize runs first so the arrays exist before the slots are written.
    ''' </summary>
    Private Function hnReadFromDR(ByVal dR As DataRow) As homeNursingRecord
        Dim hnR As homeNursingRecord

        hnR.Initialize()
        hnR.Auto = dR!hn_auto
        hnR.jrAuto = dR!hn_jrauto

        hnR.Saup = Trim(dR!hn_saup & "")
        hnR.Chart = Trim(dR!hn_chart & "")
        hnR.Yuhyung = Trim(dR!hn_yuhyung & "")
        hnR.Jinchal = Trim(dR!hn_jinchal & "")
        hnR.Ymd = Trim(dR!hn_ymd & "")
        hnR.Chojae = Trim(dR!hn_chojae & "")
        hnR.Jongbl = Trim(dR!hn_jongbl & "")
        hnR.Gongsang = Trim(dR!hn_gongsang & "")
        hnR.Suname = Trim(dR!hn_suname & "")
        hnR.Sex = Trim(dR!hn_sex & "")
        hnR.Age = Trim(dR!hn_age & "")

        hnR.yuhyungName = Trim(dR!hn_yuhyungname & "")

        hnR.jinchalName = Trim(dR!hn_jinchalname & "")
        hnR.doctorName = Trim(dR!hn_doctorname & "")
        hnR.chojaeName = Trim(dR!hn_chojaename & "")

        hnR.nurseName(0) = Trim(dR!hn_nursename1 & "")
        hnR.nurseName(1) = Trim(dR!hn_nursename2 & "")
        hnR.nurseName(2) = Trim(dR!hn_nursename3 & "")
        hnR.nurseName(3) = Trim(dR!hn_nursename4 & "")
        hnR.nurseName(4) = Trim(dR!hn_nursename5 & "")
        hnR.nurseName(5) = Trim(dR!hn_nursename6 & "")
        hnR.nurseName(6) = Trim(dR!hn_nursename7 & "")
        hnR.nurseName(7) = Trim(dR!hn_nursename8 & "")
        hnR.nurseName(8) = Trim(dR!hn_nursename9 & "")
        hnR.nurseName(9) = Trim(dR!hn_nursename10 & "")

        hnR.nurseLicense(0) = Trim(dR!hn_nurselicense1 & "")
        hnR.nurseLicense(1) = Trim(dR!hn_nurselicense2 & "")
        hnR.nurseLicense(2) = Trim(dR!hn_nurselicense3 & "")
        hnR.nurseLicense(3) = Trim(dR!hn_nurselicense4 & "")
        hnR.nurseLicense(4) = Trim(dR!hn_nurselicense5 & "")
        hnR.nurseLicense(5) = Trim(dR!hn_nurselicense6 & "")
        hnR.nurseLicense(6) = Trim(dR!hn_nurselicense7 & "")
        hnR.nurseLicense(7) = Trim(dR!hn_nurselicense8 & "")
        hnR.nurseLicense(8) = Trim(dR!hn_nurselicense9 & "")
        hnR.nurseLicense(9) = Trim(dR!hn_nurselicense10 & "")

        hnR.Count = dR!hn_count
        hnR.chongKumak = dR!hn_chongkumak
        hnR.chungKumak = dR!hn_chungkumak
        hnR.bonKumak = dR!hn_bonkumak
        hnR.bigupKumak = dR!hn_bigupkumak
        hnR.allKumak = dR!hn_allkumak
        hnR.jangKumak = dR!hn_jangkumak
        hnR.jiwonKumak = dR!hn_jiwonkumak

        hnR.Snymd = Trim(dR!hn_snymd & "")
        hnR.cashKumak = dR!hn_cashkumak
        hnR.cashYongKumak = dR!hn_cashyongkumak
        hnR.cardKumak = dR!hn_cardkumak
        hnR.acctKumak = dR!hn_acctkumak
        hnR.dcKumak = dR!hn_dckumak
        hnR.misuKumak = dR!hn_misukumak
        hnR.misuSunapKumak = dR!hn_misusunapkumak
        hnR.restKumak = dR!hn_restkumak

        hnR.cchongKumak = dR!hn_cchongkumak
        hnR.cchungKumak = dR!hn_cchungkumak
        hnR.cbonKumak = dR!hn_cbonkumak
        hnR.cbigupKumak = dR!hn_cbigupkumak
        hnR.callKumak = dR!hn_callkumak
        hnR.cjangKumak = dR!hn_cjangkumak
        hnR.cjiwonKumak = dR!hn_cjiwonkumak

        hnR.patientIndex = Trim(dR!hn_patientindex & "")

        hnReadFromDR = hnR
    End Function
    ''' <summary>
    ''' Appends one row to sheet 1 after its last row holding data, adding rows when the sheet is
    ''' full. An empty dataGubun writes a visit row with identity columns, receipt and recalculated
    ''' amounts and highlights. "D" and "T" write only the amounts, with a label and a row colour,
    ''' for listDisplay's day and grand totals.
    ''' </summary>
    Private Sub spreadInsertList(ByVal hnR As homeNursingRecord, Optional ByVal dataGubun As String = "")
        Dim nowRow As Integer

        With sprList.Sheets(1)
            nowRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            If (nowRow + 1) > .RowCount Then
                .RowCount = nowRow + 1
            End If
            If Trim(dataGubun) = "" Then

                ' An eight-digit yyyyMMdd value formatted with "0000-00-00" gets dashes after the
                ' fourth and sixth digits.
                .Cells(nowRow, .Columns("진료일자").Index).Value = Format(Val(hnR.Ymd), "0000-00-00")
                .Cells(nowRow, .Columns("차트번호").Index).Value = Trim(hnR.Chart)
                .Cells(nowRow, .Columns("유형").Index).Value = Trim(hnR.yuhyungName)
                .Cells(nowRow, .Columns("수진자명").Index).Value = Trim(hnR.Suname)
                .Cells(nowRow, .Columns("성").Index).Value = Trim(hnR.Sex)
                .Cells(nowRow, .Columns("나이").Index).Value = Trim(hnR.Age)
                .Cells(nowRow, .Columns("진료실").Index).Value = Trim(hnR.Jinchal) & " " & Trim(hnR.jinchalName)
                .Cells(nowRow, .Columns("초재진").Index).Value = Trim(hnR.Chojae) & " " & Trim(hnR.chojaeName)
                ' A Chojae of C, compared after upper-casing, is marked 심야.
                .Cells(nowRow, .Columns("구분").Index).Value = If(UCase(hnR.Chojae) = "C", "심야", "")
                ' A visit without a receipt has an empty Snymd, so its receipt date stays blank.
                If Trim(hnR.Snymd) <> "" Then
                    .Cells(nowRow, .Columns("수납일자").Index).Value = Format(Val(hnR.Snymd), "0000-00-00")
                End If
            End If
            ' "#,###" prints zero as an empty string, so zero amounts appear as blank cells.
            .Cells(nowRow, .Columns("총진료비").Index).Value = Format(hnR.chongKumak, "#,###")
            .Cells(nowRow, .Columns("청구액").Index).Value = Format(hnR.chungKumak, "#,###")
            .Cells(nowRow, .Columns("본인부담금").Index).Value = Format(hnR.bonKumak, "#,###")
            .Cells(nowRow, .Columns("비급여액").Index).Value = Format(hnR.bigupKumak, "#,###")
            .Cells(nowRow, .Columns("100/100").Index).Value = Format(hnR.allKumak, "#,###")
            .Cells(nowRow, .Columns("장애인기금").Index).Value = Format(hnR.jangKumak, "#,###")
            .Cells(nowRow, .Columns("지원금").Index).Value = Format(hnR.jiwonKumak, "#,###")
            .Cells(nowRow, .Columns("현금수납").Index).Value = Format(hnR.cashKumak, "#,###")
            .Cells(nowRow, .Columns("현금영수증").Index).Value = Format(hnR.cashYongKumak, "#,###")
            .Cells(nowRow, .Columns("카드수납").Index).Value = Format(hnR.cardKumak, "#,###")
            .Cells(nowRow, .Columns("통장입금").Index).Value = Format(hnR.acctKumak, "#,###")
            .Cells(nowRow, .Columns("할인금액").Index).Value = Format(hnR.dcKumak, "#,###")
            .Cells(nowRow, .Columns("미수금액").Index).Value = Format(hnR.misuKumak, "#,###")
            .Cells(nowRow, .Columns("미수수납금액").Index).Value = Format(hnR.misuSunapKumak, "#,###")
            .Cells(nowRow, .Columns("미납금액").Index).Value = Format(hnR.restKumak, "#,###")

            .Cells(nowRow, .Columns("총진료비2").Index).Value = Format(hnR.cchongKumak, "#,###")
            .Cells(nowRow, .Columns("청구액2").Index).Value = Format(hnR.cchungKumak, "#,###")
            .Cells(nowRow, .Columns("본인부담금2").Index).Value = Format(hnR.cbonKumak, "#,###")
            .Cells(nowRow, .Columns("비급여액2").Index).Value = Format(hnR.cbigupKumak, "#,###")
            .Cells(nowRow, .Columns("100/100_2").Index).Value = Format(hnR.callKumak, "#,###")
            .Cells(nowRow, .Columns("장애인기금2").Index).Value = Format(hnR.cjangKumak, "#,###")
            .Cells(nowRow, .Columns("지원금2").Index).Value = Format(hnR.cjiwonKumak, "#,###")

            Select Case Trim(dataGubun)
                Case "D"
                    .Cells(nowRow, .Columns("수납일자").Index).Value = "일합계"
                    .Cells(nowRow, 0, nowRow, .ColumnCount - 1).BackColor = Color.LightSkyBlue
                Case "T"
                    .Cells(nowRow, .Columns("수납일자").Index).Value = "총합계"
                    .Cells(nowRow, 0, nowRow, .ColumnCount - 1).BackColor = Color.LightGreen
                Case Else
                    ' Receipt cells are coloured only where they differ from the recalculated
                    ' amount, and only while chkCalculate is checked at drawing time; rows filled
                    ' without it have c* amounts of 0.
                    If chkCalculate.Checked = True Then
                        If hnR.chongKumak <> hnR.cchongKumak Then .Cells(nowRow, .Columns("총진료비").Index).BackColor = Color.LightCoral
                        If hnR.chungKumak <> hnR.cchungKumak Then .Cells(nowRow, .Columns("청구액").Index).BackColor = Color.LightCoral
                        If hnR.bonKumak <> hnR.cbonKumak Then .Cells(nowRow, .Columns("본인부담금").Index).BackColor = Color.LightCoral
                        If hnR.bigupKumak <> hnR.cbigupKumak Then .Cells(nowRow, .Columns("비급여액").Index).BackColor = Color.LightCoral
                        If hnR.allKumak <> hnR.callKumak Then .Cells(nowRow, .Columns("100/100").Index).BackColor = Color.LightCoral
                        If hnR.jangKumak <> hnR.cjangKumak Then .Cells(nowRow, .Columns("장애인기금").Index).BackColor = Color.LightCoral
                        If hnR.jiwonKumak <> hnR.cjiwonKumak Then .Cells(nowRow, .Columns("지원금").Index).BackColor = Color.LightCoral
                    End If
                    If Trim(hnR.patientIndex) = "1" Then
                        ' The colour spans the cells from the 차트번호 column to the 나이 column by
                        ' index.
                        .Cells(nowRow, .Columns("차트번호").Index, nowRow, .Columns("나이").Index).BackColor = Color.LightSeaGreen
                    End If

            End Select

        End With

    End Sub
    ''' <summary>
    ''' Redraws sheet 1 from the work table in date, chart and insert order. A day total is written
    ''' when the date changes, before the first row of the new day. After the loop come the last
    ''' day's total and then the grand total. Returns with the sheet empty when the table has no
    ''' rows.
    ''' </summary>
    Private Sub listDisplay()
        Dim Sql As String
        Dim dR As DataTable
        Dim hnR As homeNursingRecord = Nothing
        ' nowYmd accumulates the current day and is reset with Initialize on each new date; totHnR
        ' accumulates the whole range and is never reset.
        Dim nowYmd As homeNursingRecord = Nothing
        Dim totHnR As homeNursingRecord = Nothing
        Dim beforeYmd As String = ""
        With sprList.Sheets(1)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With
        Sql = " SELECT * FROM " & tmpTable & " " & vbCrLf &
                "                ORDER BY hn_ymd, hn_chart, hn_auto "
        dR = My_SELECT(myCon, Sql, "test")

        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Exit Sub
        End If

        With sprList.Sheets(1)
            ' Rows are allocated with spare room up front and trimmed to the last data row after
            ' drawing; spreadInsertList adds more if the spare runs out.
            .RowCount = dR.Rows.Count + 100
            For Each ddR As DataRow In dR.Rows
                hnR = hnReadFromDR(ddR)
                If Trim(beforeYmd) <> Trim(hnR.Ymd) Then
                    ' beforeYmd starts empty, so no day total is written ahead of the first day.
                    If Trim(beforeYmd) <> "" Then
                        spreadInsertList(nowYmd, "D")
                    End If
                    nowYmd.Initialize()
                    beforeYmd = Trim(hnR.Ymd)
                End If
                spreadInsertList(hnR)

                structurePlus(nowYmd, hnR)
                structurePlus(totHnR, hnR)
            Next
            ' Total rows write only amounts, so nowYmd and totHnR need no dates or names.
            spreadInsertList(nowYmd, "D")
            spreadInsertList(totHnR, "T")

            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        dR.Dispose()
        dR = Nothing

    End Sub
    ''' <summary>
    ''' Adds Count and every amount of hnR into rhnR, which is passed ByRef; keys, names, licences,
    ''' Snymd and patientIndex of rhnR are not touched. A default (Nothing) structure starts with
    ''' all amounts at 0, so it can be used without Initialize.
    ''' </summary>
    Private Sub structurePlus(ByRef rhnR As homeNursingRecord, ByVal hnR As homeNursingRecord)
        rhnR.Count += hnR.Count
        rhnR.chongKumak += hnR.chongKumak
        rhnR.chungKumak += hnR.chungKumak
        rhnR.bonKumak += hnR.bonKumak
        rhnR.bigupKumak += hnR.bigupKumak
        rhnR.allKumak += hnR.allKumak
        rhnR.jangKumak += hnR.jangKumak
        rhnR.jiwonKumak += hnR.jiwonKumak
        rhnR.cashKumak += hnR.cashKumak
        rhnR.cashYongKumak += hnR.cashYongKumak
        rhnR.cardKumak += hnR.cardKumak
        rhnR.acctKumak += hnR.acctKumak
        rhnR.dcKumak += hnR.dcKumak
        rhnR.misuKumak += hnR.misuKumak
        rhnR.misuSunapKumak += hnR.misuSunapKumak
        rhnR.restKumak += hnR.restKumak
        rhnR.cchongKumak += hnR.cchongKumak
        rhnR.cchungKumak += hnR.cchungKumak
        rhnR.cbonKumak += hnR.cbonKumak
        rhnR.cbigupKumak += hnR.cbigupKumak
        rhnR.callKumak += hnR.callKumak
        rhnR.cjangKumak += hnR.cjangKumak
        rhnR.cjiwonKumak += hnR.cjiwonKumak


    End Sub
    ''' <summary>
    ''' Appends one daily summary row to sheet 0 after its last data row. The date and amounts are
    ''' always written; "T" then overwrites the date cell with 총합계 and colours the row, and "D"
    ''' changes nothing. Only receipt amounts appear here, with no recalculated ones.
    ''' </summary>
    Private Sub spreadInsertStat(ByVal hnR As homeNursingRecord, Optional ByVal dataGubun As String = "")
        Dim nowRow As Integer

        With sprList.Sheets(0)
            nowRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            If (nowRow + 1) > .RowCount Then
                .RowCount = nowRow + 1
            End If
            .Cells(nowRow, .Columns("진료일자").Index).Value = Format(Val(hnR.Ymd), "0000-00-00")
            ' Count is the number of visits, including the extra ones hmTableUpdate added.
            .Cells(nowRow, .Columns("건수").Index).Value = Format(hnR.Count, "#,###")
            .Cells(nowRow, .Columns("총진료비").Index).Value = Format(hnR.chongKumak, "#,###")
            .Cells(nowRow, .Columns("청구액").Index).Value = Format(hnR.chungKumak, "#,###")
            .Cells(nowRow, .Columns("본인부담금").Index).Value = Format(hnR.bonKumak, "#,###")
            .Cells(nowRow, .Columns("비급여액").Index).Value = Format(hnR.bigupKumak, "#,###")
            .Cells(nowRow, .Columns("100/100").Index).Value = Format(hnR.allKumak, "#,###")
            .Cells(nowRow, .Columns("장애인기금").Index).Value = Format(hnR.jangKumak, "#,###")
            .Cells(nowRow, .Columns("지원금").Index).Value = Format(hnR.jiwonKumak, "#,###")
            .Cells(nowRow, .Columns("현금수납").Index).Value = Format(hnR.cashKumak, "#,###")
            .Cells(nowRow, .Columns("현금영수증").Index).Value = Format(hnR.cashYongKumak, "#,###")
            .Cells(nowRow, .Columns("카드수납").Index).Value = Format(hnR.cardKumak, "#,###")
            .Cells(nowRow, .Columns("통장입금").Index).Value = Format(hnR.acctKumak, "#,###")
            .Cells(nowRow, .Columns("할인금액").Index).Value = Format(hnR.dcKumak, "#,###")
            .Cells(nowRow, .Columns("미수금액").Index).Value = Format(hnR.misuKumak, "#,###")
            .Cells(nowRow, .Columns("미수수납금액").Index).Value = Format(hnR.misuSunapKumak, "#,###")
            .Cells(nowRow, .Columns("미납금액").Index).Value = Format(hnR.restKumak, "#,###")

            Select Case Trim(dataGubun)
                Case "D"
                Case "T"
                    .Cells(nowRow, .Columns("진료일자").Index).Value = "총합계"
                    .Cells(nowRow, 0, nowRow, .ColumnCount - 1).BackColor = Color.LightGreen
            End Select

        End With

    End Sub
    ''' <summary>
    ''' Redraws sheet 0 with one row per visit date summed in SQL, a grand total summed in code by
    ''' structurePlus, and the nurse grid from nurseCountDisplay below them. The early exit on an
    ''' empty table also skips the grid.
    ''' </summary>
    Private Sub statDisplay()
        Dim Sql As String
        Dim dR As DataTable
        Dim hnR As homeNursingRecord = Nothing
        Dim totHnR As homeNursingRecord = Nothing
        With sprList.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With
        ' The c* columns are not summed, so the summary and its total show receipt amounts only.
        Sql = " SELECT hn_ymd, SUM(hn_count) AS count, SUM(hn_chongkumak) AS chongkumak, SUM(hn_chungkumak) AS chungkumak, SUM(hn_bonkumak) AS bonkumak, SUM(hn_bigupkumak) AS bigupkumak, SUM(hn_allkumak) AS allkumak, 
                       SUM(hn_jangkumak) AS jangkumak, SUM(hn_jiwonkumak) AS jiwonkumak, SUM(hn_cashkumak) AS cashkumak, SUM(hn_cashyongkumak) AS cashyongkumak, 
                       SUM(hn_cardkumak) AS cardkumak, SUM(hn_acctkumak) AS acctkumak, SUM(hn_dckumak) AS dckumak, SUM(hn_misukumak) AS misukumak, SUM(hn_misusunapkumak) AS misusunapkumak, SUM(hn_restkumak) AS restkumak
                FROM " & tmpTable & " " & vbCrLf &
                "                GROUP BY hn_ymd
                ORDER BY hn_ymd "
        dR = My_SELECT(myCon, Sql, "test")

        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            .RowCount = dR.Rows.Count + 100
            For Each ddR As DataRow In dR.Rows
                hnR = hnReadFromDRStat(ddR)
                spreadInsertStat(hnR)
                structurePlus(totHnR, hnR)
            Next
            ' totHnR has an empty Ymd, which formats as zeros until spreadInsertStat replaces it
            ' with 총합계.
            spreadInsertStat(totHnR, "T")

            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        dR.Dispose()
        dR = Nothing

        nurseCountDisplay()

    End Sub
    ''' <summary>
    ''' Reads one grouped row by the aliases in statDisplay's query; any field not in the query
    ''' keeps its Initialize value.
    ''' </summary>
    Private Function hnReadFromDRStat(ByVal dR As DataRow) As homeNursingRecord
        Dim hnR As homeNursingRecord

        hnR.Initialize()

        hnR.Ymd = Trim(dR!hn_ymd & "")
        hnR.Count = dR!count
        hnR.chongKumak = dR!chongkumak
        hnR.chungKumak = dR!chungkumak
        hnR.bonKumak = dR!bonkumak
        hnR.bigupKumak = dR!bigupkumak
        hnR.allKumak = dR!allkumak
        hnR.jangKumak = dR!jangkumak
        hnR.jiwonKumak = dR!jiwonkumak

        hnR.cashKumak = dR!cashkumak
        hnR.cashYongKumak = dR!cashyongkumak
        hnR.cardKumak = dR!cardkumak
        hnR.acctKumak = dR!acctkumak
        hnR.dcKumak = dR!dckumak
        hnR.misuKumak = dR!misukumak
        hnR.misuSunapKumak = dR!misusunapkumak
        hnR.restKumak = dR!restkumak


        hnReadFromDRStat = hnR
    End Function
    ''' <summary>
    ''' Reads every work-table row in date order and fills three arrays whose slot 0 is unused: nlR
    ''' gets each licence once with a name, ndR gets each date once, and the returned array gets
    ''' per-licence, per-date counts. nlR and ndR are passed ByRef and must already hold slot 0, as
    ''' nurseCountDisplay sets them up. The returned array holds at least slot 0.
    ''' </summary>
    Private Function nurseCountSeek(ByRef nlR() As nurseListRecord, ByRef ndR() As nurseDateRecord) As nurseLicenseCountRecord()
        Dim Sql As String
        Dim dR As DataTable
        Dim Ymd As String
        Dim tmpNurse() As String
        Dim I As Integer
        Dim nlcR() As nurseLicenseCountRecord = Nothing

        ReDim Preserve nlcR(0)

        Sql = " SELECT hn_ymd, hn_nurselicense1, hn_nurselicense2, hn_nurselicense3, hn_nurselicense4, hn_nurselicense5, hn_nurselicense6, hn_nurselicense7, hn_nurselicense8, hn_nurselicense9, hn_nurselicense10
                FROM " & tmpTable & " " & vbCrLf &
                "                ORDER BY hn_ymd "
        dR = My_SELECT(myCon, Sql, "test")
        If dR.Rows.Count < 1 Then
            dR.Dispose()
            dR = Nothing
            Return nlcR
        End If

        For Each ddR As DataRow In dR.Rows
            Ymd = Trim(ddR!hn_ymd & "")
            ' Slot 0 is skipped, and slots 1 to 10 hold hn_nurselicense1..10 of the row.
            ReDim tmpNurse(10)
            For I = 1 To 10
                tmpNurse(I) = Trim(ddR("hn_nurselicense" & I) & "")
                If Trim(tmpNurse(I)) <> "" Then
                    ' Each non-empty licence column counts once, so a licence written in two
                    ' columns of the same row counts twice for that date.
                    nlcSetting(nlcR, Ymd, tmpNurse(I), 1)
                    nlSetting(nlR, Ymd, tmpNurse(I))
                End If
            Next
            ' The date is registered even when the row has no licence, so the grid can show a date
            ' row with no counts.
            ndRSetting(ndR, Ymd)

        Next

        dR.Dispose()
        dR = Nothing

        Return nlcR

    End Function
    ''' <summary>
    ''' Adds Ymd at the end of ndR unless it is already there; because rows arrive sorted by date,
    ''' ndR ends up in ascending order.
    ''' </summary>
    Private Sub ndRSetting(ByRef ndR() As nurseDateRecord, ByVal Ymd As String)
        Dim I As Integer
        Dim Founded As Boolean = False

        For I = 1 To UBound(ndR)
            If Trim(ndR(I).Ymd) = Trim(Ymd) Then
                Founded = True
                Exit For
            End If
        Next
        If Founded = False Then
            Dim tmpUbound As Integer = UBound(ndR) + 1
            ReDim Preserve ndR(tmpUbound)
            With ndR(tmpUbound)
                .Ymd = Ymd
            End With
        End If
    End Sub
    ''' <summary>
    ''' Finds the entry for the licence or appends one at the end, then passes the date and Count to
    ''' ndcSetting, which adds to the per-date total. The entry's own Count is set to the passed
    ''' Count, and only the per-date counts are read by the grid.
    ''' </summary>
    Private Sub nlcSetting(ByRef ncR() As nurseLicenseCountRecord, ByVal Ymd As String, ByVal nurseLicense As String, ByVal Count As Integer)
        Dim I As Integer
        Dim Founded As Boolean = False
        Dim UB As Integer

        UB = UBound(ncR)

        For I = 1 To UBound(ncR)
            If Trim(ncR(I).nurseLicense) = Trim(nurseLicense) Then
                Founded = True
                UB = I
                Exit For
            End If
        Next
        If Founded = False Then
            UB = UB + 1
            ReDim Preserve ncR(UB)
            ncR(UB).Initialize()
            With ncR(UB)
                .nurseLicense = nurseLicense
                .Count = Count
                ' ndcR already has slot 0 from Initialize; ReDim Preserve keeps it, and ndcSetting
                ' appends from slot 1.
                ReDim Preserve .ndcR(0)
                ndcSetting(.ndcR, Ymd, Count)
            End With
        Else
            With ncR(UB)
                .Count = Count
                ndcSetting(.ndcR, Ymd, Count)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Adds Count to the entry for Ymd, or appends a new entry holding Count when the date is new,
    ''' so two rows with the same licence on one date give that date a count of 2.
    ''' </summary>
    Private Sub ndcSetting(ByRef ndcR() As nurseDateCountRecord, ByVal Ymd As String, ByVal Count As Integer)
        Dim I As Integer
        Dim Founded As Boolean = False
        Dim UB As Integer

        UB = UBound(ndcR)

        For I = 1 To UBound(ndcR)
            If Trim(ndcR(I).Ymd) = Trim(Ymd) Then
                Founded = True
                UB = I
                Exit For
            End If
        Next
        If Founded = False Then
            UB = UB + 1
            ReDim Preserve ndcR(UB)
            ndcR(UB).Initialize()
            With ndcR(UB)
                .Ymd = Ymd
                .Count = Count
            End With
        Else
            With ndcR(UB)
                .Count += Count
            End With
        End If
    End Sub
    ''' <summary>
    ''' Appends a licence the first time it appears, and later calls with the same licence change
    ''' nothing, so the name comes from the date of its first row.
    ''' </summary>
    Private Sub nlSetting(ByRef nlR() As nurseListRecord, ByVal Ymd As String, ByVal nurseLicense As String)
        Dim I As Integer
        Dim Founded As Boolean = False


        For I = 1 To UBound(nlR)
            If Trim(nlR(I).nurseLicense) = Trim(nurseLicense) Then
                Founded = True
                Exit For
            End If
        Next

        If Founded = False Then
            Dim tmpUbound As Integer = UBound(nlR) + 1
            ReDim Preserve nlR(tmpUbound)
            With nlR(tmpUbound)
                .nurseLicense = nurseLicense
                ' The name is looked up through EmployeeData.GetModel with emp_bcode 30, an
                ' emp_ymd..emp_eymd span covering the visit date and emp_meonheo equal to the
                ' licence.
                .nurseName = EmployeeData.GetModel("*", " AND emp_bcode = '30' AND emp_ymd <= '" & Ymd & "' AND emp_eymd >= '" & Ymd & "' AND emp_meonheo = '" & nurseLicense & "' ").name
            End With
        End If

    End Sub
    Private Sub spreadSetting(ByVal ndR() As nurseDateRecord, ByVal nlR() As nurseListRecord, ByRef tRow As Integer, ByRef tCol As Integer)
        Dim I As Integer
        Dim UB_Y As Integer
        Dim UB_X As Integer
        Dim nowRow As Integer

        UB_Y = UBound(ndR)
        UB_X = UBound(nlR)

        With sprList.Sheets(0)
            nowRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 2
            ' The rows cover the header, UB_Y dates, the total row and one spare.
            .RowCount = nowRow + 3 + UB_Y

            .Cells(nowRow, 0).Text = "건수"
            .Cells(nowRow, 0).BackColor = Color.SkyBlue

            For I = 1 To UB_X
                ' The arrays are passed ByVal, but an array is a reference, so the Col and Row
                ' values written into its elements are seen by colSeek and rowSeek in
                ' nurseCountDisplay.
                nlR(I).Col = I
                .Cells(nowRow, I).Text = nlR(I).nurseLicense & If(Trim(nlR(I).nurseName) <> "", "(" & nlR(I).nurseName & ")", "")
                .Cells(nowRow, I).BackColor = Color.SkyBlue
            Next
            tCol = UB_X + 1
            .Cells(nowRow, tCol).Text = "일합계"
            .Cells(nowRow, tCol).BackColor = Color.SkyBlue
            .Cells(nowRow, tCol).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(nowRow, tCol).VerticalAlignment = CellVerticalAlignment.Center

            For I = 1 To UB_Y
                nowRow = nowRow + 1
                ndR(I).Row = nowRow
                .Cells(nowRow, 0).Text = Format(Val(ndR(I).Ymd), "0000-00-00")
                .Cells(nowRow, 0).BackColor = Color.SkyBlue
            Next

            tRow = nowRow + 1
            .Cells(tRow, 0).Text = "합계"
            .Cells(tRow, 0).BackColor = Color.SkyBlue


        End With


    End Sub
    ''' <summary>
    ''' Returns the grid column that spreadSetting gave the licence, or 0 when the licence is not
    ''' listed; nurseCountSeek registers every licence it counts, so the grid's lookups find theirs.
    ''' </summary>
    Private Function colSeek(ByVal nlR() As nurseListRecord, ByVal nurseLicense As String) As Integer
        Dim I As Integer
        Dim UB_Y As Integer

        UB_Y = UBound(nlR)
        For I = 1 To UB_Y
            If Trim(nlR(I).nurseLicense) = Trim(nurseLicense) Then
                Return nlR(I).Col
            End If
        Next
        Return 0

    End Function
    ''' <summary>
    ''' Returns the grid row of the date, or 0 when it is absent; nurseCountSeek also adds every
    ''' counted date to ndR.
    ''' </summary>
    Private Function rowSeek(ByVal ndR() As nurseDateRecord, ByVal Ymd As String) As Integer
        Dim I As Integer
        Dim UB_Y As Integer

        UB_Y = UBound(ndR)
        For I = 1 To UB_Y
            If Trim(ndR(I).Ymd) = Trim(Ymd) Then
                Return ndR(I).Row
            End If
        Next
        Return 0

    End Function
    ''' <summary>
    ''' Builds the nurse-by-date grid under the summary. nurseCountSeek gathers licences, dates and
    ''' counts, and spreadSetting draws the frame. Each per-date count then goes into its cell and
    ''' into the column total, the row total and the grand total. Returns False and draws nothing
    ''' when there is no licence or no date.
    ''' </summary>
    Private Function nurseCountDisplay() As Boolean
        Dim nlcR() As nurseLicenseCountRecord
        Dim nlR() As nurseListRecord
        Dim ndR() As nurseDateRecord
        Dim iRow As Integer = 0
        Dim iCol As Integer = 0
        Dim I As Integer
        Dim J As Integer
        Dim tRow As Integer = 0
        Dim tCol As Integer = 0

        ' Slot 0 must exist before nurseCountSeek runs, because its helpers read UBound and append
        ' after it.
        ReDim nlR(0)
        ReDim ndR(0)
        nlcR = nurseCountSeek(nlR, ndR)
        ' On an empty table, nurseCountSeek returns with nlR and ndR holding only slot 0, and
        ' these checks catch that.
        If UBound(nlR) < 1 Then
            Return False
        End If
        If UBound(ndR) < 1 Then
            Return False
        End If

        spreadSetting(ndR, nlR, tRow, tCol)

        With sprList.Sheets(0)
            ' The loops start at 1 because slot 0 of nlcR and of each ndcR is the placeholder.
            For I = 1 To UBound(nlcR)
                iCol = colSeek(nlR, nlcR(I).nurseLicense)
                For J = 1 To UBound(nlcR(I).ndcR)
                    iRow = rowSeek(ndR, nlcR(I).ndcR(J).Ymd)
                    .Cells(iRow, iCol).Value = Format(nlcR(I).ndcR(J).Count, "#,###")
                    ' spreadTotalInsert adds to what the cell already holds, so the total row and
                    ' column accumulate across licences and dates.
                    spreadTotalInsert(tRow, iCol, nlcR(I).ndcR(J).Count)
                    spreadTotalInsert(iRow, tCol, nlcR(I).ndcR(J).Count)
                    spreadTotalInsert(tRow, tCol, nlcR(I).ndcR(J).Count)
                Next
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Adds Count to the number already in a sheet-0 cell; a cell that is empty or not numeric
    ''' counts as 0, so the first write starts from Count.
    ''' </summary>
    Private Sub spreadTotalInsert(ByVal Row As Integer, ByVal Col As Integer, ByVal Count As Integer)
        Dim totCount As Integer

        With Me.sprList.Sheets(0)
            totCount = If(IsNumeric(.Cells(Row, Col).Value), .Cells(Row, Col).Value, 0)
            .Cells(Row, Col).Value = Format(totCount + Count, "#,###")
        End With
    End Sub
    ''' <summary>
    ''' Prints the active sheet with a title chosen by sheet index, the output date from dt_pYmd and
    ''' the search range. A clone of the sheet goes into a new FpSpread, so the print settings do
    ''' not change the sheet on screen.
    ''' </summary>
    Public Sub mPrint()
        Dim Header As String, Footer As String
        Dim Title As String, Bottom As String
        Dim Today As String
        Dim DateT As String
        Dim prnSpread As FpSpread
        Dim prnSheet As SheetView

        ' Header and Footer define fonts 1 and 2, which /f1 and /f2 select in the header text; /l,
        ' /c and /r set alignment, /n breaks the line, and /p and /pc insert the page number and
        ' page count.
        Header = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Footer = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        Today = Format(Public_Main.dt_pYmd.Value, "yyyy-MM-dd")
        DateT = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        Select Case Me.sprList.ActiveSheetIndex
            Case 1
                Title = "가정간호통계(리스트)"
            Case Else
                Title = "가정간호통계(현황)"
        End Select

        Title = Header & "/f1/c" & Title & "/n /n"
        Bottom = "/f2/l출력일자 : " & Today & "/c 기간 : " & DateT & Space(5) & "/rPage: /p///pc /n"

        prnSpread = New FpSpread()
        prnSheet = sprList.Sheets(sprList.ActiveSheetIndex)
        prnSpread.Sheets.Add(prnSheet.Clone())
        With prnSpread.Sheets(0).PrintInfo
            .Orientation = PrintOrientation.Portrait
            .ShowGrid = True
            .ShowColumnHeader = PrintHeader.Show
            .ShowRowHeader = PrintHeader.Show
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = PrintType.All
            Dim rules As New SmartPrintRulesCollection()
            rules.Add(New LandscapeRule(ResetOption.None))
            ' Smart printing may turn the page to landscape and then shrink from full size down to
            ' 30% in steps of 0.01 to fit one page wide; 1000 pages tall leaves the length open.
            rules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = rules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = Centering.Horizontal
            .Header = Title & Bottom
        End With
        prnSpread.SafePrint(prnSpread, 0)
    End Sub
    Private Sub frmStatHomeNursing_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)
    End Sub

    Private Sub sprList_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprList.ActiveSheetChanged
        ' chkCalculate is shown only on sheet 1, the only place where recalculated amounts and
        ' their highlights are displayed. Its state at search time still decides whether those
        ' amounts are computed.
        chkCalculate.Visible = If(sprList.ActiveSheetIndex = 1, True, False)
    End Sub
End Class
End Namespace
