' Builds a working table (WTABLE) of visits for one saup over an inclusive date range, then counts
' those visits by yuhyung and chojae for the spread grid. Each tmp*Add method reads one source
' table with the same saup, date, jinchal and yuhyung filters. It loads each row into a reused
' WeJinRecord and writes the record into WTABLE through the shared myCon connection. tmpJdAdd
' always inserts a new row; the sd, sn and jr passes first look for a matching row with
' tmpExistSeek and update only their own columns when one exists. All passes apply the same
' chkList/blackSeek filter and report progress on lblInfo and cBar. countDisplay fills a
' YuhyungRecord array from WTABLE and copies it into sheet 0 of sprList.
Option Explicit On

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modModels
Imports System.Windows.Forms
Imports pelnodexModComSpread.modSpread

Namespace lanraLio
Partial Public Class frmTongWeJin
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Loads jd rows into WTABLE. Every kept jd row becomes its own new WTABLE row, and no lookup
    ''' for an existing row is made.
    ''' </summary>
    Private Sub tmpJdAdd(ByVal sSaup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sJinchal As String, ByVal ListYu As List(Of String))
        Dim jdR As WeJinRecord

        Dim jd As New DataTable
        Dim SQL As String

        Dim MaxCount As Long
        Dim nowCount As Long
        Dim rd As DataRow

        jdR = New WeJinRecord

        MaxCount = 0
        nowCount = 0

        lblInfo.Text = "접수건수 계산중..."

        ' The date bounds are compared as strings, so Symd and Eymd must use the same format as
        ' jd_ymd for the range to work.
        SQL = ""
        SQL = SQL & vbLf & "SELECT jd_chart, jd_yuhyung, jd_jinchal, jd_ymd, jd_time, jd_check"
        SQL = SQL & vbLf & "FROM jd "
        SQL = SQL & vbLf & "WHERE jd_saup = '" & SqlText(sSaup) & "' "
        SQL = SQL & vbLf & "  AND jd_ymd >= '" & SqlText(Symd) & "' "
        SQL = SQL & vbLf & "  AND jd_ymd <= '" & SqlText(Eymd) & "' "
        ' Passing "00" for sJinchal turns the jinchal filter off.
        If Trim(sJinchal) <> "00" Then
            SQL = SQL & vbLf & "  AND jd_jinchal = '" & SqlText(sJinchal) & "' "
        End If
        ' An empty ListYu turns the yuhyung filter off, and SqlTextList is only called when the
        ' list has items.
        If ListYu.Count > 0 Then
            SQL = SQL & " AND jd_yuhyung IN ('" & SqlTextList(ListYu) & "') "
        End If
        ' Rows whose jd_check is 4 or 5 are never copied.
        SQL = SQL & vbLf & "  AND jd_check not in ( '4', '5' ) "

        SQL = SQL & vbLf & "ORDER BY jd_ymd ASC, jd_time ASC "

        jd = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows, nothing is written and cBar is left as it was, which also keeps MaxCount
        ' from ever being zero in the division below.
        If jd.Rows.Count > 0 Then
            MaxCount = jd.Rows.Count
            nowCount = 0

            For Each rd In jd.Rows
                ' Lets the form repaint lblInfo and cBar and handle other events while the loop
                ' runs on the UI thread.
                Application.DoEvents()

                With jdR

                    ' jdR is reused for every row, so Clear must run first, or counts and times
                    ' from the previous row would be written into this row's INSERT.
                    .Clear()

                    .Saup = Trim(sSaup)
                    ' Appending "" turns a DBNull field into an empty string, so Trim never sees
                    ' DBNull.
                    .Chart = Trim(rd("jd_chart") & "")
                    .Category = Trim(rd("jd_yuhyung") & "")
                    .Jinchal = Trim(rd("jd_jinchal") & "")
                    .Date = Trim(rd("jd_ymd") & "")
                    ' The colons are removed and only the first four characters are kept, so
                    ' "09:30:15" becomes "093015" and then "0930".
                    .jdTime = Strings.Left(Replace(Trim(rd("jd_time") & ""), ":", ""), 4)

                    Dim sCheck As String
                    sCheck = Trim(rd("jd_check") & "")
                    ' A jd_check of "1" or "2" stores FirstCount as "2"; any other value,
                    ' including empty, stores "1".
                    Select Case sCheck
                        Case "1", "2"
                            .FirstCount = "2"
                        Case Else
                            .FirstCount = "1"
                    End Select


                    ' When chkList is unchecked every row is written; when it is checked, only
                    ' charts for which blackSeek returns True are written.
                    If Not chkList.Checked OrElse blackSeek(.Chart) Then
                        SQL = ""
                        ' The VALUES list is positional and has 18 entries: NULL for the first
                        ' column, 14 record fields, then three empty strings. These three empty
                        ' strings sit where tmpJrAdd writes Licenses(0) to Licenses(2), so the
                        ' table's column order must match this list.
                        SQL = SQL & vbLf & "REPLACE INTO " & WTABLE
                        SQL = SQL & vbLf & " VALUES ( "
                        SQL = SQL & vbLf & "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                        SQL = SQL & vbLf & "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', "
                        SQL = SQL & vbLf & " '', '', '' ) "

                        My_EXECUTE(myCon, SQL, "test")
                    End If
                End With

                nowCount = nowCount + 1
                ' Progress is a rounded percentage, so for example 3 of 8 rows gives 37.5, which
                ' CLng turns into 38.
                cBar.Value = CLng((nowCount / MaxCount) * 100)
                cBar.ProgressText = CLng((nowCount / MaxCount) * 100) & "%"

            Next
        End If

        jd = Nothing

    End Sub

    ''' <summary>
    ''' Loads sd rows with sd_weibgu = '2' into WTABLE. It marks SecondCount "1" and merges into an
    ''' existing matching row instead of always inserting.
    ''' </summary>
    Private Sub tmpSdAdd(ByVal sSaup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sJinchal As String, ByVal ListYu As List(Of String))
        Dim sdR As WeJinRecord
        Dim sd As New DataTable
        Dim SQL As String

        Dim MaxCount As Long
        Dim nowCount As Long
        Dim rd As DataRow

        sdR = New WeJinRecord

        MaxCount = 0
        nowCount = 0

        lblInfo.Text = "수납대기 계산중..."

        SQL = ""
        SQL = SQL & vbLf & "SELECT sd_chart, sd_yuhyung, sd_jinchal, sd_ymd, sd_sunapchk"
        SQL = SQL & vbLf & "FROM sd "
        SQL = SQL & vbLf & "WHERE sd_saup = '" & SqlText(sSaup) & "' "
        SQL = SQL & vbLf & "  AND sd_weibgu = '2' "

        SQL = SQL & vbLf & "  AND sd_ymd >= '" & SqlText(Symd) & "' "
        SQL = SQL & vbLf & "  AND sd_ymd <= '" & SqlText(Eymd) & "' "
        If Trim(sJinchal) <> "00" Then
            SQL = SQL & vbLf & "  AND sd_jinchal = '" & SqlText(sJinchal) & "'"
        End If
        If ListYu.Count > 0 Then
            SQL = SQL & " AND sd_yuhyung IN ('" & SqlTextList(ListYu) & "') "
        End If
        SQL = SQL & vbLf & "ORDER BY sd_ymd ASC "

        sd = My_SELECT(myCon, SQL, WSREC.DBDir)

        If sd.Rows.Count > 0 Then
            MaxCount = sd.Rows.Count
            nowCount = 0

            For Each rd In sd.Rows
                Application.DoEvents()

                With sdR
                    .Clear()

                    .Saup = Trim(sSaup)
                    .Chart = Trim(rd("sd_chart") & "")
                    .Category = Trim(rd("sd_yuhyung") & "")
                    .Jinchal = Trim(rd("sd_jinchal") & "")
                    .Date = Trim(rd("sd_ymd") & "")
                    ' Only SecondCount is set here, so a new row gets Clear's defaults for every
                    ' other count and time.
                    .SecondCount = "1"

                    If Not chkList.Checked OrElse blackSeek(.Chart) Then
                        ' tmpExistSeek returns the matching row's we_auto, or 0 when there is
                        ' none. The "0" and empty-time arguments are the same ones tmpJrAdd uses.
                        .Auto = tmpExistSeek(WTABLE, .Saup, .Chart, .Category, .Jinchal, .Date, "0", "")
                        If .Auto = 0 Then

                            SQL = ""
                            SQL = SQL & vbLf & "REPLACE INTO " & WTABLE
                            SQL = SQL & vbLf & "VALUES ( "
                            SQL = SQL & vbLf & "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                            SQL = SQL & vbLf & "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', '', '', '' ) "

                            My_EXECUTE(myCon, SQL, "test")
                        Else
                            ' Only we_sd changes, so counts and times written by other passes into
                            ' the matched row are kept.
                            SQL = ""
                            SQL = SQL & vbLf & "UPDATE " & WTABLE & " SET "
                            SQL = SQL & vbLf & "      we_sd = '" & SqlText(.SecondCount) & "' "
                            SQL = SQL & vbLf & "WHERE we_auto = " & .Auto & " "

                            My_EXECUTE(myCon, SQL, "test")
                        End If
                    End If

                End With

                nowCount = nowCount + 1
                cBar.Value = CLng((nowCount / MaxCount) * 100)
                cBar.ProgressText = CLng((nowCount / MaxCount) * 100) & "%"

            Next
        End If

        sd = Nothing

    End Sub

    ''' <summary>
    ''' Loads sn rows into WTABLE from the table named by snTbl. The rows must have sn_weibgu = '2',
    ''' sn_sunapgu = '1' and sn_etc6 other than '1'. It sets ThirdCount and the time taken from
    ''' sn_time.
    ''' </summary>
    Private Sub tmpSnAdd(ByVal snTbl As String, ByVal sSaup As String, ByVal Symd As String, ByVal Eymd As String, ByVal sJinchal As String, ByVal ListYu As List(Of String))
        Dim snR As WeJinRecord
        Dim sn As New DataTable
        Dim SQL As String

        Dim MaxCount As Long
        Dim nowCount As Long
        Dim rd As DataRow

        snR = New WeJinRecord

        MaxCount = 0
        nowCount = 0

        lblInfo.Text = "수납리스트 계산중..."

        SQL = ""
        SQL = SQL & vbLf & "SELECT sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_time"
        SQL = SQL & vbLf & "FROM " & snTbl & " "
        SQL = SQL & vbLf & "WHERE sn_saup = '" & SqlText(sSaup) & "' "
        SQL = SQL & vbLf & "  AND sn_weibgu = '2' "
        SQL = SQL & vbLf & "  AND sn_ymd >= '" & SqlText(Symd) & "' "
        SQL = SQL & vbLf & "  AND sn_ymd <= '" & SqlText(Eymd) & "' "
        SQL = SQL & vbLf & "  AND sn_sunapgu = '1' "
        If Trim(sJinchal) <> "00" Then
            SQL = SQL & vbLf & "  AND sn_jinchal = '" & SqlText(sJinchal) & "' "
        End If
        If ListYu.Count > 0 Then
            SQL = SQL & " AND sn_yuhyung IN ('" & SqlTextList(ListYu) & "') "
        End If
        ' This condition is added after the optional yuhyung clause, so it always applies,
        ' whichever optional filters were added.
        SQL = SQL & vbLf & "  AND sn_etc6 <> '1' "
        SQL = SQL & vbLf & "ORDER BY sn_ymd ASC, sn_time ASC "

        sn = My_SELECT(myCon, SQL, WSREC.DBDir)

        If sn.Rows.Count > 0 Then
            MaxCount = sn.Rows.Count
            nowCount = 0

            For Each rd In sn.Rows
                Application.DoEvents()

                With snR
                    .Clear()

                    .Saup = Trim(sSaup)
                    .Chart = Trim(rd("sn_chart") & "")
                    .Category = Trim(rd("sn_yuhyung") & "")
                    .Jinchal = Trim(rd("sn_jinchal") & "")
                    .Date = Trim(rd("sn_ymd") & "")
                    ' Same normalisation as jd_time: colons are removed and four characters are
                    ' kept, for example "14:05" becomes "1405".
                    .snTime = Strings.Left(Replace(Trim(rd("sn_time") & ""), ":", ""), 4)
                    .ThirdCount = "1"

                    If Not chkList.Checked OrElse blackSeek(.Chart) Then
                        ' Unlike the sd and jr passes, the lookup is given "3" and the row's
                        ' snTime rather than "0" and an empty string.
                        .Auto = tmpExistSeek(WTABLE, .Saup, .Chart, .Category, .Jinchal, .Date, "3", .snTime)
                        If .Auto = 0 Then

                            SQL = ""
                            SQL = SQL & vbLf & "REPLACE INTO " & WTABLE
                            SQL = SQL & vbLf & "VALUES ( "
                            SQL = SQL & vbLf & "        NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "'"
                            SQL = SQL & vbLf & "     , '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', '', '', '' ) "
                            My_EXECUTE(myCon, SQL, "test")
                        Else
                            ' Updates only we_sn and we_sntime on the matched row.
                            SQL = ""
                            SQL = SQL & vbLf & "UPDATE " & WTABLE & " SET "
                            SQL = SQL & vbLf & "      we_sn = '" & SqlText(.ThirdCount) & "'"
                            SQL = SQL & vbLf & "    , we_sntime = '" & SqlText(.snTime) & "' "
                            SQL = SQL & vbLf & "WHERE we_auto = " & .Auto & " "

                            My_EXECUTE(myCon, SQL, "test")
                        End If
                    End If

                End With

                nowCount = nowCount + 1
                cBar.Value = CLng((nowCount / MaxCount) * 100)
                cBar.ProgressText = CLng((nowCount / MaxCount) * 100) & "%"

            Next
        End If

        sn = Nothing

    End Sub

    ''' <summary>
    ''' Loads jr rows from the table named by jrTbl into WTABLE. It adds the chojae, gongsang and
    ''' licence fields and merges into a matching row the same way the sd pass does. If the table
    ''' does not exist, the method returns without doing anything.
    ''' </summary>
    Private Sub tmpJrAdd(ByVal jrTbl As String,
                         ByVal sSaup As String,
                         ByVal Symd As String,
                         ByVal Eymd As String,
                         ByVal sJinchal As String,
                         ByVal sGongsang As String,
                         ByVal sChojae As String,
                         ByVal isHomeTherapy As Boolean,
                         ByVal ListYu As List(Of String))
        Dim jrR As WeJinRecord
        Dim jr As New DataTable
        Dim SQL As String

        Dim MaxCount As Long
        Dim nowCount As Long
        Dim rd As DataRow

        Dim strKinb As String
        Dim Datas() As String

        Dim myDir As String = ""
        Dim nTable As String = ""

        jrR = New WeJinRecord

        MaxCount = 0
        nowCount = 0

        ' sSaup must convert with CInt, because it is used as an index into WKSREC. The kSetup11
        ' flag chooses which directory base, MisDir or JinryoDir, is joined with sSaup for both
        ' queries.
        If WKSREC(CInt(sSaup)).kSetup11 = "Y" Then
            nTable = "hjinryo"
            myDir = WSREC.MisDir & sSaup
        Else
            nTable = "jinryo"
            myDir = WSREC.JinryoDir & sSaup
        End If
        ' Checks that jrTbl exists in myDir before querying it. When the table is missing the
        ' method returns early, so lblInfo and cBar are not changed.
        SQL = " show tables like '" & SqlText(jrTbl) & "' "
        jr = My_SELECT(myCon, SQL, myDir)

        If jr.Rows.Count = 0 Then
            jr = Nothing
            Exit Sub
        End If

        lblInfo.Text = "진료건수 계산중..."

        SQL = "SELECT jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_time, jr_chojae, jr_gongsang, jr_etc19 "
        SQL = SQL & vbLf & "FROM " & jrTbl & " "
        SQL = SQL & vbLf & "WHERE jr_saup = '" & SqlText(sSaup) & "' "
        SQL = SQL & vbLf & "  AND jr_weibgu = '2'"
        SQL = SQL & vbLf & "  AND jr_ymd >= '" & SqlText(Symd) & "' "
        SQL = SQL & vbLf & "  AND jr_ymd <= '" & SqlText(Eymd) & "' "
        SQL = SQL & vbLf & "  AND jr_dc <> '1' "

        If ListYu.Count > 0 Then
            SQL = SQL & " AND jr_yuhyung IN ('" & SqlTextList(ListYu) & "') "
        End If

        If Trim(sJinchal) <> "00" Then
            SQL = SQL & vbLf & "  AND jr_jinchal = '" & SqlText(sJinchal) & "'"
        End If

        ' When isHomeTherapy is True, only chojae values 'B' and 'C' are kept and sChojae is
        ' ignored. Otherwise "0" turns the chojae filter off.
        If isHomeTherapy Then
            SQL = SQL & vbLf & "  AND jr_chojae IN ( 'B', 'C' ) "
        Else
            If Trim(sChojae) <> "0" Then
                SQL = SQL & vbLf & "  AND jr_chojae = '" & SqlText(sChojae) & "'"
            End If
        End If

        ' Passing "0" for sGongsang turns the gongsang filter off.
        If Trim(sGongsang) <> "0" Then
            SQL = SQL & vbLf & "  AND jr_gongsang = '" & SqlText(sGongsang) & "'"
        End If

        SQL = SQL & vbLf & "ORDER BY jr_ymd ASC, jr_time ASC "

        jr = My_SELECT(myCon, SQL, myDir)

        If jr.Rows.Count > 0 Then
            MaxCount = jr.Rows.Count
            nowCount = 0

            For Each rd In jr.Rows
                Application.DoEvents()

                ' jr_etc19 is read once per row and supplies the licence values below.
                strKinb = Trim(rd("jr_etc19") & "")

                With jrR

                    .Clear()

                    .Saup = Trim(sSaup)
                    .Chart = Trim(rd("jr_chart") & "")
                    .Category = Trim(rd("jr_yuhyung") & "")
                    .Jinchal = Trim(rd("jr_jinchal") & "")
                    .Date = Trim(rd("jr_ymd") & "")
                    .FourthCount = "1"
                    .jrTime = Trim(rd("jr_time") & "")
                    .Chojae = Trim(rd("jr_chojae") & "")
                    .Gongsang = Trim(rd("jr_gongsang") & "")

                    ' Only the first tab-separated field is used, with its first character dropped
                    ' before splitting on "/". For example "X12/34" becomes "12/34" and then
                    ' {"12","34"}.
                    Datas = Split(strKinb, vbTab)

                    .Licenses = Split(Mid(Datas(0), 2), "/")
                    ' Growing the array to indexes 0 to 3 makes sure Licenses(0) to Licenses(2)
                    ' exist even when fewer parts were found. Slots added this way are Nothing,
                    ' and SqlText turns Nothing into an empty string.
                    ReDim Preserve .Licenses(3)

                    If Not chkList.Checked OrElse blackSeek(.Chart) Then
                        .Auto = tmpExistSeek(WTABLE, .Saup, .Chart, .Category, .Jinchal, .Date, "0", "")
                        If .Auto = 0 Then

                            SQL = ""
                            SQL = SQL & vbLf & "REPLACE INTO " & WTABLE
                            SQL = SQL & vbLf & "VALUES ( "
                            SQL = SQL & vbLf & " NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Category) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Date) & "', '" & SqlText(.FirstCount) & "', '" & SqlText(.SecondCount) & "', "
                            SQL = SQL & vbLf & " '" & SqlText(.ThirdCount) & "', '" & SqlText(.FourthCount) & "', '" & SqlText(.jdTime) & "', '" & SqlText(.snTime) & "', '" & SqlText(.jrTime) & "', '" & SqlText(.Chojae) & "', '" & SqlText(.Gongsang) & "', "
                            SQL = SQL & vbLf & " '" & SqlText(.Licenses(0)) & "', '" & SqlText(.Licenses(1)) & "', '" & SqlText(.Licenses(2)) & "' ) "
                            My_EXECUTE(myCon, SQL, "test")
                        Else
                            ' The update overwrites the licence, we_jr, time, chojae and gongsang
                            ' columns, and leaves the counts set by the jd, sd and sn passes
                            ' unchanged.
                            SQL = ""
                            SQL = SQL & vbLf & "UPDATE " & WTABLE & " SET "
                            SQL = SQL & vbLf & " we_license1= '" & SqlText(.Licenses(0)) & "', "
                            SQL = SQL & vbLf & " we_license2 = '" & SqlText(.Licenses(1)) & "', "
                            SQL = SQL & vbLf & " we_license3 = '" & SqlText(.Licenses(2)) & "', "
                            SQL = SQL & vbLf & " we_jr = '" & SqlText(.FourthCount) & "', "
                            SQL = SQL & vbLf & " we_jrtime = '" & SqlText(.jrTime) & "', "
                            SQL = SQL & vbLf & " we_chojae = '" & SqlText(.Chojae) & "', "
                            SQL = SQL & vbLf & " we_gongsang = '" & SqlText(.Gongsang) & "' "
                            SQL = SQL & vbLf & " WHERE we_auto = " & .Auto & " "

                            My_EXECUTE(myCon, SQL, "test")
                        End If
                    End If

                End With

                nowCount = nowCount + 1
                cBar.Value = CLng((nowCount / MaxCount) * 100)
                cBar.ProgressText = CLng((nowCount / MaxCount) * 100) & "%"
            Next
        End If

        jr = Nothing
        Exit Sub

    End Sub


    ''' <summary>
    ''' Builds a fresh YuhyungRecord array, fills it through yuhyungCountAdd, and writes entries 1
    ''' to 7 to rows 0 to 6 of sheet 0. Entry 7 holds the totals that are added alongside each
    ''' entry.
    ''' </summary>
    Private Sub countDisplay(ByVal sSaup As String, ByVal sJinchal As String, ByVal sJinchalName As String, ByVal sGongsang As String, ByVal sChojae As String)
        Dim ycR() As YuhyungRecord = Nothing

        Dim yL As Long
        Dim cL As Long

        Dim rL As Long
        Dim cCL As Long

        rL = 0
        cCL = 0

        ' ycR starts as Nothing, so InitArray must create it before yuhyungCountAdd indexes into
        ' it.
        YuhyungRecord.InitArray(ycR)

        yuhyungCountAdd(ycR, sSaup, sJinchal, sJinchalName, sGongsang, sChojae)

        ' 화면에 뿌리기
        With sprList
            .ActiveSheetIndex = 0
            Dim sheet As SheetView = .Sheets(0)

            ' Entry 0 of ycR is never shown; entry yL goes to row yL - 1.
            For yL = 1 To 7
                ' The "#,###" format shows 1234 as "1,234" and leaves zero counts as empty cells
                ' rather than "0".
                With sheet
                    ' 접수,진료,수납,진료확정,수납대기
                    .Cells(rL, 0).Value = Format(ycR(yL).jjCount, "#,###")
                    .Cells(rL, 1).Value = Format(ycR(yL).jdCount, "#,###")
                    .Cells(rL, 2).Value = Format(ycR(yL).jnCount, "#,###")
                    .Cells(rL, 3).Value = Format(ycR(yL).snCount, "#,###")
                    .Cells(rL, 4).Value = Format(ycR(yL).sdCount, "#,###")

                    ' 초진 --- 선천성이상아
                    For cL = 1 To 16
                        ' chojaeCount(1) to chojaeCount(16) go to columns 5 to 20, just after the
                        ' five fixed count columns 0 to 4.
                        cCL = cL + 4
                        .Cells(rL, cCL).Value = Format(ycR(yL).chojaeCount(cL), "#,###")
                    Next

                End With

                rL = rL + 1

            Next

        End With


    End Sub

    ''' <summary>
    ''' Runs the four aggregation passes in order, then raises jnCount wherever the chojae total is
    ''' larger than jjCount. The adjustment has to run last, because it reads the values the passes
    ''' have added up.
    ''' </summary>
    Private Sub yuhyungCountAdd(ByRef ycR() As YuhyungRecord, ByVal sSaup As String, ByVal sJinchal As String, ByVal sJinchalName As String, ByVal sGongsang As String, ByVal sChojae As String)
        Dim yL As Integer
        Dim tCnt As Long

        ' 진료확정
        yuhyungFromJr(ycR, sSaup, sJinchal, sJinchalName, sGongsang, sChojae)

        ' 접수
        yuhyungFromJd(ycR, sSaup, sJinchal, sJinchalName, sGongsang, sChojae)

        ' 수납대기
        yuhyungFromSd(ycR, sSaup, sJinchal, sJinchalName, sGongsang, sChojae)

        ' 수납리스트
        yuhyungFromSn(ycR, sSaup, sJinchal, sJinchalName, sGongsang, sChojae)

        ' 진료건수가 많다고 나와야 정상적으로 보인다.
        For yL = 1 To 6
            ' chojaeCount(16) is the per-entry total kept by yuhyungFromJr. For example, a total
            ' of 12 with a jjCount of 10 adds 2 to this entry's jnCount and 2 to the jnCount of
            ' entry 7. A total that is equal or smaller changes nothing.
            tCnt = ycR(yL).chojaeCount(16) - ycR(yL).jjCount
            If tCnt > 0 Then
                ycR(yL).jnCount = ycR(yL).jnCount + tCnt
                ycR(7).jnCount = ycR(7).jnCount + tCnt
            End If
        Next

    End Sub


    ''' <summary>
    ''' Counts WTABLE rows whose we_jr is not '0', grouped by yuhyung and chojae. Each group count
    ''' is added to its own cell, to the entry's total at chojaeCount(16), and to the same two cells
    ''' of entry 7.
    ''' </summary>
    Private Sub yuhyungFromJr(ByRef ycR() As YuhyungRecord, ByVal sSaup As String, ByVal sJinchal As String, ByVal sJinchalName As String, ByVal sGongsang As String, ByVal sChojae As String)
        Dim SQL As String
        Dim jr As New DataTable
        Dim rJr As DataRow
        Dim sYuhyung As String
        Dim sChojaeA As String
        Dim tCnt As Long

        Dim hID As Integer
        Dim cID As Integer

        SQL = ""
        SQL = SQL & vbLf & "SELECT we_yuhyung, we_chojae, COUNT(*) AS cnt"
        SQL = SQL & vbLf & "FROM " & WTABLE & " "
        ' No date filter is applied here; the query relies on WTABLE holding only the rows the
        ' tmp*Add passes wrote. "00" and "0" turn off the jinchal, chojae and gongsang filters, as
        ' they do in those passes.
        SQL = SQL & vbLf & "WHERE we_jr <> '0' "
        SQL = SQL & vbLf & "  AND we_saup = '" & SqlText(sSaup) & "' "
        If Trim(sJinchal) <> "00" Then
            SQL = SQL & vbLf & "  AND we_jinchal = '" & SqlText(sJinchal) & "'"
        End If
        If Trim(sChojae) <> "0" Then
            SQL = SQL & vbLf & "  AND we_chojae = '" & SqlText(sChojae) & "'"
        End If
        If Trim(sGongsang) <> "0" Then
            SQL = SQL & vbLf & "  AND we_gongsang = '" & SqlText(sGongsang) & "'"
        End If
        SQL = SQL & vbLf & "GROUP BY we_yuhyung, we_chojae "
        SQL = SQL & vbLf & "ORDER BY we_yuhyung ASC, we_chojae ASC "

        ' "test" is the same location string that the tmp*Add writes pass to My_EXECUTE, so this
        ' query reads the table those writes filled.
        jr = My_SELECT(myCon, SQL, "test")

        If jr.Rows.Count > 0 Then
            For Each rJr In jr.Rows
                Application.DoEvents()
                sYuhyung = Trim(rJr("we_yuhyung") & "")
                sChojaeA = Trim(rJr("we_chojae") & "")
                ' COUNT(*) is never DBNull, so CLng can convert it directly.
                tCnt = CLng(rJr("cnt"))

                ' YuhyungIndexSeek gives the ycR entry and ChojaeIndexSeek gives the chojaeCount
                ' slot. The code uses whatever indexes they return without checking them.
                hID = YuhyungIndexSeek(sYuhyung)
                cID = ChojaeIndexSeek(sChojaeA)

                ' For example, a group with cnt 5 adds 5 to its chojae slot and another 5 to slot
                ' 16 of the same entry.
                ycR(hID).chojaeCount(cID) = ycR(hID).chojaeCount(cID) + tCnt
                ycR(hID).chojaeCount(16) = ycR(hID).chojaeCount(16) + tCnt

                ' Entry 7 collects the same additions, so it ends up holding the sums over all the
                ' other entries.
                ycR(7).chojaeCount(cID) = ycR(7).chojaeCount(cID) + tCnt
                ycR(7).chojaeCount(16) = ycR(7).chojaeCount(16) + tCnt

            Next
        End If

        jr = Nothing

    End Sub

    ''' <summary>
    ''' Turns Nothing into "" and otherwise escapes the value with MySqlHelper.EscapeString, so the
    ''' result can be placed inside a single-quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Escapes each item and joins the items with "', '", so the caller's surrounding quotes
    ''' complete the list. For example {"A","B"} becomes "A', 'B", which gives IN ('A', 'B').
    ''' </summary>
    Private Shared Function SqlTextList(ByVal values As List(Of String)) As String
        ' An empty list gives a zero-length array, and Join returns "". The callers avoid this
        ' case by checking Count first.
        Dim items(values.Count - 1) As String
        For i As Integer = 0 To values.Count - 1
            items(i) = SqlText(values(i))
        Next
        Return Join(items, "', '")
    End Function


End Class
End Namespace
