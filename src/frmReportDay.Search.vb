' Runs a daily report for one business site, or for every site in the site combo box, and fills
' the main spread plus two summary grids. Loading the form names a work table from COMNAME and
' runs mSearch at once. mSearch recreates that table, clears and relabels the main sheet, then for
' each site gathers figures into an ilTong array indexed by the site code's numeric value and
' shows them. The 진료 mode, chosen by chkJinryo, collects into a shared dictionary through a
' reflected billing object whose billStatNew and billStatDispose calls bracket the run, and totals
' are computed once after all sites are shown.
Option Explicit On

Imports cspModCommon
Imports cspModComSpread


Imports ConvenientLib.clsConvenient
Imports ConvenientLib.clsConvenientSpd
Imports ConvenientLib.clsConvenient_Cs
Namespace lanraLio
Partial Public Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents chk_Title As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' Its checked state sets _searchCriteria.Gubun to 진료, otherwise 수납, which picks the report
    ''' routine, the row header labels and whether the billing object is created.
    ''' </summary>
    Public WithEvents chkJinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkSanction As DevComponents.DotNetBar.Controls.CheckBoxX

    Private Sub frmReportDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)
        ' Hyphens in COMNAME become underscores because the name is put straight into DROP TABLE
        ' and CREATE TABLE statements, where a hyphen is not a valid unquoted identifier
        ' character.
        tmpTable = "ilsiljuk" & Replace(COMNAME, "-", "_")

        Call mSearch()
    End Sub
    ''' <summary>
    ''' Drops any existing copy first so each search starts from an empty table; the primary key
    ''' allows one row per chart, date and site combination, so inserting the same triple twice
    ''' fails.
    ''' </summary>
    Private Sub TempTableCreate()
        Dim strSql As String = ""
        If TableExist(myCon, "", "test", tmpTable, False) Then
            strSql = ""
            strSql += vbLf & "DROP TABLE  " & tmpTable
            Call My_EXECUTE(myCon, strSql, "test")
        End If

        strSql = ""
        strSql += vbLf & "CREATE TABLE " & tmpTable & " ( "
        strSql += vbLf & "is_chart VARCHAR(8) NOT NULL, "
        strSql += vbLf & "is_ibymd VARCHAR(8) NOT NULL, "
        strSql += vbLf & "is_saup CHAR(2) NOT NULL, "
        strSql += vbLf & "is_yuhyung CHAR(2) NOT NULL, "
        strSql += vbLf & "is_jinchal CHAR(2) NOT NULL, "
        strSql += vbLf & "is_bscode CHAR(12), "
        strSql += vbLf & "is_teymd VARCHAR(8), "
        strSql += vbLf & "PRIMARY KEY ( is_chart, is_ibymd, is_saup )) "
        ' With Transactional=0 the Aria table is non-transactional, so its rows are not rolled
        ' back with other work.
        strSql += vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        Call My_EXECUTE(myCon, strSql, "test")
    End Sub
    ''' <summary>
    ''' Rows are found by key string rather than by position. The 진료 branch relabels the summary
    ''' rows and merges column 2 headers into three-row groups, and the other branch restores the
    ''' receipt labels with different spans.
    ''' </summary>
    Private Sub RowHeaderChange()
        With spr_main.Sheets(0)
            If _searchCriteria.Gubun = "진료" Then
                .RowHeader.Cells(.Rows("수납총계").Index, 1).Value = "총금액"
                .RowHeader.Cells(.Rows("현금수납계").Index, 1).Value = "수진자총액"
                .RowHeader.Cells(.Rows("현금영수증수납계").Index, 1).Value = "청구액"
                .RowHeader.Cells(.Rows("카드수납계").Index, 1).Value = "본인부담"
                .RowHeader.Cells(.Rows("통장입금액").Index, 1).Value = "비급여"
                .RowHeader.Cells(.Rows("외래수납액").Index, 3).Value = "총액"
                .RowHeader.Cells(.Rows("외래환불액").Index, 3).Value = "청구액"
                .RowHeader.Cells(.Rows("입원퇴원수납액").Index, 3).Value = "본인부담"
                .RowHeader.Cells(.Rows("입원중간계산액").Index, 3).Value = "총액"
                .RowHeader.Cells(.Rows("입원환불액").Index, 3).Value = "청구액"
                .RowHeader.Cells(.Rows("미수입금액").Index, 3).Value = "본인부담"

                .RowHeader.Cells(.Rows("입원중간계산액").Index, 2).Value = "입원"

                .AddRowHeaderSpanCell(.Rows("외래수납액").Index, 2, 3, 1)
                .AddRowHeaderSpanCell(.Rows("입원중간계산액").Index, 2, 3, 1)
            Else
                .RowHeader.Cells(.Rows("수납총계").Index, 1).Value = "수납 총계(ⓐ + ⓑ + ⓒ)"
                .RowHeader.Cells(.Rows("현금수납계").Index, 1).Value = "ⓐ 현금수납계"
                .RowHeader.Cells(.Rows("현금영수증수납계").Index, 1).Value = "ⓑ 현금영수증수납계"
                .RowHeader.Cells(.Rows("카드수납계").Index, 1).Value = "ⓒ 카드수납계"
                .RowHeader.Cells(.Rows("통장입금액").Index, 1).Value = "통장입금액"
                .RowHeader.Cells(.Rows("외래수납액").Index, 3).Value = "수납액"
                .RowHeader.Cells(.Rows("외래환불액").Index, 3).Value = "환불액"
                .RowHeader.Cells(.Rows("입원퇴원수납액").Index, 3).Value = "퇴원수납액"
                .RowHeader.Cells(.Rows("입원중간계산액").Index, 3).Value = "중간계산액"
                .RowHeader.Cells(.Rows("입원환불액").Index, 3).Value = "환불액"

                .AddRowHeaderSpanCell(.Rows("외래수납액").Index, 2, 2, 1)
                .AddRowHeaderSpanCell(.Rows("입원퇴원수납액").Index, 2, 3, 1)
                .AddRowHeaderSpanCell(.Rows("미수입금액").Index, 2, 1, 2)
            End If
        End With
    End Sub
    Public Sub mSearch()
        ' Resets the progress bar and shows or hides it; DoEvents lets the form repaint before the
        ' long queries block the UI thread.
        Dim SearchBar = Sub(bool As Boolean)
                            With Bar
                                .Value = 0
                                .Text = ""
                                .Visible = bool
                            End With
                            Call System.Windows.Forms.Application.DoEvents()
                        End Sub

        Dim sSelDt As Date = Public_Main.dt_sYmd.Value
        Dim sEelDt As Date = Public_Main.dt_eYmd.Value
        Dim strSaup As String = Public_Main.com_saup.SelectedValue

        ' Fixed-width yyyyMMdd strings compare in the same order as the dates, so the string test
        ' below catches a start date after the end date.
        Dim sSelYmd As String = sSelDt.ToString("yyyyMMdd")
        Dim sEelYmd As String = sEelDt.ToString("yyyyMMdd")

        If sSelYmd > sEelYmd Then
            Call Msg("기간을 확인하세요.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Starts with a single slot, and each site grows it with ReDim Preserve so that ilTong(n)
        ' belongs to site code n; site 03, for example, gives an upper bound of 3.
        Dim ilTong(0) As ilTong
        '총계용 

        With Public_Main.com_saup
            Call SearchBar(True)

            _searchCriteria.sDt = sSelDt
            _searchCriteria.eDt = sEelDt
            _searchCriteria.Saup = Public_Main.com_saup.SelectedValue
            _searchCriteria.Gubun = If(chkJinryo.Checked, "진료", "수납")

            Dim Saups As New List(Of String)
            ' 전체사업장
            For i As Integer = 1 To .Items.Count - 1
                ' Item 0 is skipped, and characters 2 and 3 of each remaining item's text are
                ' taken as the two-character site code.
                Dim saup As String = Mid(.Items(i).ToString(), 2, 2)
                Saups.Add(saup)
            Next

            ' Must run before any report routine so the work table exists and is empty.
            Call TempTableCreate()
            With spr_main.Sheets(0)
                If .RowCount > 0 Then
                    ' The True argument clears only data, so the cell formatting of the sheet
                    ' stays in place.
                    .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
                End If
            End With

            Call RowHeaderChange()
            Call SprInput(sEelYmd)

            IbTeSpread.Sheets(0).RowCount = 0
            Dim list As New Dictionary(Of String, ilTong)
            Dim objBill As Object = Nothing
            If _searchCriteria.Gubun = "진료" Then
                ' Loaded by reflection and only in 진료 mode; the same instance is passed to every
                ' Jinryo_Report call and released by billStatDispose after all sites finish.
                objBill = DllReflection("cspAccounting.dll", "clsBill")
                Call objBill.billStatNew()
            End If
            ' 00 means all sites; any other value runs the same sequence once, for that site only.
            If strSaup <> "00" Then
                ReDim Preserve ilTong(Val(strSaup))
                If _searchCriteria.Gubun = "진료" Then
                    Call Jinryo_Report(objBill, list, strSaup, sSelYmd, sEelYmd, False)
                Else
                    Call Sunap_Report(ilTong, strSaup, sSelYmd, sEelYmd)
                End If

                Call ChojaeTong(ilTong, strSaup, sSelYmd, sEelYmd)
                Call IbTewonTong(ilTong, strSaup, sSelYmd, sEelYmd)
                Call ErTong(ilTong, strSaup, sSelYmd, sEelYmd)
                Call IbteQuery(ilTong, strSaup, sSelYmd, sEelYmd)

                ' A site whose kSetup11 flag is Y is shown with mode 1, and any other value with
                ' mode 2.
                If WKSREC(CInt(strSaup)).kSetup11 = "Y" Then
                    Call SpreadDisplay(ilTong, strSaup, 1)
                Else
                    Call SpreadDisplay(ilTong, strSaup, 2)
                End If
                Call Jogun(strSaup, sEelYmd)
                Call SpreadDisplay_Jinryo(list)
                Call SpreadSum()
                Call KwaYuhyungSum()
            Else

                For sgf As Integer = 0 To Saups.Count - 1
                    Dim i As String = Saups(sgf)
                    ReDim Preserve ilTong(Val(i))
                    If _searchCriteria.Gubun = "진료" Then
                        ' The last argument is False only for the first site in the list and True
                        ' for every later one, so Jinryo_Report receives False only on its first
                        ' call of the run.
                        Call Jinryo_Report(objBill, list, i, sSelYmd, sEelYmd, If(sgf > 0, True, False))
                    Else
                        Call Sunap_Report(ilTong, i, sSelYmd, sEelYmd)
                    End If

                    Call ChojaeTong(ilTong, i, sSelYmd, sEelYmd)
                    Call IbTewonTong(ilTong, i, sSelYmd, sEelYmd)
                    Call ErTong(ilTong, i, sSelYmd, sEelYmd)
                    Call IbteQuery(ilTong, i, sSelYmd, sEelYmd)
                    If WKSREC(CInt(i)).kSetup11 = "Y" Then
                        Call SpreadDisplay(ilTong, i, 1)
                    Else
                        Call SpreadDisplay(ilTong, i, 2)
                    End If
                    Call Jogun(i, sEelYmd)
                Next
                ' The 진료 dictionary and both total passes are shown once, after the loop, so they
                ' cover every site.
                Call SpreadDisplay_Jinryo(list)
                Call SpreadSum()
                Call KwaYuhyungSum()
            End If
            If _searchCriteria.Gubun = "진료" Then Call objBill.billStatDispose()
            Call SearchBar(False)
        End With
    End Sub

    ''' <summary>
    ''' Row totals are built first: column 1 of each row except the last receives the sum of columns
    ''' 2 onward. Then the last row receives each column's sum over the rows above, so its column 1
    ''' is the grand total. With columns 2 to 4 holding 1, 2 and 3, column 1 becomes 6. Because +=
    ''' adds to what is already there, column 1 and the last row must start empty or zero.
    ''' </summary>
    Private Sub KwaYuhyungSum()
        With KwaSpread.Sheets(0)
            For tkdy As Integer = 0 To .RowCount - 2
                For wf As Integer = 2 To .ColumnCount - 1
                    .Cells(tkdy, 1).Value += .Cells(tkdy, wf).Value
                Next
            Next
            For wf As Integer = 1 To .ColumnCount - 1
                For tkdy As Integer = 0 To .RowCount - 2
                    .Cells(.RowCount - 1, wf).Value += .Cells(tkdy, wf).Value
                Next
            Next
        End With

        ' Same two-pass totalling as the KwaSpread grid above, with row totals first and column
        ' totals after.
        With YuhyungSpread.Sheets(0)
            For tkdy As Integer = 0 To .RowCount - 2
                For wf As Integer = 2 To .ColumnCount - 1
                    .Cells(tkdy, 1).Value += .Cells(tkdy, wf).Value
                Next
            Next
            For wf As Integer = 1 To .ColumnCount - 1
                For tkdy As Integer = 0 To .RowCount - 2
                    .Cells(.RowCount - 1, wf).Value += .Cells(tkdy, wf).Value
                Next
            Next
        End With
    End Sub

End Class
End Namespace
