' Builds the per-room visit statistics and the visit list for this form, and prints them. Three
' helpers group WTABLE rows by type and add the counts into a YuhyungRecord array, where every
' count also goes into slot 7. ListDisplay writes one sheet row per visit from
' WeJinTempDataBuilder, joined with patient details, then a totals row. For home therapy it adds a
' table of counts per license number, built by licenseCheck and licenseCount. printAll steps
' through every 진료실 item in com_Jinchal, running mSearch and TWshow for each one.
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModCommon.PrintData

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports cspModComSpread.modComSpread

Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Namespace lanraLio
Partial Public Class frmTongWeJin
    Inherits DevComponents.DotNetBar.OfficeForm

    ' 진료실 또는 수진자 기준으로 유형별 건수 계산 (2022-03-08)
    Private Sub yuhyungFromJd(ByRef ycR() As YuhyungRecord, _
                              ByVal sSaup As String, _
                              ByVal sJinchal As String, _
                              ByVal sJinchalName As String, _
                              ByVal sGongsang As String, _
                              ByVal sChojae As String)
        Dim dataTable As New DataTable
        Dim sSql As String = ""

        ' Counts rows grouped by type and we_jd, skipping rows whose we_jd is '0'. "00" for
        ' sJinchal and "0" for sChojae or sGongsang mean that filter is not applied. Each value is
        ' escaped with MySqlHelper.EscapeString before it is quoted into the SQL.
        sSql &= vbLf & "SELECT we_yuhyung, we_jd, COUNT(*) AS cnt"
        sSql &= vbLf & "FROM " & WTABLE & " "
        sSql &= vbLf & "WHERE we_jd <> '0' "
        sSql &= vbLf & "  AND we_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
        If Trim(sJinchal) <> "00" Then
            sSql &= vbLf & "  AND we_jinchal = '" & MySqlHelper.EscapeString(sJinchal) & "'"
        End If
        If Trim(sChojae) <> "0" Then
            sSql &= vbLf & "  AND we_chojae = '" & MySqlHelper.EscapeString(sChojae) & "'"
        End If
        If Trim(sGongsang) <> "0" Then
            sSql &= vbLf & "  AND we_gongsang = '" & MySqlHelper.EscapeString(sGongsang) & "'"
        End If
        sSql &= vbLf & "GROUP BY we_yuhyung, we_jd "
        sSql &= vbLf & "ORDER BY we_yuhyung ASC, we_jd ASC "
        dataTable = My_SELECT(myCon, sSql, "test")
        ' With no matching rows, ycR is left exactly as it came in.
        If dataTable.Rows.Count < 1 Then
            dataTable = Nothing
            Exit Sub
        End If

        Dim yCd As String
        Dim yJd As String
        Dim yCnt As Long
        Dim k As Integer

        ' Counts are added with +=, so the caller must zero ycR first, or totals pile up across
        ' calls. Slot k gets the type's own count and slot 7 gets every count. Example: a type
        ' with 5 rows where we_jd is "1" and 3 where it is "2" adds 8 to jjCount and 5 to jdCount,
        ' in both slot k and slot 7.
        For Each dRow As DataRow In dataTable.Rows
            Application.DoEvents()
            yCd = Trim(dRow("we_yuhyung") & "")
            yJd = Trim(dRow("we_jd") & "")
            yCnt = CLng(dRow("cnt"))
            k = YuhyungIndexSeek(yCd)
            ycR(k).jjCount += yCnt
            ycR(7).jjCount += yCnt
            Select Case Trim(yJd)
                Case "1"
                    ycR(k).jdCount += yCnt
                    ycR(7).jdCount += yCnt
            End Select
        Next

        dataTable = Nothing
    End Sub

    ' 특진 건수 구하기 (2022-03-08)
    Private Sub yuhyungFromSd(ByRef ycR() As YuhyungRecord, _
                              ByVal sSaup As String, _
                              ByVal sJinchal As String, _
                              ByVal sJinchalName As String, _
                              ByVal sGongsang As String, _
                              ByVal sChojae As String)
        Dim dataTable As New DataTable
        Dim sSql As String = ""

        ' Uses the same filters as yuhyungFromJd, but counts rows where we_sd is not '0', grouped
        ' by type only.
        sSql &= vbLf & "SELECT we_yuhyung, COUNT(*) AS cnt"
        sSql &= vbLf & "FROM " & WTABLE & " "
        sSql &= vbLf & "WHERE we_sd <> '0' "
        sSql &= vbLf & "AND we_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
        If Trim(sJinchal) <> "00" Then
            sSql &= vbLf & "  AND we_jinchal = '" & MySqlHelper.EscapeString(sJinchal) & "'"
        End If
        If Trim(sChojae) <> "0" Then
            sSql &= vbLf & "  AND we_chojae = '" & MySqlHelper.EscapeString(sChojae) & "'"
        End If
        If Trim(sGongsang) <> "0" Then
            sSql &= vbLf & "  AND we_gongsang = '" & MySqlHelper.EscapeString(sGongsang) & "'"
        End If
        sSql &= vbLf & "GROUP BY we_yuhyung "
        sSql &= vbLf & "ORDER BY we_yuhyung ASC "
        dataTable = My_SELECT(myCon, sSql, "test")
        If dataTable.Rows.Count < 1 Then
            dataTable = Nothing
            Exit Sub
        End If

        Dim yCd As String
        Dim yCnt As Long
        Dim k As Integer
        For Each dRow As DataRow In dataTable.Rows
            Application.DoEvents()
            yCd = Trim(dRow("we_yuhyung") & "")
            yCnt = CLng(dRow("cnt"))
            k = YuhyungIndexSeek(yCd)
            ' Each group's count goes into its type slot and also into slot 7, the running total.
            ycR(k).sdCount += yCnt
            ycR(7).sdCount += yCnt
        Next

        dataTable = Nothing
    End Sub

    ' 산정특례 건수 구하기 (2022-03-08)
    Private Sub yuhyungFromSn(ByRef ycR() As YuhyungRecord, _
                              ByVal sSaup As String, _
                              ByVal sJinchal As String, _
                              ByVal sJinchalName As String, _
                              ByVal sGongsang As String, _
                              ByVal sChojae As String)
        Dim dataTable As New DataTable
        Dim sSql As String = ""

        ' Uses the same filters again, this time counting rows where we_sn is not '0', per type.
        sSql &= vbLf & "SELECT we_yuhyung, COUNT(*) AS cnt"
        sSql &= vbLf & "FROM " & WTABLE & " "
        sSql &= vbLf & "WHERE we_sn <> '0' "
        sSql &= vbLf & "  AND we_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
        If Trim(sJinchal) <> "00" Then
            sSql &= vbLf & "  AND we_jinchal = '" & MySqlHelper.EscapeString(sJinchal) & "'"
        End If
        If Trim(sChojae) <> "0" Then
            sSql &= vbLf & "  AND we_chojae = '" & MySqlHelper.EscapeString(sChojae) & "'"
        End If
        If Trim(sGongsang) <> "0" Then
            sSql &= vbLf & "  AND we_gongsang = '" & MySqlHelper.EscapeString(sGongsang) & "'"
        End If
        sSql &= vbLf & "GROUP BY we_yuhyung "
        sSql &= vbLf & "ORDER BY we_yuhyung ASC "
        dataTable = My_SELECT(myCon, sSql, "test")
        If dataTable.Rows.Count < 1 Then
            dataTable = Nothing
            Exit Sub
        End If

        Dim yCd As String
        Dim yCnt As Long
        Dim k As Integer
        For Each dRow As DataRow In dataTable.Rows
            Application.DoEvents()
            yCd = Trim(dRow("we_yuhyung") & "")
            yCnt = CLng(dRow("cnt"))
            k = YuhyungIndexSeek(yCd)
            ' Adds to slot k and to total slot 7 in the same way as the two methods above.
            ycR(k).snCount += yCnt
            ycR(7).snCount += yCnt
        Next

        dataTable = Nothing
    End Sub

    ''' <summary>
    ''' Tallies one license number into nlR, skipping index 0 so real entries start at 1. Matching
    ''' trims both sides, but a new entry stores License untrimmed. Example: from UBound 0, "A" is
    ''' appended as nlR(1) with Count 1, and a second "A" raises that Count to 2.
    ''' </summary>
    Private Function licenseCount(ByVal nlR() As NurseLicenseRecord, _
                                  ByVal License As String) As NurseLicenseRecord()
        Dim nUBound As Integer
        Dim mfind As Boolean

        nUBound = UBound(nlR)
        mfind = False
        For i As Integer = 1 To nUBound
            If Trim(nlR(i).License) = Trim(License) Then
                nlR(i).Count += 1
                mfind = True
                Exit For
            End If
        Next
        If mfind = False Then
            nUBound += 1
            ' ReDim Preserve allocates a new array, so the caller must keep the returned array and
            ' not rely on its own reference.
            ReDim Preserve nlR(nUBound)
            With nlR(nUBound)
                .License = License
                .Count = 1
            End With
        End If

        Return nlR
    End Function

    ''' <summary>
    ''' Counts each non-blank license slot of one visit separately. A visit that has the same number
    ''' in two slots therefore counts twice for it.
    ''' </summary>
    Private Function licenseCheck(ByVal wjR As WeJinListModel, _
                                  ByVal nlR() As NurseLicenseRecord) As NurseLicenseRecord()
        ' 1번 면허번호 건수
        If Trim(wjR.License1) <> "" Then
            nlR = licenseCount(nlR, wjR.License1)
        End If
        ' 2번 면허번호 건수
        If Trim(wjR.License2) <> "" Then
            nlR = licenseCount(nlR, wjR.License2)
        End If
        ' 3번 면허번호 건수
        If Trim(wjR.License3) <> "" Then
            nlR = licenseCount(nlR, wjR.License3)
        End If

        Return nlR
    End Function

    Private Sub ListDisplay(ByVal tmpDataBuilder As WeJinTempDataBuilder,
                            ByVal sSaup As String,
                            ByVal sJinchal As String,
                            ByVal sJinchalName As String,
                            ByVal sGongsang As String,
                            ByVal sChojae As String,
                            Optional ByVal isHomeTherapy As Boolean = False,
                            Optional ByVal sBohun As String = "")
        Dim lineCount As Integer
        Dim irecCount As Long = 0
        Dim frecCount As Long = 0
        Dim jdCount As Long = 0
        Dim snCount As Long = 0
        Dim jrCount As Long = 0
        Dim sSuname As String = ""
        Dim sAddress As String = ""
        Dim sSung As String = ""
        Dim sIlsu As String = ""
        Dim sAmtWon As String = ""
        Dim sPhone As String = ""
        Dim sHphone As String = ""
        Dim bunho As String = ""
        Dim isBohun As String = ""
        Dim nlR() As NurseLicenseRecord = Nothing

        ' Leaves index 0 as an unused slot, so that licenseCount and the loop at the end work on
        ' indexes 1 through UBound.
        ReDim Preserve nlR(0)

        '리스트 클리어
        sprList.Sheets(1).RowCount = 0

        Dim dRows As System.Collections.Generic.List(Of WeJinListModel)
        dRows = tmpDataBuilder.GetList(sSaup)
        If dRows.Count < 1 Then
            sprList.Sheets(1).RowCount = sprList.Sheets(1).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            Exit Sub
        End If
        Dim findInfo As New cspModCommon.DoctorData.Find(cspModCommon.DoctorFindType.JinchalCodeAndName)
        With sprList.Sheets("리스트")
            irecCount = 0
            ' Reserves one row per visit plus one for the totals. The progress divisor is also one
            ' larger than the visit count, so 3 visits end the loop at 75%.
            frecCount = dRows.Count + 1
            .RowCount = frecCount
            For Each kRow As WeJinListModel In dRows
                Application.DoEvents()
                Dim companyNo As String = ""
                Dim companyName As String = ""
                ' Patient details for the visit come back through these variables, which are
                ' reused on every pass.
                injukReadFromYuhyung(kRow.Ymd, kRow.Chart, kRow.Yuhyung, bunho, sSuname, sSung, sIlsu, sAmtWon, sAddress, sPhone, sHphone, companyNo, companyName, isBohun)
                '보훈내역 선택조회가 있는 경우
                If sBohun <> "" AndAlso sBohun <> isBohun Then GoTo nextItem
                '면허번호별 체크
                nlR = licenseCheck(kRow, nlR)
                ' The totals count visits whose value is above zero, not the sum of the values.
                If Val(kRow.Jd) > 0 Then jdCount += 1
                If Val(kRow.Sn) > 0 Then snCount += 1
                If Val(kRow.Jr) > 0 Then jrCount += 1
                .Cells(irecCount, .Columns("진료일자").Index).Value = Dtrim(kRow.Ymd)
                .Cells(irecCount, .Columns("차트번호").Index).Value = Trim(kRow.Chart)
                .Cells(irecCount, .Columns("유형").Index).Value = yuhyungNameSeek(kRow.Yuhyung)
                .Cells(irecCount, .Columns("수진자명").Index).Value = Trim(sSuname)
                ' Shows only the first 7 characters of bunho, masking the rest. Example:
                ' "9001011…" becomes "900101-1******".
                .Cells(irecCount, .Columns("주민번호").Index).Value = Format(myVal(Strings.Left(bunho, 7)), "000000-0") & "******"
                .Cells(irecCount, .Columns("성").Index).Value = Trim(sSung)
                ' Under 8 years, months from sAmtWon are appended. Example: "3" and "5" become "3세
                ' 5개월".
                If Val(sIlsu) < 8 Then
                    .Cells(irecCount, .Columns("나이").Index).Value = Val(sIlsu) & "세 " & Val(sAmtWon) & "개월"
                Else
                    .Cells(irecCount, .Columns("나이").Index).Value = Val(sIlsu) & "세"
                End If
                ' Shows the room code followed by the myung value of the doctor model returned for
                ' that code and visit date.
                .Cells(irecCount, .Columns("진료실").Index).Value = String.Format("{0} {1}", kRow.Jinchal, findInfo.GetDoctorModel(kRow.Jinchal, kRow.Ymd).myung)
                .Cells(irecCount, .Columns("초재진").Index).Value = chojaeNameSeek(kRow.Chojae, kRow.Ymd)
                .Cells(irecCount, .Columns("접수시간").Index).Value = Ttrim(kRow.Jdtime)
                .Cells(irecCount, .Columns("수납시간").Index).Value = Ttrim(kRow.Sntime)
                .Cells(irecCount, .Columns("진료시간").Index).Value = Ttrim(kRow.Jrtime)
                .Cells(irecCount, .Columns("공상").Index).Value = gongsangNameSeek(kRow.Gongsang)
                .Cells(irecCount, .Columns("보훈").Index).Value = GetBohunStr(isBohun)
                .Cells(irecCount, .Columns("전화번호").Index).Value = Trim(sPhone)
                .Cells(irecCount, .Columns("휴대폰번호").Index).Value = Trim(sHphone)
                .Cells(irecCount, .Columns("주소").Index).Value = Trim(sAddress)
                .Cells(irecCount, .Columns("사업장기호").Index).Value = companyNo
                .Cells(irecCount, .Columns("사업장명칭").Index).Value = companyName
                .Cells(irecCount, .Columns("면허번호1").Index).Value = kRow.License1
                .Cells(irecCount, .Columns("면허번호2").Index).Value = kRow.License2
                .Cells(irecCount, .Columns("면허번호3").Index).Value = kRow.License3
                irecCount += 1
                cBar.Value = CLng(irecCount / frecCount * 100)
                cBar.ProgressText = CLng(irecCount / frecCount * 100) & "%"
nextItem:
            Next

            ' The spans go on the row where irecCount writes the totals.
            .AddSpanCell(irecCount, 0, 1, 8)
            .AddSpanCell(irecCount, 12, 1, 4)
            Dim Fn As Font = New Font("굴림", 9, FontStyle.Bold)
            For j As Integer = .Columns("초재진").Index To .Columns("진료시간").Index
                .Cells(irecCount, j).Font = Fn
            Next
            .Cells(irecCount, .Columns("초재진").Index).Value = "<<합계>>"
            .Cells(irecCount, .Columns("접수시간").Index).Value = jdCount
            .Cells(irecCount, .Columns("수납시간").Index).Value = snCount
            .Cells(irecCount, .Columns("진료시간").Index).Value = jrCount

            ' Shades every column of the totals row.
            .Cells(irecCount, 0, irecCount, .ColumnCount - 1).BackColor = Color.FromArgb(221, 235, 211)
            '가정 진료인 경우 면허번호별 건수 표시
            If isHomeTherapy _
            AndAlso UBound(nlR) > 0 Then
                ' Adds the license count table after all reserved rows, leaving two blank rows
                ' before its header. Example: RowCount 11 with UBound 2 becomes 16, the header
                ' goes on row 13 and the licenses on rows 14–15.
                lineCount = .RowCount
                .RowCount = lineCount + UBound(nlR) + 3
                lineCount += 2
                .AddSpanCell(lineCount, .Columns("진료실").Index, 1, 2)
                .Cells(lineCount, .Columns("진료실").Index).Value = "면허번호별 건수"
                .Cells(lineCount, .Columns("진료실").Index).BackColor = Color.SkyBlue
                .Cells(lineCount, .Columns("접수시간").Index).Value = "면허번호"
                .Cells(lineCount, .Columns("접수시간").Index).BackColor = Color.SkyBlue
                .Cells(lineCount, .Columns("수납시간").Index).Value = "건수"
                .Cells(lineCount, .Columns("수납시간").Index).BackColor = Color.SkyBlue
                For i As Integer = 1 To UBound(nlR)
                    lineCount += 1
                    .Cells(lineCount, .Columns("접수시간").Index).Value = nlR(i).License
                    .Cells(lineCount, .Columns("수납시간").Index).Value = nlR(i).Count
                Next

            End If
        End With
        ' findInfo is disposed only after the loop, because every row looks up a doctor through
        ' it.
        findInfo.Dispose()

        ' If every visit was filtered out, the sheet is emptied entirely, totals row included.
        ' Otherwise it is cut back to the last row that holds data, which drops the unused
        ' reserved rows.
        If irecCount = 0 Then
            sprList.Sheets(1).RowCount = 0
        Else
            sprList.Sheets(1).RowCount = sprList.Sheets(1).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End If
    End Sub

    ''' <summary>
    ''' Maps a Bohun code to its display label. Matching is case-insensitive, so "s" gets the "S"
    ''' label. Blank and "0" share a label, and unknown codes are returned unchanged.
    ''' </summary>
    Private Function GetBohunStr(ByVal gubun As String) As String
        Dim sTemp As String = ""

        Select Case UCase(gubun)
            Case "", "0"
                sTemp = "0 해당없음"
            Case "1"
                sTemp = "1 (60%)감면대상자"
            Case "9"
                sTemp = "9 (90%)참전유공자"
            Case "S"
                sTemp = "S 상이자-7급"
            Case Else
                sTemp = gubun
        End Select

        GetBohunStr = sTemp
    End Function

    ''' <summary>
    ''' Fills the Bohun filter with the codes GetBohunStr names; the filter reads the first character.
    ''' </summary>
    Private Sub BohunComboSet(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        ' Each label starts with its code, so the combo items keep this order and the code can be
        ' read back from the item text.
        For Each gubun As String In {"0", "1", "9", "S"}
            cmb.Items.Add(GetBohunStr(gubun))
        Next
    End Sub


    ''' <summary>
    ''' Copies one WTABLE row into a WeJinRecord after clearing it. The &amp; "" turns a null column
    ''' into an empty string, but we_auto goes through CDbl and needs a value.
    ''' </summary>
    Private Function wejinReadFromRs(ByVal dR As DataRow) As WeJinRecord
        Dim wR As WeJinRecord

        wR = New WeJinRecord
        With wR
            .Clear()
            .Auto = CDbl(dR("we_auto"))
            .Saup = Trim(dR("we_saup") & "")
            .Chart = Trim(dR("we_chart") & "")
            .Category = Trim(dR("we_yuhyung") & "")
            .Jinchal = Trim(dR("we_jinchal") & "")
            .Date = Trim(dR("we_ymd") & "")
            .FirstCount = Trim(dR("we_jd") & "")
            .SecondCount = Trim(dR("we_sd") & "")
            .ThirdCount = Trim(dR("we_sn") & "")
            .FourthCount = Trim(dR("we_jr") & "")
            .jdTime = Trim(dR("we_jdtime") & "")
            .snTime = Trim(dR("we_sntime") & "")
            .jrTime = Trim(dR("we_jrtime") & "")
            .Chojae = Trim(dR("we_chojae") & "")
            .Gongsang = Trim(dR("we_gongsang") & "")
            .License1 = Trim(dR("we_license1") & "")    ' 20211124 신규추가
            .License2 = Trim(dR("we_license2") & "")    ' 20211124 신규추가
            .License3 = Trim(dR("we_license3") & "")    ' 20211124 신규추가
        End With

        Return wR
    End Function

    Public Sub mPrint(ByVal nSheet As Integer)
        Dim pDlg As New PrintDialog
        Dim pStartPage As Integer = 1
        Dim pEndPage As Integer = sprList.Sheets(nSheet).RowCount - 1

        pDlg.UseEXDialog = True
        pDlg.PrinterSettings = PrintSetting

        Dim printMsg As New printMsg
        printMsg.lblTitle.Text = "원하시는 출력을 선택해 주세요!!"
        printMsg.mPrint.Text = "화면출력"
        printMsg.jPrint.Text = "진료실별 출력"
        printMsg.Cancel.Text = "취소"
        printMsg.ShowDialog()

        ' Index 0 shows the current sheet through TWshow, index 1 runs printAll over every 진료실
        ' item, and index 2 does nothing.
        Select Case printMsg.Buttonindex
            Case 0
                Call TWshow(0, nSheet, "", 0, True, False)
            Case 1
                Call printAll(nSheet)   '전체출력
            Case 2
        End Select

    End Sub

    ''' <summary>
    ''' Selects each 진료실 item in turn, taking characters 2–3 of its text as the room code, then
    ''' re-runs mSearch and outputs the result through TWshow. ptAllChk is set before every search.
    ''' </summary>
    Private Sub printAll(ByVal nSheet As Integer)
        Dim sJinchal As String = ""
        Dim j As Integer = 0
        Dim sSaup As String = ""

        sSaup = CStr(Public_Main.com_saup.SelectedValue)
        For j = 0 To com_Jinchal.Items.Count - 1
            ' The branch depends on the kSetup11 setting of the current business code.
            If WKSREC(CInt(sSaup)).kSetup11 <> "Y" Then
                com_Jinchal.Text = com_Jinchal.Items(j).ToString
                sJinchal = Mid(com_Jinchal.Text, 2, 2)
                ' This is a string comparison. The first code at or above "80" resets the
                ' selection to the first item and ends the whole loop.
                If sJinchal >= "80" Then
                    com_Jinchal.SelectedIndex = 0
                    Exit For
                Else

                    ptAllChk = True
                    Call mSearch()

                    ' An empty search result skips output for that room.
                    If sprList.ActiveSheet.RowCount = 0 Then GoTo nextJinchal
                    Call TWshow(1, nSheet, sJinchal, 2, False, False)
                End If
nextJinchal:
            Else
                com_Jinchal.Text = com_Jinchal.Items(j).ToString
                sJinchal = Mid(com_Jinchal.Text, 2, 2)
                ' Here the code is compared as a number. Rooms from 1 to 79 are skipped, and every
                ' other item is searched and printed even when the result is empty.
                If sJinchal > 0 AndAlso sJinchal < 80 Then

                Else
                    ptAllChk = True
                    Call mSearch()
                    Call TWshow(1, nSheet, sJinchal, 2, False, False)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns True as soon as any column of the cell CellX finds for the "계" key has non-blank
    ''' text, and returns False only after checking every column.
    ''' </summary>
    Private Function dataCheck(ByVal sv As SheetView) As Boolean
        With sv
            For j As Integer = 0 To .ColumnCount - 1
                If Trim(CellX(sv, "계", j).Value) <> "" Then
                    dataCheck = True
                    Exit Function
                End If
            Next
        End With
        dataCheck = False
    End Function

End Class
End Namespace
