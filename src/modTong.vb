' Holds the shared helpers for a MySQL-backed application: value structures with matching Clear
' routines, readers that copy query rows into them, and many small lookups that turn a code, chart
' number or date into a name, price, flag or record. Nearly every lookup builds SQL text with
' values escaped by SqlValue, runs it through My_SELECT on the shared myCon connection, and reads
' only the first returned row, so each ORDER BY decides which row wins. Per-Saup settings come
' from WKSREC(Saup), notably kSetup11, which DangaRead uses to choose between jk and hjk. Other
' members fill WinForms combo boxes and FarPoint sheets, save a sheet to Excel, and attach the
' chart text box handlers through txtChartEvent_Set, which must be called before those handlers
' can fire.
Imports MySql.Data.MySqlClient

Imports pelnodexCalculateStructure
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.clsCalculateStructure

Namespace lanraLio
Module modTong
    ''' <summary>
    ''' 사용자 파라미터 변수
    ''' </summary>
    Public CurrentUserRecord As pelnodexVarSetup.clsVarSetup.userRecord

    ''' <summary>
    ''' Escapes characters inside a SQL string literal with MySqlHelper.EscapeString, treating
    ''' Nothing as an empty string first. It does not add the surrounding quotes, so every caller
    ''' wraps the result in '...' itself. For input a'b the result is a\'b, which keeps the quote
    ''' from ending the literal.
    ''' </summary>
    Private Function SqlValue(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Flat visit record whose first six fields (Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd) are
    ''' the same key that the query helpers below filter on; every field is text.
    ''' </summary>
    Public Structure slRecord
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public Suname As String
        Public Jumin As String
        Public Sex As String
        Public skCode As String
        Public Juso As String
        Public jinchalName As String
        Public bsCode As String
        Public skMyung As String
        Public Tel As String
        Public hpTel As String
        Public lDrg As String
    End Structure

    ''' <summary>
    ''' ByRef is required because slRecord is a value type: with ByVal only a copy would be blanked
    ''' and the caller's record would keep its old values.
    ''' </summary>
    Sub slRecordClear(ByRef slR As slRecord)
        slR.Saup = ""
        slR.Weibgu = ""
        slR.Chart = ""
        slR.Yuhyung = ""
        slR.Jinchal = ""
        slR.Ymd = ""
        slR.Suname = ""
        slR.Jumin = ""
        slR.Sex = ""
        slR.skCode = ""
        slR.Juso = ""
        slR.bsCode = ""
        slR.skMyung = ""
        slR.Tel = ""
        slR.hpTel = ""
    End Sub

    ''' <summary>
    ''' Line-item record keyed by the same six visit fields; Danga, Toyeo and Kumak are Double, so
    ''' saRecordClear resets them to 0 rather than to an empty string.
    ''' </summary>
    Public Structure saRecord
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public ysCode As String
        Public yCode As String
        Public ysMyung As String
        Public Gu As String
        Public inOut As String
        Public Danga As Double
        Public hCode As String
        Public mCode As String
        Public Toyeo As Double
        Public Kumak As Double
        Public hCodeName As String
        Public mCodeName As String
        Public lDrg As String
        Public dpGubun As String
        Public dpCode As String
        Public Giwang As String
    End Structure
    ''' <summary>
    ''' Takes the record ByRef for the same value-type reason as slRecordClear; numeric fields go to
    ''' 0 and text fields to "".
    ''' </summary>
    Sub saRecordClear(ByRef saR As saRecord)
        saR.Saup = ""
        saR.Weibgu = ""
        saR.Chart = ""
        saR.Yuhyung = ""
        saR.Jinchal = ""
        saR.Ymd = ""
        saR.ysCode = ""
        saR.yCode = ""
        saR.ysMyung = ""
        saR.Gu = ""
        saR.inOut = ""
        saR.Danga = 0
        saR.hCode = ""
        saR.mCode = ""
        saR.Toyeo = 0
        saR.Kumak = 0
        saR.hCodeName = ""
        saR.mCodeName = ""
    End Sub

    ''' <summary>
    ''' Code record for one visit; Dup is a Long sequence number stored beside the skCode and
    ''' skMyung pair.
    ''' </summary>
    Public Structure skRecord
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public Dup As Long
        Public skCode As String
        Public skMyung As String
    End Structure
    ''' <summary>
    ''' Blanks the record in place through ByRef; Dup becomes 0 and every text field "".
    ''' </summary>
    Sub skRecordClear(ByRef skR As skRecord)
        skR.Saup = ""
        skR.Weibgu = ""
        skR.Chart = ""
        skR.Yuhyung = ""
        skR.Jinchal = ""
        skR.Ymd = ""
        skR.Dup = 0
        skR.skCode = ""
        skR.skMyung = ""
    End Sub

    ''' <summary>
    ''' One bl row combined with admission columns. The b_, l_, d_ and k_ prefixes hold four
    ''' parallel groups with identical field sets, one per coverage type named in the section
    ''' comments, each with its own entry, update and cancel user and date. Yuhyung through Kwamok
    ''' are copied from ch_ columns, while Jinchal, dKwamok and Npyn are derived by blReadFromRs or
    ''' ibwonSeek instead of being read from a column.
    ''' </summary>
    Public Structure blRecord
        '/* F/B 신체검사 필드 */
        Public Auto As Double
        Public YH As String
        Public Saup As String
        Public Chart As String
        Public Ymd As String
        Public bsCode As String
        Public Suname As String
        Public Sex As String
        Public Nai As String
        '/* 보험 */
        Public b_Chk As String
        Public b_Gubun As String
        Public b_Name As String
        Public b_bGubun As String
        Public b_bName As String
        Public b_inUser As String '' 입력자
        Public b_indate As String '' 입력일자
        Public b_upUser As String '' 수정자
        Public b_upDate As String '' 수정일자
        Public b_User As String
        Public b_Date As String
        Public b_Cancel As String
        Public b_caUser As String '/* 취소자 */
        Public b_caDate As String '/* 취소일자 */
        Public b_Memo As String
        '/* 자보 */
        Public l_Chk As String
        Public l_Gubun As String
        Public l_Name As String
        Public l_bGubun As String
        Public l_bName As String
        Public l_inUser As String '' 입력자
        Public l_indate As String '' 입력일자
        Public l_upUser As String '' 수정자
        Public l_upDate As String '' 수정일자
        Public l_User As String
        Public l_Date As String
        Public l_Cancel As String
        Public l_caUser As String '/* 취소자 */
        Public l_caDate As String '/* 취소일자 */
        Public l_Memo As String
        '/* 산재 */
        Public d_Chk As String
        Public d_Gubun As String
        Public d_Name As String
        Public d_bGubun As String
        Public d_bName As String
        Public d_inUser As String '' 입력자
        Public d_indate As String '' 입력일자
        Public d_upUser As String '' 수정자
        Public d_upDate As String '' 수정일자
        Public d_User As String
        Public d_Date As String
        Public d_Cancel As String
        Public d_caUser As String '/* 취소자 */
        Public d_caDate As String '/* 취소일자 */
        Public d_Memo As String
        '/* 건강 */
        Public k_Chk As String
        Public k_Gubun As String
        Public k_Name As String
        Public k_bGubun As String
        Public k_bName As String
        Public k_inUser As String '' 입력자
        Public k_indate As String '' 입력일자
        Public k_upUser As String '' 수정자
        Public k_upDate As String '' 수정일자
        Public k_User As String
        Public k_Date As String
        Public k_Cancel As String
        Public k_caUser As String '/* 취소자 */
        Public k_caDate As String '/* 취소일자 */
        Public k_Memo As String
        '/* 기타 */
        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
        Public Etc4 As String
        Public Etc5 As String
        Public Etc6 As String
        Public Etc7 As String
        Public Etc8 As String
        Public Etc9 As String
        Public Etc10 As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ibymd As String
        Public Startymd As String
        Public Endymd As String
        Public Jongbl As String
        Public dKwamok As String
        Public Kwamok As String
        Public Npyn As String
        Public yCheck As String
    End Structure
    ''' <summary>
    ''' Resets the record in place (ByRef), which is how blReadFromRs starts from a known state
    ''' before copying columns; Auto becomes 0 and text fields "" unless noted below.
    ''' </summary>
    Public Sub blRecordClear(ByRef blR As blRecord)
        '/* F/B 신체검사 필드 */
        blR.Auto = 0
        blR.YH = ""
        blR.Saup = ""
        blR.Chart = ""
        blR.Ymd = ""
        blR.bsCode = ""
        blR.Suname = ""
        blR.Sex = ""
        blR.Nai = ""

        '/* 보험 */
        blR.b_Chk = "" '/* 검진항목체크 */
        blR.b_Gubun = "" '/* 대분류 */
        blR.b_Name = "" '/* 대분류명 */
        blR.b_bGubun = "" '/* 소분류 */
        blR.b_bName = "" '/* 소분류명 */
        blR.b_inUser = "" '/* 입력자 */
        blR.b_indate = "" '/* 입력일자 */
        blR.b_upUser = "" '/* 수정자 */
        blR.b_upDate = "" '/* 수정일자 */
        blR.b_User = "" '/* 수정자 */
        blR.b_Date = "" '/* 수정일자 */
        blR.b_Cancel = "" '/* 취소여부 */
        blR.b_caUser = "" '/* 취소자 */
        blR.b_caDate = "" '/* 취소일자 */
        blR.b_Memo = "" '/* 메모 */

        '/* 자보 */
        blR.l_Chk = "" '/* 검진항목체크 */
        blR.l_Gubun = "" '/* 대분류 */
        blR.l_Name = "" '/* 대분류명 */
        blR.l_bGubun = "" '/* 소분류 */
        blR.l_bName = "" '/* 소분류명 */
        blR.l_inUser = "" '/* 입력자 */
        blR.l_indate = "" '/* 입력일자 */
        blR.l_upUser = "" '/* 수정자 */
        blR.l_upDate = "" '/* 수정일자 */
        blR.l_User = "" '/* 수정자 */
        blR.l_Date = "" '/* 수정일자 */
        blR.l_Cancel = "" '/* 취소여부 */
        blR.l_caUser = "" '/* 취소자 */
        blR.l_caDate = "" '/* 취소일자 */
        blR.l_Memo = "" '/* 메모 */

        '/* 산재 */
        blR.d_Chk = "" '/* 검진항목체크 */
        blR.d_Gubun = "" '/* 대분류 */
        blR.d_Name = "" '/* 대분류명 */
        blR.d_bGubun = "" '/* 소분류 */
        blR.d_bName = "" '/* 소분류명 */
        blR.d_inUser = "" '/* 입력자 */
        blR.d_indate = "" '/* 입력일자 */
        blR.d_upUser = "" '/* 수정자 */
        blR.d_upDate = "" '/* 수정일자 */
        blR.d_User = "" '/* 수정자 */
        blR.d_Date = "" '/* 수정일자 */
        blR.d_Cancel = "" '/* 취소여부 */
        blR.d_caUser = "" '/* 취소자 */
        blR.d_caDate = "" '/* 취소일자 */
        blR.d_Memo = "" '/* 메모 */

        '/* 건강 */
        blR.k_Chk = "" '/* 검진항목체크 */
        blR.k_Gubun = "" '/* 대분류 */
        blR.k_Name = "" '/* 대분류명 */
        blR.k_bGubun = "" '/* 소분류 */
        blR.k_bName = "" '/* 소분류명 */
        blR.k_inUser = "" '/* 입력자 */
        blR.k_indate = "" '/* 입력일자 */
        blR.k_upUser = "" '/* 수정자 */
        blR.k_upDate = "" '/* 수정일자 */
        blR.k_User = "" '/* 수정자 */
        blR.k_Date = "" '/* 수정일자 */
        blR.k_Cancel = "" '/* 취소여부 */
        blR.k_caUser = "" '/* 취소자 */
        blR.k_caDate = "" '/* 취소일자 */
        blR.k_Memo = "" '/* 메모 */

        '/* 기타 */
        blR.Etc1 = ""
        blR.Etc2 = ""
        blR.Etc3 = ""
        blR.Etc4 = ""
        blR.Etc5 = ""
        blR.Etc6 = ""
        blR.Etc7 = ""
        blR.Etc8 = ""
        blR.Etc9 = ""
        blR.Etc10 = ""

        blR.Yuhyung = ""
        blR.Jinchal = ""
        blR.Ibymd = ""
        blR.Startymd = ""
        blR.Endymd = ""
        blR.Jongbl = ""
        blR.dKwamok = ""
        blR.Kwamok = ""
        blR.Npyn = ""
        ' yCheck is the only field with a non-empty default. blReadFromRs replaces it with the
        ' trimmed bl_ycheck value, so a null bl_ycheck ends as "" rather than "0".
        blR.yCheck = "0"
    End Sub

    ''' <summary>
    ''' Staffing settings assembled by foodStaffLoad from the foodstaff groups A to D. Most fields
    ''' are declared String even though they receive counts and grades, so those values are kept in
    ''' their text form.
    ''' </summary>
    Public Structure swRecord
        Public StaffCount As String
        Public StaffGrade As String
        Public StaffStartDate As String
        Public Sw4 As String
        Public Sw5 As String
        Public Sw6 As String
        Public Sw7 As String
        Public Sw8 As String
        Public Sw9 As String
        Public Sw10 As String
        Public Sw11 As String
        Public StaffAmount1 As Double
        Public Sw201 As Double
        Public Sw202 As Double
        Public Sw203 As Double
        Public Sw204 As Double
        Public Sw205 As Double
        Public Sw206 As Double
        Public Sw207 As Double
        Public Sw208 As Double
        Public Sw209 As Double
    End Structure
    ''' <summary>
    ''' Gives every field a starting value before foodStaffLoad overlays the rows it finds, so a
    ''' group with no row on or before the requested date keeps these defaults. Because StaffCount,
    ''' StaffGrade and Sw4 to Sw11 are String, assigning 0 stores the text "0" through implicit
    ''' conversion.
    ''' </summary>
    Sub swRecordClear(ByRef Fsf As swRecord)
        Fsf.StaffCount = 0
        Fsf.StaffGrade = 0
        ' StaffStartDate, Sw6, Sw8 and Sw10 are the fields foodStaffLoad fills from fs_ymd, and
        ' they all share this same fixed yyyymmdd default.
        Fsf.StaffStartDate = "20060601"

        Fsf.Sw4 = 0
        Fsf.Sw5 = 0
        Fsf.Sw6 = "20060601"

        Fsf.Sw7 = 0
        Fsf.Sw8 = "20060601"

        Fsf.Sw9 = 0
        Fsf.Sw10 = "20060601"

        Fsf.Sw11 = 0

        ' StaffAmount1 and Sw201 to Sw209 are Double, so these assignments store a numeric zero
        ' rather than text.
        Fsf.StaffAmount1 = 0
        Fsf.Sw201 = 0
        Fsf.Sw202 = 0
        Fsf.Sw203 = 0
        Fsf.Sw204 = 0
        Fsf.Sw205 = 0
        Fsf.Sw206 = 0
        Fsf.Sw207 = 0
        Fsf.Sw208 = 0
        Fsf.Sw209 = 0
    End Sub

    ''' <summary>
    ''' Sets Auto and Age to 0 and each listed text field to an empty string; jrReadFromRs runs it
    ''' on a new record before copying columns.
    ''' </summary>
    Public Sub jrRecordClear(jrR As jrRecord)
        jrR.Auto = 0
        jrR.Saup = ""
        jrR.Weibgu = ""
        jrR.Chart = ""
        jrR.Yuhyung = ""
        jrR.Jinchal = ""
        jrR.Ymd = ""
        jrR.Chojae = ""
        jrR.Yewe = ""
        jrR.Time = ""
        jrR.Gongsang = ""
        jrR.Suname = ""
        jrR.Jumin = ""
        jrR.Sex = ""
        jrR.Age = 0
        jrR.SaupKiho = ""
        jrR.Jungno = ""
        jrR.Piboname = ""
        jrR.Jongbl = ""
        jrR.Kwamok = ""
    End Sub

    ''' <summary>
    ''' Sets the counters, quantities and amounts (Auto, jrAuto, Dup, Danga, Jumsu, Ilto, Haesu,
    ''' Chongto, Htoyak, Kumak) to 0 and the listed code and text fields to "".
    ''' </summary>
    Public Sub jyRecordClear(jyR As jyRecord)
        jyR.Auto = 0
        jyR.jrAuto = 0
        jyR.Saup = ""
        jyR.Weibgu = ""
        jyR.Chart = ""
        jyR.Yuhyung = ""
        jyR.Jinchal = ""
        jyR.Ymd = ""
        jyR.Dup = 0
        jyR.ysCode = ""
        jyR.Myung = ""
        jyR.Gu = ""
        jyR.Wecode = ""
        jyR.hCode = ""
        jyR.mCode = ""
        jyR.Danga = 0
        jyR.Jumsu = 0
        jyR.Ilto = 0
        jyR.Haesu = 0
        jyR.Chongto = 0
        jyR.Htoyak = 0
        jyR.Yongbup = ""
        jyR.Simya = ""
        jyR.Kumak = 0
        jyR.gsChk = ""
        jyR.bCode = ""
        jyR.jCode = ""
        jyR.Yakgu = ""
        jyR.Amp = ""
        jyR.NotJumsu = ""
        jyR.Jy22 = ""
        jyR.yCode = ""
    End Sub

    ''' <summary>
    ''' Builds a blRecord from a row that must carry both bl_ columns and the admission columns
    ''' ch_yuhyung, ch_ibymd, ch_startymd, ch_endymd, ch_etc2 and ch_kwamok, so the caller's query
    ''' has to join those tables; DataRow.Item throws if any named column is absent. Text columns
    ''' are appended to "" before Trim so a DBNull becomes an empty string, while bl_auto is
    ''' assigned directly and must not be null.
    ''' </summary>
    Public Function blReadFromRs(dR As DataRow) As blRecord
        Dim tblR As blRecord = New blRecord

        ' Starting from a cleared record means fields with no source column, such as dKwamok and
        ' Npyn, hold "" until the steps below fill them.
        blRecordClear(tblR)

        '/* F/B 신체검사 필드 */
        tblR.Auto = dR.Item("bl_auto")   '/* Auto Increment Index */
        tblR.YH = Trim(dR.Item("bl_yh") & "")    '/* 양한구분 */
        tblR.Saup = Trim(dR.Item("bl_saup") & "")    '/* 사업자 */
        tblR.Chart = Trim(dR.Item("bl_chart") & "")   '/* 차트번호 */
        tblR.Ymd = Trim(dR.Item("bl_ymd") & "")    '/* 접수일자 */
        tblR.bsCode = Trim(dR.Item("bl_bscode") & "")    '/* 시설코드 */
        tblR.Suname = Trim(dR.Item("bl_suname") & "")    '/* 수진자명 */
        tblR.Sex = Trim(dR.Item("bl_sex") & "")    '/* 성별 */
        tblR.Nai = Trim(dR.Item("bl_nai") & "")    '/* 나이 */

        tblR.Yuhyung = Trim(dR.Item("ch_yuhyung") & "")    '/* 보험구분 */
        tblR.Ibymd = Trim(dR.Item("ch_ibymd") & "")    '/* 접수일자 */
        tblR.Startymd = Trim(dR.Item("ch_startymd") & "")    '/* 건진환자 연령계산일자 */
        tblR.Endymd = Trim(dR.Item("ch_endymd") & "")    '/* 종료일자 */
        ' Jongbl is taken from ch_etc2, not from a column named after the field.
        tblR.Jongbl = Trim(dR.Item("ch_etc2") & "")    '/* 종별구분1 */
        tblR.Kwamok = Trim(dR.Item("ch_kwamok") & "")    '/* 과목 */


        ' Jinchal is not read from the row; it is looked up from the chart, the admission date and
        ' the visit date. jinchalMyungSeek is then handed dKwamok, which the Npyn test reads, so
        ' both calls must stay ahead of that test.
        tblR.Jinchal = bshJinchalSeek(myCon, tblR.Chart, tblR.Ibymd, tblR.Ymd)
        Call jinchalMyungSeek(tblR.Jinchal, tblR.Ymd, tblR.dKwamok)

        ' Npyn becomes "Y" only when all three codes match: Yuhyung "05", admission Kwamok "03"
        ' and derived dKwamok "03". Any other combination, for example Kwamok "03" with dKwamok
        ' "01", leaves the cleared "". ibwonSeek applies the same rule.
        If Trim(tblR.Yuhyung) = "05" And
            Trim(tblR.Kwamok) = "03" And
            Trim(tblR.dKwamok) = "03" Then
            tblR.Npyn = "Y"
        End If

        '/* 보험 */

        tblR.b_Chk = Trim(dR.Item("bl_b_chk") & "")    '/* 항목체크 */
        tblR.b_Gubun = Trim(dR.Item("bl_b_gubun") & "")    '/* 대분류 */
        tblR.b_Name = Trim(dR.Item("bl_b_name") & "")    '/* 대분류명 */
        tblR.b_bGubun = Trim(dR.Item("bl_b_bgubun") & "")    '/* 소분류 */
        tblR.b_bName = Trim(dR.Item("bl_b_bname") & "")    '/* 소분류명 */
        tblR.b_inUser = Trim(dR.Item("bl_b_inuser") & "") '' 입력자
        tblR.b_indate = Trim(dR.Item("bl_b_indate") & "") '' 입력일자
        tblR.b_upUser = Trim(dR.Item("bl_b_upuser") & "") '' 수정자
        tblR.b_upDate = Trim(dR.Item("bl_b_update") & "") '' 수정일자
        tblR.b_User = Trim(dR.Item("bl_b_user") & "")    '/* 수정자 */
        tblR.b_Date = Trim(dR.Item("bl_b_date") & "")    '/* 수정일자 */
        tblR.b_Cancel = Trim(dR.Item("bl_b_cancel") & "")    '/* 취소여부 */
        tblR.b_caUser = Trim(dR.Item("bl_b_causer") & "")    '/* 취소자 */
        tblR.b_caDate = Trim(dR.Item("bl_b_cadate") & "")    '/* 취소일자 */
        tblR.b_Memo = Trim(dR.Item("bl_b_memo") & "")    '/* 메모 */

        '/* 자보 */
        tblR.l_Chk = Trim(dR.Item("bl_l_chk") & "")    '/* 검진항목체크 */
        tblR.l_Gubun = Trim(dR.Item("bl_l_gubun") & "")    '/* 대분류 */
        tblR.l_Name = Trim(dR.Item("bl_l_name") & "")    '/* 대분류명 */
        tblR.l_bGubun = Trim(dR.Item("bl_l_bgubun") & "")    '/* 소분류 */
        tblR.l_bName = Trim(dR.Item("bl_l_bname") & "")    '/* 소분류명 */
        tblR.l_inUser = Trim(dR.Item("bl_l_inuser") & "") '' 입력자
        tblR.l_indate = Trim(dR.Item("bl_l_indate") & "") '' 입력일자
        tblR.l_upUser = Trim(dR.Item("bl_l_upuser") & "") '' 수정자
        tblR.l_upDate = Trim(dR.Item("bl_l_update") & "") '' 수정일자
        tblR.l_User = Trim(dR.Item("bl_l_user") & "")    '/* 수정자 */
        tblR.l_Date = Trim(dR.Item("bl_l_date") & "")    '/* 수정일자 */
        tblR.l_Cancel = Trim(dR.Item("bl_l_cancel") & "")    '/* 취소여부 */
        tblR.l_caUser = Trim(dR.Item("bl_l_causer") & "")    '/* 취소자 */
        tblR.l_caDate = Trim(dR.Item("bl_l_cadate") & "")    '/* 취소일자 */
        tblR.l_Memo = Trim(dR.Item("bl_l_memo") & "")    '/* 메모 */

        '/* 산재 */
        tblR.d_Chk = Trim(dR.Item("bl_d_chk") & "")    '/* 검진항목체크 */
        tblR.d_Gubun = Trim(dR.Item("bl_d_gubun") & "")    '/* 대분류 */
        tblR.d_Name = Trim(dR.Item("bl_d_name") & "")    '/* 대분류명 */
        tblR.d_bGubun = Trim(dR.Item("bl_d_bgubun") & "")    '/* 소분류 */
        tblR.d_bName = Trim(dR.Item("bl_d_bname") & "")    '/* 소분류명 */
        tblR.d_inUser = Trim(dR.Item("bl_d_inuser") & "") '' 입력자
        tblR.d_indate = Trim(dR.Item("bl_d_indate") & "") '' 입력일자
        tblR.d_upUser = Trim(dR.Item("bl_d_upuser") & "") '' 수정자
        tblR.d_upDate = Trim(dR.Item("bl_d_update") & "") '' 수정일자
        tblR.d_User = Trim(dR.Item("bl_d_user") & "")    '/* 수정자 */
        tblR.d_Date = Trim(dR.Item("bl_d_date") & "")    '/* 수정일자 */
        tblR.d_Cancel = Trim(dR.Item("bl_d_cancel") & "")    '/* 취소여부 */
        tblR.d_caUser = Trim(dR.Item("bl_d_causer") & "")    '/* 취소자 */
        tblR.d_caDate = Trim(dR.Item("bl_d_cadate") & "")    '/* 취소일자 */
        tblR.d_Memo = Trim(dR.Item("bl_d_memo") & "")    '/* 메모 */

        '/* 건강 */
        tblR.k_Chk = Trim(dR.Item("bl_k_chk") & "")    '/* 검진항목체크 */
        tblR.k_Gubun = Trim(dR.Item("bl_k_gubun") & "")    '/* 대분류 */
        tblR.k_Name = Trim(dR.Item("bl_k_name") & "")    '/* 대분류명 */
        tblR.k_bGubun = Trim(dR.Item("bl_k_bgubun") & "")    '/* 소분류 */
        tblR.k_bName = Trim(dR.Item("bl_k_bname") & "")    '/* 소분류명 */
        tblR.k_inUser = Trim(dR.Item("bl_k_inuser") & "") '' 입력자
        tblR.k_indate = Trim(dR.Item("bl_k_indate") & "") '' 입력일자
        tblR.k_upUser = Trim(dR.Item("bl_k_upuser") & "") '' 수정자
        tblR.k_upDate = Trim(dR.Item("bl_k_update") & "") '' 수정일자
        tblR.k_User = Trim(dR.Item("bl_k_user") & "")    '/* 수정자 */
        tblR.k_Date = Trim(dR.Item("bl_k_date") & "")    '/* 수정일자 */
        tblR.k_Cancel = Trim(dR.Item("bl_k_cancel") & "")    '/* 취소여부 */
        tblR.k_caUser = Trim(dR.Item("bl_k_causer") & "")    '/* 취소자 */
        tblR.k_caDate = Trim(dR.Item("bl_k_cadate") & "")    '/* 취소일자 */
        tblR.k_Memo = Trim(dR.Item("bl_k_memo") & "")    '/* 메모 */

        '/* y|N 여부 */
        tblR.yCheck = Trim(dR.Item("bl_ycheck") & "")

        '/* 기타 */
        tblR.Etc1 = Trim(dR.Item("bl_etc1") & "")    '/* 임시저장필드 */
        tblR.Etc2 = Trim(dR.Item("bl_etc2") & "")    '/* 임시저장필드 */
        tblR.Etc3 = Trim(dR.Item("bl_etc3") & "")    '/* 임시저장필드 */
        tblR.Etc4 = Trim(dR.Item("bl_etc4") & "")    '/* 임시저장필드 */
        tblR.Etc5 = Trim(dR.Item("bl_etc5") & "")    '/* 임시저장필드 */
        tblR.Etc6 = Trim(dR.Item("bl_etc6") & "")    '/* 임시저장필드 */
        tblR.Etc7 = Trim(dR.Item("bl_etc7") & "")    '/* 임시저장필드 */
        tblR.Etc8 = Trim(dR.Item("bl_etc8") & "")    '/* 임시저장필드 */
        tblR.Etc9 = Trim(dR.Item("bl_etc9") & "")    '/* 임시저장필드 */
        tblR.Etc10 = Trim(dR.Item("bl_etc10") & "")    '/* 임시저장필드 */

        blReadFromRs = tblR

    End Function

    ''' <summary>
    ''' Builds a jrRecord from a row that must include the alias jrjumin, which jrReadFromChart adds
    ''' with Decryptsql("jr_jumin", "jrjumin"); a plain SELECT * without that alias makes
    ''' DataRow.Item throw. Auto and Age are assigned directly, so those columns must not be null.
    ''' </summary>
    Public Function jrReadFromRs(dR As DataRow) As jrRecord
        Dim tjrR As jrRecord = New jrRecord

        jrRecordClear(tjrR)

        tjrR.Auto = dR.Item("jr_auto")     '/* Auto Increment Index */
        tjrR.Saup = Trim(dR.Item("jr_saup") & "")     '/* 사업장 */
        tjrR.Weibgu = Trim(dR.Item("jr_weibgu") & "")
        tjrR.Chart = Trim(dR.Item("jr_chart") & "")     '/* 차트번호 */
        tjrR.Yuhyung = Trim(dR.Item("jr_yuhyung") & "")
        tjrR.Jinchal = Trim(dR.Item("jr_jinchal") & "")
        tjrR.Ymd = Trim(dR.Item("jr_ymd") & "")     '/* 건진환자 내원일자 */
        tjrR.Chojae = Trim(dR.Item("jr_chojae") & "")     '/* 초재구분 */
        tjrR.Time = Trim(dR.Item("jr_time") & "")     '/* 접수시간 */
        tjrR.Gongsang = Trim(dR.Item("jr_gongsang") & "")     '/* 공상구분 */
        tjrR.Suname = Trim(dR.Item("jr_suname") & "")     '/* 수진자명 */
        ' The value comes from the decrypting alias rather than the stored jr_jumin column and is
        ' passed through DecryptValue together with jr_enctype.
        tjrR.Jumin = DecryptValue(Trim(dR.Item("jrjumin") & ""), Trim(dR.Item("jr_enctype") & "")) '/* 주민번호 */
        tjrR.Sex = Trim(dR.Item("jr_sex") & "")     '/* 성별 */
        tjrR.Age = dR.Item("jr_age")     '/* 나이 */
        tjrR.SaupKiho = Trim(dR.Item("jr_saupkiho") & "")     '/* 실시요양기관코드 */
        tjrR.Jungno = Trim(dR.Item("jr_jungno") & "")     '/* 건진분류번호 */
        tjrR.Piboname = Trim(dR.Item("jr_piboname") & "")     '/* 건진분류명 */
        tjrR.Jongbl = Trim(dR.Item("jr_jongbl") & "")     '/* 종별구분 */
        tjrR.Kwamok = Trim(dR.Item("jr_kwamok") & "")     '/* 과목 */

        jrReadFromRs = tjrR

    End Function

    ''' <summary>
    ''' Reads the current row of an open MySqlDataReader, so the caller must have called Read and
    ''' got True before each call. The counters, prices and amounts (Auto, jrAuto, Dup, Danga,
    ''' Jumsu, Ilto, Haesu, Chongto, Htoyak, Kumak) are assigned without a null guard.
    ''' </summary>
    Public Function jyReadFromRs(dR As MySqlDataReader) As jyRecord
        Dim tjyR As jyRecord = New jyRecord


        Call jyRecordClear(tjyR)

        tjyR.Auto = dR.Item("jy_auto")     '/* Auto Increment Index */
        tjyR.jrAuto = dR.Item("jy_jrauto")      '/* Rator auto */
        tjyR.Saup = Trim(dR.Item("jy_saup") & "")      '/* 사업장 */
        tjyR.Weibgu = Trim(dR.Item("jy_weibgu") & "")
        tjyR.Chart = Trim(dR.Item("jy_chart") & "")      '/* 차트 */
        tjyR.Yuhyung = Trim(dR.Item("jy_yuhyung") & "")      '/* 보험구분 */
        tjyR.Jinchal = Trim(dR.Item("jy_jinchal") & "")      '/* 진찰코드 */
        tjyR.Ymd = Trim(dR.Item("jy_ymd") & "")      '/* 처방일자 */
        tjyR.Dup = dR.Item("jy_dup")      '/* 처방순번 */
        tjyR.ysCode = Trim(dR.Item("jy_yscode") & "")      '/* 약/처치코드 */
        tjyR.Myung = Trim(dR.Item("jy_myung") & "")
        tjyR.Gu = Trim(dR.Item("jy_gu") & "")      '/* 약/처치구분 */
        ' A stored Gu of "0" is turned into "", so "0" and blank reach callers as the same value;
        ' guNameSeek returns "" for both as well.
        If tjyR.Gu = "0" Then tjyR.Gu = ""
        tjyR.Wecode = Trim(dR.Item("jy_wecode") & "")      '/* 외부코드 */
        tjyR.hCode = Trim(dR.Item("jy_hcode") & "")      '/* HIRA코드 */
        tjyR.mCode = Trim(dR.Item("jy_mcode") & "")      '/* MHSA코드 */
        tjyR.Danga = dR.Item("jy_danga")      '/* 약/처치단가 */
        tjyR.Jumsu = dR.Item("jy_jumsu")      '/* 약/처치점수 */
        tjyR.Ilto = dR.Item("jy_ilto")      '/* 1일투약량(사용량) */
        tjyR.Haesu = dR.Item("jy_haesu")      '/* 투약횟수 */
        tjyR.Chongto = dR.Item("jy_chongto")      '/* 총투약량 */
        tjyR.Htoyak = dR.Item("jy_htoyak")
        tjyR.Yongbup = Trim(dR.Item("jy_yongbup") & "")      '/* 용법코드 */
        tjyR.Simya = Trim(dR.Item("jy_simya") & "")      '/* 심야여부 */
        tjyR.Kumak = dR.Item("jy_kumak")      '/* 계산금액 */
        tjyR.gsChk = Trim(dR.Item("jy_gschk") & "")      '/* 공상여부 */
        tjyR.bCode = Trim(dR.Item("jy_bcode") & "")      '/* 급여분류코드 */
        tjyR.jCode = Trim(dR.Item("jy_jcode") & "")      '/* 진행분류코드 */
        tjyR.Yakgu = Trim(dR.Item("jy_yakgu") & "")      '/* 자리약여부 */
        tjyR.Amp = Trim(dR.Item("jy_amp") & "")      '/* 감액 */
        tjyR.NotJumsu = Trim(dR.Item("jy_notjumsu") & "")      '/* 점수미계산분 */
        tjyR.Jy22 = Trim(dR.Item("jy_ysformula") & "")      '/* 첨가물정보 */
        ' jy_chim is read only when the row's Saup has kSetup11 = "Y", so result sets for other
        ' Saup values need not contain that column; otherwise Chim is not assigned here.
        If WKSREC(tjyR.Saup).kSetup11 = "Y" Then
            tjyR.Chim = Trim(dR.Item("jy_chim") & "")
        End If

        jyReadFromRs = tjyR

    End Function

    ''' <summary>
    ''' Asks for a target path with a Save dialog that offers only *.xls and proposes fileName plus
    ''' ".xls"; on Cancel nothing is written. The active sheet is unprotected only around SaveExcel
    ''' and protected again on both the success and failure paths, so it ends protected even if it
    ''' was unprotected before the call.
    ''' </summary>
    Public Sub SaveExcel(spread As FarPoint.Win.Spread.FpSpread,
                         fileName As String)

        Dim saveFileDlg As New SaveFileDialog
        Dim sRes As String = ""

        saveFileDlg.Filter = "xls files (*.xls)|*.xls"
        saveFileDlg.FileName = fileName & ".xls"

        If saveFileDlg.ShowDialog() = DialogResult.OK Then
            sRes = saveFileDlg.FileName

            Try
                spread.ActiveSheet.Protect = False
                spread.SaveExcel(sRes, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly)
                spread.ActiveSheet.Protect = True

            Catch e As Exception
                ' On any exception the sheet is re-protected, the message text is shown through
                ' Msg and the method returns; the exception does not reach the caller.
                spread.ActiveSheet.Protect = True
                Msg(e.Message, MessageBoxButtons.OK, 1)
                Exit Sub
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Fills a combo box, passed as Object and therefore used late-bound, so it must expose
    ''' DataSource, DisplayMember, ValueMember and SelectedIndex. Each item's key is the doctor code
    ''' and its text is the code, a space and the name; Listall puts a "00" entry first.
    ''' </summary>
    Public Sub MCombox_Doctor(ByVal ComObj As Object,
                              ByVal Ymd As String,
                              Optional ByVal All As Boolean = False,
                              Optional ByVal Hanbang As Boolean = False,
                              Optional ByVal Listall As Boolean = False,
                              Optional ByVal Eymd As String = "")

        Dim mySql As String
        Dim dt As New DataTable

        mySql =
" SELECT DISTINCT  doctor_code as Code, doctor_myung as Myung FROM doctor "

        ' With Eymd given, a doctor qualifies when registered on or before Eymd and either has no
        ' stop date (doctor_jungji '') or stops on or after Ymd, so the list covers doctors active
        ' at some point from Ymd to Eymd; without Eymd both tests use Ymd. Dates are compared as
        ' yyyymmdd text, which orders correctly only when every value has that exact width.
        If Trim(Eymd) <> "" Then
            mySql = mySql & vbLf & " WHERE doctor_ymd <= '" & SqlValue(Eymd) & "' "
            mySql = mySql & vbLf & " AND ( doctor_jungji = '' OR ( doctor_jungji <> '' AND doctor_jungji >= '" & SqlValue(Ymd) & "' )) "
        Else
            mySql = mySql & vbLf & " WHERE doctor_ymd <= '" & SqlValue(Ymd) & "' "
            mySql = mySql & vbLf & " AND ( doctor_jungji = '' OR ( doctor_jungji <> '' AND doctor_jungji >= '" & SqlValue(Ymd) & "' )) "
        End If

        ' doctor_Kwamok is compared as text with "80": with Hanbang False a kwamok of "03" passes
        ' because "03" < "80"; with Hanbang True "85" passes. All = True skips this filter.
        If All = False Then
            If Hanbang = False Then
                mySql = mySql & vbLf & " AND doctor_Kwamok < '80'"
            Else
                mySql = mySql & vbLf & " AND doctor_Kwamok >= '80'"
            End If
        End If

        mySql = mySql & vbLf & "ORDER BY doctor_code, doctor_ymd "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' An empty result leaves the combo box as it was, including any earlier items.
        If dt.Rows.Count > 0 Then
            Dim comboItems As New Dictionary(Of String, String)
            If Listall = True Then
                comboItems.Add("00", "00 전체")
            End If
            For Each dr As DataRow In dt.Rows
                ' The indexer is used instead of Add, so a code returned more than once replaces
                ' its earlier entry instead of raising a duplicate-key exception; the last such
                ' row decides the displayed name.
                comboItems(dr.Item("Code")) =
                    dr.Item("Code") & " " & dr.Item("Myung")
            Next

            ' A BindingSource over a Dictionary exposes KeyValuePair items, which is why
            ' DisplayMember is "Value" and ValueMember is "Key"; SelectedIndex 0 picks the first
            ' entry, the "00" item when Listall is set.
            ComObj.DataSource = New BindingSource(comboItems, Nothing)
            ComObj.DisplayMember = "Value"
            ComObj.ValueMember = "Key"
            ComObj.SelectedIndex = 0
        End If

        dt = Nothing
    End Sub
    ''' <summary>
    ''' Lists the distinct doctor_saup values as "code 사업자" items keyed by the code, filtered on
    ''' kwamok with the same "80" text split as MCombox_Doctor unless All is True.
    ''' </summary>
    Public Sub MCombox_Saup(ByVal ComObj As Object,
                            Optional ByVal tHanbang As Boolean = False,
                            Optional ByVal All As Boolean = False,
                            Optional ByVal AllListNot As Boolean = False)

        Dim dt As New DataTable
        Dim mySql As String = ""

        mySql = mySql & vbLf & "SELECT DISTINCT doctor_saup"
        mySql = mySql & vbLf & "FROM doctor "
        If All = False Then
            If tHanbang Then
                mySql = mySql & vbLf & " WHERE doctor_kwamok >= '80' "
            Else
                mySql = mySql & vbLf & " WHERE doctor_kwamok < '80' "
            End If
        End If
        mySql = mySql & vbLf & " ORDER BY doctor_saup ASC "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' With no rows the combo box is hidden instead of being left empty, and the method ends
        ' before any binding.
        If dt.Rows.Count = 0 Then
            ComObj.Visible = False
            Exit Sub
        End If

        Dim comboItems As New Dictionary(Of String, String)

        ' The "00 전체사업자" item is added only when All is True and AllListNot is False; All with
        ' AllListNot gives the unfiltered list without that entry.
        If (All = True And AllListNot = False) Then
            comboItems.Add("00", "00 전체사업자")
        End If


        For Each dr As DataRow In dt.Rows
            ' Add is used here because SELECT DISTINCT already returns each saup once.
            comboItems.Add(dr.Item("doctor_saup"), dr.Item("doctor_saup") & " " & "사업자")
        Next

        ComObj.DataSource = New BindingSource(comboItems, Nothing)
        ComObj.DisplayMember = "Value"
        ComObj.ValueMember = "Key"
        ComObj.SelectedIndex = 0


        dt = Nothing
    End Sub

    ''' <summary>
    ''' Depth-first search below CurrentControl: each child is compared by Name and, if it does not
    ''' match, its own children are searched before the next sibling, so the first match in Controls
    ''' order wins. CurrentControl itself is never compared, and Nothing comes back when no
    ''' descendant has the name.
    ''' </summary>
    Public Function FindControlByName(ControlName As String, CurrentControl As Control) As Control
        Dim ReturnControl As Control = Nothing
        Dim WorkControl As Control
        For Each WorkControl In CurrentControl.Controls
            If WorkControl.Name = ControlName Then
                ReturnControl = WorkControl
                Exit For
            Else
                ' The loop variable is reused to hold the recursive result; assigning it does not
                ' disturb the For Each enumeration, which still advances over the original
                ' collection when the result is Nothing.
                WorkControl = FindControlByName(ControlName, WorkControl)
                If Not WorkControl Is Nothing Then
                    ReturnControl = WorkControl
                    Exit For
                End If
            End If
        Next
        Return ReturnControl
    End Function

    ''' <summary>
    ''' Appends a code row to a FarPoint sheet (passed as Object, used late-bound) after two checks:
    ''' the code must not already be in column 0 of any used row, and a row for it must exist in sk,
    ''' or in hsk when Han is "Y", with sk_ymd on or before Ymd. On success column 0 gets the code
    ''' and column 1 the name from the newest qualifying sk_ymd; on either failure a message is
    ''' shown and False is returned with the sheet unchanged.
    ''' </summary>
    Public Function InputSKAdd(skCode As String,
                               Ymd As String,
                               SprCode As Object,
                               Han As String) As Boolean

        Dim rtnVal As Boolean
        Dim dt As New DataTable
        Dim mySql As String
        Dim Row As Integer, i As Integer
        Dim Tablename As String
        With SprCode
            ' Row is the last row holding data; if the sheet is empty and -1 comes back, the
            ' duplicate loop runs zero times and the new code lands in row 0.
            Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i = 0 To Row
                If Trim(.Cells(i, 0).Text) = Trim(skCode) Then
                    Msg("이미 추가된 코드입니다.!!", MessageBoxButtons.OK, 1)
                    Return False
                End If
            Next

            If Han <> "Y" Then
                Tablename = "sk"
            Else
                Tablename = "hsk"
            End If

            mySql = ""
            mySql = mySql & vbLf & "SELECT sk_kormyung"
            mySql = mySql & vbLf & "FROM   " & Tablename
            ' Dots are stripped only for the lookup, so "A00.1" is searched as "A001" while column
            ' 0 keeps the text as typed.
            mySql = mySql & vbLf & "WHERE sk_code = '" & SqlValue(Replace(skCode, ".", "")) & "' "
            mySql = mySql & vbLf & "  AND sk_ymd <= '" & SqlValue(Ymd) & "' "
            mySql = mySql & vbLf & "ORDER BY sk_ymd DESC "

            dt = My_SELECT(myCon, mySql, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                Msg("등록된 코드가 아닙니다.!!", MessageBoxButtons.OK, 1)
                dt = Nothing
                Return False
            End If
            ' RowCount is set one past the new row, so each successful call grows the sheet by
            ' exactly one row: with data in rows 0 to 4, Row becomes 5 and RowCount 6.
            Row = Row + 1
            .RowCount = Row + 1
            .Cells(Row, 0).Text = skCode
            .Cells(Row, 1).Text = Trim(dt.Rows(0).Item("sk_kormyung") & "")
            rtnVal = True
            dt = Nothing
        End With
        Return rtnVal
    End Function

    ''' <summary>
    ''' Same duplicate check and append pattern as InputSKAdd, but the table name comes from yjTable
    ''' and there is no date filter, so the first row the server returns for ys_code supplies the
    ''' name. With HMVisible True, ys_hcode and ys_mcode go to columns 2 and 3; with False those
    ''' cells stay empty.
    ''' </summary>
    Public Function InputYs(ysCode As String,
                            SprCode As Object,
                            yjTable As String,
                            Optional HMVisible As Boolean = True) As Boolean

        Dim rtnVal As Boolean
        Dim mySql As String
        Dim dt As New DataTable
        Dim Row As Integer, i As Integer

        With SprCode
            Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i = 0 To Row
                If Trim(.Cells(i, 0).Text) = Trim(ysCode) Then
                    Msg("이미 추가된 코드입니다.!!", MessageBoxButtons.OK, 1)
                    Return False
                End If
            Next

            mySql = ""
            mySql = mySql & vbLf & "SELECT jk_kormyung, ys_hcode, ys_mcode "
            mySql = mySql & vbLf & "FROM " & yjTable & " "
            mySql = mySql & vbLf & "WHERE ys_code = '" & SqlValue(ysCode) & "' "

            dt = My_SELECT(myCon, mySql, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                Msg("등록된 코드가 아닙니다.!!", MessageBoxButtons.OK, 1)
                dt = Nothing
                Return False
            End If

            Row = Row + 1
            .RowCount = Row + 1

            .Cells(Row, 0).Text = ysCode
            .Cells(Row, 1).Text = Trim(dt.Rows(0).Item("jk_kormyung") & "")
            If HMVisible = True Then
                .Cells(Row, 2).Text = Trim(dt.Rows(0).Item("ys_hcode") & "")
                .Cells(Row, 3).Text = Trim(dt.Rows(0).Item("ys_mcode") & "")
            End If


            dt = Nothing
            rtnVal = True

        End With


        Return rtnVal
    End Function

    ''' <summary>
    ''' Returns the name of a code from cs2002.sk, or cs2002.hsk when Han is "Y", using the newest
    ''' sk_ymd on or before Ymd, and "미등록" when no row qualifies. Unlike InputSKAdd, the code is
    ''' matched as given without removing dots, and the schema is written into the SQL while
    ''' My_SELECT receives an empty third argument.
    ''' </summary>
    Function skNameSeek(skCode As String,
                        Ymd As String,
                        Han As String) As String

        Dim rtnVal As String
        Dim mySql As String
        Dim dt As New DataTable
        Dim Tablename As String

        If Han <> "Y" Then
            Tablename = "sk"
        Else
            Tablename = "hsk"
        End If

        mySql = ""
        mySql = mySql & vbLf & "SELECT sk_kormyung FROM cs2002." & Tablename
        mySql = mySql & vbLf & " WHERE sk_code = '" & SqlValue(skCode) & "' "
        mySql = mySql & vbLf & "AND sk_ymd <= '" & SqlValue(Ymd) & "' "
        mySql = mySql & vbLf & "ORDER BY sk_ymd DESC "

        dt = My_SELECT(myCon, mySql, "")

        If dt.Rows.Count = 0 Then
            rtnVal = "미등록"
        Else
            rtnVal = GetStr(Trim(dt.Rows(0).Item("sk_kormyung")), 0)
        End If

        dt = Nothing

        Return rtnVal
    End Function

    ''' <summary>
    ''' Loads patient details for a chart from wj and hands them back through the ByRef parameters.
    ''' Decryptsql supplies the select expression for wj_jumin, read back under that name, and
    ''' DecryptValue decodes it with wj_enctype. With no row, Jumin, Suname, Sex and Juso are
    ''' blanked, while Nai, Gaewol and Tel keep whatever the caller passed in.
    ''' </summary>
    Public Sub injukRead(Ymd As String,
                         Chart As String,
                         ByRef Jumin As String,
                         ByRef Suname As String,
                         ByRef Sex As String,
                         ByRef Nai As String,
                         ByRef Gaewol As String,
                         ByRef Juso As String,
                         Optional ByRef Tel As String = "")

        Dim mySql As String
        Dim rsInjuk As New DataTable


        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_post, wj_bunji, " &
                                                        "wj_juso, wj_enctype, IFNULL(wj_tel, '') AS wj_tel"
        mySql = mySql & vbLf & "FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & SqlValue(Chart) & "' "

        rsInjuk = My_SELECT(myCon, mySql, WSREC.DBDir)

        If rsInjuk.Rows.Count = 0 Then
            Jumin = ""
            Suname = ""
            Sex = ""
            Juso = ""
        Else
            Suname = Trim(rsInjuk.Rows(0).Item("wj_suname") & "")    '/* 수진자명 */
            Jumin = DecryptValue(Trim(rsInjuk.Rows(0).Item("wj_jumin") & ""), Trim(rsInjuk.Rows(0).Item("wj_enctype") & ""))   '/* 주민번호 */

            ' Sex comes from the seventh character of the decoded Jumin: odd digits give "M", even
            ' digits including "0" give "F". Any other character, or a Jumin shorter than seven
            ' characters, matches neither case and leaves Sex with its incoming value.
            Select Case Mid(Jumin, 7, 1)
                Case "1", "3", "5", "7", "9"
                    Sex = "M"
                Case "2", "4", "6", "8", "0"
                    Sex = "F"
            End Select

            ' NaiGaesan's result is split on a null character and on a space; Naech(0) becomes Nai
            ' and Naech(1) Gaewol, so the result must contain a separator, otherwise reading
            ' Naech(1) throws IndexOutOfRangeException.
            Dim Nseul As String = NaiGaesan(Ymd, Jumin)
            Dim Naech() As String = Nseul.Split(New Char() {Nothing, " "})

            Nai = Naech(0).ToString
            Gaewol = Naech(1).ToString

            Dim Post As String = Trim(rsInjuk.Rows(0).Item("wj_post") & "")     '/* Post */
            Dim Bunji As String = GetStr(Trim(rsInjuk.Rows(0).Item("wj_bunji") & ""), 0)      '/* Bunji */
            Juso = Trim(rsInjuk.Rows(0).Item("wj_juso") & "")     '/* 수진자 주소 */

            ' When wj_juso is blank the address is rebuilt from the place name ptNameSeek finds
            ' for wj_post plus the wj_bunji text; if the post code is unknown too, only a space
            ' and the bunji remain.
            If Juso = "" Then Juso = ptNameSeek(Post) & " " & Bunji

            ' IFNULL in the query already turns a null wj_tel into '', and the & "" keeps the same
            ' guarantee on this side.
            Tel = Trim(rsInjuk.Rows(0).Item("wj_tel") & "")
        End If

        rsInjuk = Nothing

    End Sub

    ''' <summary>
    ''' Same patient read as injukRead, joined to bh so that saupKiho, its jh name, hpTel and the
    ''' wj_etc8 value come back too. The bh row must match Yuhyung and have bh_chymd on or before
    ''' Ymd, and sorting by bh_chymd descending makes row 0 the latest such row. The jh name comes
    ''' from a correlated subquery on bh_saupkiho in the WSREC.DBDir schema.
    ''' </summary>
    Public Sub injukReadFromYuhyung(Ymd As String,
                                   Chart As String,
                                   Yuhyung As String,
                                   ByRef Jumin As String,
                                   ByRef Suname As String,
                                   ByRef Sex As String,
                                   ByRef Nai As String,
                                   ByRef Gaewol As String,
                                   ByRef Juso As String,
                                   Optional ByRef Tel As String = "",
                                   Optional ByRef hpTel As String = "",
                                   Optional ByRef saupKiho As String = "",
                                   Optional ByRef saupMyung As String = "",
                                   Optional ByRef bohun As String = "")

        Dim mySql As String
        Dim rsInjuk As New DataTable


        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_post, wj_bunji, " &
                                    "wj_juso, wj_enctype, IFNULL(wj_tel, '') AS wj_tel, wj_hptel, wj_etc8, "
        mySql = mySql & vbLf & " bh_saupkiho, (SELECT jh_saupmyung FROM " & WSREC.DBDir & ".jh WHERE jh_saupkiho = bh_saupkiho ) bh_saupmyung "
        mySql = mySql & vbLf & "FROM wj, bh "
        mySql = mySql & vbLf & "WHERE wj_chart = bh_chart "
        mySql = mySql & vbLf & " AND wj_chart = '" & SqlValue(Chart) & "' "
        mySql = mySql & vbLf & " AND bh_yuhyung = '" & SqlValue(Yuhyung) & "' "
        mySql = mySql & vbLf & " AND bh_chymd <= '" & SqlValue(Ymd) & "' "
        mySql = mySql & vbLf & " ORDER BY bh_chymd DESC "

        rsInjuk = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' A missing patient and a missing matching bh row both end here and blank every text
        ' output except Nai and Gaewol, which keep their incoming values.
        If rsInjuk.Rows.Count = 0 Then
            Jumin = ""
            Suname = ""
            Sex = ""
            Juso = ""
            Tel = ""
            hpTel = ""
            saupKiho = ""
            saupMyung = ""
            bohun = ""
        Else
            Suname = Trim(rsInjuk.Rows(0).Item("wj_suname") & "")    '/* 수진자명 */
            Jumin = DecryptValue(Trim(rsInjuk.Rows(0).Item("wj_jumin") & ""), Trim(rsInjuk.Rows(0).Item("wj_enctype") & ""))   '/* 주민번호 */

            Select Case Mid(Jumin, 7, 1)
                Case "1", "3", "5", "7", "9"
                    Sex = "M"
                Case "2", "4", "6", "8", "0"
                    Sex = "F"
            End Select

            Dim Nseul As String = NaiGaesan(Ymd, Jumin)
            Dim Naech() As String = Nseul.Split(New Char() {Nothing, " "})

            Nai = Naech(0).ToString
            Gaewol = Naech(1).ToString

            Dim Post As String = Trim(rsInjuk.Rows(0).Item("wj_post") & "")     '/* Post */
            Dim Bunji As String = GetStr(Trim(rsInjuk.Rows(0).Item("wj_bunji") & ""), 0)      '/* Bunji */
            Juso = Trim(rsInjuk.Rows(0).Item("wj_juso") & "")     '/* 수진자 주소 */

            If Juso = "" Then Juso = ptNameSeek(Post) & " " & Bunji

            Tel = Trim(rsInjuk.Rows(0).Item("wj_tel") & "")
            hpTel = Trim(rsInjuk.Rows(0).Item("wj_hptel") & "")
            saupKiho = Trim(rsInjuk.Rows(0).Item("bh_saupkiho") & "")
            saupMyung = Trim(rsInjuk.Rows(0).Item("bh_saupmyung") & "")
            bohun = Trim(rsInjuk.Rows(0).Item("wj_etc8") & "")
            ' A wj_etc8 of "0" is reported as "", the same treatment jyReadFromRs gives Gu.
            If bohun = "0" Then bohun = ""
        End If

        rsInjuk = Nothing

    End Sub

    ''' <summary>
    ''' Puts the chart's wj_suname into Suname, or "" when the chart has no row; sunameSeek returns
    ''' the same value as a function.
    ''' </summary>
    Public Sub InjukSeek(Chart As String,
                         ByRef Suname As String)

        Dim dt As New DataTable
        Dim mySql As String

        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_suname FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & SqlValue(Chart) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            Suname = ""
        Else
            Suname = Trim(dt.Rows(0).Item("wj_suname") & "")
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Returns True when a jd row flagged jd_er = 'Y' exists for the given Saup, chart, Yuhyung and
    ''' Jinchal on Ymd and its jd_time falls in the window for that weekday. A Ymd that Dtrim cannot
    ''' turn into a valid date returns False before any query runs.
    ''' </summary>
    Function ErCheck(ByVal Saup As String,
                     ByVal Chart As String,
                     ByVal Yuhyung As String,
                     ByVal Jinchal As String,
                     ByVal Ymd As String) As Boolean

        Dim rtnVal As Boolean
        Dim dt As New DataTable
        Dim mySql As String
        Dim Weekday As Integer, Th As String

        If IsDate(Dtrim(Ymd)) = False Then
            Return False
        End If

        ' FirstDayOfWeek.Sunday numbers Sunday 1 and Saturday 7, matching the two special cases
        ' below.
        Weekday = DateAndTime.Weekday(Dtrim(Ymd), FirstDayOfWeek.Sunday)
        mySql = ""
        mySql = mySql & vbLf & "SELECT jd_er, jd_time"
        mySql = mySql & vbLf & "FROM jd "
        mySql = mySql & vbLf & "WHERE jd_ymd = '" & SqlValue(Ymd) & "' "
        mySql = mySql & vbLf & "  AND jd_chart = '" & SqlValue(Chart) & "' "
        mySql = mySql & vbLf & "  AND jd_jinchal = '" & SqlValue(Jinchal) & "' "
        mySql = mySql & vbLf & "  AND jd_saup = '" & SqlValue(Saup) & "' "
        mySql = mySql & vbLf & "  AND jd_yuhyung = '" & SqlValue(Yuhyung) & "' "
        mySql = mySql & vbLf & "  AND jd_er = 'Y' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = False
        Else
            Th = Trim(dt.Rows(0).Item("jd_time") & "")
            ' jd_time is compared as six-digit HHMMSS text, and only the first returned row's time
            ' is tested. Sunday qualifies at any time; Saturday from 150000 to 240000 or before
            ' 090000; other days from 190000 to 240000 or before 090000. For "163000", a Saturday
            ' gives True because "163000" >= "150000", while a weekday gives False.
            If Weekday = 1 Then
                rtnVal = True
            ElseIf Weekday = 7 Then
                If (Trim(Th) >= "150000" And Trim(Th) <= "240000") Or (Trim(Th) >= "000000" And Trim(Th) < "090000") Then
                    rtnVal = True
                Else
                    rtnVal = False
                End If
            Else
                If (Trim(Th) >= "190000" And Trim(Th) <= "240000") Or (Trim(Th) >= "000000" And Trim(Th) < "090000") Then
                    rtnVal = True
                Else
                    rtnVal = False
                End If
            End If
        End If

        dt = Nothing

        Return rtnVal

    End Function

    ''' <summary>
    ''' Returns pt_myung for a post code, or "" when none is stored; the DataTable is disposed
    ''' before returning.
    ''' </summary>
    Public Function ptNameSeek(Post As String) As String

        Dim rtnVal As String = ""
        Dim dt As DataTable
        Dim mySql As String

        mySql = String.Format(
         "
        SELECT pt_myung FROM pt 
        WHERE pt_post = '{0}' ", SqlValue(Post))

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            rtnVal = GetStr(Trim(dt.Rows(0).Item("pt_myung")), 0)
        End If

        dt.Dispose()

        Return rtnVal
    End Function

    ''' <summary>
    ''' Looks for the cs2002.ich admission covering blR.Ymd for blR's Saup and chart and, if one
    ''' exists, copies its Yuhyung, dates, Jongbl and Kwamok into blR and derives Jinchal, dKwamok
    ''' and Npyn as blReadFromRs does. An admission covers the date when it started on or before it
    ''' and either has no end date or ends on or after it.
    ''' </summary>
    Function ibwonSeek(ByRef blR As blRecord, sJinchal As String, sYuhyung As String) As Boolean

        Dim dt As New DataTable
        Dim mySql As String

        mySql = ""
        mySql = mySql & vbLf & "SELECT * FROM cs2002.ich "
        mySql = mySql & vbLf & "WHERE ch_saup = '" & SqlValue(blR.Saup) & "' "
        mySql = mySql & vbLf & "  AND ch_chart = '" & SqlValue(blR.Chart) & "' "
        mySql = mySql & vbLf & "  AND (( ch_endymd = '' AND ch_startymd <= '" & SqlValue(blR.Ymd) & "' ) "
        mySql = mySql & vbLf & "    OR ( ch_endymd <> '' AND ch_startymd <= '" & SqlValue(blR.Ymd) & "' AND ch_endymd >= '" & SqlValue(blR.Ymd) & "' )) "
        ' "99" acts as a wildcard for Yuhyung, and only rows whose ch_jabo sorts below "1" as text
        ' are kept. Sorting by ch_startymd descending makes row 0 the most recently started
        ' admission that covers the date.
        If Trim(sYuhyung) <> "99" Then
            mySql = mySql & vbLf & "  AND ch_yuhyung = '" & SqlValue(sYuhyung) & "' "
        End If
        mySql = mySql & vbLf & "  AND ch_jabo < '1' "
        mySql = mySql & vbLf & "ORDER BY ch_startymd DESC "

        dt = My_SELECT(myCon, mySql, "")

        If dt.Rows.Count = 0 Then
            ' Without a qualifying row blR is left untouched and False is returned.
            ibwonSeek = False
        Else
            ibwonSeek = True
            blR.Yuhyung = Trim(dt.Rows(0).Item("ch_yuhyung") & "")
            blR.Ibymd = Trim(dt.Rows(0).Item("ch_ibymd") & "")
            blR.Startymd = Trim(dt.Rows(0).Item("ch_startymd") & "")
            blR.Endymd = Trim(dt.Rows(0).Item("ch_endymd") & "")
            blR.Jongbl = Trim(dt.Rows(0).Item("ch_etc2") & "")
            blR.Kwamok = Trim(dt.Rows(0).Item("ch_kwamok") & "")

            blR.Jinchal = bshJinchalSeek(myCon, blR.Chart, blR.Ibymd, blR.Ymd)
            Call jinchalMyungSeek(blR.Jinchal, blR.Ymd, blR.dKwamok)

            If Trim(blR.Yuhyung) = "05" And
                Trim(blR.Kwamok) = "03" And
                Trim(blR.dKwamok) = "03" Then
                blR.Npyn = "Y"
            End If

            ' sJinchal "00" accepts any Jinchal; any other value returns False when the derived
            ' Jinchal differs, yet blR has already been overwritten with that admission's data, so
            ' callers cannot assume blR is unchanged after a False result.
            If Trim(sJinchal) <> "00" Then
                If Trim(blR.Jinchal) <> Trim(sJinchal) Then
                    ibwonSeek = False
                End If
            End If

        End If

        dt = Nothing

    End Function

    ''' <summary>
    ''' Finds the chart's admission whose end date lies between sYmd and eYmd inclusive, taking the
    ''' latest end date, and writes that admission's start date into Ibymd. Admissions with an empty
    ''' ch_endymd are excluded, and Ibymd keeps its incoming value when nothing matches.
    ''' </summary>
    Sub IbYmdQuery(sYmd As String,
                   eYmd As String,
                   Chart As String,
                   ByRef Ibymd As String)

        Dim dt As New DataTable
        Dim mySql As String

        mySql = ""
        mySql = mySql & vbLf & "SELECT  ch_startymd ,  ch_endymd"
        mySql = mySql & vbLf & "FROM ich"
        mySql = mySql & vbLf & "WHERE ch_chart = '" & SqlValue(Chart) & "'  "
        mySql = mySql & vbLf & "  AND ch_endymd >= '" & SqlValue(sYmd) & "'  and  ch_endymd <= '" & SqlValue(eYmd) & "'   "
        mySql = mySql & vbLf & "  AND ch_endymd <> '' "
        mySql = mySql & vbLf & "ORDER BY ch_endymd DESC "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            Ibymd = dt.Rows(0).Item("ch_startymd")
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Returns "Y" when any js row of the patient within the period carries one of the listed
    ''' special codes, otherwise "". The period starts at Startymd when WSREC.Setup42 begins with
    ''' "Y" (Ibymd otherwise), falls back to blR.Ymd when that field is blank, and ends at Endymd
    ''' or, when it is blank, at blR.Ymd. Rows live in one table per month named js plus yyyymm, so
    ''' the loop visits each month from the start month through the end month.
    ''' </summary>
    Function skSpecialSeek(blR As blRecord) As String

        Dim rtnVal As String = ""
        Dim dt As New DataTable
        Dim mySql As String
        Dim Tablename As String, rowLogTable As String = ""
        Dim sDt As String, eDt As String
        Dim sYear As Integer, sMonth As Integer

        Dim skCode As String, skymd As String, ilsu As String
        Dim chHappen As String, chDup As String, chSpecial As String
        Dim sYmd As String, eYmd As String

        ' Only rowLogTable from this choice reaches My_SELECT, as its third argument; Tablename is
        ' set again to the monthly js table inside the loop.
        If WKSREC(blR.Saup).kSetup11 = "Y" Then
            Tablename = "hjinryo"
            rowLogTable = WSREC.MisDir & blR.Saup
        Else
            Tablename = "jinryo"
            rowLogTable = WSREC.JinryoDir & blR.Saup
        End If

        If UCase(Left(Trim(WSREC.Setup42), 1)) = "Y" Then
            If Trim(blR.Startymd) = "" Then
                sDt = blR.Ymd
            Else
                sDt = blR.Startymd
            End If
        Else
            If Trim(blR.Ibymd) = "" Then
                sDt = blR.Ymd
            Else
                sDt = blR.Ibymd
            End If
        End If
        eDt = blR.Endymd
        If Trim(blR.Endymd) = "" Then eDt = blR.Ymd

        skSpecialSeek = ""
        sYmd = Left(sDt, 6)

        sYear = Val(Left(sYmd, 4))
        sMonth = Val(Mid(sYmd, 5, 2))

        ' The loop compares yyyymm text and stops once the month counter passes the end month. A
        ' period from month 11 of one year to month 02 of the next visits months 11 and 12, then
        ' wraps through the sMonth > 12 branch to months 01 and 02 of the following year. If the
        ' end month precedes the start month the body never runs and "" is returned.
        Do Until Left(sYmd, 6) > Left(eDt, 6)

            ' Each month gets its own day range: the first month starts at the real start date,
            ' later months at day 01; the last month ends at eDt, earlier months at day 31. Day
            ' "31" serves every month because the comparison is textual, so it bounds shorter
            ' months as well.
            If Left(sYmd, 6) = Left(sDt, 6) Then
                sDt = sDt
                If Left(sYmd, 6) = Left(eDt, 6) Then
                    eYmd = eDt
                Else
                    eYmd = Left(sYmd, 6) & "31"
                End If
            Else
                If Left(sYmd, 6) = Left(eDt, 6) Then
                    sDt = Left(sYmd, 6) & "01"
                    eYmd = eDt
                Else
                    sDt = Left(sYmd, 6) & "01"
                    eYmd = Left(sYmd, 6) & "31"
                End If
            End If

            Tablename = "js" & Left(sYmd, 6)

            ' A failing query, for instance when a month's js table does not exist, jumps to
            ' L_js_Err, which skips that month and moves on to the next.
            On Error GoTo L_js_Err

            mySql = ""
            mySql = mySql & vbLf & "SELECT * FROM " & Tablename & " "
            mySql = mySql & vbLf & "WHERE js_saup = '" & SqlValue(blR.Saup) & "' "
            mySql = mySql & vbLf & "  AND js_weibgu = '1' "
            mySql = mySql & vbLf & "  AND js_chart = '" & SqlValue(blR.Chart) & "' "
            mySql = mySql & vbLf & "  AND js_yuhyung = '" & SqlValue(blR.Yuhyung) & "' "
            mySql = mySql & vbLf & "  AND js_ymd >= '" & SqlValue(sDt) & "' "
            mySql = mySql & vbLf & "  AND js_ymd <= '" & SqlValue(eYmd) & "' "
            mySql = mySql & vbLf & "  AND js_specialcode <> '' "
            mySql = mySql & vbLf & "ORDER BY js_symd ASC, js_etc1 ASC, js_dup ASC "

            dt = My_SELECT(myCon, mySql, rowLogTable)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    chSpecial = Trim(dr("js_specialcode") & "")
                    ' Codes are upper-cased before matching, so "v191" also counts; the first
                    ' match returns at once without reading later months.
                    Select Case UCase(chSpecial)
                        Case "V191", "V192", "V193", "V194", "V247", "V248", "V249", "V250", "V251"
                            skSpecialSeek = "Y"
                            dt = Nothing
                            Return skSpecialSeek

                    End Select

                Next
            End If

            dt = Nothing

L_js_Err:
            ' On Error GoTo -1 clears the active error so that the On Error GoTo at the top of the
            ' next pass can catch a new failure; without it a second failing month would raise out
            ' of the function.
            On Error GoTo -1

            sMonth = sMonth + 1
            If sMonth > 12 Then
                sYear = sYear + 1
                sMonth = 1
            End If
            sYmd = Format(sYear, "0000") & Format(sMonth, "00")

        Loop

        Return skSpecialSeek

    End Function

    ''' <summary>
    ''' Builds a swRecord for a Saup from cs2002.foodstaff, taking for each group A, B, C and D the
    ''' newest row dated on or before Ymd; groups without such a row keep the defaults from
    ''' swRecordClear.
    ''' </summary>
    Function foodStaffLoad(Saup As String,
                           Ymd As String) As swRecord

        Dim mySql As String
        Dim dt As New DataTable
        Dim foodStaffR As swRecord
        Dim gubun As String = ""
        Dim jgubun As String = ""
        Dim inwon As Single = 0
        Dim grade As Integer = 0
        Dim yn As String = ""
        Dim fymd As String = ""

        Call swRecordClear(foodStaffR)


        mySql = ""
        mySql = mySql & vbLf & "SELECT fs_ymd, fs_gubun, fs_inwon, fs_grade, fs_yes FROM cs2002.foodstaff "
        mySql = mySql & vbLf & "WHERE fs_saup = '" & SqlValue(Saup) & "' "
        mySql = mySql & vbLf & "  AND fs_ymd <= '" & SqlValue(Ymd) & "' "
        mySql = mySql & vbLf & "  AND fs_gubun IN ( 'A', 'B', 'C', 'D' ) "
        ' Rows arrive grouped by fs_gubun, newest fs_ymd first within each group. jgubun remembers
        ' the group just applied, so for rows (A newer, A older, B newer) the first A row is
        ' applied, the second A row is skipped because jgubun is already "A", and the B row is
        ' applied.
        mySql = mySql & vbLf & "ORDER BY fs_gubun ASC, fs_ymd DESC "

        dt = My_SELECT(myCon, mySql, "")

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                fymd = Trim(dr.Item("fs_ymd") & "")
                gubun = Trim(dr.Item("fs_gubun") & "")
                ' fs_inwon and fs_grade are assigned without a null guard; inwon is a Single and
                ' grade an Integer, and both become text when stored in the String fields of
                ' swRecord.
                inwon = dr.Item("fs_inwon")
                grade = dr.Item("fs_grade")
                yn = Trim(dr.Item("fs_yes") & "")

                If Trim(jgubun) <> Trim(gubun) Then
                    ' Group A sets StaffCount, StaffGrade, StaffStartDate and Sw11; B sets Sw4 to
                    ' Sw6; C and D store only their yes flag and date, in Sw7 and Sw8 or in Sw9
                    ' and Sw10.
                    Select Case UCase(gubun)

                        Case "A"
                            foodStaffR.StaffCount = inwon
                            foodStaffR.StaffGrade = grade
                            foodStaffR.StaffStartDate = fymd
                            foodStaffR.Sw11 = yn

                        Case "B"
                            foodStaffR.Sw4 = inwon
                            foodStaffR.Sw5 = grade
                            foodStaffR.Sw6 = fymd

                        Case "C"
                            foodStaffR.Sw7 = Trim(yn)
                            foodStaffR.Sw8 = fymd

                        Case "D"
                            foodStaffR.Sw9 = Trim(yn)
                            foodStaffR.Sw10 = fymd
                    End Select

                    jgubun = Trim(gubun)
                End If

            Next

        End If

        dt = Nothing

        Return foodStaffR

    End Function

    ''' <summary>
    ''' Reads the row of the caller-named table matching all six key fields, adding the jrjumin
    ''' alias that jrReadFromRs needs, and converts only the first matching row. When nothing
    ''' matches it returns a new jrRecord holding just the key fields, trimmed except Weibgu, with
    ''' Auto 0 marking that no stored row was found.
    ''' </summary>
    Public Function jrReadFromChart(TJRTABLE As String,
                                    Saup As String,
                                    Weibgu As String,
                                    Chart As String,
                                    Yuhyung As String,
                                    Jinchal As String,
                                    Ymd As String) As jrRecord
        Dim dt As New DataTable
        Dim mySql As String
        Dim jrR As New jrRecord

        mySql = ""
        mySql = mySql & vbLf & "SELECT *, " & Decryptsql("jr_jumin", "jrjumin")
        mySql = mySql & vbLf & "FROM " & TJRTABLE & " "
        mySql = mySql & vbLf & "WHERE jr_saup = '" & SqlValue(Saup) & "' "
        mySql = mySql & vbLf & "  AND jr_weibgu = '" & SqlValue(Weibgu) & "' "
        mySql = mySql & vbLf & "  AND jr_chart = '" & SqlValue(Chart) & "' "
        mySql = mySql & vbLf & "  AND jr_yuhyung = '" & SqlValue(Yuhyung) & "' "
        mySql = mySql & vbLf & "  AND jr_jinchal = '" & SqlValue(Jinchal) & "' "
        mySql = mySql & vbLf & "  AND jr_ymd = '" & SqlValue(Ymd) & "' "


        dt = My_SELECT(myCon, mySql, "test")

        If dt.Rows.Count = 0 Then
            jrR.Auto = 0
            jrR.Saup = Trim(Saup)
            jrR.Weibgu = Weibgu
            jrR.Chart = Trim(Chart)
            jrR.Yuhyung = Trim(Yuhyung)
            jrR.Jinchal = Trim(Jinchal)
            jrR.Ymd = Trim(Ymd)

            jrReadFromChart = jrR
        Else
            jrReadFromChart = jrReadFromRs(dt.Rows(0))
        End If

        dt = Nothing

    End Function

    ''' <summary>
    ''' Returns a code's unit price for a date: the newest jk row (hjk when the Saup's kSetup11 is
    ''' "Y") with jk_ymd on or before Ymd supplies three price columns, and Gu and Yuhyung pick one.
    ''' yCode and ysMyung are filled from the same row whenever one exists; with no row the price is
    ''' 0 and both keep their incoming values.
    ''' </summary>
    Function DangaRead(ysCode As String,
                       Ymd As String,
                       Yuhyung As String,
                       Gu As String,
                       Optional ByRef yCode As String = "",
                       Optional ByRef ysMyung As String = "",
                       Optional Saup As String = "") As Double

        ' A blank Saup becomes "01" so that WKSREC has an entry to read kSetup11 from.
        If Saup = "" Then Saup = "01"

        Dim rtnVal As Double, bdanga As Double,
            jbdanga As Double, ildanga As Double
        Dim Tablename As String
        Dim mySql As String
        Dim dt As New DataTable

        If WKSREC(Saup).kSetup11 <> "Y" Then
            Tablename = "jk"
        Else
            Tablename = "hjk"
        End If

        mySql = String.Format(
         "
        SELECT jk_ycode, jk_kormyung, jk_bodanga, jk_jbdanga, jk_ildanga FROM {0}
        WHERE jk_code = '{1}' 
        AND jk_ymd <= '{2}' 
        ORDER BY jk_ymd DESC ", Tablename, SqlValue(ysCode), SqlValue(Ymd))


        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = 0
        Else
            ' Gu "9" or "8" forces 0 while still returning the code and name. Otherwise
            ' non-numeric or null price columns count as 0, Gu "2" uses jk_ildanga, and Yuhyung
            ' picks the rest: "04", "05", "08" and "09" use jk_bodanga, "07" jk_jbdanga, anything
            ' else jk_ildanga. Example: Yuhyung "07" with Gu "1" returns jk_jbdanga, and the same
            ' code with Gu "2" returns jk_ildanga.
            If Gu = "9" Or Gu = "8" Then
                rtnVal = 0
            Else
                bdanga = 0
                If IsNumeric(dt.Rows(0).Item("jk_bodanga") & "") = True Then
                    bdanga = CDec(dt.Rows(0).Item("jk_bodanga"))
                End If
                jbdanga = 0
                If IsNumeric(dt.Rows(0).Item("jk_jbdanga") & "") = True Then
                    jbdanga = CDec(dt.Rows(0).Item("jk_jbdanga"))
                End If
                ildanga = 0
                If IsNumeric(dt.Rows(0).Item("jk_ildanga") & "") = True Then
                    ildanga = CDec(dt.Rows(0).Item("jk_ildanga"))
                End If

                If Trim(Gu) = "2" Then
                    rtnVal = ildanga
                Else
                    Select Case Trim(Yuhyung)
                        Case "04", "05", "08", "09"
                            rtnVal = bdanga
                        Case "07"
                            rtnVal = jbdanga
                        Case Else
                            rtnVal = ildanga
                    End Select
                End If
            End If

            yCode = Trim(dt.Rows(0).Item("jk_ycode") & "")
            ysMyung = GetStr(Trim(dt.Rows(0).Item("jk_kormyung") & ""), 0)

        End If

        dt.Dispose()

        Return rtnVal


    End Function
    ''' <summary>
    ''' Looks in the month table ch plus yyyymm of Ymd for a row of the same visit and code with
    ''' ch_dc other than "1" and ch_ilto equal to jyIlto. If one exists the result is ch_ilto minus
    ''' ch_haesu, so 3 and 1 give 2; otherwise jyIlto is returned unchanged.
    ''' </summary>
    Function JiwonIltoSeek(Saup As String,
                           Weibgu As String,
                           Chart As String,
                           Yuhyung As String,
                           Jinchal As String,
                           Ymd As String,
                           ysCode As String,
                           jyIlto As Double) As Double
        Dim mySql As String
        Dim rtnIlto As Double = jyIlto
        Dim tabName As String = "ch" & Left(Ymd, 6)

        Dim Ilto As Single
        Dim Haesu As Integer

        ' Any failure inside, such as a missing month table, is swallowed by the empty Catch, and
        ' the method then returns jyIlto.
        Try

            mySql = ""
            mySql = mySql & vbLf & "SELECT ch_ilto, ch_haesu"
            mySql = mySql & vbLf & "FROM " & tabName & " "
            mySql = mySql & vbLf & "WHERE ch_saup = '" & SqlValue(Saup) & "' "
            mySql = mySql & vbLf & "  AND ch_weibgu = '" & SqlValue(Weibgu) & "' "
            mySql = mySql & vbLf & "  AND ch_chart = '" & SqlValue(Chart) & "' "
            mySql = mySql & vbLf & "  AND ch_yuhyung = '" & SqlValue(Yuhyung) & "' "
            mySql = mySql & vbLf & "  AND ch_jinchal = '" & SqlValue(Jinchal) & "' "
            mySql = mySql & vbLf & "  AND ch_ymd = '" & SqlValue(Ymd) & "' "
            mySql = mySql & vbLf & "  AND ch_yscode = '" & SqlValue(ysCode) & "' "
            mySql = mySql & vbLf & "  AND ch_ilto = '" & jyIlto & "' "
            mySql = mySql & vbLf & "  AND ch_dc <> '1' "

            Dim dtCh As DataTable = My_SELECT(myCon, mySql, WSREC.DBDir)

            If dtCh.Rows.Count > 0 Then
                Ilto = jyIlto

                If IsNumeric(Trim(dtCh.Rows(0).Item("ch_ilto") & "")) = True Then
                    Ilto = CDbl(Trim(dtCh.Rows(0).Item("ch_ilto") & ""))
                End If

                ' Haesu starts at 0 and stays 0 when ch_haesu is not numeric, so the subtraction
                ' then returns ch_ilto itself; Ilto is a Single, so the CDbl value is narrowed
                ' before the subtraction.
                If IsNumeric(Trim(dtCh.Rows(0).Item("ch_haesu") & "")) = True Then
                    Haesu = CInt(Trim(dtCh.Rows(0).Item("ch_haesu") & ""))
                End If

                rtnIlto = Ilto - Haesu

            End If

            dtCh.Dispose()

        Catch
        End Try

        Return rtnIlto

    End Function
    ''' <summary>
    ''' Returns sl_site for a sitelist row with sl_gubun '0' and the given code, or "미등록" when there
    ''' is none.
    ''' </summary>
    Function GmMyungSeek(gmCode As String) As String

        Dim rtnVal As String
        Dim dt As New DataTable
        Dim mySql As String

        mySql = ""
        mySql = mySql & vbLf & "SELECT sl_site"
        mySql = mySql & vbLf & "FROM sitelist "
        mySql = mySql & vbLf & "WHERE sl_gubun = '0' "
        mySql = mySql & vbLf & "  AND sl_code = '" & SqlValue(gmCode) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = "미등록"
        Else
            rtnVal = GetStr(Trim(dt.Rows(0).Item("sl_site") & ""), 0)
        End If

        dt = Nothing

        Return rtnVal
    End Function

    ''' <summary>
    ''' Matches gm on both the YH value and the code and returns gm_myung, or "미등록"; the same code
    ''' can therefore have a different name for each YH value.
    ''' </summary>
    Function cGmMyungSeek(gmCode As String,
                          YH As String) As String

        Dim rtnVal As String
        Dim dt As New DataTable
        Dim mySql As String

        mySql = String.Format(
         "SELECT * FROM gm 
      WHERE gm_yanghan = '{0}'
      AND gm_code = '{1}' ", SqlValue(YH), SqlValue(gmCode))



        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = "미등록"
        Else
            rtnVal = GetStr(Trim(dt.Rows(0).Item("gm_myung") & ""), 0)
        End If

        dt = Nothing

        Return rtnVal

    End Function
    ''' <summary>
    ''' Returns the chart's wj_tel, or "" when the chart does not exist; a null phone also ends as
    ''' "".
    ''' </summary>
    Public Function TelephoneSeek(Chart As String) As String

        Dim rtnVal As String
        Dim mySql As String
        Dim dt As New DataTable

        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_tel"
        mySql = mySql & vbLf & "FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & SqlValue(Chart) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = ""
        Else
            rtnVal = Trim(dt.Rows(0).Item("wj_tel") & "")
        End If

        dt = Nothing

        Return rtnVal
    End Function
    ''' <summary>
    ''' True only when the chart's wj_black is exactly "1" after trimming; a missing chart, a null
    ''' or any other value gives False.
    ''' </summary>
    Public Function blackSeek(Chart As String) As Boolean

        Dim rtnVal As Boolean
        Dim mySql As String
        Dim dt As New DataTable

        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_black"
        mySql = mySql & vbLf & "FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & SqlValue(Chart) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = False
        Else
            If Trim(dt.Rows(0).Item("wj_black") & "") = "1" Then
                rtnVal = True
            Else
                rtnVal = False
            End If
        End If

        dt = Nothing

        Return rtnVal
    End Function
    ''' <summary>
    ''' Returns we_auto of the first matching row in the caller-named table, or 0 when none,
    ''' matching chart, Yuhyung and date. Jinchal joins the filter only when the Saup's kSetup10 is
    ''' "M" in any case; Saup is used only for that setting and is not part of the WHERE clause.
    ''' </summary>
    Function tmpExistSeek(WTABLE As String,
                          Saup As String,
                          Chart As String,
                          Yuhyung As String,
                          Jinchal As String,
                          Ymd As String,
                          Optional ByVal wIndex As String = "0",
                          Optional wTime As String = "") As Double
        Dim mySql As String
        Dim dt As New DataTable
        Dim rtnAuto As Double

        mySql = ""
        mySql = mySql & vbLf & "SELECT we_auto"
        mySql = mySql & vbLf & "FROM " & WTABLE & " "
        mySql = mySql & vbLf & "WHERE we_chart = '" & SqlValue(Chart) & "' "
        mySql = mySql & vbLf & "  AND we_yuhyung = '" & SqlValue(Yuhyung) & "' "
        mySql = mySql & vbLf & "  AND we_ymd = '" & SqlValue(Ymd) & "' "
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then
            mySql = mySql & vbLf & "AND we_jinchal = '" & SqlValue(Jinchal) & "' "
        End If

        ' wIndex "3" adds a time filter: rows with an empty we_sntime match any time, otherwise
        ' we_sntime must equal wTime passed through Format with the "00:00" pattern; other wIndex
        ' values add nothing.
        Select Case Trim(wIndex)
            Case "3"        '/* TB X-Ray 별도 이기 때문에 별도 처리 */
                mySql = mySql & vbLf & "  AND ( we_sntime = '' OR ( we_sntime <> '' AND we_sntime = '" & SqlValue(Format(wTime, "00:00")) & "' )) "
        End Select

        dt = My_SELECT(myCon, mySql, "test")

        If dt.Rows.Count = 0 Then
            rtnAuto = 0
        Else
            rtnAuto = dt.Rows(0).Item("we_auto")
        End If

        dt = Nothing

        Return rtnAuto

    End Function
    ''' <summary>
    ''' Maps a Yuhyung code to a 1-based position, "04" to 1 through "08" to 5. "06" and every
    ''' unlisted code, including "09" and blank, share position 3.
    ''' </summary>
    Public Function YuhyungIndexSeek(Yuhyung As String) As Integer

        Select Case Trim(Yuhyung)

            Case "04"       '/* 보험 */
                YuhyungIndexSeek = 1
            Case "05"       '/* 급여 */
                YuhyungIndexSeek = 2
            Case "06"       '/* 일반 */
                YuhyungIndexSeek = 3
            Case "07"       '/* 자보 */
                YuhyungIndexSeek = 4
            Case "08"       '/* 산재 */
                YuhyungIndexSeek = 5
            Case Else
                YuhyungIndexSeek = 3

        End Select

    End Function
    ''' <summary>
    ''' Maps a chojae code to 1 through 14, with "3"/"5" and "4"/"6" sharing slots. The value is
    ''' upper-cased but not trimmed, so a code with spaces, a blank or any unlisted code goes to 15.
    ''' </summary>
    Public Function ChojaeIndexSeek(Chojae As String) As Integer

        Select Case UCase(Chojae)

            Case "1"        '/* 초진 */
                Return 1
            Case "3", "5"   '/* 재진, 재입원 재진 */
                Return 2
            Case "2"        '/* 초진(심야) */
                Return 3
            Case "4", "6"   '/* 재진(심야), 재입원 재진(심야)*/
                Return 4
            Case "7"        '/* 가산초진 */
                Return 5
            Case "8"        '/* 가산재진 */
                Return 6
            Case "9"        '/* 무료진찰 */
                Return 7
            Case "A"        '/* 기타 */
                Return 8
            Case "B"        '/* 물리치료재진 */
                Return 9
            Case "C"        '/* 가족계획재진 */
                Return 10
            Case "D"        '/* 가정간호방문진료 */
                Return 11
            Case "E"        '/* 가정출장방문진료1(일반,심야) */
                Return 12
            Case "F"        '/* 원외처방전발행 */
                Return 13
            Case "G"
                Return 14
            Case Else
                Return 15

        End Select

    End Function

    ''' <summary>
    ''' Returns the Korean label for a Yuhyung code, "" for anything unlisted; unlike
    ''' YuhyungIndexSeek it has an entry for "09".
    ''' </summary>
    Function yuhyungNameSeek(Yuhyung As String) As String

        Dim rtnVal As String = ""

        Select Case Trim(Yuhyung)
            Case "04"
                rtnVal = "보험"
            Case "05"
                rtnVal = "급여"
            Case "06"
                rtnVal = "일반"
            Case "07"
                rtnVal = "자보"
            Case "08"
                rtnVal = "산재"
            Case "09"
                rtnVal = "100%"
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Returns the label for a gongsang code; upper-casing lets "c", "e", "f" and "h" match, and
    ''' any other code gives "".
    ''' </summary>
    Function gongsangNameSeek(Gongsang As String) As String

        Dim rtnVal As String = ""

        Select Case UCase(Gongsang)
            Case "1"
                rtnVal = "공상진료"
            Case "4"
                rtnVal = "보훈(수습권자)"
            Case "7"
                rtnVal = "보훈(부자격자)"
            Case "8"
                rtnVal = "6.25참전 및 예비역장군"
            Case "9"
                rtnVal = "군인 및 공무원"
            Case "C"
                rtnVal = "차상위 1종(희귀질환)"
            Case "E"
                rtnVal = "차상위 2종(만성질환, 18세미만)"
            Case "F"
                rtnVal = "차상위 2종장애인(만성질환, 18세미만)"
            Case "H"
                rtnVal = "희귀난치성질환 지원대상자"
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Picks one of two label tables by comparing Ymd, as yyyymmdd text, with a fixed cut-over
    ''' string: on or after it, "E" to "G" have their newer labels and "H" and "I" give ""; before
    ''' it, "E" to "I" use the older labels, while "1" to "D" read the same in both. These codes
    ''' follow a different numbering from ChojaeIndexSeek, so a label here cannot be read off that
    ''' function's comments.
    ''' </summary>
    Function chojaeNameSeek(Chojae As String,
                            Ymd As String) As String

        Dim rtnVal As String = ""

        If Trim(Ymd) >= "20120401" Then

            Select Case UCase(Chojae)
                Case "1"        '/* 초진 */
                    rtnVal = "초      진"
                Case "2"        '/* 재진 */
                    rtnVal = "재      진"
                Case "3"        '/* 초진(심야) */
                    rtnVal = "심 야 초진"
                Case "4"        '/* 재진(심야) */
                    rtnVal = "심 야 재진"
                Case "5"        '/* 가산초진 */
                    rtnVal = "가 산 초진"
                Case "6"        '/* 가산재진 */
                    rtnVal = "가 산 재진"
                Case "7"        '/* 무료진찰 */
                    rtnVal = "무 료 진찰"
                Case "8"
                    rtnVal = "기      타"
                Case "9"
                    rtnVal = "재진(물리)"
                Case "A"
                    rtnVal = "재진(가족)"
                Case "B"
                    rtnVal = "가 정 간호"
                Case "C"
                    rtnVal = "가정(심야)"
                Case "D"
                    rtnVal = "원외(시설)"
                Case "E"
                    rtnVal = "검진-비청구"
                Case "F"
                    rtnVal = "만성질환관리제"
                Case "G"
                    rtnVal = "심야-만성질환관리제"
            End Select
        Else

            Select Case UCase(Chojae)
                Case "1"        '/* 초진 */
                    rtnVal = "초      진"
                Case "2"        '/* 재진 */
                    rtnVal = "재      진"
                Case "3"        '/* 초진(심야) */
                    rtnVal = "심 야 초진"
                Case "4"        '/* 재진(심야) */
                    rtnVal = "심 야 재진"
                Case "5"        '/* 가산초진 */
                    rtnVal = "가 산 초진"
                Case "6"        '/* 가산재진 */
                    rtnVal = "가 산 재진"
                Case "7"        '/* 무료진찰 */
                    rtnVal = "무 료 진찰"
                Case "8"
                    rtnVal = "기      타"
                Case "9"
                    rtnVal = "재진(물리)"
                Case "A"
                    rtnVal = "재진(가족)"
                Case "B"
                    rtnVal = "가 정 간호"
                Case "C"
                    rtnVal = "가정(심야)"
                Case "D"
                    rtnVal = "원외(시설)"
                Case "E"
                    rtnVal = "검진초진-영유아"
                Case "F"
                    rtnVal = "검진재진-영유아"
                Case "G"
                    rtnVal = "검진재진-만성질환"
                Case "H"
                    rtnVal = "일반검진-청구"
                Case "I"
                    rtnVal = "일반검진-비청구"
            End Select
        End If

        Return rtnVal
    End Function

    ''' <summary>
    ''' Looks up a facility in bo by kiho and fills name, address and bo_etc1 through the ByRef
    ''' parameters. A missing facility returns False with the name set to "미등록" and the other two
    ''' outputs blanked.
    ''' </summary>
    Function SisulCheck(SisulKiho As String,
                        ByRef SisulMyung As String,
                        ByRef SisulJuso As String,
                        Optional ByRef silsulGubun As String = "") As Boolean

        Dim rtnVal As Boolean
        Dim dt As New DataTable
        Dim mySql As String

        mySql = ""
        mySql = mySql & vbLf & "SELECT bo_myung, bo_juso, bo_etc1"
        mySql = mySql & vbLf & "FROM bo "
        mySql = mySql & vbLf & "WHERE bo_kiho = '" & SqlValue(SisulKiho) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            SisulMyung = "미등록"
            SisulJuso = ""
            silsulGubun = ""
            rtnVal = False
        Else
            rtnVal = True
            SisulMyung = Trim(dt.Rows(0).Item("bo_myung") & "")
            SisulJuso = Trim(dt.Rows(0).Item("bo_juso") & "")
            silsulGubun = Trim(dt.Rows(0).Item("bo_etc1") & "")
        End If

        dt = Nothing

        Return rtnVal

    End Function
    ''' <summary>
    ''' Returns the chart's wj_suname, or "" when the chart is unknown.
    ''' </summary>
    Public Function sunameSeek(Chart As String) As String
        Dim rtnVal As String
        Dim mySql As String
        Dim dt As New DataTable

        mySql = ""
        mySql = mySql & vbLf & "SELECT wj_suname"
        mySql = mySql & vbLf & "FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & SqlValue(Chart) & "' "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            rtnVal = ""
        Else
            rtnVal = Trim(dt.Rows(0).Item("wj_suname") & "")
        End If

        dt = Nothing

        Return rtnVal
    End Function
    ''' <summary>
    ''' Derives region fields from a post code and an address line. A five-character Post is
    ''' classified by its first two digits, compared as text, and a six-character Post by its first
    ''' digit refined by the second digit or the first three; any other length leaves Sido and sPost
    ''' as passed in. gPost is the first three characters, Dong receives the whole Juso, and Post is
    ''' not changed.
    ''' </summary>
    Public Sub PtToJuso(ByRef Post As String,
                   ByRef Sido As String,
                   ByRef Gugun As String,
                   ByRef Dong As String,
                   ByRef sPost As String,
                   ByRef gPost As String,
                   Juso As String)
        Dim dt As New DataTable
        Dim mySql As String
        Dim Loca As Integer = 0

        mySql = ""

        ' Example: five-character "47xxx" has head "47", which is not below "46" but is below
        ' "50", giving "011"; six-character "685xxx" starts with "6", and "685" is at least "680"
        ' but below "690", giving "013".
        Select Case Post.Length
            Case 5
                ' The two-character heads compare correctly as text because both sides have the
                ' same width, and since the ranges do not overlap, testing "63 and above" before
                ' the 41 and 36 ranges changes no result.
                Dim postHead As String = Left(Post, 2)
                If postHead >= "01" And postHead < "10" Then
                    sPost = "001"
                    Sido = "서울특별시"
                ElseIf postHead >= "24" And postHead < "27" Then
                    sPost = "002"
                    Sido = "강원도"
                ElseIf postHead >= "34" And postHead < "36" Then
                    sPost = "003"
                    Sido = "대전광역시"
                ElseIf postHead >= "31" And postHead < "34" Then
                    sPost = "004"
                    Sido = "충청남도"
                ElseIf postHead >= "27" And postHead < "30" Then
                    sPost = "005"
                    Sido = "충청북도"
                ElseIf postHead >= "21" And postHead < "24" Then
                    sPost = "006"
                    Sido = "인천광역시"
                ElseIf postHead >= "10" And postHead < "21" Then
                    sPost = "007"
                    Sido = "경기도"
                ElseIf postHead >= "61" And postHead < "63" Then
                    sPost = "008"
                    Sido = "광주광역시"
                ElseIf postHead >= "57" And postHead < "61" Then
                    sPost = "009"
                    Sido = "전라남도"
                ElseIf postHead >= "54" And postHead < "57" Then
                    sPost = "010"
                    Sido = "전라북도"
                ElseIf postHead >= "46" And postHead < "50" Then
                    sPost = "011"
                    Sido = "부산광역시"
                ElseIf postHead >= "50" And postHead < "54" Then
                    sPost = "012"
                    Sido = "경상남도"
                ElseIf postHead >= "44" And postHead < "46" Then
                    sPost = "013"
                    Sido = "울산광역시"
                ElseIf postHead >= "63" Then
                    sPost = "016"
                    Sido = "제주도"
                ElseIf postHead >= "41" And postHead < "44" Then
                    sPost = "014"
                    Sido = "대구광역시"
                ElseIf postHead >= "36" And postHead < "41" Then
                    sPost = "015"
                    Sido = "경상북도"
                Else
                    sPost = "999"
                    Sido = "기  타"
                End If
            Case 6
                Select Case Left(Post, 1)
                    Case "1"
                        sPost = "001"
                        Sido = "서울특별시"
                    Case "2"
                        sPost = "002"
                        Sido = "강원도"
                    Case "3"
                        If Mid(Post, 2, 1) = "0" Then
                            sPost = "003"
                            Sido = "대전광역시"
                        ElseIf Mid(Post, 2, 1) < "6" Then
                            sPost = "004"
                            Sido = "충청남도"
                        Else
                            sPost = "005"
                            Sido = "충청북도"
                        End If
                    Case "4"
                        If Mid(Post, 2, 1) = "0" Then
                            sPost = "006"
                            Sido = "인천광역시"
                        Else
                            sPost = "007"
                            Sido = "경기도"
                        End If
                    Case "5"
                        If Mid(Post, 2, 1) = "0" Then
                            sPost = "008"
                            Sido = "광주광역시"
                        ElseIf Mid(Post, 2, 1) < "6" Then
                            sPost = "009"
                            Sido = "전라남도"
                        Else
                            sPost = "010"
                            Sido = "전라북도"
                        End If
                    Case "6"
                        If Left(Post, 3) < "621" Then
                            sPost = "011"
                            Sido = "부산광역시"
                        ElseIf Left(Post, 3) < "680" Then
                            sPost = "012"
                            Sido = "경상남도"
                        ElseIf Left(Post, 3) < "690" Then
                            sPost = "013"
                            Sido = "울산광역시"
                        Else
                            sPost = "016"
                            Sido = "제주도"
                        End If
                    Case "7"
                        If Left(Post, 3) < "712" Then
                            sPost = "014"
                            Sido = "대구광역시"
                        Else
                            sPost = "015"
                            Sido = "경상북도"
                        End If
                    Case Else
                        sPost = "999"
                        Sido = "기  타"
                End Select
        End Select
        ' Left returns the whole string when Post is shorter than three characters, so gPost never
        ' throws.
        gPost = Left(Post, 3)

        Gugun = ""
        Loca = 0
        ' Gugun is the text up to and including the first "구" followed by a space, else the first
        ' such "시", else the first such "군"; the space itself is excluded. Because "구 " is tried
        ' first, "AB시 CD구 EF동" yields "AB시 CD구", while "AB시 EF동" yields "AB시".
        Loca = InStr(1, Juso, "구 ")
        If Loca > 0 Then
            Gugun = Left(Juso, Loca)
        Else
            Loca = 0
            Loca = InStr(1, Juso, "시 ")
            If Loca > 0 Then
                Gugun = Left(Juso, Loca)
            Else
                Loca = 0
                Loca = InStr(1, Juso, "군 ")
                If Loca > 0 Then
                    Gugun = Left(Juso, Loca)
                Else
                    Gugun = ""
                End If
            End If
        End If


        Dong = Juso

    End Sub

    ''' <summary>
    ''' Fills the combo box, untyped and so used late-bound, with a leading "00 전병동" entry followed
    ''' by each bsbase station whose bsb_index is '0', ordered by station code. When no station
    ''' exists the combo is not bound at all, so the "00" entry does not appear either.
    ''' </summary>
    Sub comboFromStation(cmbObj)
        Dim mySql As String
        Dim dt As DataTable

        Dim comboItems As New Dictionary(Of String, String)
        comboItems.Add("00", "00 전병동")

        mySql = " SELECT bsb_station, bsb_stationname FROM bsbase "
        mySql = mySql & " WHERE bsb_index = '0' "
        mySql = mySql & " ORDER BY bsb_station "

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then

            For Each dr As DataRow In dt.Rows
                comboItems.Add(dr.Item("bsb_station"), dr.Item("bsb_station") & " " & dr.Item("bsb_stationname"))
            Next

            cmbObj.DataSource = New BindingSource(comboItems, Nothing)
            cmbObj.DisplayMember = "Value"
            cmbObj.ValueMember = "Key"
            cmbObj.SelectedIndex = 0
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Returns the label for a claim-kind letter; chasuGubun is lower-cased, so "B" and "b" are
    ''' treated alike. For "b" and "l", Val(boGu) = 4 selects the 보험 wording and anything else, such
    ''' as "05" or blank, the 급여 wording; "w" makes the same choice by comparing boGu with 4
    ''' directly. Unlisted letters give "".
    ''' </summary>
    Public Function ChungCodeMyungSeek(boGu As String, chasuGubun As String) As String
        Dim rtnVal As String = ""
        Select Case chasuGubun.ToLower

            Case "b"
                rtnVal = IIf(Val(boGu) = 4, "보험", "급여")
            Case "l"
                rtnVal = IIf(Val(boGu) = 4, "장기(보험)", "장기(급여)")
            Case "d"
                rtnVal = "DRG"
            Case "o"
                rtnVal = "DRG(보훈)"
            Case "c"
                rtnVal = "외국인"
            Case "m"
                rtnVal = "보훈"
            Case "t"
                rtnVal = "의급투석정액"
            Case "n"
                rtnVal = "NP"
            Case "p"
                rtnVal = "NP낮병동"
            Case "w"
                rtnVal = IIf(boGu = 4, "완화(보험)", "완화(급여)")
            Case "j"
                rtnVal = "자보"
            Case "k"
                rtnVal = "자보(장기)"
            Case "s"
                rtnVal = "산재"
            Case "f"
                rtnVal = "산재후유"
            Case "u"
                rtnVal = "보훈(장기)"
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Anything other than "1", "2" or "3", including blank, is labelled "원청구".
    ''' </summary>
    Public Function ChungguSeek(Chunggu As String) As String

        Dim rtnVal As String


        Select Case Trim(Chunggu)
            Case "1"
                rtnVal = "보완"
            Case "2"
                rtnVal = "추가"
            Case "3"
                rtnVal = "분리"
            Case Else
                rtnVal = "원청구"

        End Select

        Return rtnVal

    End Function

    ''' <summary>
    ''' Returns the label for a trimmed Gu code; "0", blank and unlisted codes such as "4" or "C"
    ''' give "".
    ''' </summary>
    Function guNameSeek(Gu As String) As String
        Dim rtnVal As String = ""

        Select Case Trim(Gu)
            Case "1"
                rtnVal = "보험100%"
            Case "2"
                rtnVal = "비급여"
            Case "3"
                rtnVal = "100/100"
            Case "5"
                rtnVal = "삭제"
            Case "6"
                rtnVal = "삭제(공상제외)"
            Case "7"
                rtnVal = "자보환자납부액"
            Case "8"
                rtnVal = "Self"
            Case "9"
                rtnVal = "Free"
            Case "A"
                rtnVal = "100/50"
            Case "B"
                rtnVal = "100/80"
            Case "D"
                rtnVal = "100/30"
            Case "E"
                rtnVal = "100/90"
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Each field holds a FarPoint Cell object rather than a value, and each stays Nothing until
    ''' assigned.
    ''' </summary>
    Structure TongMindRecord
        Dim LeftHang As FarPoint.Win.Spread.Cell
        Dim M As FarPoint.Win.Spread.Cell
        Dim F As FarPoint.Win.Spread.Cell
        Dim Self As FarPoint.Win.Spread.Cell
        Dim Agree As FarPoint.Win.Spread.Cell
        Dim Bohoja As FarPoint.Win.Spread.Cell
        Dim Haengjeong As FarPoint.Win.Spread.Cell
        Dim Emergency As FarPoint.Win.Spread.Cell
        Dim IbKita As FarPoint.Win.Spread.Cell
        Dim Bohum As FarPoint.Win.Spread.Cell
        Dim Jong1 As FarPoint.Win.Spread.Cell
        Dim Jong2 As FarPoint.Win.Spread.Cell
        Dim BohumKita As FarPoint.Win.Spread.Cell
        Dim Under10 As FarPoint.Win.Spread.Cell
        Dim Under20 As FarPoint.Win.Spread.Cell
        Dim Under30 As FarPoint.Win.Spread.Cell
        Dim Under40 As FarPoint.Win.Spread.Cell
        Dim Under50 As FarPoint.Win.Spread.Cell
        Dim Under60 As FarPoint.Win.Spread.Cell
        Dim Under65 As FarPoint.Win.Spread.Cell
        Dim Over65 As FarPoint.Win.Spread.Cell
        Dim AgeUnknown As FarPoint.Win.Spread.Cell
        Dim Bun As FarPoint.Win.Spread.Cell
        Dim Jo As FarPoint.Win.Spread.Cell
        Dim Al As FarPoint.Win.Spread.Cell
        Dim Wo As FarPoint.Win.Spread.Cell
        Dim Jiche As FarPoint.Win.Spread.Cell
        Dim Chi As FarPoint.Win.Spread.Cell
        Dim Sin As FarPoint.Win.Spread.Cell
        Dim Epilepsy As FarPoint.Win.Spread.Cell
        Dim SKKita As FarPoint.Win.Spread.Cell
        Dim Under1month As FarPoint.Win.Spread.Cell
        Dim Under3months As FarPoint.Win.Spread.Cell
        Dim Under6months As FarPoint.Win.Spread.Cell
        Dim Under1year As FarPoint.Win.Spread.Cell
        Dim Under3years As FarPoint.Win.Spread.Cell
        Dim Under5years As FarPoint.Win.Spread.Cell
        Dim Under10years As FarPoint.Win.Spread.Cell
        Dim Over10years As FarPoint.Win.Spread.Cell
        Dim IbdateKita As FarPoint.Win.Spread.Cell
        Dim IbSum As FarPoint.Win.Spread.Cell
        Dim TeSum As FarPoint.Win.Spread.Cell
        Dim Hwanja1 As FarPoint.Win.Spread.Cell
        Dim Hwanja2 As FarPoint.Win.Spread.Cell
    End Structure

    ''' <summary>
    ''' Six Single amounts; Single keeps about seven significant digits, so large totals lose their
    ''' last digits.
    ''' </summary>
    Structure KumakRecordSet
        Dim Kumak1 As Single
        Dim Kumak2 As Single
        Dim Kumak3 As Single
        Dim Kumak4 As Single
        Dim Kumak5 As Single
        Dim Kumak6 As Single
    End Structure

    ''' <summary>
    ''' tHK is declared without bounds, so it is Nothing until a caller sizes it with ReDim.
    ''' </summary>
    Structure YanghanKumakGroup
        Dim Jinchal As String
        Dim tHK() As KumakRecordSet
    End Structure

    ''' <summary>
    ''' jHK has no bounds either and must be sized with ReDim before use; Cnt is a 64-bit counter
    ''' kept beside the Double amounts.
    ''' </summary>
    Structure JinchalKumakGroup
        Dim Jinchal As String
        Dim IbJinchal As String
        Dim Cnt As Int64
        Dim satJinchal As Double
        Dim drugMargin As Double
        Dim jHK() As hKumakRecord
    End Structure

    ''' <summary>
    ''' Attaches the three chart-box handlers. AddHandler does not skip duplicates, so calling this
    ''' twice on the same box makes each handler run twice per event.
    ''' </summary>
    Friend Sub txtChartEvent_Set(txtChart As DevComponents.DotNetBar.Controls.TextBoxX)

        AddHandler txtChart.ButtonCustomClick, AddressOf txtChart_ButtonCustomClick
        AddHandler txtChart.ButtonCustom2Click, AddressOf txtChart_ButtonCustom2Click
        AddHandler txtChart.KeyDown, AddressOf txtChart_KeyDown

    End Sub
    ''' <summary>
    ''' The first custom button clears the box; sender is Object, so Text is set late-bound.
    ''' </summary>
    Private Sub txtChart_ButtonCustomClick(sender As Object, e As EventArgs)
        sender.Text = ""
    End Sub

    ''' <summary>
    ''' Creates clsSeek from cspSeek.dll through DllReflection and runs InjukSearch with WSREC,
    ''' myCon, the literal "통합" and Value. Value is then read as a chart in positions 1 to 8 and a
    ''' name from position 11 on; a blank chart part leaves the box unchanged, otherwise the box
    ''' shows "chart (name)".
    ''' </summary>
    Private Sub InjukSearchShow(sender As Object,
                               Optional Value As String = "")

        With DllReflection("cspSeek.dll", "clsSeek")
            .InjukSearch(WSREC, myCon, "통합", Value)
        End With
        Dim Chart As String = Mid(Value, 1, 8)
        If Trim(Chart) = "" Then Exit Sub

        Dim Suname As String = Mid(Value, 11)
        sender.Text = Chart & " (" & Suname & ")"

    End Sub
    Private Sub txtChart_ButtonCustom2Click(sender As Object, e As EventArgs)
        InjukSearchShow(sender)
    End Sub
    ''' <summary>
    ''' Only Enter is handled. The first eight characters, trimmed, form the key: a numeric key is
    ''' zero-padded to eight digits and looked up as a chart, so "123" becomes "00000123"; anything
    ''' else is looked up as an exact wj_suname.
    ''' </summary>
    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Because the box is filled as "chart (name)", Left(Text, 8) recovers the chart, so
        ' pressing Enter again on a filled box finds the same patient.
        Dim chart As String = Trim(Left(sender.Text, 8))
        Dim mySql As String = " SELECT wj_chart, wj_suname FROM wj"

        If IsNumeric(chart) Then
            chart = Format(Val(chart), "00000000")
            mySql = mySql & " WHERE wj_chart = '" & SqlValue(chart) & "' "
        Else
            mySql = mySql & " WHERE wj_suname = '" & SqlValue(chart) & "' "
        End If

        Dim dt As DataTable = My_SELECT(myCon, mySql, WSREC.DBDir)
        ' One hit fills the box directly, no hit opens the search with no preset text, and several
        ' hits, as a shared name can produce, open it seeded with the typed key.
        Select Case dt.Rows.Count
            Case 0
                InjukSearchShow(sender)
            Case 1
                sender.Text = Trim(dt.Rows(0).Item("wj_chart")) & " (" & Trim(dt.Rows(0).Item("wj_suname")) & ")"
            Case Else
                InjukSearchShow(sender, chart)
        End Select

    End Sub

    ''' <summary>
    ''' Asks for a save path with a dialog whose filter and default name come from extName, e.g.
    ''' "csv" gives the filter "csv files (*.csv)|*.csv" and the name Title.csv; Cancel returns "".
    ''' </summary>
    Public Function saveFilenameMake(Title As String, extName As String) As String

        Dim saveFileDlg As New SaveFileDialog
        Dim rtnVal As String = ""

        With saveFileDlg
            .Filter = extName & " files (*." & extName & ")|*." & extName
            .FileName = Title & "." & extName

            If .ShowDialog() = DialogResult.OK Then
                rtnVal = .FileName
            End If

        End With

        Return rtnVal
    End Function

    ''' <summary>
    ''' Sums bs_bed over bs rows whose bs_symd to bs_eymd range includes Ymd, optionally for one
    ''' bs_dong. IFNULL turns a sum over no rows into 0, and an aggregate without GROUP BY returns
    ''' one row, so the Rows.Count &lt; 1 branch only guards an unexpected result.
    ''' </summary>
    Public Function bedCountSeek(Ymd As String, Optional Ward As String = "") As Integer
        Dim dt As DataTable
        Dim mySql As String
        Dim bedCount As Integer

        mySql = " SELECT IFNULL(SUM(bs_bed), 0) AS bedcount FROM bs "
        mySql = mySql & " WHERE bs_symd <= '" & SqlValue(Ymd) & "' "
        mySql = mySql & " AND bs_eymd >= '" & SqlValue(Ymd) & "' "

        If Trim(Ward) <> "" Then
            mySql = mySql & " AND bs_dong = '" & SqlValue(Ward) & "' "
        End If

        dt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If dt.Rows.Count < 1 Then
            bedCount = 0
        Else
            ' The aggregate comes back as a numeric object and is converted to Integer implicitly;
            ' a total beyond the Integer range would raise an OverflowException.
            bedCount = dt.Rows(0).Item("bedcount")
        End If

        dt.Dispose()
        dt = Nothing

        Return bedCount

    End Function

End Module
End Namespace
