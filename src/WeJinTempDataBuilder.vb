' Builds a per-clinic staging table in MySQL that merges four kinds of records for a date range:
' reception rows from jd, waiting-payment rows from sd, payment rows from the yearly sn tables and
' treatment rows from the monthly jr tables. Each kind sets its own flag column (we_jd, we_sd,
' we_sn, we_jr), and later kinds either update a matching staging row or insert a new one. The
' constructor creates the table, the Select methods set filters, TmpDataAdd fills the table and
' GetList reads it back. Filter values are read when TmpDataAdd runs, so they must be set before
' it.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient
Namespace lanraLio
''' <summary>
''' Fluent builder: each Select method stores a filter and returns Me, so calls can be chained
''' before TmpDataAdd and GetList.
''' </summary>
Public Class WeJinTempDataBuilder
    Dim sSaup As String
    ''' <summary>
    ''' Name of the staging table that every insert, update and GetList query targets; it is set to
    ''' a fixed name when the constructor received an empty one.
    ''' </summary>
    Dim wTable As String
    ''' <summary>
    ''' "00" for sJinchal and "0" for sGongsang and sChojae mean "no filter"; any other value adds
    ''' an equality condition to the source queries and to GetList.
    ''' </summary>
    Dim sJinchal As String = "00"
    Dim sGongsang As String = "0"
    Dim sChojae As String = "0"
    Dim isHomeTherapy As Boolean
    Dim isCheckList As Boolean
    ''' <summary>
    ''' Optional list of yuhyung codes; Nothing or an empty list means no yuhyung filter.
    ''' </summary>
    Dim listYu As List(Of String)
    Dim infoAction As Action(Of String)
    Dim perAction As Action(Of Integer)

    ''' <summary>
    ''' Last reported percentage; RaisePercentageAction compares the new value against it, and it
    ''' starts at -1 so that 0 differs from it.
    ''' </summary>
    Dim percentage As Integer = -1

    ''' <summary>
    ''' Callers only call this inside loops over a non-empty result, so totCount is at least 1.
    ''' </summary>
    Private Sub RaisePercentageAction(ByVal curCount As Integer, ByVal totCount As Integer)
        If perAction Is Nothing Then Return
        Dim percValue As Integer
        ' Int floors the ratio, so row 3 of 8 gives 3 / 8 * 100 = 37.5 and reports 37.
        percValue = CInt(Int(curCount / totCount * 100))
        If Not percentage = percValue Then
            perAction.Invoke(percValue)
        End If
    End Sub

    Private Shared Function SqlText(value As String) As String
        ' Every value pasted into SQL text goes through here; a Nothing value becomes an empty
        ' string before escaping.
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Function YuhyungList() As String
        ' Joins the escaped codes with "', '" so the caller's surrounding quotes complete the
        ' list, e.g. {"01","02"} gives 01', '02 and IN ('01', '02').
        Return Join(listYu.ConvertAll(Function(y) SqlText(y)).ToArray, "', '")
    End Function

    Private Sub TmpTableCreate()
        ' With no table name, a TEMPORARY table is created; it exists only for the current
        ' database session on myCon.
        Dim isTemporary As Boolean = String.IsNullOrEmpty(wTable)
        Dim sTmpName As String = If(isTemporary, " TEMPORARY ", " ")
        If isTemporary Then
            wTable = "we_jin_temp_table"
        End If
        ' The table is dropped first, so each new builder starts empty. The insert statements
        ' later pass all 18 columns by position, so the column order here must match the VALUES
        ' order in every insert.
        Dim sCRT = $"
DROP{sTmpName}TABLE IF EXISTS {wTable};
CREATE{sTmpName}TABLE IF NOT EXiSTS {wTable}( 
we_auto DOUBLE NOT NULL AUTO_INCREMENT,
we_saup VARCHAR(2) NOT NULL,
we_chart VARCHAR(8) NOT NULL,
we_yuhyung VARCHAR(2) NOT NULL, 
we_jinchal VARCHAR(2) NOT NULL, 
we_ymd VARCHAR(8) NOT NULL, 
we_jd VARCHAR(1) NOT NULL DEFAULT '0', 
we_sd VARCHAR(1) NOT NULL DEFAULT '0', 
we_sn VARCHAR(1) NOT NULL DEFAULT '0', 
we_jr VARCHAR(1) NOT NULL DEFAULT '0', 
we_jdtime VARCHAR(4) NOT NULL, 
we_sntime VARCHAR(4) NOT NULL, 
we_jrtime VARCHAR(4) NOT NULL, 
we_chojae VARCHAR(1) NOT NULL, 
we_gongsang VARCHAR(1) NOT NULL, 
we_license1 VARCHAR(10) NOT NULL, 
we_license2 VARCHAR(10) NOT NULL, 
we_license3 VARCHAR(10) NOT NULL, 
PRIMARY KEY ( we_auto ), 
INDEX windex ( we_saup, we_chart, we_yuhyung, we_jinchal, we_ymd )) 
ENGINE=Aria, Row_Format=Page, Transactional=0 "
        ' Runs on the shared connection myCon, which all later reads and writes of this table also
        ' use.
        My_EXECUTE(myCon, sCRT, "test")
    End Sub

    Public Sub New()
        ' The parameterless form passes an empty name, which selects the temporary table.
        Me.New("")
    End Sub
    ''' <summary>
    ''' Creating the table in the constructor means the staging table exists before any Select or
    ''' TmpDataAdd call.
    ''' </summary>
    Public Sub New(wTable As String)
        Me.wTable = wTable
        TmpTableCreate()
    End Sub

    Public Function SelectJinchal(jinchal As String) As WeJinTempDataBuilder
        sJinchal = jinchal
        Return Me
    End Function

    Public Function SelectGongsang(gongsang As String) As WeJinTempDataBuilder
        sGongsang = gongsang
        Return Me
    End Function

    Public Function SelectChojae(chojae As String) As WeJinTempDataBuilder
        sChojae = chojae
        Return Me
    End Function

    ''' <summary>
    ''' The String argument is converted implicitly to Boolean, so "True" or "False" work and text
    ''' that cannot convert throws at this assignment.
    ''' </summary>
    Public Function SelectIsHomeTherapy(isHomeTherapy As String) As WeJinTempDataBuilder
        Me.isHomeTherapy = isHomeTherapy
        Return Me
    End Function
    Public Function SelectIsCheckList(isCheckList As String) As WeJinTempDataBuilder
        Me.isCheckList = isCheckList
        Return Me
    End Function

    Public Function SelectYuhyungs(yuhyungs As IEnumerable(Of String)) As WeJinTempDataBuilder
        ' Copies the sequence into a new list, so later changes to the caller's collection do not
        ' alter the filter; passing Nothing clears it.
        listYu = If(yuhyungs Is Nothing, Nothing, New List(Of String)(yuhyungs))
        Return Me
    End Function

    Public Function InfoTextAction(infoAction As Action(Of String)) As WeJinTempDataBuilder
        Me.infoAction = infoAction
        Return Me
    End Function

    Public Function PercentageAction(perAction As Action(Of Integer)) As WeJinTempDataBuilder
        Me.perAction = perAction
        Return Me
    End Function

    ''' <summary>
    ''' Symd and Eymd are YYYYMMDD strings. jd and sd are each queried once for the whole range,
    ''' then the month loop queries sn once per year and jr once per month. Because sd, sn and jr
    ''' look up existing rows, the jd pass must run first.
    ''' </summary>
    Public Sub TmpDataAdd(saup As String, Symd As String, Eymd As String)
        Dim sTmpYear As String
        Dim sCurYmd As String
        Dim Symd2 As String
        Dim Eymd2 As String
        Dim iYearYm As Integer
        Dim iYearMm As Integer
        Dim sTmpTable As String
        Dim sJrTable As String

        sSaup = saup
        sTmpYear = ""
        sTmpTable = ""

        tmpJdAdd(Symd, Eymd)
        tmpSdAdd(Symd, Eymd)

        sCurYmd = Symd
        ' Fixed-width YYYYMM strings compare correctly as text. After the first pass sCurYmd holds
        ' only YYYYMM, which is enough for the Left and Mid calls below.
        Do While Not Left$(sCurYmd, 6) > Left$(Eymd, 6)
            iYearYm = CInt(Left(sCurYmd, 4))
            iYearMm = CInt(Mid(sCurYmd, 5, 2))

            ' sTmpYear is only set when the sn table exists, so for a year without one the
            ' existence check repeats each month of that year.
            If Trim(sTmpYear) <> Left$(sCurYmd, 4) Then
                sTmpTable = "sn" & Left(sCurYmd, 4)
                If TableExist(myCon, "sunap", WSREC.DBDir, sTmpTable, False) Then
                    ' Clips the range to the current year. For 20231115-20240210, sn2023 is read
                    ' for 20231115-20231231 and sn2024 for 20240101-20240210.
                    If Left(sCurYmd, 4) = Left(Symd, 4) Then
                        Symd2 = Symd
                        If Left(sCurYmd, 4) = Left(Eymd, 4) Then
                            Eymd2 = Eymd
                        Else
                            Eymd2 = Left(sCurYmd, 4) & "1231"
                        End If
                    Else
                        If Left(sCurYmd, 4) = Left(Eymd, 4) Then
                            Symd2 = Left(sCurYmd, 4) & "0101"
                            Eymd2 = Eymd
                        Else
                            Symd2 = Left(sCurYmd, 4) & "0101"
                            Eymd2 = Left(sCurYmd, 4) & "1231"
                        End If
                    End If
                    tmpSnAdd(sTmpTable, Symd2, Eymd2)
                    sTmpYear = Left(sCurYmd, 4)
                End If
            End If

            sJrTable = "jr" & Left(sCurYmd, 6)

            ' Clips the range to the current month in the same way: the first month starts at
            ' Symd, the last ends at Eymd, and whole months run from 01 to the day returned by
            ' NalsuGaesan2 for that year and month.
            If Left$(sCurYmd, 6) = Left$(Symd, 6) Then
                Symd2 = Symd
                If Left(sCurYmd, 6) = Left(Eymd, 6) Then
                    Eymd2 = Eymd
                Else
                    Eymd2 = Left(sCurYmd, 6) + CStr(NalsuGaesan2(CInt(Format(iYearYm, "0000")), CInt(Format(iYearMm, "00"))))
                End If
            Else
                If Left(sCurYmd, 6) = Left(Eymd, 6) Then
                    Symd2 = Left(sCurYmd, 6) & "01"
                    Eymd2 = Eymd
                Else
                    Symd2 = Left(sCurYmd, 6) & "01"
                    Eymd2 = Left(sCurYmd, 6) + CStr(NalsuGaesan2(CInt(Format(iYearYm, "0000")), CInt(Format(iYearMm, "00"))))
                End If
            End If

            tmpJrAdd(sJrTable, Symd2, Eymd2)

            iYearMm = iYearMm + 1
            ' Rolls December into January of the next year, e.g. 202312 is followed by 202401.
            If iYearMm > 12 Then
                iYearYm = iYearYm + 1
                iYearMm = 1
            End If
            sCurYmd = Format(iYearYm, "0000") & Format(iYearMm, "00")
        Loop

    End Sub

    ''' <summary>
    ''' Every matching reception row is inserted as a new staging row without a lookup, so each jd
    ''' row gets its own staging row, even for the same chart on the same date.
    ''' </summary>
    Private Sub tmpJdAdd(Symd As String, Eymd As String)
        Dim myData As New DataTable
        Dim Query As String
        Dim CurRec As WeJinRecord = Nothing
        Dim iJdCnt As Long = 0
        Dim iJdCntF As Long = 0

        infoAction?.Invoke("접수건수 계산중...")

        Query = ""
        Query = Query + vbLf + "SELECT jd_chart, jd_yuhyung, jd_jinchal, jd_ymd, jd_time, jd_check"
        Query = Query + vbLf + "FROM jd "
        Query = Query + vbLf + "WHERE jd_saup = '" & SqlText(sSaup) & "' "
        Query = Query + vbLf + "  AND jd_ymd >= '" & SqlText(Symd) & "' "
        Query = Query + vbLf + "  AND jd_ymd <= '" & SqlText(Eymd) & "' "
        If Trim(sJinchal) <> "00" Then
            Query = Query + vbLf + "  AND jd_jinchal = '" & SqlText(sJinchal) & "' "
        End If
        ' When listYu is Nothing, ?.Count yields Nothing, the comparison is Nothing and the If
        ' treats it as false, so no filter is added.
        If listYu?.Count > 0 Then
            Query = Query & " AND jd_yuhyung IN ('" & YuhyungList() & "') "
        End If
        Query = Query + vbLf + "  AND jd_check not in ( '4', '5' ) "
        Query = Query + vbLf + "ORDER BY jd_ymd ASC, jd_time ASC "

        myData = My_SELECT(myCon, Query, WSREC.DBDir)

        If myData.Rows.Count > 0 Then
            iJdCnt = myData.Rows.Count
            iJdCntF = 0
            For Each row As DataRow In myData.Rows
                ' Pumps the UI message loop on each row so the form stays responsive during long
                ' loads; event handlers can run in between rows.
                Application.DoEvents()

                With CurRec
                    ' CurRec is reused for every row, so Clear resets the fields before this row's
                    ' values are set.
                    .Clear()
                    .Saup = Trim(sSaup)
                    .Chart = Trim(row("jd_chart") & "")
                    .Category = Trim(row("jd_yuhyung") & "")
                    .Jinchal = Trim(row("jd_jinchal") & "")
                    .Date = Trim(row("jd_ymd") & "")
                    ' Strips colons and keeps four characters, e.g. "09:30:00" becomes "0930", to
                    ' fit the VARCHAR(4) time column.
                    .jdTime = Left(Replace(Trim(row("jd_time") & ""), ":", ""), 4)

                    ' we_jd is stored as "2" when jd_check is 1 or 2, and as "1" for any other
                    ' value that passed the query's exclusion of 4 and 5.
                    Select Case Trim(row("jd_check") & "")
                        Case "1", "2"
                            .FirstCount = "2"
                        Case Else
                            .FirstCount = "1"
                    End Select

                    ' With the checklist option on, only charts for which blackSeek returns true
                    ' are written; with it off, every row is written.
                    If Not isCheckList OrElse blackSeek(.Chart) Then
                        Query = ""
                        ' The NULL first value lets AUTO_INCREMENT assign we_auto, so this acts as
                        ' a plain insert of a new row.
                        Query = Query + vbLf + "REPLACE INTO " & wTable
                        Query = Query + vbLf + " VALUES ( "
                        Query = Query + vbLf + "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                        Query = Query + vbLf + "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', "
                        Query = Query + vbLf + " '', '', '' ) "
                        My_EXECUTE(myCon, Query, "test")
                    End If
                End With

                iJdCntF += 1
                RaisePercentageAction(iJdCntF, iJdCnt)
            Next
        End If

        myData = Nothing
    End Sub


    ''' <summary>
    ''' Adds waiting-payment rows by setting we_sd to "1", either on an existing staging row for the
    ''' same chart, category, jinchal and date or on a new row.
    ''' </summary>
    Private Sub tmpSdAdd(Symd As String, Eymd As String)
        Dim myData As New DataTable
        Dim Query As String
        Dim CurRec As WeJinRecord = Nothing
        Dim iSdCnt As Long = 0
        Dim iSdCntF As Long = 0

        infoAction?.Invoke("수납대기 계산중...")

        Query = ""
        Query += vbLf + "SELECT sd_chart, sd_yuhyung, sd_jinchal, sd_ymd, sd_sunapchk"
        Query += vbLf + "FROM sd "
        Query += vbLf + "WHERE sd_saup = '" & SqlText(sSaup) & "' "
        Query += vbLf + "  AND sd_weibgu = '2' "
        Query += vbLf + "  AND sd_ymd >= '" & SqlText(Symd) & "' "
        Query += vbLf + "  AND sd_ymd <= '" & SqlText(Eymd) & "' "
        If Trim(sJinchal) <> "00" Then
            Query += vbLf + "  AND sd_jinchal = '" & SqlText(sJinchal) & "'"
        End If
        If listYu?.Count > 0 Then
            Query = Query & " AND sd_yuhyung IN ('" & YuhyungList() & "') "
        End If
        Query += vbLf + "ORDER BY sd_ymd ASC "
        myData = My_SELECT(myCon, Query, WSREC.DBDir)

        If myData.Rows.Count > 0 Then
            iSdCnt = myData.Rows.Count
            iSdCntF = 0
            For Each row As DataRow In myData.Rows
                Application.DoEvents()

                With CurRec
                    .Clear()
                    .Saup = Trim(sSaup)
                    .Chart = Trim(row("sd_chart") & "")
                    .Category = Trim(row("sd_yuhyung") & "")
                    .Jinchal = Trim(row("sd_jinchal") & "")
                    .Date = Trim(row("sd_ymd") & "")
                    .SecondCount = "1"

                    If Not isCheckList OrElse blackSeek(.Chart) Then
                        ' tmpExistSeek returns the we_auto of the row it finds, or 0 when none
                        ' exists; 0 leads to an insert and any other value to an update of that
                        ' row.
                        .Auto = tmpExistSeek(wTable, .Saup, .Chart, .Category, .Jinchal, .Date, "0", "")
                        If .Auto = 0 Then
                            Query = ""
                            Query += vbLf + "REPLACE INTO " & wTable
                            Query += vbLf + "VALUES ( "
                            Query += vbLf + "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                            Query += vbLf + "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', '', '', '' ) "
                            My_EXECUTE(myCon, Query, "test")
                        Else
                            Query = ""
                            Query += vbLf + "UPDATE " & wTable & " SET "
                            Query += vbLf + "      we_sd = '" & SqlText(.SecondCount) & "' "
                            Query += vbLf + "WHERE we_auto = " & .Auto & " "
                            My_EXECUTE(myCon, Query, "test")
                        End If
                    End If
                End With

                iSdCntF += 1
                RaisePercentageAction(iSdCntF, iSdCnt)
            Next
        End If

        myData = Nothing
    End Sub


    ''' <summary>
    ''' Reads one yearly sn table, clipped to the given range, and sets we_sn to "1" and we_sntime
    ''' on a matching staging row or on a new one.
    ''' </summary>
    Private Sub tmpSnAdd(snTbl As String, Symd As String, Eymd As String)
        Dim myData As New DataTable
        Dim Query As String
        Dim CurRec As WeJinRecord = Nothing
        Dim iSnCnt As Long = 0
        Dim iSnCntF As Long = 0

        infoAction?.Invoke("수납리스트 계산중...")

        Query = ""
        Query += vbLf + "SELECT sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_time"
        Query += vbLf + "FROM " & snTbl & " "
        Query += vbLf + "WHERE sn_saup = '" & SqlText(sSaup) & "' "
        Query += vbLf + "  AND sn_weibgu = '2' "
        Query += vbLf + "  AND sn_ymd >= '" & SqlText(Symd) & "' "
        Query += vbLf + "  AND sn_ymd <= '" & SqlText(Eymd) & "' "
        Query += vbLf + "  AND sn_sunapgu = '1' "
        If Trim(sJinchal) <> "00" Then
            Query += vbLf + "  AND sn_jinchal = '" & SqlText(sJinchal) & "' "
        End If
        If listYu?.Count > 0 Then
            Query = Query & " AND sn_yuhyung IN ('" & YuhyungList() & "') "
        End If
        Query += vbLf + "  AND sn_etc6 <> '1' "
        Query += vbLf + "ORDER BY sn_ymd ASC, sn_time ASC "
        myData = My_SELECT(myCon, Query, WSREC.DBDir)

        If myData.Rows.Count > 0 Then
            iSnCnt = myData.Rows.Count
            iSnCntF = 0
            For Each row As DataRow In myData.Rows
                Application.DoEvents()

                With CurRec
                    .Clear()
                    .Saup = Trim(sSaup)
                    .Chart = Trim(row("sn_chart") & "")
                    .Category = Trim(row("sn_yuhyung") & "")
                    .Jinchal = Trim(row("sn_jinchal") & "")
                    .Date = Trim(row("sn_ymd") & "")
                    .snTime = Left(Replace(Trim(row("sn_time") & ""), ":", ""), 4)
                    .ThirdCount = "1"

                    If Not isCheckList OrElse blackSeek(.Chart) Then
                        ' Unlike the sd and jr lookups, this lookup passes "3" and the payment
                        ' time to tmpExistSeek.
                        .Auto = tmpExistSeek(wTable, .Saup, .Chart, .Category, .Jinchal, .Date, "3", .snTime)
                        If .Auto = 0 Then
                            Query = ""
                            Query += vbLf + "REPLACE INTO " & wTable
                            Query += vbLf + "VALUES ( "
                            Query += vbLf + "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                            Query += vbLf + "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', '', '', '' ) "
                            My_EXECUTE(myCon, Query, "test")
                        Else
                            Query = ""
                            Query += vbLf + "UPDATE " & wTable & " SET "
                            Query += vbLf + "      we_sn = '" & SqlText(.ThirdCount) & "'"
                            Query += vbLf + "    , we_sntime = '" & SqlText(.snTime) & "' "
                            Query += vbLf + "WHERE we_auto = " & .Auto & " "
                            My_EXECUTE(myCon, Query, "test")
                        End If
                    End If
                End With

                iSnCntF += 1
                RaisePercentageAction(iSnCntF, iSnCnt)
            Next
        End If

        myData = Nothing
    End Sub

    ''' <summary>
    ''' Reads one monthly jr table and sets we_jr, the time, chojae, gongsang and up to three
    ''' license values on a matching staging row or a new one.
    ''' </summary>
    Private Sub tmpJrAdd(jrTbl As String, Symd As String, Eymd As String)
        Dim myData As New DataTable
        Dim Query As String
        Dim CurRec As WeJinRecord = Nothing
        Dim iJrCnt As Long = 0
        Dim iJrCntF As Long = 0

        Dim jr_etc19 As String
        Dim items() As String

        Dim DBTableName As String
        Dim DBTableDir As String

        DBTableName = ""
        DBTableDir = ""
        ' The clinic's kSetup11 setting chooses which database directory holds the monthly jr
        ' tables.
        If WKSREC(sSaup).kSetup11 = "Y" Then
            DBTableName = "hjinryo"
            DBTableDir = WSREC.MisDir & sSaup
        Else
            DBTableName = "jinryo"
            DBTableDir = WSREC.JinryoDir & sSaup
        End If

        ' A month with no jr table ends the method before any message or progress report.
        Query = " show tables like '" & jrTbl & "' "
        myData = My_SELECT(myCon, Query, DBTableDir)
        If myData.Rows.Count = 0 Then
            Exit Sub
        End If

        infoAction?.Invoke("진료건수 계산중...")

        Query = "SELECT jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_time, jr_chojae, jr_gongsang, jr_etc19 "
        Query += vbLf + "FROM " + jrTbl + " "
        Query += vbLf + "WHERE jr_saup = '" & SqlText(sSaup) & "' "
        Query += vbLf + "  AND jr_weibgu = '2'"
        Query += vbLf + "  AND jr_ymd >= '" & SqlText(Symd) & "' "
        Query += vbLf + "  AND jr_ymd <= '" & SqlText(Eymd) & "' "
        Query += vbLf + "  AND jr_dc <> '1' "
        If listYu?.Count > 0 Then
            Query += vbLf & " AND jr_yuhyung IN ('" & YuhyungList() & "') "
        End If
        If Trim(sJinchal) <> "00" Then
            Query += vbLf + "  AND jr_jinchal = '" & SqlText(sJinchal) & "'"
        End If
        ' The home-therapy option replaces the chojae filter with the fixed pair B and C; GetList
        ' applies the same rule.
        If isHomeTherapy Then
            Query += vbLf + "  AND jr_chojae IN ( 'B', 'C' ) "
        Else
            If Trim(sChojae) <> "0" Then
                Query += vbLf + "  AND jr_chojae = '" & SqlText(sChojae) & "'"
            End If
        End If
        If Trim(sGongsang) <> "0" Then
            Query += vbLf + "  AND jr_gongsang = '" & SqlText(sGongsang) & "'"
        End If
        Query += vbLf + "ORDER BY jr_ymd ASC, jr_time ASC "

        myData = My_SELECT(myCon, Query, DBTableDir)

        If myData.Rows.Count > 0 Then
            iJrCnt = myData.Rows.Count
            iJrCntF = 0
            For Each row As DataRow In myData.Rows
                Application.DoEvents()

                jr_etc19 = Trim(row("jr_etc19") & "")

                With CurRec
                    .Clear()
                    .Saup = Trim(sSaup)
                    .Chart = Trim(row("jr_chart") & "")
                    .Category = Trim(row("jr_yuhyung") & "")
                    .Jinchal = Trim(row("jr_jinchal") & "")
                    .Date = Trim(row("jr_ymd") & "")
                    .FourthCount = "1"
                    .jrTime = Trim(row("jr_time") & "")
                    .Chojae = Trim(row("jr_chojae") & "")
                    .Gongsang = Trim(row("jr_gongsang") & "")

                    ' Takes the first tab-separated field of jr_etc19, drops its first character
                    ' and splits the rest on "/". For example "X111/222" gives {"111","222"}.
                    items = Split(jr_etc19, vbTab)
                    .Licenses = Split(Mid$(items(0), 2), "/")
                    ' Resizes to four elements so Licenses(0) to Licenses(2) exist even with fewer
                    ' parts; the added elements are Nothing, which SqlText writes as empty
                    ' strings.
                    ReDim Preserve .Licenses(3)


                    If Not isCheckList OrElse blackSeek(.Chart) Then
                        ' The lookup arguments match the sd pass, so a treatment on the same
                        ' chart, category, jinchal and date updates the row that reception or
                        ' waiting payment created.
                        .Auto = tmpExistSeek(wTable, .Saup, .Chart, .Category, .Jinchal, .Date, "0", "")
                        If .Auto = 0 Then
                            Query = ""
                            Query += vbLf + "REPLACE INTO " & wTable
                            Query += vbLf + "VALUES ( "
                            Query += vbLf + " NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "', "
                            Query += vbLf + " '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', "
                            Query += vbLf + " '" & SqlText(.Licenses(0)) & "', '" & SqlText(.Licenses(1)) & "', '" & SqlText(.Licenses(2)) & "' ) "
                            My_EXECUTE(myCon, Query, "test")
                        Else
                            ' An existing row keeps its jd, sd and sn flags; only the treatment
                            ' columns are overwritten.
                            Query = ""
                            Query += vbLf & "UPDATE " & wTable & " SET "
                            Query += vbLf & " we_license1= '" & SqlText(.Licenses(0)) & "', "
                            Query += vbLf & " we_license2 = '" & SqlText(.Licenses(1)) & "', "
                            Query += vbLf & " we_license3 = '" & SqlText(.Licenses(2)) & "', "
                            Query += vbLf & " we_jr = '" & SqlText(.FourthCount) & "', "
                            Query += vbLf & " we_jrtime = '" & SqlText(.jrTime) & "', "
                            Query += vbLf & " we_chojae = '" & SqlText(.Chojae) & "', "
                            Query += vbLf & " we_gongsang = '" & SqlText(.Gongsang) & "' "
                            Query += vbLf & " WHERE we_auto = " & .Auto & " "
                            My_EXECUTE(myCon, Query, "test")
                        End If
                    End If
                End With

                iJrCntF += 1
                RaisePercentageAction(iJrCntF, iJrCnt)
            Next
        End If

        myData = Nothing
    End Sub

    ''' <summary>
    ''' Reads the staging table for the given clinic code, which is passed separately from the sSaup
    ''' used during the load. It applies the same jinchal, chojae and gongsang filters as the jr
    ''' query, so they act on rows from every source.
    ''' </summary>
    Public Function GetList(saup As String) As List(Of WeJinListModel)
        Dim sqlStr = $" 
SELECT * FROM {wTable} 
WHERE we_saup = '{SqlText(saup)}' "

        If Trim(sJinchal) <> "00" Then
            sqlStr += $"
AND we_jinchal = '{SqlText(sJinchal)}' "
        End If

        ' The stored chojae filter is skipped in home-therapy mode because the B and C condition
        ' below takes its place.
        If Not isHomeTherapy AndAlso Trim(sChojae) <> "0" Then
            sqlStr += $"
AND we_chojae = '{SqlText(sChojae)}' "
        End If

        If Trim(sGongsang) <> "0" Then
            sqlStr += $"
AND we_gongsang = '{SqlText(sGongsang)}' "
        End If

        If isHomeTherapy Then
            sqlStr += " 
AND we_chojae IN ( 'B', 'C' ) "
        End If

        ' The times are stored as four-digit text, so they sort in time order within a date.
        sqlStr += $"
ORDER BY we_ymd, we_jdtime, we_sntime, we_jrtime"

        ' MyQuery maps each result row onto a WeJinListModel.
        Return MyQuery(Of WeJinListModel)(sqlStr, "test")
    End Function
End Class

End Namespace
