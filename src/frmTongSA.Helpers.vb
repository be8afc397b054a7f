' Helper routines for the statistics form that build temporary tables, query records with SQL
' strings, print or export the list spread, and drive the progress bar and the embedded graph
' control. Query values are put straight into the SQL text, so each one goes through SqlText
' first. Many routines branch on WKSREC(site).kSetup11 = "Y", which switches to the alternate
' table names ("hys", "hjk", "hyj"), to MisDir instead of JinryoDir, and to the alternate title
' text. TongGraph1_Load creates Graph on the first sheet, and the graph handlers later rebind it
' to whichever sprList sheet is active, through svInt and SetSheetViewInt.
Imports cspControls
Imports cspCalculateStructure
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub TmpTableCreate()
        ' The site code comes from the main form's site combo; the builder creates its tables for
        ' that site.
        Dim sSaup As String = Public_Main.com_saup.SelectedValue

        Dim builder As New TongSATempDataBuilder
        builder.CreateTables(sSaup)
    End Sub

    Private Sub Ysresult(ByVal ysCode As String)
        ' The code is normalised with NumFormat before lookup, and the target name passed to
        ' InputYs is "yj" or "hyj" depending on the site setup flag.
        ysCode = NumFormat(ysCode)

        Dim tNum As String
        Dim sSaup As String = Public_Main.com_saup.SelectedValue
        If WKSREC(sSaup).kSetup11 <> "Y" Then
            tNum = "yj"
        Else
            tNum = "hyj"
        End If

        Dim sResult As Boolean
        sResult = InputYs(ysCode, sprCode.Sheets(0), tNum, True)

        ' When InputYs reports failure, the input box is cleared and refocused so the user can
        ' type again at once.
        If sResult = False Then
            txtInput.Text = ""
            txtInput.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Reads rows from the monthly table "js" followed by the first six characters of jyR.Ymd,
    ''' under the site directory. Each row is appended to tskValues as a parenthesised tuple
    ''' numbered from 1. The first row, by date then dup order, supplies skCode and skMyung.
    ''' </summary>
    Private Sub skToTmp(ByVal jyR As clsCalculateStructure.jyRecord,
                         ByRef skCode As String, ByRef tskValues As List(Of String),
                         Optional ByRef skMyung As String = "")

        Dim ssDir As String
        If WKSREC(jyR.Saup).kSetup11 <> "Y" Then
            ssDir = WSREC.JinryoDir & jyR.Saup
        Else
            ssDir = WSREC.MisDir & jyR.Saup
        End If

        Dim ssTable As String = "js" & Strings.Left(jyR.Ymd, 6)

        Dim sSql As String
        sSql = $"
        SELECT js_jinchal, js_ymd, js_dup, js_skcode, js_etc4 FROM {ssTable}
        WHERE js_saup = '{SqlText(jyR.Saup)}' 
        AND js_weibgu = '{SqlText(jyR.Weibgu)}' 
        AND js_chart = '{SqlText(jyR.Chart)}' 
        AND js_yuhyung = '{SqlText(jyR.Yuhyung)}' 
        ORDER BY js_ymd ASC, js_dup ASC "

        Dim sDt As DataTable
        sDt = My_SELECT(myCon, sSql, ssDir)
        ' With no rows, skCode and skMyung keep the caller's values and tskValues is left
        ' unchanged.
        If sDt.Rows.Count = 0 Then sDt.Dispose() : Exit Sub

        Dim iCnt As Integer = 0
        For Each sRow As DataRow In sDt.Rows
            Dim skR As skRecord
            skR = New skRecord

            skR.Saup = Trim(jyR.Saup)
            skR.Weibgu = Trim(jyR.Weibgu)
            skR.Chart = Trim(jyR.Chart)
            skR.Yuhyung = Trim(jyR.Yuhyung)

            skR.Jinchal = Trim(sRow("js_jinchal") & "")
            skR.Ymd = Trim(sRow("js_ymd") & "")
            ' Dots are removed from the code, so "A1.2" becomes "A12".
            skR.skCode = Replace(Trim(sRow("js_skcode") & ""), ".", "")
            skR.skMyung = GetStr(Trim(sRow("js_etc4") & ""), 0)
            ' If GetStr finds no name in js_etc4, the name is looked up by code and date through
            ' skNameSeek.
            If skR.skMyung = "" Then skR.skMyung = skNameSeek(skR.skCode, skR.Ymd, WKSREC(jyR.Saup).kSetup11)

            iCnt += 1

            If iCnt = 1 Then
                skCode = skR.skCode
                skMyung = skR.skMyung
            End If

            ' iCnt is written unquoted as a number, and every text value is escaped by SqlText, so
            ' the tuple can go straight into an INSERT ... VALUES list.
            tskValues.Add($"(
            '{SqlText(skR.Saup)}', '{SqlText(skR.Weibgu)}', '{SqlText(skR.Chart)}', '{SqlText(skR.Yuhyung)}', '{SqlText(skR.Jinchal)}', 
            '{SqlText(skR.Ymd)}', {iCnt}, '{SqlText(skR.skCode)}', '{SqlText(skR.skMyung)}' 
            )")

        Next

        sDt.Dispose()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value stays inside its quoted SQL literal, for
    ''' example a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds an " AND ( ... ) " clause of equality tests joined by OR. It tests jy_hcode when
    ''' optHang is checked and jy_yscode otherwise. The loop starts at index 1, so List(0) is
    ''' skipped. For {"", "A", "B"} it yields " AND (  jy_yscode = 'A' OR  jy_yscode = 'B'  ) ".
    ''' </summary>
    Private Function seekStrSeek(ByVal List() As String) As String
        Dim tCnt As Long, uCnt As Long
        uCnt = UBound(List)

        seekStrSeek = " AND ( "
        For tCnt = 1 To uCnt
            If optHang.CheckState = CheckState.Checked Then
                ' Only the last element omits the trailing OR, which keeps the clause well formed.
                If tCnt < uCnt Then seekStrSeek = seekStrSeek & " jy_hcode = '" & SqlText(List(tCnt)) & "' OR " _
                Else seekStrSeek = seekStrSeek & " jy_hcode = '" & SqlText(List(tCnt)) & "' "
            Else
                If tCnt < uCnt Then seekStrSeek = seekStrSeek & " jy_yscode = '" & SqlText(List(tCnt)) & "' OR " _
                Else seekStrSeek = seekStrSeek & " jy_yscode = '" & SqlText(List(tCnt)) & "' "
            End If
        Next tCnt
        seekStrSeek = seekStrSeek & " ) "
    End Function

    ''' <summary>
    ''' Fills slR with the patient's name, ID number, sex and address, using dicWjt as a per-chart
    ''' cache. Only charts found in wj are added to the cache, so a chart with no row is queried
    ''' again on every call.
    ''' </summary>
    Private Sub injukRead(ByVal Chart As String, ByRef slR As slRecord, ByRef dicWjt As Dictionary(Of String, clsCalculateStructure.wjtRecord))
        Dim wjtR As clsCalculateStructure.wjtRecord
        wjtR = New clsCalculateStructure.wjtRecord

        If dicWjt.TryGetValue(Chart, wjtR) = False Then
            Dim sSql As String
            sSql = $"
            SELECT wj_suname, {Decryptsql("wj_jumin", "wj_jumin")}, wj_post, wj_bunji, wj_juso, wj_enctype
            FROM wj 
            WHERE wj_chart = '{SqlText(Chart)}' "

            Dim sDt As DataTable
            sDt = My_SELECT(myCon, sSql, WSREC.DBDir)
            If sDt.Rows.Count > 0 Then
                wjtR.Suname = Trim(sDt.Rows(0)("wj_suname") & "")
                wjtR.Jumin = DecryptValue(Trim(sDt.Rows(0)("wj_jumin") & ""), Trim(sDt.Rows(0)("wj_enctype") & ""))

                ' Sex comes from the seventh character of the ID number: odd digits give "M" and
                ' even digits give "F". If the value has fewer than seven characters, Mid returns
                ' "" and Sex stays unset.
                Select Case Mid(wjtR.Jumin, 7, 1)
                    Case "1", "3", "5", "7", "9" : wjtR.Sex = "M"
                    Case "2", "4", "6", "8", "0" : wjtR.Sex = "F"
                End Select

                Dim sPost As String, sBunji As String
                sPost = Trim(sDt.Rows(0)("wj_post") & "")
                sBunji = GetStr(Trim(sDt.Rows(0)("wj_bunji") & ""), 0)

                wjtR.juso = Trim(sDt.Rows(0)("wj_juso") & "")
                ' When no stored address exists, one is built from the postcode name found by
                ' ptNameSeek plus the first GetStr part of wj_bunji.
                If wjtR.juso = "" Then wjtR.juso = ptNameSeek(sPost) & " " & sBunji

                dicWjt.Add(Chart, wjtR)
            End If

            sDt.Dispose()
        End If

        slR.Jumin = wjtR.Jumin
        slR.Suname = wjtR.Suname
        slR.Sex = wjtR.Sex
        slR.Juso = wjtR.juso
    End Sub
    ''' <summary>
    ''' Returns jk_ycode for YsCode as of Ymd, or Nothing if no row matches. The ys and jk tables
    ''' are joined, or hys and hjk for the alternate setup.
    ''' </summary>
    Private Function yCodeSearch(ByVal YsCode As String, ByVal Ymd As String) As String
        Dim sSql As String
        Dim YsCodeResult As String = Nothing
        Dim sSaup As String
        sSaup = Public_Main.com_saup.SelectedValue

        Dim ysTable As String, jkTable As String
        If WKSREC(sSaup).kSetup11 <> "Y" Then
            ysTable = "ys"
            jkTable = "jk"
        Else
            ysTable = "hys"
            jkTable = "hjk"
        End If

        sSql = " SELECT jk_ycode FROM  " & ysTable & ", " & jkTable
        sSql = sSql & " WHERE ys_code = jk_code "
        sSql = sSql & " AND ys_code = '" & SqlText(YsCode) & "' "
        ' Dates are compared as strings, so Ymd must use the same fixed-width digit format as
        ' jk_ymd and ys_jungji.
        sSql = sSql & " AND jk_ymd <= '" & SqlText(Ymd) & "' "
        sSql = sSql & " AND ( ys_jungji = '' Or ys_jungji > '" & SqlText(Ymd) & "' ) "
        ' A descending date order puts the latest entry not after Ymd in row 0, and that is the
        ' only row read.
        sSql = sSql & " ORDER BY jk_ymd DESC "

        Dim sDt As DataTable
        sDt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If sDt.Rows.Count > 0 Then YsCodeResult = sDt.Rows(0)("jk_ycode")
        sDt.Dispose()

        Return YsCodeResult
    End Function
    ''' <summary>
    ''' Builds the title and subtitle, clones the list sheet into a new FpSpread and prints the
    ''' clone, so the on-screen sheet's print settings are never changed.
    ''' </summary>
    Public Sub mPrint()
        Dim prt(1) As String
        Dim prtTitle As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim prtSubtitle As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        Dim sWe As String
        If Public_Main.opt_We.CheckState = CheckState.Checked Then sWe = "외 래" _
        Else If Public_Main.opt_ib.CheckState = CheckState.Checked Then sWe = "입 원" _
        Else sWe = "입/외"

        Dim sIO As String
        If optIn.CheckState = CheckState.Checked Then sIO = "원 내" _
        Else If optOut.CheckState = CheckState.Checked Then sIO = "원 외" _
        Else sIO = "원내/원외"

        Dim JinchalMyung As String, printTodayDate As String, sTodayDate As String
        ' Mid from position 3 drops the first two characters of the room combo text.
        JinchalMyung = Trim(Mid(com_Jinchal.Text, 3))

        Dim WardMyung As String
        WardMyung = bsBaseNameSeek("0", cmbWard.SelectedValue)
        ' An empty ward name prints as "전체" (all).
        If WardMyung.Trim = "" Then WardMyung = "전체"

        printTodayDate = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")

        ' The psychotropic-drug title is used only when optCode and HCheckBox are both checked.
        ' Otherwise the title depends on the site setup flag.
        If optCode.CheckState = CheckState.Checked And HCheckBox.CheckState = CheckState.Checked Then
            prt(0) = "향정신성 의약품통계(" & sWe & " - " & sIO & " )"
        Else
            Dim sSaup As String = Public_Main.com_saup.SelectedValue
            If WKSREC(sSaup).kSetup11 <> "Y" Then
                prt(0) = "약수가별 통계(" & sWe & " - " & sIO & " )"
            Else
                prt(0) = "한방약수가별 통계(" & sWe & " - " & sIO & " )"
            End If
        End If

        sTodayDate = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        ' The title line gets the prtTitle style prefix, and the subtitle line carries the print
        ' date, the period, the room and the ward.
        prt(0) = prtTitle & "/f1/c" & prt(0) & "/n /n"
        prt(1) = "/f2/l출력일자 : " & printTodayDate & "/c 기간 : " & sTodayDate & Space(5) & "진료실 : " & JinchalMyung & Space(5) & "병동 : " & WardMyung & "/rPage: /p///pc /n"


        Dim sprv2 As FarPoint.Win.Spread.FpSpread
        Dim vSh As FarPoint.Win.Spread.SheetView
        sprv2 = New FarPoint.Win.Spread.FpSpread
        ' Sheet 2 holds the per-chart view and sheet 1 the other views, which matches what is on
        ' screen when optChart is checked.
        If optChart.CheckState = CheckState.Checked Then
            vSh = sprList.Sheets(2)
        Else
            vSh = sprList.Sheets(1)
        End If

        sprv2.Sheets.Add(vSh.Clone)

        With sprv2.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False

            .Margin.Top = 40

            .PrintType = FarPoint.Win.Spread.PrintType.All

            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            ' Smart print may scale the page from 1.0 down to 0.3 in steps of 0.01 to meet the
            ' page limits set below.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = rules

            ' The width must fit on one page, while up to 1000 pages may be used for height.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000

            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal

            .Header = prt(0) & prt(1)
        End With


        sprv2.SafePrint(sprv2, 0)
    End Sub

    Public Sub excelPrint()
        Dim Saup As String
        Saup = Public_Main.com_saup.SelectedValue

        Dim fTitle As String
        ' The export file title gets the "한방" prefix only for sites whose setup flag is "Y".
        fTitle = If(WKSREC(Saup).kSetup11 = "Y", "한방", "") & "약수가통계"

        SaveExcel(sprList, fTitle)
    End Sub

    Private Sub sprList_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick

        ' Only clicks on a column header sort. Clicks on cells are ignored.
        If e.ColumnHeader = True Then
            SpreadSort(sender, e)
        End If

    End Sub

    Private Sub btnFavorit_Click(sender As Object, e As EventArgs) Handles btnFavorit.Click
        Dim v = New frmFavorit
        ' The presenter is built over the view with the current user record before the view is
        ' shown.
        Dim p = New FavoritPresenter(v, sUsrR)
        v.Show()
    End Sub

#Region "진행바 Visible"
    ''' <summary>
    ''' Resets the bar value to 0 whenever visibility is set, so every run starts from empty.
    ''' </summary>
    Private Sub BarVisible(ByVal bool As Boolean, Optional ByVal barText As String = Nothing)
        bar.Value = 0
        bar.Text = barText
        bar.Visible = bool
        bar.Refresh()
    End Sub

    Private Sub BarValueDisplay(ByVal cCnt As Integer, ByVal rCnt As Integer)
        ' Truncated percentage. For example, 37 of 200 gives 18.5, which becomes 18. The bar is
        ' only updated when the whole percentage changes, which avoids redrawing on every row.
        Dim tx As Integer = Int((cCnt / rCnt) * 100)
        If tx = bar.Value Then Exit Sub
        bar.Value = Int((cCnt / rCnt) * 100)
        bar.Text = Int((cCnt / rCnt) * 100) & "%"
    End Sub
    Private Sub BarValueDisplayMessage(ByVal cCnt As Integer, ByVal rCnt As Integer, ByVal dispMessage As String)
        ' Same as BarValueDisplay, but the text becomes the message followed by the percentage in
        ' brackets, such as "Reading(18%)".
        Dim tx As Integer = Int((cCnt / rCnt) * 100)
        If tx = bar.Value Then Exit Sub
        bar.Value = tx
        bar.Text = dispMessage & "(" & tx & "%)"
    End Sub

#End Region

#Region "sprative 값 검색 및 함수"
    ''' <summary>
    ''' Reading or setting this changes sprList's active sheet directly.
    ''' </summary>
    Private Property svInt As Integer
        Get
            Return sprList.ActiveSheetIndex
        End Get
        Set(ByVal value As Integer)
            sprList.ActiveSheetIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the active sheet index to its SheetView: 0 gives sheet 1, 1 gives sheet 2, and any
    ''' other index gives sheet 3.
    ''' </summary>
    Private Function SetSheetViewInt() As Object
        Dim val As Object
        Select Case svInt
            Case 0
                val = sprList_Sheet1
            Case 1
                val = sprList_Sheet2
            Case Else
                val = sprList_Sheet3
        End Select
        Return val
    End Function

#End Region


    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        ' Hides all design parts first, then creates Graph on sheet 1, loads the chart types and
        ' finally hides the graph.
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)

        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)
        SetCmbOptionItemAdd()
        TongGraphSeriesOptionLocation()
        TongGraphVisbile(False)

    End Sub

#Region "TongGraph 초기화"
    Private Sub TongGraphSeriesOptionLocation()
        TongGraph1.SetCmbOptionSeriesLocation(81, 1)
    End Sub
    Private Sub SetCmbOptionItemAdd()
        ' "bar" is both the first chart type and the one preselected.
        TongGraph1.cmbOptionItemAdd("bar", "line", "Clusterbar", "Point", "Area")
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub
#End Region

    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        ' The event passes the checkbox state as sender. Graph is rebound to the active sheet
        ' before it either loads the items or hides the header.
        Graph.SetSheetView(SetSheetViewInt())
        If sender Then
            cmbGraphItemsAdd()
        Else
            Graph.SetSheetHeaderVisible(False)
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        End If
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        ' Nothing is drawn while the value combo is empty or still shows the placeholder "값 선택".
        If TongGraph1.GetCmkTxt = "" Or TongGraph1.GetCmkTxt = "값 선택" Then Exit Sub
        GraphValue()
    End Sub

#Region "그래프 위치 및 설정"

    ''' <summary>
    ''' Loads the graph combos to match the grouping option. Code modes get two label columns, and
    ''' room or chart modes get one. The optPCode mode draws at once without any item combos.
    ''' </summary>
    Private Sub cmbGraphItemsAdd()
        TongGraph1.cmbMyungItemClear()

        If optHCode.Checked Or optMCode.Checked Then
            TongGraph1.cmbGraphItemsAdd("코드", "약수가명칭")

            TongGraph1.cmkGraphItemAdd("투여량", "투여량")
            TongGraph1.cmkGraphItemAdd("인원수", "인원수")

            GraphLocation_optHMCode()

            TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)

        ElseIf optPCode.Checked Then
            TongGraph1.SetDesignVisible(TongGraph1, True, False, False, True, False)
            GraphValue()

        ElseIf optJinchal.Checked Or optChart.Checked Then
            Dim c As String = ""
            If optJinchal.Checked Then c = "진료실명"
            If optChart.Checked Then c = "성명"

            TongGraph1.cmbGraphItemsAdd(c)

            TongGraph1.cmkGraphItemAdd("투여량", "투여량")
            TongGraph1.cmkGraphItemAdd("금액", "금액")

            GraphLocation_optJinchalChart()

            TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)

        End If
    End Sub

#Region "그래프 위치값"
    ''' <summary>
    ''' In room and chart modes the checkbox sits further left than in code modes, where the item
    ''' combo takes two labels.
    ''' </summary>
    Private Sub GraphLocation_optJinchalChart()
        TongGraph1.SetCmkLocation(3, 29)
        TongGraph1.SetpnlTxt(129, 27)

    End Sub
    Private Sub GraphLocation_optHMCode()
        TongGraph1.SetCmkLocation(129, 29)
        TongGraph1.SetpnlTxt(251, 27)
    End Sub
    Private Sub GraphDesign_YaksuCode()
        TongGraph1.SetpnlTxt(3, 27)
    End Sub
#End Region
#End Region

#Region "그래프 데이터"
    ''' <summary>
    ''' Adds one "투여량" point per item, from index 0 through pNum inclusive. For example, the text
    ''' "5" gives pNum 4 and draws the first five items. pNum is computed from SAList, not from
    ''' YaksuList.
    ''' </summary>
    Private Sub GraphValue_YaksuCode(YaksuList As Array)
        GraphDesign_YaksuCode()
        Dim pNum As Integer
        pNum = GraphValue_Number(SAList)

        Dim sI As Integer = -1
        For Each Item In YaksuList
            sI += 1

            Graph.YSeriesAdd(Item.Code, Item.Tuyeo, "투여량")

            If pNum = sI Then
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the count typed in the graph box into a last index. Blank or 0 means all items. For
    ''' example, with 3 items the text "10" gives 9, which is clamped to 2.
    ''' </summary>
    Private Function GraphValue_Number(SList As List(Of SAModel)) As Integer
        Dim i As Integer
        i = Val(TongGraph1.GetTxt())

        Dim pNum As Integer
        If i = 0 Then
            pNum = SList.Count - 1
        Else
            pNum = i - 1
        End If

        If pNum > SList.Count - 1 Then pNum = SList.Count - 1

        Return pNum
    End Function

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        ' A key press in the graph's value box redraws the graph.
        GraphValue()
    End Sub

#End Region

End Class
End Namespace
