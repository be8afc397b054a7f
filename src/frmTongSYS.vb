' Builds a consumption ledger for chosen drugs. The user picks a search kind (drug code,
' manufacturer code or supplier code) and can list codes in sprCode. mSearch then drops and
' recreates the scratch table named by SYSTABLE. For each selected workplace, DataAdd and
' tmpDataAdd scan every monthly prescription table in the date range and add quantity and amount
' per key into that table. ysDisplay or gmDisplay reads the table back into sprList with subtotals
' and a grand total, and fills YakList or gmList for the graph handlers. Filters come from this
' form and from the late-bound Public_Main form.
Option Explicit On
Imports cspControls.ControlHelper
Imports cspModels.Cs2002
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Namespace lanraLio
Public Class frmTongSYS
    ''' <summary>
    ''' Late-bound reference to the main form. Every member used through it (dates, options, the
    ''' workplace combo) is resolved at run time. The object placed here must expose those members
    ''' before Load runs, because the plain New Object default has none of them.
    ''' </summary>
    Public Public_Main As Object = New Object
    ''' <summary>
    ''' Name of the scratch table that holds the totals of one search. It is set once in Load and
    ''' used by TmpTableCreate, tmpDataAdd and both display methods.
    ''' </summary>
    Dim SYSTABLE     As String
    ''' <summary>
    ''' Set at the end of Load so the search-kind handler ignores option events raised before the
    ''' form is ready.
    ''' </summary>
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' Per-group totals filled by gmDisplay for the manufacturer and supplier views. mSearch clears
    ''' this list, and GraphValue reads it whenever the drug-code option is not checked.
    ''' </summary>
    Dim gmList As New List(Of gmStructure)
    ''' <summary>
    ''' Per-row totals filled by ysDisplay for the drug-code view. GraphValue reads this list when
    ''' the drug-code option is checked.
    ''' </summary>
    Dim YakList As New List(Of gmStructure)

    ''' <summary>
    ''' Graph data point made of a label and two Integer values. The Double quantities and amounts
    ''' assigned from the display methods are rounded when they are converted into these fields.
    ''' </summary>
    Private Structure gmStructure
        Dim myung As String
        Dim somo As Integer
        Dim money As Integer
        Public Sub New(myung As String, somo As Integer, money As Integer)
            Me.myung = myung
            Me.somo = somo
            Me.money = money
        End Sub
    End Structure


    ''' <summary>
    ''' Fills com_Jinchal through MCombox_Doctor with the main form's start date, its hanbang option
    ''' and whether the first workplace entry is selected. The end date is passed only when the list
    ''' is refreshed from the drop-down; otherwise an empty string goes in its place.
    ''' </summary>
    Private Sub JinchalComboSet(Optional ByVal isDropDown As Boolean = False)
        Dim sDay As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eDay As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        Dim IsHanBang As Boolean = Public_Main.opt_Hanbang.Checked
        Dim isCheck As Boolean = (Public_Main.com_saup.SelectedIndex = 0)
        Call MCombox_Doctor(com_Jinchal, sDay, False, IsHanBang, isCheck, If(isDropDown, eDay, ""))
    End Sub

    ''' <summary>
    ''' Hides the 2D barcode box, sets spread cursors and fills the room combo without an end date.
    ''' It then fixes SYSTABLE and sets formLoaded last.
    ''' </summary>
    Private Sub frmTongSYS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chk_2DBarcode.Visible = False
        Call SpreadSetCursor(Me)

        JinchalComboSet(False)

        ' The table name is built once from COMNAME, with hyphens turned into underscores,
        ' followed by the selected workplace value. For example, "AB-C" with "01" gives
        ' "tongsysAB_C01". A later change of workplace on the main form keeps using this name.
        SYSTABLE = "tongsys" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        formLoaded = True
    End Sub


    ''' <summary>
    ''' Opens a search dialog from cspSeek.dll, chosen by the search-kind option. A non-blank result
    ''' is passed to InputAdd with the matching kind index "1", "2" or "3"; a blank result adds
    ''' nothing.
    ''' </summary>
    Private Sub txt_Input_ButtonCustomClick(sender As Object, e As EventArgs) Handles txt_Input.ButtonCustomClick
        Dim Rtn As Object = New Object
        Dim tCode As String = ""
        Dim tYCode As String = ""
        Dim cMyung As String = ""

        Dim isHanbang As Boolean = Public_Main.opt_Hanbang.Checked
        ' The class is loaded by reflection and called late-bound, so a renamed method or a
        ' changed parameter list fails only at run time.
        Rtn = DllReflection("cspSeek.dll", "clsSeek")
        If optYscode.Checked Then
            Rtn.YsSearch(WSREC, myCon, "", "", tCode)
            If Trim(tCode) <> "" Then Call InputAdd("1", tCode)
        ElseIf optPhams.Checked Then
            Rtn.SiteListSearch(WSREC, myCon, "", tCode, tYCode, cMyung)
            If Trim(tCode) <> "" Then Call InputAdd("2", tCode)
        ElseIf optGmCode.Checked Then
            ' The supplier search is scoped by the same H/Y flag that InputAdd and tmpDataAdd
            ' derive from the hanbang option.
            Rtn.ShowCGmSearch(WSREC, myCon, If(isHanbang, "H", "Y"), tCode, tYCode, "")
            If Trim(tCode) <> "" Then Call InputAdd("3", tCode)
        End If
        Rtn = Nothing
    End Sub

    ''' <summary>
    ''' Enter adds the typed, trimmed code as the current search kind. Only drug codes go through
    ''' NumFormat first; the other kinds are added as typed.
    ''' </summary>
    Private Sub txt_Input_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_Input.KeyDown
        Dim tYCode As String = ""

        Select Case e.KeyCode
            Case Keys.Enter
                tYCode = Trim(txt_Input.Text)
                If Trim(tYCode) <> "" Then
                    If optYscode.Checked Then
                        tYCode = NumFormat(tYCode)
                        Call InputAdd("1", tYCode)
                    ElseIf optPhams.Checked Then
                        Call InputAdd("2", tYCode)
                    ElseIf optGmCode.Checked Then
                        Call InputAdd("3", tYCode)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Removes the active row from the code list only when its first column holds a code, so blank
    ''' rows are left in place.
    ''' </summary>
    Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
        With sprCode.Sheets(0)
            If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then
                .RemoveRows(.ActiveRowIndex, 1)
            End If
        End With
    End Sub

    Private Sub sprCode_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellClick
        ' Header clicks are ignored. A right-click on a data cell attaches the delete menu to the
        ' code list.
        If e.RowHeader Or e.ColumnHeader Then Exit Sub

        If e.Button = MouseButtons.Right Then
            MenuBar.SetContextMenuEx(sprCode, mnuDelete)
        End If
    End Sub

    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        ' Reloads the list with the end date each time the combo opens, so it reflects date
        ' changes made after Load.
        JinchalComboSet(True)
    End Sub

    ''' <summary>
    ''' Checking the box includes every code of the current kind: input is locked and mSearch
    ''' ignores the list. Unchecking re-enables input and empties the list, so codes must be entered
    ''' again.
    ''' </summary>
    Private Sub chk_All_CheckValueChanged(sender As Object, e As EventArgs) Handles chk_All.CheckValueChanged
        If chk_All.CheckState = CheckState.Checked Then
            txt_Input.Enabled = False
            sprCode.Enabled = False
        Else
            txt_Input.Enabled = True
            sprCode.Enabled = True
            txt_Input.Text = ""
            sprCode.Sheets(0).RowCount = 0
        End If
    End Sub

    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                With sprCode.Sheets(0)
                    ' Guards the active-row lookup when the list is empty; like the menu delete,
                    ' only a row with a code in column 0 is removed.
                    If .RowCount > 0 Then
                        If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then
                            .RemoveRows(.ActiveRowIndex, 1)
                        End If
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Checks a code against the table for its kind and appends the code and its display name to
    ''' sprCode. Index "1" checks drug codes, "2" manufacturer codes and "3" supplier codes, the
    ''' same values mSearch uses for ysGubun.
    ''' </summary>
    Private Sub InputAdd(ByVal Index As String, ByVal Code As String)
        Dim dt As New DataTable
        Dim SqlStr As String
        Dim iRow As Long = 0
        Dim i As Long = 0
        Dim yymm As String = ""

        ' H or Y flag taken from the hanbang option; only the supplier lookup uses it.
        Dim mIn_Out As String = If(Public_Main.opt_Hanbang.Checked, "H", "Y")
        With sprCode.Sheets(0)
            ' A code already in column 0, compared after trimming, is rejected with a message. In
            ' that case the input box keeps its text, while every other path clears it at the end.
            For i = 0 To .RowCount - 1
                If Trim(.Cells(i, 0).Value) = Trim(Code) Then
                    Call Msg("이미 추가된 코드입니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            Next
            Select Case Trim(Index)
                Case "1"
                    ' The print date from the main form is the cut-off: only entries dated on or
                    ' before it qualify. The DESC order makes row 0 the latest entry, and its name
                    ' is the one shown.
                    yymm = Format(Public_Main.dt_Pymd.Value, "yyyyMMdd")
                    SqlStr = ""
                    SqlStr = SqlStr & vbLf & "SELECT jk_kormyung"
                    SqlStr = SqlStr & vbLf & "FROM jk "
                    ' Codes are escaped with MySqlHelper.EscapeString before being quoted into the
                    ' SQL text.
                    SqlStr = SqlStr & vbLf & "WHERE jk_code = '" & MySqlHelper.EscapeString(Code) & "' "
                    SqlStr = SqlStr & vbLf & " AND jk_ymd <= '" & yymm & "' "
                    SqlStr = SqlStr & vbLf & "ORDER BY jk_ymd DESC "
                    dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
                    If dt.Rows.Count = 0 Then
                        Call Msg("등록된 약수가 코드가 아닙니다.!!", MessageBoxButtons.OK, 1, "")
                    Else
                        ' A new code goes to the row after the last row holding data, and RowCount
                        ' grows to include it. With data in rows 0 to 2, iRow becomes 3 and
                        ' RowCount 4.
                        iRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        iRow = iRow + 1
                        .RowCount = iRow + 1

                        .Cells(iRow, 0).Text = Code
                        .Cells(iRow, 1).Text = Trim(dt.Rows(0).Item("jk_kormyung") & "")
                    End If
                    dt = Nothing
                Case "2"
                    '명칭(약국이름)으로 찾기 입력!
                    SqlStr = ""
                    ' Only checks that the code exists in sitelist and shows its sl_site value
                    ' next to it.
                    SqlStr = SqlStr & vbLf & "SELECT sl_site"
                    SqlStr = SqlStr & vbLf & "FROM sitelist "
                    SqlStr = SqlStr & vbLf & "WHERE sl_code = '" & MySqlHelper.EscapeString(Code) & "' "
                    dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
                    If dt.Rows.Count = 0 Then
                        Call Msg("등록된 제약회사 코드가 아닙니다.!!", MessageBoxButtons.OK, 1, "")
                    Else
                        iRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        iRow = iRow + 1
                        .RowCount = iRow + 1
                        .Cells(iRow, 0).Text = Code
                        .Cells(iRow, 1).Text = Trim(dt.Rows(0).Item("sl_site") & "")
                    End If
                    dt = Nothing
                Case "3"
                    '명칭(거래처)으로 찾기 입력!
                    SqlStr = " SELECT gm_code, gm_myung FROM gm
          WHERE gm_yanghan = @YH
          AND gm_code = @Code "

                    ' Parameterized query: @YH takes the H/Y flag and @Code the entered code. A
                    ' blank Code on the returned record is treated as not found.
                    Dim gmInfo As Gm = DpQueryFirst(Of Gm)(myCon, SqlStr, New With {.YH = mIn_Out, .Code = Code}, WSREC.DBDir)
                    If Trim(gmInfo.Code) = "" Then
                        Call Msg("등록된 거래처 코드가 아닙니다.!!", MessageBoxButtons.OK, 1, "")
                    Else
                        iRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        iRow = iRow + 1
                        .RowCount = iRow + 1
                        .Cells(iRow, 0).Text = Code
                        .Cells(iRow, 1).Text = gmInfo.Myung
                    End If
                    dt = Nothing
            End Select

            '-----------------------------------------------------------

            txt_Input.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Gathers every filter, rebuilds the scratch table, then aggregates and displays.
    ''' TmpTableCreate must run before any DataAdd so the inserts start from an empty table. The
    ''' display step reads whatever all the DataAdd calls left there.
    ''' </summary>
    Public Sub mSearch()
        ' Both graph lists are cleared first so the graph never mixes an earlier search's results
        ' with this one.
        gmList.Clear()
        YakList.Clear()

        Dim tSaup As String = ""
        Dim iJinchal As String = ""
        Dim mIn_Out As String = ""
        Dim tYuhyung() As String
        Dim tYuChk As String = ""
        Dim Symd As String = ""
        Dim Eymd As String = ""
        Dim inout As String = ""

        Dim tAll As Boolean = False
        Dim Codes() As String
        Dim code_Cnt As Integer = 0
        Dim ysGubun As String = ""

        ' Graph controls stay hidden until a display method finds rows.
        Call TongVisibleEnable(False)

        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "특정 약품 소모 대장 준비중..."

        '선택된 사업장  ******************************************************************
        tSaup = Public_Main.com_saup.SelectedValue
        '선택된 진료실 *******************************************************************************
        iJinchal = com_Jinchal.SelectedValue
        '원내 / 원외 ********************************************************************
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            ' Main-form patient-type option. "1" or "2" becomes a jy_weibgu filter in tmpDataAdd,
            ' while "9" adds no filter.
            mIn_Out = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            mIn_Out = "2"
        Else
            mIn_Out = "9"
        End If

        '선택된 유형 정보   *********************************************************************************************************
        Dim txtArr() As String = Public_Main.com_Yuhyung.tag.ToString.Split(ControlChars.NullChar, ",")
        Dim yuCnt As Integer = 0
        ReDim tYuhyung(0)
        If txtArr(0).ToString = "99" Then
            tYuChk = "0"
            tYuhyung(0) = txtArr(0).ToString
        Else
            tYuChk = "1"
            For i As Integer = 0 To UBound(txtArr)
                If i Mod 2 = 0 Then '홀수만 조회
                    ReDim Preserve tYuhyung(yuCnt)
                    tYuhyung(yuCnt) = txtArr(i).ToString
                    yuCnt += 1
                End If
            Next i
        End If
        '검색기간  *************************************************************************************************************
        Symd = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        Eymd = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")
        '원내 / 원외 / 전체  *************************************************************************************************************
        If opt_In.Checked = True Then
            ' Location choice on this form: "1" and "2" restrict rows in tmpDataAdd, and "0" keeps
            ' both.
            inout = "1"
        ElseIf opt_Out.Checked = True Then
            inout = "2"
        Else
            inout = "0"
        End If
        '약품코드 유무  ******************************************************************************************************
        If chk_All.Checked Then
            tAll = True
        Else
            tAll = False
        End If
        '선택된 약품 정보   ******************************************************************************************************
        With sprCode.Sheets(0)
            ' Codes(0) stays empty and the list is filled from index 1, so UBound(Codes) equals
            ' the number of codes. tmpDataAdd relies on this when it loops from 1 to subCnt. Rows
            ' with an empty first cell are skipped; three codes give {"", c1, c2, c3}.
            ReDim Preserve Codes(0)
            For i As Integer = 0 To .RowCount - 1
                If .Cells(i, 0).Value <> "" Then
                    code_Cnt += 1
                    ReDim Preserve Codes(code_Cnt)
                    Codes(code_Cnt) = Trim(.Cells(i, 0).Text)
                End If
            Next
        End With

        ' ysGubun selects the code column the list filters on and which display method runs. It
        ' stays empty if none of the three options is checked.
        If optYscode.Checked Then
            ysGubun = "1"
        ElseIf optPhams.Checked Then
            ysGubun = "2"
        ElseIf optGmCode.Checked Then
            ysGubun = "3"
        End If

        Call TmpTableCreate()

        '-- 사업장 검색 -------------------------
        If tSaup <> "00" Then
            Call DataAdd(tSaup, mIn_Out, iJinchal, tYuhyung, tYuChk, inout, Symd, Eymd, tAll, ysGubun, Codes)
        Else
            For yCnt As Object = 1 To Public_Main.com_saup.Items.Count - 1
                txtArr = Public_Main.com_saup.items.item(yCnt).ToString.Split(ControlChars.NullChar, ",")
                ' The workplace code is taken from characters two and three of the first NUL- or
                ' comma-separated field of the item text, so a field of "x07" yields "07".
                Dim sSaup As String = Mid(txtArr(0).ToString, 2, 2)
                Call DataAdd(sSaup, mIn_Out, iJinchal, tYuhyung, tYuChk, inout, Symd, Eymd, tAll, ysGubun, Codes)
            Next
        End If
        ' Drug-code searches list one sheet row per scratch row; the other two kinds are grouped
        ' by manufacturer or supplier with subtotals.
        If Trim(ysGubun) = "1" Then  '약품 코드별 리스트
            Call ysDisplay()

        Else '제약 회사별리스트 및 거래처별 리스트
            Call gmDisplay(ysGubun)
        End If

    End Sub

    ''' <summary>
    ''' Wraps one workplace's aggregation with progress feedback. DoEvents lets the label repaint
    ''' before the long scan starts. The panel is shown and hidden once per workplace.
    ''' </summary>
    Private Sub DataAdd(ByVal sSaup As String, ByVal sWeibgu As String, ByVal sJinchal As String,
                        ByVal Yuhyung() As String, ByVal YuChk As String, ByVal InOut As String, ByVal Symd As String, ByVal Eymd As String, ByVal AllChk As Boolean,
                         ByVal ysGubun As String,
                        ByVal Codes() As String)
        pnlBar.Visible = True
        lblInfo.Text = "진료 데이터 집계중..."
        System.Windows.Forms.Application.DoEvents()

        Call tmpDataAdd(sSaup, sWeibgu, sJinchal, Yuhyung, YuChk, InOut, Symd, Eymd, AllChk, ysGubun, Codes)


        lblInfo.Text = "조회완료!!"
        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Drops and recreates the scratch table in the database passed as "test", so each search
    ''' starts empty. The primary key covers drug code, ts_ycode, manufacturer code, location and
    ''' unit price. The same drug at two prices or two locations is therefore kept as separate rows.
    ''' </summary>
    Private Sub TmpTableCreate()

        Dim SqlStr As String = "DROP TABLE IF EXISTS " & SYSTABLE & " "
        Call My_EXECUTE(myCon, SqlStr, "test")
        SqlStr = vbLf & "CREATE TABLE " & SYSTABLE & " ( "
        SqlStr = SqlStr & vbLf & "ts_yscode VARCHAR(20) NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_ycode VARCHAR(9) NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_gmcode VARCHAR(8) NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_cgmcode VARCHAR(8) NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_inout CHAR(1) NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_danga DOUBLE NOT NULL, "
        SqlStr = SqlStr & vbLf & "ts_ysmyung VARCHAR(100), "
        SqlStr = SqlStr & vbLf & "ts_gmmyung VARCHAR(100), "
        SqlStr = SqlStr & vbLf & "ts_cgmmyung VARCHAR(100), "
        SqlStr = SqlStr & vbLf & "ts_danwi VARCHAR(30), "
        SqlStr = SqlStr & vbLf & "ts_incount DOUBLE, "
        SqlStr = SqlStr & vbLf & "ts_somo DOUBLE, "
        SqlStr = SqlStr & vbLf & "ts_kumak DOUBLE, "
        SqlStr = SqlStr & vbLf & "PRIMARY KEY ( ts_yscode, ts_ycode, ts_gmcode, ts_inout, ts_danga )) "
        SqlStr = SqlStr & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        Call My_EXECUTE(myCon, SqlStr, "test")
    End Sub

    ''' <summary>
    ''' Scans month by month from Symd to Eymd for one workplace. Each monthly prescription table is
    ''' joined to the drug master, quantity and amount are computed per row, and the results are
    ''' added into the scratch table. Every row costs one SELECT plus one REPLACE or UPDATE against
    ''' that table.
    ''' </summary>
    Private Sub tmpDataAdd(ByVal sSaup As String, ByVal sWeibgu As String, ByVal sJinchal As String,
                        ByVal tYuhyung() As String, ByVal tYuChk As String, ByVal InOut As String, ByVal Symd As String, ByVal Eymd As String, ByVal AllChk As Boolean,
                         ByVal ysGubun As String,
                        ByVal Codes() As String)
        Dim Rtn As Object = New Object

        Dim Qdt As New DataTable
        Dim Sdt As New DataTable
        Dim SqlStr As String
        Dim yyymmdd As String = ""

        Dim y As Integer = 0
        Dim m As Integer = 0
        Dim subCnt As Integer = 0
        Dim sCnt As Integer = 0

        Dim cMaxRow As Long = 0
        Dim cRow As Long = 0

        Dim tJumsu As Double = 0
        Dim mDanga As Double = 0
        Dim mKumak As Double = 0
        Dim mIlsu As Double = 0
        Dim mChongTo As Integer = 0
        Dim mTotal As Double = 0
        Dim mHaesu As Integer = 0
        Dim mHtoyak As Double = 0
        Dim fmKumak As Double = 0
        Dim fmTotal As Double = 0

        Dim dbDir As String = ""
        Dim TableNm As String = ""
        Dim tMonth As String = ""
        Dim tYmd As String = ""
        Dim tYear As String = ""
        Dim tInOut As String = ""
        Dim tCopyCode As String = ""
        Dim mSangjae As String = ""
        Dim mYakgu As String = ""
        Dim mYscode As String = ""
        Dim mTmpCode As String = ""
        Dim mJungbok As String = ""
        Dim mWeibgu As String = ""
        Dim mYsGmCode As String = ""
        Dim myung As String = ""
        Dim mYuhyung As String = ""
        Dim mGmCode As String = ""
        Dim mSubCode As String = ""
        Dim mYsMyung As String = ""
        Dim mGmdanga As String = ""
        Dim mCgmCode As String = ""
        Dim mysamp As String = ""
        Dim mgubun As String = ""
        Dim mAmp As String = ""
        Dim mtimes As String = ""
        Dim yuMax As Integer = 0
        Dim mYsCgmCode As String = ""
        Dim cgmMyung As String = ""
        ' H/Y flag passed to the supplier-name lookup.
        Dim mIn_Out As String = If(Public_Main.opt_Hanbang.Checked, "H", "Y")


        '------------------------------------------------------------------------------------------------------------------------
        If WKSREC(CInt(sSaup)).kSetup11 = "Y" Then
            TableNm = "hjinryo"
            dbDir = WSREC.MisDir & sSaup
        Else
            TableNm = "jinryo"
            dbDir = WSREC.JinryoDir & sSaup
        End If

        yuMax = UBound(tYuhyung)
        ' Late-bound calculator used below for point-price conversion.
        Rtn = DllReflection("cspCalculate.dll", "clsCalculate")
        yyymmdd = Symd
        ' Months are compared as yyyyMM strings, so the loop runs once per calendar month, both
        ' ends included.
        Do While Strings.Left(yyymmdd, 6) <= Strings.Left(Eymd, 6)
            System.Windows.Forms.Application.DoEvents()
            y = Strings.Left(yyymmdd, 4)
            m = Mid(yyymmdd, 5, 2)
            ' tMonth holds the first-day bound and tYmd the last-day bound. For Symd 20240115 and
            ' Eymd 20240310, 202401 uses day 15 up to the NalsuGaesan2 value, 202402 uses 01 up to
            ' that value, and 202403 uses 01 to 10.
            If Strings.Left(yyymmdd, 6) = Strings.Left(Symd, 6) Then
                tMonth = Mid(Symd, 7, 2)
                If Strings.Left(yyymmdd, 6) = Strings.Left(Eymd, 6) Then
                    tYmd = Mid(Eymd, 7, 2)
                Else
                    tYmd = NalsuGaesan2(Format(y, "0000"), Format(m, "00"))
                End If
            Else
                If Strings.Left(yyymmdd, 6) = Strings.Left(Eymd, 6) Then
                    tMonth = "01"
                    tYmd = Mid(Eymd, 7, 2)
                Else
                    tMonth = "01"
                    tYmd = NalsuGaesan2(Format(y, "0000"), Format(m, "00"))
                End If
            End If
            ' Monthly table name, such as jy202402. A month whose table is missing from dbDir is
            ' skipped, but NextTable still advances the month counter.
            tYear = "jy" & Strings.Left(yyymmdd, 6)


            If Not TableExist(myCon, TableNm, dbDir, tYear, False) Then
                GoTo NextTable
            End If

            subCnt = UBound(Codes)
            ' mCgmCode serves as the key for the date whose point price is held in tJumsu.
            ' Blanking it each month forces a fresh lookup on the month's first row.
            mCgmCode = ""
            SqlStr = ""
            SqlStr = SqlStr & vbLf & "SELECT jy_yuhyung, jy_dd, jy_yscode, jy_gu, jy_wecode, jy_ilto, jy_chongto, jy_haesu, jy_hcode, jy_htoyak, jy_mcode, ys_gmcode, ys_yakgu, ys_danwi"
            SqlStr = SqlStr & vbLf & "     , ys_amp, ys_etc4, ys_etc3, ys_cgmcode "
            ' The monthly table is in dbDir, passed to My_SELECT, while the drug master is
            ' qualified with WSREC.DBDir, so the join spans two databases.
            SqlStr = SqlStr & vbLf & "FROM " & tYear & ", " & WSREC.DBDir & ".ys "
            SqlStr = SqlStr & vbLf & "WHERE jy_yscode = ys_code "
            SqlStr = SqlStr & vbLf & "  AND jy_saup = '" & sSaup & "' "
            ' Fixed exclusions: rows with a non-empty jy_dpgubun, with jy_gu of M (or 8, tested
            ' further down), or with jy_dc of 1 never count.
            SqlStr = SqlStr & vbLf & "  AND jy_dpgubun ='' "
            SqlStr = SqlStr & vbLf & "  AND jy_gu <> 'M' "
            SqlStr = SqlStr & vbLf & "  AND jy_dc <> '1' "
            If Trim(sWeibgu) <> "9" Then
                SqlStr = SqlStr & vbLf & "  AND jy_weibgu = '" & sWeibgu & "' "
            End If
            If Trim(sJinchal) <> "00" Then
                SqlStr = SqlStr & vbLf & "  AND jy_jinchal = '" & sJinchal & "' "
            End If


            ' The type condition is added only when tYuhyung holds at least one element and
            ' tYuChk is "1".
            If yuMax >= 0 And Trim(tYuChk) = "1" Then
                SqlStr = SqlStr & vbLf & "AND ( "
                For i As Integer = 0 To yuMax
                    If i < yuMax Then
                        SqlStr = SqlStr & vbLf & "   jy_yuhyung = '" & tYuhyung(i) & "' OR "
                    Else
                        SqlStr = SqlStr & vbLf & "   jy_yuhyung = '" & tYuhyung(i) & "' "
                    End If
                Next
                SqlStr = SqlStr & vbLf & ") "
            End If
            ' With the all-codes box checked, only rows carrying the master data the kind needs
            ' qualify. The drug view needs ys_yakgu 3, or above 2 when jy_hcode is 03 or 04. The
            ' other two views need ys_yakgu above 2 and a non-empty manufacturer or supplier code.
            If AllChk Then
                Select Case Trim(ysGubun)
                    Case "1" '약품별
                        SqlStr = SqlStr & vbLf & "  AND ( ys_yakgu = '3' OR (jy_hcode = '03' AND ys_yakgu > '2') OR (jy_hcode = '04' AND ys_yakgu > '2' ))"
                    Case "2" '제약회사별
                        SqlStr = SqlStr & vbLf & "  AND ys_yakgu > 2 AND ys_gmcode <> '' "
                    Case "3" '거래처별
                        SqlStr = SqlStr & vbLf & "  AND ys_yakgu > 2 AND ys_cgmcode <> '' "
                End Select
            Else
                ' Otherwise the listed codes become an OR group on the kind's column; codes A and
                ' B give AND ( jy_yscode = 'A' OR jy_yscode = 'B' ). With an empty list (subCnt 0)
                ' no code condition is added, and every row passing the other filters counts.
                If subCnt > 0 Then
                    Select Case Trim(ysGubun)
                        Case "1" '약품별
                            SqlStr = SqlStr & vbLf & "  AND ( "
                            For sCnt = 1 To subCnt
                                If sCnt < subCnt Then
                                    SqlStr = SqlStr & vbLf & "      jy_yscode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' OR "
                                Else
                                    SqlStr = SqlStr & vbLf & "      jy_yscode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' "
                                End If
                            Next
                            SqlStr = SqlStr & vbLf & "      ) "
                        Case "2" '제약회사별
                            SqlStr = SqlStr & vbLf & "  AND ( "
                            For sCnt = 1 To subCnt
                                If sCnt < subCnt Then
                                    SqlStr = SqlStr & vbLf & "      ys_gmcode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' OR "
                                Else
                                    SqlStr = SqlStr & vbLf & "      ys_gmcode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' "
                                End If
                            Next
                            SqlStr = SqlStr & vbLf & "      ) "
                        Case "3" '거래처별
                            SqlStr = SqlStr & vbLf & "  AND ( "
                            For sCnt = 1 To subCnt
                                If sCnt < subCnt Then
                                    SqlStr = SqlStr & vbLf & "      ys_cgmcode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' OR "
                                Else
                                    SqlStr = SqlStr & vbLf & "      ys_cgmcode = '" & MySqlHelper.EscapeString(Codes(sCnt)) & "' "
                                End If
                            Next
                            SqlStr = SqlStr & vbLf & "      ) "
                    End Select
                End If
            End If

            ' Location filter. "1" keeps rows whose jy_hcode is neither 03 nor 04, plus 03/04 rows
            ' with a non-empty jy_wecode. "2" keeps only 03/04 rows with an empty jy_wecode.
            ' tInOut below classifies each row by the same rule.
            If Trim(InOut) = "1" Then  '원내
                SqlStr = SqlStr & vbLf & "  AND ((( jy_hcode = '03' OR jy_hcode = '04' ) AND jy_wecode <> '' ) OR "
                SqlStr = SqlStr & vbLf & "     NOT(jy_hcode = '03' OR jy_hcode = '04' )) "
            ElseIf Trim(InOut) = "2" Then '원외
                SqlStr = SqlStr & vbLf & "  AND (( jy_hcode = '03' OR jy_hcode = '04' ) AND jy_wecode = '' )  "
            End If
            ' Two-digit day strings compare correctly as text, so '05' falls between '01' and
            ' '31'.
            SqlStr = SqlStr & vbLf & "  AND jy_dd >= '" & tMonth & "' "
            SqlStr = SqlStr & vbLf & "  AND jy_dd <= '" & tYmd & "' "
            SqlStr = SqlStr & vbLf & "  AND jy_gu <> '8' "
            ' Ordering by day keeps each day's rows together, so the point-price cache below
            ' misses only on the first row of each day.
            SqlStr = SqlStr & vbLf & "ORDER BY jy_dd ASC, jy_yscode ASC "
            Qdt = My_SELECT(myCon, SqlStr, dbDir)

            If Qdt.Rows.Count > 0 Then
                cMaxRow = Qdt.Rows.Count
                cRow = 0
                For Each row As DataRow In Qdt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    ' tCopyCode is the row's full yyyyMMdd; 202402 plus '07' gives 20240207. It
                    ' drives the point price, the unit price and the formula lookup.
                    tCopyCode = Strings.Left(yyymmdd, 6) & Trim(row.Item("jy_dd") & "")
                    ' tJumsu is refetched with getJumdanga only when the row's date differs from
                    ' the cached one.
                    If Trim(mCgmCode) <> Trim(tCopyCode) Then
                        tJumsu = clsCalcModule.getJumdanga(sSaup, tCopyCode, "04", 0, UCase(WKSREC(CInt(sSaup)).kSetup11) = "Y")
                        mCgmCode = Trim(tCopyCode)
                    End If
                    mYuhyung = Trim(row.Item("jy_yuhyung") & "")
                    mYscode = Trim(row.Item("jy_yscode") & "")
                    mJungbok = Trim(row.Item("jy_gu") & "")
                    mGmCode = Trim(row.Item("jy_hcode") & "")
                    mSubCode = Trim(row.Item("jy_mcode") & "")
                    mSangjae = Trim(row.Item("ys_etc4") & "")
                    mYakgu = Trim(row.Item("ys_yakgu") & "")
                    mWeibgu = Trim(row.Item("jy_wecode") & "")
                    mYsGmCode = Trim(row.Item("ys_gmcode") & "")
                    mYsCgmCode = Trim(row.Item("ys_cgmcode") & "")
                    mGmdanga = Trim(row.Item("ys_danwi") & "")
                    ' Manufacturer and supplier names are looked up for every row, but they are
                    ' stored only when a key is first inserted; later rows only add to its totals.
                    myung = GmMyungSeek(mYsGmCode)
                    cgmMyung = cGmMyungSeek(mYsCgmCode, mIn_Out)
                    mysamp = Mid(Trim(row.Item("ys_etc3")), 5, 1)
                    ' DangaRead gives the unit price for the row's date. mTmpCode and mYsMyung are
                    ' not assigned anywhere else in this method, so the ts_ycode and name written
                    ' below are whatever they hold after this call.
                    mDanga = DangaRead(mYscode, tCopyCode, mYuhyung, mJungbok, mTmpCode, mYsMyung, sSaup)
                    ' For ys_yakgu 1 or 2 without ys_etc4 of 1, the price is converted with the
                    ' day's point value through JumsuDangGaesan.
                    If (Trim(mYakgu) = "1" Or Trim(mYakgu) = "2") And Trim(mSangjae) <> "1" Then
                        mDanga = Rtn.JumsuDangGaesan(tCopyCode, mDanga, tJumsu)
                    End If
                    mIlsu = CDbl(row.Item("jy_ilto"))   '수량
                    mHaesu = CInt(row.Item("jy_haesu")) '횟수
                    mChongTo = CInt(row.Item("jy_chongto")) '총횟수
                    mHtoyak = CDbl(row.Item("jy_htoyak"))
                    mAmp = Trim(row.Item("ys_amp") & "")

                    ' The fifth character of ys_etc3 marks drugs with a quantity formula. When
                    ' getYsFormula returns a non-empty kind, the quantity is recomputed. The
                    ' per-dose amount is then rederived as quantity divided by jy_haesu, rounded
                    ' to four places.
                    If Trim(mysamp) = "1" Then
                        mgubun = ""
                        fmKumak = 0
                        fmTotal = 0
                        mtimes = CStr(0)
                        mgubun = clsCalcModule.getYsFormula("0", mYscode, tCopyCode, fmKumak, fmTotal, mtimes, "0")
                        If Trim(mgubun) <> "" Then
                            mIlsu = clsCalcModule.ysFormulaCalculation(mIlsu, CDbl(mHaesu), mgubun, fmKumak, fmTotal, mtimes, 0)
                            mHtoyak = RoundD(mIlsu / mHaesu, 4, False, "")
                        End If
                    End If
                    ' For hcode 04 with ys_amp 1 and ys_yakgu of "2" or above (a text comparison),
                    ' the per-dose amount is rounded up to a whole unit, at least 1, and the
                    ' quantity is rebuilt. For example, 1.3 per dose over 3 doses becomes 2 × 3 =
                    ' 6, and 0.4 becomes 1.
                    If Trim(mGmCode) = "04" And Trim(mAmp) = "1" And Trim(mYakgu) >= "2" Then
                        If mHtoyak <= 1 Then
                            mHtoyak = 1
                        Else
                            If mHtoyak - Int(mHtoyak) > 0 Then mHtoyak = Int(mHtoyak) + 1
                        End If
                        mIlsu = mHtoyak * mHaesu
                    End If
                    ' Total consumption is quantity times jy_chongto, and the amount is that total
                    ' times the unit price. Quantity 6, jy_chongto 5 and price 120 give 30 and
                    ' 3600.
                    mTotal = CDec(mChongTo * mIlsu)
                    mKumak = mDanga * mTotal
                    ' Location stored in the scratch key: 03/04 rows with no jy_wecode get "2",
                    ' and every other row gets "1", matching the filter above.
                    tInOut = "1"
                    If (Trim(mGmCode) = "03" Or Trim(mGmCode) = "04") And Trim(row.Item("jy_wecode") & "") = "" Then
                        tInOut = "2"
                    End If
                    SqlStr = ""
                    SqlStr = SqlStr & vbLf & "SELECT * "
                    SqlStr = SqlStr & vbLf & " FROM " & SYSTABLE & " "
                    SqlStr = SqlStr & vbLf & "WHERE ts_yscode = '" & MySqlHelper.EscapeString(mYscode) & "' "
                    SqlStr = SqlStr & vbLf & "  AND ts_ycode = '" & MySqlHelper.EscapeString(mTmpCode) & "' "
                    SqlStr = SqlStr & vbLf & "  AND ts_gmcode = '" & MySqlHelper.EscapeString(mYsGmCode) & "' "
                    SqlStr = SqlStr & vbLf & "  AND ts_cgmcode = '" & MySqlHelper.EscapeString(mYsCgmCode) & "' "
                    SqlStr = SqlStr & vbLf & "  AND ts_inout = '" & tInOut & "' "
                    SqlStr = SqlStr & vbLf & "  AND ts_danga = " & mDanga & " "
                    Sdt = My_SELECT(myCon, SqlStr, "test")
                    ' A missing key is inserted with ts_incount 1. An existing key has its count
                    ' incremented and this row's consumption and amount added, so ts_incount ends
                    ' as the number of prescription rows folded into that key.
                    If Sdt.Rows.Count = 0 Then
                        SqlStr = ""
                        SqlStr = SqlStr & vbLf & "REPLACE INTO " & SYSTABLE
                        SqlStr = SqlStr & vbLf & " VALUES ( "
                        SqlStr = SqlStr & vbLf & "         '" & MySqlHelper.EscapeString(mYscode) & "', '" & MySqlHelper.EscapeString(mTmpCode) & "', '" & MySqlHelper.EscapeString(mYsGmCode) & "', '" & MySqlHelper.EscapeString(mYsCgmCode) & "', '" & tInOut & "', " & mDanga & ", '" & MySqlHelper.EscapeString(mYsMyung) & "'"
                        SqlStr = SqlStr & vbLf & "       , '" & MySqlHelper.EscapeString(myung) & "', '" & MySqlHelper.EscapeString(cgmMyung) & "', '" & MySqlHelper.EscapeString(mGmdanga) & "', 1, " & mTotal & ", " & mKumak & " ) "
                        Call My_EXECUTE(myCon, SqlStr, "test")
                    Else
                        SqlStr = ""
                        SqlStr = SqlStr & vbLf & "UPDATE " & SYSTABLE & " SET "
                        SqlStr = SqlStr & vbLf & "      ts_incount = ts_incount + 1"
                        SqlStr = SqlStr & vbLf & "    , ts_somo = ts_somo + " & mTotal
                        SqlStr = SqlStr & vbLf & "    , ts_kumak = ts_kumak + " & mKumak
                        SqlStr = SqlStr & vbLf & "WHERE ts_yscode = '" & MySqlHelper.EscapeString(mYscode) & "' "
                        SqlStr = SqlStr & vbLf & "  AND ts_ycode = '" & MySqlHelper.EscapeString(mTmpCode) & "' "
                        SqlStr = SqlStr & vbLf & "  AND ts_gmcode = '" & MySqlHelper.EscapeString(mYsGmCode) & "' "
                        SqlStr = SqlStr & vbLf & "  AND ts_cgmcode = '" & MySqlHelper.EscapeString(mYsCgmCode) & "' "
                        SqlStr = SqlStr & vbLf & "  AND ts_inout = '" & tInOut & "' "
                        SqlStr = SqlStr & vbLf & "  AND ts_danga = " & mDanga & " "
                        Call My_EXECUTE(myCon, SqlStr, "test")
                    End If
                    Sdt = Nothing
                    cRow = cRow + 1
                    ' Progress is measured within one month table: cRow over that month's row
                    ' count, so 50 of 200 shows 25%.
                    cBar.Value = CInt((cRow / cMaxRow) * 100)
                    cBar.ProgressText = CStr(CLng((cRow / cMaxRow) * 100)) & "%"
                    lblInfo.Text = Format(CInt(Strings.Left(yyymmdd, 6)), "0000년 00월") & " " &
                            Trim(row.Item("jy_dd") & "") & "일 " & Trim(mYscode) & " " &
                                mYsMyung & " " & mYsGmCode & " " & myung

                Next
            End If
            Qdt = Nothing
NextTable:
            ' Advances to the first of the next month, rolling December into January of the next
            ' year. This is also why every month after the first starts at day 01.
            m = m + 1
            If m > 12 Then
                y = y + 1
                m = 1
            End If
            yyymmdd = Format(y, "0000") & Format(m, "00") & "01"
        Loop
        Rtn = Nothing
    End Sub

    ''' <summary>
    ''' Lists every scratch row ordered by drug code, ts_ycode, price and location, one sheet row
    ''' each, then a grand-total row. Each row's code, consumption and amount also go into YakList
    ''' for the graph.
    ''' </summary>
    Private Sub ysDisplay()
        Dim jdt As New DataTable

        Call spreadClear(sprList)
        Dim qrystr As String = ""

        qrystr = qrystr & vbLf & "SELECT * "
        qrystr = qrystr & vbLf & "FROM " & SYSTABLE & " "
        qrystr = qrystr & vbLf & "ORDER BY ts_yscode ASC, ts_ycode ASC, ts_danga ASC, ts_inout ASC "
        jdt = My_SELECT(myCon, qrystr, "test")
        If jdt.Rows.Count > 0 Then
            Call TongVisibleEnable(True)
            With sprList.Sheets(0)
                Dim sRow As Long = 0, i As Long = 0
                Dim tYscode As String = ""
                Dim tCode As String = ""
                Dim tYsmyung As String = ""
                Dim tGmcode As String = ""
                Dim tGmmyung As String = ""
                Dim INOUT As String = ""
                Dim tDanwi As String = ""

                Dim tDanga As Double = 0
                Dim ttIncount As Double = 0
                Dim ttInsomo As Double = 0
                Dim ttInkumak As Double = 0

                Dim toOutcount As Double = 0
                Dim toOutsomo As Double = 0
                Dim toOutkumak As Double = 0
                Dim ttOutcount As Double = 0
                Dim ttOutsomo As Double = 0
                Dim ttOutkumak As Double = 0

                ' RowCount is rows + 1 to hold the totals row. Progress is divided by this count,
                ' so 9 rows peak at 9/10, which is 90%.
                Dim cMaxRow As Long = jdt.Rows.Count + 1
                .RowCount = 0
                .RowCount = cMaxRow
                i = 0
                For Each row As DataRow In jdt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    i = i + 1
                    tYscode = Trim(row.Item("ts_yscode") & "")
                    tCode = Trim(row.Item("ts_ycode") & "")
                    tGmcode = Trim(row.Item("ts_gmcode") & "")
                    INOUT = Trim(row.Item("ts_inout") & "")
                    tYsmyung = Trim(row.Item("ts_ysmyung") & "")
                    tGmmyung = Trim(row.Item("ts_gmmyung") & "")
                    tDanwi = Trim(row.Item("ts_danwi") & "")
                    tDanga = CDbl(row.Item("ts_danga"))
                    ttIncount = CDbl(row.Item("ts_incount"))
                    ttInsomo = CDbl(row.Item("ts_somo"))
                    ttInkumak = CDbl(row.Item("ts_kumak"))
                    .Cells(sRow, 0).Value = tGmmyung
                    .Cells(sRow, 1).Value = Trim(tYscode)
                    .Cells(sRow, 2).Value = Trim(tCode)
                    .Cells(sRow, 3).Value = Trim(tYsmyung)
                    ' Location "1" gets one label; every other value gets the other label, shown
                    ' in blue.
                    If Trim(INOUT) = "1" Then
                        .Cells(sRow, 4).Value = "원내"
                    Else
                        .Cells(sRow, 4).Value = "원외"
                        .Cells(sRow, 4).ForeColor = Color.Blue
                    End If
                    .Cells(sRow, 5).Value = Trim(tDanwi)
                    .Cells(sRow, 6).Value = Format(ttIncount, "#,##0")
                    .Cells(sRow, 7).Value = Format(ttInsomo, "#,##0.00##")
                    .Cells(sRow, 8).Value = Format(tDanga, "#,##0")
                    .Cells(sRow, 9).Value = Format(ttInkumak, "#,##0.00##")

                    ' YakList keeps sheet order; GraphValue re-sorts it by consumption.
                    YakList.Add(New gmStructure(tYscode, ttInsomo, ttInkumak))

                    toOutcount = toOutcount + ttIncount
                    toOutsomo = toOutsomo + ttInsomo
                    toOutkumak = toOutkumak + ttInkumak
                    ttOutcount = ttOutcount + ttIncount
                    ttOutsomo = ttOutsomo + ttInsomo
                    ttOutkumak = ttOutkumak + ttInkumak
                    sRow = sRow + 1
                    cBar.Value = CInt((i / cMaxRow) * 100)
                    cBar.ProgressText = CStr(CLng((i / cMaxRow) * 100)) & "%"
                Next
                ' The spare row reserved by RowCount receives the grand totals.
                .Cells(sRow, 3).Value = " 총 합 계 ============> "
                .Cells(sRow, 6).Value = Format(ttOutcount, "#,##0")
                .Cells(sRow, 7).Value = Format(ttOutsomo, "#,##0.00##")
                .Cells(sRow, 9).Value = Format(ttOutkumak, "#,##0.00##")
                .Cells(sRow, 0, sRow, 9).BackColor = Color.FromArgb(212, 212, 212)
            End With
        Else
            Call TongVisibleEnable(False)
        End If
        jdt = Nothing
    End Sub

    ''' <summary>
    ''' Writes the scratch rows grouped by manufacturer (ysGubun "2") or supplier ("3"), with a
    ''' subtotal row after each group and a grand total at the end. Each group's name and totals are
    ''' added to gmList. Grouping depends on the ORDER BY putting the group column first.
    ''' </summary>
    Private Sub gmDisplay(ByVal ysGubun As String)
        Dim jdt As New DataTable
        Dim qrystr As String

        Dim tDanga As Double = 0
        Dim ttInSomo As Double = 0
        Dim ttIncount As Double = 0
        Dim ttInkumak As Double = 0
        Dim tGCount As Long = 0
        Dim tCount As Long = 0
        Dim iCount As Long = 0
        Dim ttoutSomo As Double = 0
        Dim ttoutKumak As Double = 0
        Dim t34Count As Long = 0
        Dim toutCount As Double = 0
        Dim toutSomo As Double = 0
        Dim toutKumak As Double = 0

        Dim tYscode As String = ""
        Dim tCode As String = ""
        Dim tYsmyung As String = ""
        Dim tgCode As String = ""
        Dim tGmmyung As String = ""
        Dim INOUT As String = ""
        Dim tDanwi As String = ""
        Dim t34Code As String = ""
        Dim t34Myung As String = ""

        Call spreadClear(sprList)
        qrystr = ""
        qrystr = qrystr & vbLf & "SELECT * "
        qrystr = qrystr & vbLf & "FROM " & SYSTABLE & " "
        qrystr = qrystr & vbLf & "ORDER BY " & If(Trim(ysGubun) = "3", "ts_cgmcode", "ts_gmcode") & " ASC, ts_yscode ASC, ts_ycode ASC, ts_danga ASC, ts_inout ASC "
        jdt = My_SELECT(myCon, qrystr, "test")
        If jdt.Rows.Count > 0 Then
            Call TongVisibleEnable(True)
            With sprList.Sheets(0)
                .RowCount = 0
                ' Rows are added one at a time so that a row always exists at tGCount before it is
                ' written.
                .AddRows(tGCount, 1)
                For Each row As DataRow In jdt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    tCount = jdt.Rows.Count
                    iCount = iCount + 1
                    tYscode = Trim(row.Item("ts_yscode") & "")
                    tCode = Trim(row.Item("ts_ycode") & "")
                    tYsmyung = Trim(row.Item("ts_ysmyung") & "")
                    INOUT = Trim(row.Item("ts_inout") & "")
                    Select Case Trim(ysGubun)
                        Case "2"
                            tgCode = Trim(row.Item("ts_gmcode") & "")
                            tGmmyung = Trim(row.Item("ts_gmmyung") & "")
                        Case "3"
                            tgCode = Trim(row.Item("ts_cgmcode") & "")
                            tGmmyung = Trim(row.Item("ts_cgmmyung") & "")
                    End Select
                    tDanwi = Trim(row.Item("ts_danwi") & "")

                    tDanga = CDbl(row.Item("ts_danga"))
                    ttIncount = CDbl(row.Item("ts_incount"))
                    ttInSomo = CDbl(row.Item("ts_somo"))
                    ttInkumak = CDbl(row.Item("ts_kumak"))


                    ' Control break: when the group code changes and a group is open, its totals
                    ' go to gmList and a subtotal row is inserted at tGCount. Groups A (2 rows)
                    ' and B (1 row) end as A, A, A subtotal, B, B subtotal, grand total in rows 0
                    ' to 5.
                    If Trim(t34Code) <> Trim(tgCode) Then
                        If Trim(t34Code) <> "" Then
                            gmList.Add(New gmStructure(t34Myung, ttoutSomo, ttoutKumak))

                            .AddRows(tGCount, 1)
                            .Cells(tGCount, 3).Value = " 합 계 ============> "

                            .Cells(tGCount, 6).Value = Format(t34Count, "#,##0")

                            .Cells(tGCount, 7).Value = Format(ttoutSomo, "#,##0.00##")
                            .Cells(tGCount, 9).Value = Format(ttoutKumak, "#,##0.00##")
                            .Cells(tGCount, 0, tGCount, 9).BackColor = Color.FromArgb(212, 212, 212)
                            t34Count = 0
                            ttoutSomo = 0
                            ttoutKumak = 0
                            tGCount = tGCount + 1

                        End If
                        .Cells(tGCount, 0).Value = Trim(tGmmyung)
                        t34Code = Trim(tgCode)
                        t34Myung = tGmmyung
                    End If

                    .Cells(tGCount, 0).Value = tGmmyung
                    .Cells(tGCount, 1).Value = Trim(tYscode)
                    .Cells(tGCount, 2).Value = Trim(tCode)
                    .Cells(tGCount, 3).Value = Trim(tYsmyung)

                    If Trim(INOUT) = "1" Then
                        .Cells(tGCount, 4).Value = "원내"
                    Else
                        .Cells(tGCount, 4).Value = "원외"
                        .Cells(tGCount, 4).ForeColor = Color.Blue
                    End If
                    .Cells(tGCount, 5).Value = Trim(tDanwi)
                    .Cells(tGCount, 6).Value = Format(ttIncount, "#,##0")
                    .Cells(tGCount, 7).Value = Format(ttInSomo, "#,##0.00##")
                    .Cells(tGCount, 8).Value = Format(tDanga, "#,##0")
                    .Cells(tGCount, 9).Value = Format(ttInkumak, "#,##0.00##")
                    ' Group counters reset at each break, while the tout counters run across all
                    ' groups for the grand total.
                    t34Count = t34Count + ttIncount
                    ttoutSomo = ttoutSomo + ttInSomo
                    ttoutKumak = ttoutKumak + ttInkumak
                    toutCount = toutCount + ttIncount
                    toutSomo = toutSomo + ttInSomo
                    toutKumak = toutKumak + ttInkumak
                    tGCount = tGCount + 1
                    .AddRows(tGCount, 1)
                    cBar.Value = CInt((iCount / tCount) * 100)
                    cBar.ProgressText = CStr(CLng((iCount / tCount) * 100)) & "%"
                Next
                ' The last group has no following code change to trigger its subtotal, so it is
                ' closed here; tGmmyung still holds that group's name.
                gmList.Add(New gmStructure(tGmmyung, ttoutSomo, ttoutKumak))

                ' Written into the spare row added at the end of the last loop pass.
                .Cells(tGCount, 3).Value = " 합 계 ============> "
                .Cells(tGCount, 6).Value = Format(t34Count, "#,##0")
                .Cells(tGCount, 7).Value = Format(ttoutSomo, "#,##0.00##")
                .Cells(tGCount, 9).Value = Format(ttoutKumak, "#,##0.00##")
                .Cells(tGCount, 0, tGCount, 9).BackColor = Color.FromArgb(212, 212, 212)
                tGCount = tGCount + 1

                .AddRows(tGCount, 1)
                .Cells(tGCount, 3).Value = " 총 합 계 ============> "
                .Cells(tGCount, 6).Value = Format(toutCount, "#,##0")
                .Cells(tGCount, 7).Value = Format(toutSomo, "#,##0.00##")
                .Cells(tGCount, 9).Value = Format(toutKumak, "#,##0.00##")
                .Cells(tGCount, 0, tGCount, 9).BackColor = Color.FromArgb(212, 212, 212)
            End With
        Else
            Call TongVisibleEnable(False)
        End If
        jdt = Nothing
    End Sub

    ''' <summary>
    ''' Exports sprList to Excel with the consumption and amount columns shown with up to four
    ''' decimals, then restores the two-decimal format. Cells are found by header name through
    ''' CellX. Text that Double.TryParse rejects, such as an empty cell, comes back as 0. "1,234.50"
    ''' is exported as "1,234.5" and restored as "1,234.50".
    ''' </summary>
    Friend Sub SaveExcel()
        Dim Sheet As FarPoint.Win.Spread.SheetView = sprList.Sheets(0)
        Dim FormatNumericCells = Sub(formatString As String)
                                     Dim colNames() As String = {"소모량", "금액"}
                                     For r As Integer = 0 To Sheet.RowCount - 1
                                         For Each colName As String In colNames
                                             Dim cellValue As Double
                                             Double.TryParse(CStr(CellX(Sheet, r, colName).Value), cellValue)
                                             CellX(Sheet, r, colName).Value = cellValue.ToString(formatString)
                                         Next
                                     Next
                                 End Sub
        ' Layout is suspended across both rewrites so the sheet is not redrawn for each cell.
        sprList.SuspendLayout()
        FormatNumericCells("#,##0.####")
        modTong.SaveExcel(sprList, "특정약품소모대장")
        FormatNumericCells("#,##0.00##")
        sprList.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Prints sprList, or writes it to PDF when isPDF is set. The title comes from the main form's
    ''' patient-type option and this form's location option. The header names the print date, the
    ''' period and the consultation room.
    ''' </summary>
    Public Sub mPrint(Optional isPDF As Boolean = False)
        Dim tList1 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim tList2 As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        Dim newLine As String
        Dim tgubun As String
        Dim ingubun As String

        Dim pgubun As Integer = 0

        If Public_Main.opt_We.CheckState = CheckState.Checked Then
            ingubun = "외 래"
        ElseIf Public_Main.opt_ib.CheckState = CheckState.Checked Then
            ingubun = "입 원"
        Else
            ingubun = "입/외"
        End If

        If opt_In.CheckState = CheckState.Checked Then
            tgubun = "원 내"
        ElseIf opt_Out.CheckState = CheckState.Checked Then
            tgubun = "원 외"
        Else
            tgubun = "원내/원외"
        End If

        ' pgubun 1 or 2 is cast to PrintOrientation below; if neither option is checked it stays
        ' 0.
        If optPortrait.Checked Then
            pgubun = 1
        Else
            If optLandscape.Checked Then
                pgubun = 2
            End If
        End If

        ' The first two characters of the combo text are dropped to get the room name.
        Dim jinchalNm As String = Trim(Mid(com_Jinchal.Text, 3))
        Dim pymd As String = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")
        Dim tSaup As String = Public_Main.com_saup.SelectedValue
        ' A workplace kSetup11 of Y selects the hanbang title.
        If WKSREC(CInt(tSaup)).kSetup11 <> "Y" Then
            newLine = tList1 & "/f1/c특정약품소모대장(" & ingubun & " - " & tgubun & " )/n /n"
        Else
            newLine = tList1 & "/f1/c한방 특정약품소모대장(" & ingubun & " - " & tgubun & " )/n /n"
        End If

        Dim title2 As String = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        ' Choosing no file cancels before any print setting is touched. PrintToPdf is set
        ' explicitly in both branches so a previous PDF run does not carry over to a normal print.
        If isPDF Then
            Dim filename As String = saveFilenameMake("특정약품소모대장" & title2, "pdf")
            If Trim(filename) = "" Then
                Call Msg("파일저장위치를 선택하여야 합니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            sprList.Sheets(0).PrintInfo.PrintToPdf = True
            sprList.Sheets(0).PrintInfo.PdfFileName = filename
        Else
            sprList.Sheets(0).PrintInfo.PrintToPdf = False
        End If

        Call clsSpreadPrint.EasyPrint(sprList, 0, newLine,
                       "출력일자 : " & pymd,
                       "기간" & title2 & "              진료실 : " & jinchalNm,
                       "Page: /p", CType(pgubun, FarPoint.Win.Spread.PrintOrientation),
                       FarPoint.Win.Spread.PrintHeader.Show, FarPoint.Win.Spread.PrintHeader.Show, False, False
                       )
    End Sub

    ''' <summary>
    ''' Removes every row of the given sheet, then forces RowCount to 0.
    ''' </summary>
    Private Sub spreadClear(ByVal sprObj As FarPoint.Win.Spread.FpSpread, Optional ByVal sheetIndex As Integer = 0)
        With sprObj.Sheets(sheetIndex)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Changing the search kind clears both the results and the entered codes, because codes of one
    ''' kind do not apply to another.
    ''' </summary>
    Private Sub optYscode_CheckedChanged(sender As Object, e As EventArgs) Handles optYscode.CheckedChanged, optPhams.CheckedChanged, optGmCode.CheckedChanged
        If Not formLoaded Then Exit Sub
        Call TongVisibleEnable(False)
        spreadClear(sprList)
        spreadClear(sprCode)
    End Sub

    ''' <summary>
    ''' Graph helper bound to the result sheet in TongGraph1_Load.
    ''' </summary>
    Private Graph As cspModComSpread.SpreadGraphController
    ''' <summary>
    ''' Series names chosen in the graph control. It stays Nothing until the first selection, and
    ''' the redraw handlers do nothing until then.
    ''' </summary>
    Private s1Name As String()

    ''' <summary>
    ''' Hides the graph parts at start, binds Graph to sprList's sheet and fills the chart-type
    ''' options.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        Call TongVisibleEnable(False)

        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)
        Call SetCmbOptionItemAdd()
        Call SetTongGraph1Location()
    End Sub

    Private Sub SetTongGraph1Location()
        TongGraph1.SetCmbOptionSeriesLocation(1 + 8 * 10, 1)
        TongGraph1.SetCmkLocation(3, 29)
        TongGraph1.SetpnlTxt(129, 27)
    End Sub

    Private Sub SetCmbOptionItemAdd()
        ' These texts must match the strings compared in TongGraph1_cmbOptionSeries.
        TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    ''' <summary>
    ''' Shows or hides the graph check control; a search hides it until a display method finds rows.
    ''' </summary>
    Private Sub TongVisibleEnable(ByVal bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        ' The control passes its check state as sender. Checked registers the two series names and
        ' shows the graph parts; unchecked hides them and the sheet header.
        If CBool(sender) = True Then
            Call cmbGraphItemsAdd()
            TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)
        Else
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
            Graph.SetSheetHeaderVisible(False)
        End If
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' sender carries the selected series names, which are kept for later redraws.
        s1Name = CType(sender, String())
        GraphValue()
    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        If s1Name Is Nothing Then Exit Sub
        GraphValue()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from the list that matches the search kind, sorted by consumption in
    ''' descending order so the largest consumers are plotted first.
    ''' </summary>
    Private Sub GraphValue()
        Dim yValueMyung As String = If(optYscode.Checked, "약품코드", "제약회사")
        Dim gArr As Array = Nothing
        Graph.Clear()
        If Not optYscode.Checked Then
            ' Both branches project the same three fields, so SetsvValue handles either list the
            ' same way.
            gArr = (From N In gmList Order By N.somo Descending Select N.myung, N.somo, N.money).ToArray
        ElseIf optYscode.Checked Then
            gArr = (From N In YakList Order By N.somo Descending Select N.myung, N.somo, N.money).ToArray
        End If

        Call SetsvValue(gArr)

        Graph.YPlotAreaAdd("특정약품소모대장", yValueMyung)
        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)
    End Sub

    ''' <summary>
    ''' Adds one point per selected series for each item, stopping after the item index returned by
    ''' GraphValue_Number. Labels are cut to seven characters outside the drug-code view. A series
    ''' name other than the two handled leaves svINT at 0.
    ''' </summary>
    Private Sub SetsvValue(ByVal YsListArr As Array)
        Dim GraphValueNumber As Integer = If(optYscode.Checked, GraphValue_Number(YakList), GraphValue_Number(gmList))
        Dim iGraphValueNumberChk As Integer = -1
        Dim sGraphValueMyung As String = ""

        For Each svData In YsListArr
            iGraphValueNumberChk += 1
            sGraphValueMyung = If(optYscode.Checked = False, Strings.Left(svData.Myung, 7), svData.Myung)
            Dim svINT As Integer = 0
            For iSvCount As Integer = 0 To s1Name.Length - 1
                Select Case s1Name(iSvCount)
                    Case "소모량" : svINT = svData.somo
                    Case "금액" : svINT = svData.money
                End Select
                Graph.YSeriesAdd(sGraphValueMyung, svINT, s1Name(iSvCount))
            Next
            If GraphValueNumber = iGraphValueNumberChk Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Turns the count typed in the graph control into a last index. 0 or non-numeric text means
    ''' all items, and "5" gives index 4, which is five items. A count above the list size is capped
    ''' at the last index, and an empty list gives -1.
    ''' </summary>
    Private Function GraphValue_Number(ByVal SList As List(Of gmStructure)) As Integer
        Dim intNumber As Integer = CInt(Val(TongGraph1.GetTxt))
        Dim iNum As Integer = If(intNumber = 0, SList.Count - 1, intNumber - 1)
        If iNum > SList.Count - 1 Then iNum = SList.Count - 1
        Return iNum
    End Function

    ''' <summary>
    ''' sender is the selected option text, and "Clusterbar" maps to StackBar. The chart is redrawn
    ''' only once series names have been chosen.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Dim tmpVal As Object = sender

        If tmpVal = "bar" Then
            Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
        ElseIf tmpVal = "line" Then
            Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
        ElseIf tmpVal = "Clusterbar" Then
            Graph.SetSeries(SpreadGraphController.KindOfSeries.StackBar)
        ElseIf tmpVal = "Point" Then
            Graph.SetSeries(SpreadGraphController.KindOfSeries.Points)
        ElseIf tmpVal = "Area" Then
            Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End If

        If s1Name Is Nothing Then Exit Sub
        Call GraphValue()

    End Sub
    ''' <summary>
    ''' These names are also the Case labels in SetsvValue, so the two must be changed together.
    ''' </summary>
    Private Sub cmbGraphItemsAdd()
        TongGraph1.cmkGraphItemAdd("소모량", {"소모량"})
        TongGraph1.cmkGraphItemAdd("금액", {"금액"})
    End Sub
End Class
End Namespace
