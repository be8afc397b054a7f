Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports DevComponents.DotNetBar
Imports pelnodexModCommon
Imports pelnodexModels
Imports pelnodexModComSpread

Namespace lanraLio
''' <summary>
''' Builds per-code statistics in two work tables on the "test" connection and shows them in
''' sprList, either one row per code or one row per code and chart. mSearch runs a search: it reads
''' the filters from Public_Main and this form, recreates the tables with TmpTableCreate, fills them
''' through DataAdd and tmpDataAdd, and then calls ListDisplay or DataDisplay. DataDisplay also
''' refills CList, which the TongGraph1 handlers read to draw the chart.
''' </summary>
Public Class frmTongCSK
    ''' <summary>
    ''' Declared As Object, so every member reached through it (dt_pYmd, com_saup, opt_Ib and the
    ''' rest) is bound late, at run time; a misspelled member fails only when that line runs.
    ''' </summary>
    Public Public_Main As New Object
    ''' <summary>
    ''' clTable gets one row per grouping key, holding the name, the jumin value, the days and the
    ''' total. tcTable gets one row per key and code. The names are "csklist" or "tongcsk", then
    ''' COMNAME with hyphens turned into underscores, then the selected com_saup value. For example,
    ''' COMNAME "PC-01" with the value "01" gives "csklistPC_0101".
    ''' </summary>
    Dim clTable As String = ""
    Dim tcTable As String = ""
    ''' <summary>
    ''' Stays False until Load has finished, so a chk_List change during form setup does not query
    ''' tables that do not exist yet.
    ''' </summary>
    Dim FormLoad As Boolean = False
    ''' <summary>
    ''' Only DataDisplay fills this list, and it clears it first. TongGraphValue returns early while
    ''' the list is empty, so the graph has data only after a per-code display.
    ''' </summary>
    Dim CList As New List(Of CSKsource)
    Dim Graph As SpreadGraphController
    ''' <summary>
    ''' Set by the cmkGraphValueCheckList handler. SetGraphValue loops over it and adds one Y series
    ''' per entry.
    ''' </summary>
    Dim cmbItem() As String
    ''' <summary>
    ''' Holds one entry per code row of DataDisplay. ChongJinryo sets the graph's sort order, and
    ''' the other numbers are plotted according to the value check list.
    ''' </summary>
    Private Structure CSKsource
        Dim Code As String
        Dim Myung As String
        Dim GunSoo As Integer
        Dim ChongJinryo As Single
        Dim GunJinryo As Single
        Dim ildangJinryo As Single
        ''' <summary>
        ''' The parameter order starts with Myung and then Code, which is not the field order.
        ''' DataDisplay passes (Gumsek, Code, ...) to match this signature.
        ''' </summary>
        Public Sub New(ByVal Myung As String, ByVal Code As String, ByVal GunSoo As Integer, ByVal ChongJinryo As Single, ByVal GunJinryo As Single, ByVal ildangJinryo As Single)
            Me.Myung = Myung
            Me.Code = Code
            Me.GunSoo = GunSoo
            Me.ChongJinryo = ChongJinryo
            Me.GunJinryo = GunJinryo
            Me.ildangJinryo = ildangJinryo
        End Sub
    End Structure
    Private Sub frmTongCSK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Gilsunam As String = ""
        ' Format gives an eight-digit year-month-day string, which is the date form MCombox_Doctor
        ' receives here.
        Gilsunam = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        SpreadSetCursor(Me)

        ' When kSetup11 is "Y", the fourth argument is True. The same switch chooses "H" over "Y"
        ' in the search dialog and "hsk" over "sk" in tmpDataAdd.
        If WKSREC(Public_Main.com_saup.SelectedValue).kSetup11 <> "Y" Then
            MCombox_Doctor(com_Jinchal, Gilsunam, False, False, True, "")
        Else
            MCombox_Doctor(com_Jinchal, Gilsunam, False, True, True, "")
        End If

        ' Starts at 0. mSearch copies the trimmed text into the source table names, so "0" becomes
        ' part of names such as "gi" + Sde + dbGubun + "0" + yyyyMM.
        txt_Chasu.Text = 0
        clTable = "csklist" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        tcTable = "tongcsk" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        ' Creates empty work tables at load, so a chk_List change before the first search reads
        ' valid, empty tables.
        TmpTableCreate()
        FormLoad = True
    End Sub

    ''' <summary>
    ''' Opens the code search from cspSeek.dll, loaded by reflection. Calls on usekeyp are
    ''' late-bound. Snum is read back after the call, and with MultiSelect it holds the chosen codes
    ''' joined by "|".
    ''' </summary>
    Private Sub txt_Input_ButtonCustomClick(sender As Object, e As EventArgs) Handles txt_Input.ButtonCustomClick
        Dim usekeyp As New Object
        Dim Snum As String = ""
        Dim Sname As String = ""
        Dim GilStr As String = ""

        GilStr = Format(Public_Main.dt_pYmd.value, "yyyyMMdd")
        usekeyp = DllReflection("cspSeek.dll", "clsSeek")
        With usekeyp
            If WKSREC(Public_Main.com_saup.SelectedValue).kSetup11 <> "Y" Then
                .SkSearch(WSREC, myCon, "Y", Snum, Sname, MultiSelect:=True)
            Else
                .SkSearch(WSREC, myCon, "H", Snum, Sname, MultiSelect:=True)
            End If
        End With

        ' An empty result, such as a cancelled search, only returns focus to the input box.
        If Trim(Snum) = "" Then
            txt_Input.Focus()
        Else
            ' For example, "A10|B20" splits into two codes. Each code is upper-cased and added to
            ' the first sheet of sprCode through InputSKAdd.
            Dim SRec() As String = Snum.Split("|")

            For Each SNumber As String In SRec
                Snum = SNumber
                Snum = UCase(Snum)
                InputSKAdd(Snum, GilStr, sprCode.Sheets(0), WKSREC(Public_Main.com_saup.SelectedValue).kSetup11) '상병추가
            Next

            txt_Input.Text = ""
            txt_Input.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only Enter is handled; other keys pass through unchanged. Trim and UCase turn " k35 " into
    ''' "K35" before it is added.
    ''' </summary>
    Private Sub txt_Input_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_Input.KeyDown
        Dim SangNum As String = ""
        Dim GilStr As String = ""
        GilStr = Format(Public_Main.dt_pYmd.value, "yyyyMMdd")
        Select Case e.KeyCode
            Case Keys.Enter
                SangNum = UCase(Trim(txt_Input.Text))
                If Trim(SangNum) = "" Then
                    txt_Input.Focus()
                    Exit Sub
                End If
                InputSKAdd(SangNum, GilStr, sprCode.Sheets(0), WKSREC(Public_Main.com_saup.SelectedValue).kSetup11)
                txt_Input.Text = ""
                txt_Input.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' When checked, the search covers all codes: the code list and input are disabled and emptied.
    ''' mSearch then skips the code check, and tmpDataAdd leaves out the gs_skcode condition.
    ''' </summary>
    Private Sub chk_All_CheckedChanged(sender As Object, e As EventArgs) Handles chk_All.CheckedChanged
        If chk_All.Checked = False Then
            txt_Input.Enabled = True
            sprCode.Enabled = True
        Else
            txt_Input.Enabled = False
            sprCode.Enabled = False
            txt_Input.Text = ""
            ' Setting RowCount to 0 first throws away the old rows, so the 15 rows that follow are
            ' blank rather than the first 15 old ones.
            sprCode.Sheets(0).RowCount = 0
            sprCode.Sheets(0).RowCount = 15
        End If
    End Sub

    ''' <summary>
    ''' Removes the active row only when its column 0 has text, so the blank padding rows stay in
    ''' place.
    ''' </summary>
    Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
        With sprCode.Sheets(0)
            If Trim(.Cells(.ActiveRowIndex, 0).Text) = "" Then Exit Sub '빈줄은 그냥 나간다
            .RemoveRows(.ActiveRowIndex, 1)
        End With
    End Sub

    ''' <summary>
    ''' A right click on a data cell opens the delete menu. Clicks on row or column headers are
    ''' ignored.
    ''' </summary>
    Private Sub sprCode_CellClick(sender As Object, e As CellClickEventArgs) Handles sprCode.CellClick
        If e.RowHeader Or e.ColumnHeader Then Exit Sub '행머리이거나 열머리면 나간다
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MenuBar.SetContextMenuEx(sprCode, mnuDelete) '오른쪽 버튼클릭시 메뉴표시
        End If

    End Sub

    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete '자료삭제
                With sprCode.Sheets(0)
                    ' Unlike mnuDel, this checks for an empty sheet first, because an empty sheet
                    ' has no active row whose cell could be read.
                    If .RowCount <= 0 Then Exit Sub
                    If Trim(.Cells(.ActiveRowIndex, 0).Text) = "" Then Exit Sub '빈줄은 그냥 나간다
                    .RemoveRows(.ActiveRowIndex, 1)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' On every drop-down, the list is refilled for the dt_sYmd to dt_eYmd range, not for the
    ''' single date used at Load. The Saup flag is True only when the first com_saup entry is
    ''' selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim Sdate As String = ""
        Dim Ediate As String = ""
        Dim Hanbang As Boolean
        Dim Saup As Boolean
        Sdate = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Ediate = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Hanbang = If(Public_Main.opt_Hanbang.Checked, True, False)
        Saup = If(Public_Main.com_saup.SelectedIndex = 0, True, False)
        MCombox_Doctor(com_Jinchal, Sdate, False, Hanbang, Saup, Ediate)
    End Sub


    ''' <summary>
    ''' Switches between the two views by re-reading the current work tables, without searching
    ''' again.
    ''' </summary>
    Private Sub chk_List_CheckedChanged(sender As Object, e As EventArgs) Handles chk_List.CheckedChanged
        If FormLoad = False Then Exit Sub
        If chk_List.Checked Then
            ListDisplay()
        Else
            DataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' The public entry point for a search. It reads the filters, checks that codes are present
    ''' unless chk_All is set, recreates the work tables, calls DataAdd for one unit or for every
    ''' listed unit, and then displays the result. The progress panel is hidden again at the end.
    ''' </summary>
    Public Sub mSearch()
        Dim Saup As String = ""
        Dim Sde As String = ""
        Dim Jinchal As String = ""
        Dim WeibGu As String = ""
        Dim Yuhyung As String = ""

        Dim ArrdbGubun() As String
        Dim ArrSkcode() As String
        Dim Chasu As String = ""

        Dim Sym As String = ""
        Dim Eym As String = ""

        Dim Arrwhere() As String
        Dim ArrList() As String
        Dim Lcnt As Integer = 0
        Dim IsmainSkCode As Boolean = False

        ' The graph stays disabled while the search runs. DataDisplay enables it again only when
        ' it writes rows.
        TongGraph1ChkEnabled(False)
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "청구상병별 통계 준비중..."

        Saup = Public_Main.com_saup.SelectedValue

        Jinchal = com_Jinchal.SelectedValue

        ' The one-letter Sde becomes part of the source table names. If no option is checked, it
        ' stays empty and the names carry no letter.
        If opt_Paper.Checked Then
            Sde = "s"
        ElseIf opt_Disk.Checked Then
            Sde = "d"
        ElseIf opt_Edi.Checked Then
            Sde = "e"
        End If

        ' opt_Ib gives "1", opt_We gives "2", and neither gives "9". DataAdd treats "9" as both
        ' "1" and "2".
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            WeibGu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            WeibGu = "2"
        Else
            WeibGu = "9"
        End If

        Chasu = Trim(txt_Chasu.Text)

        ' The Tag is split on commas; the first separator is the default Char. The result is a
        ' flat list of pairs: a type code, then a category letter. For example, "01,b,02,i" gives
        ' ArrList {"01","02"} and Arrwhere {"b","i"}.
        ArrdbGubun = Public_Main.com_Yuhyung.tag.ToString.Split(New Char, ",")

        ReDim ArrList(0)
        ReDim Arrwhere(0)


        ' With a leading "99", only the first pair is used. For example, "99,z" gives ArrList
        ' {"99"} and Arrwhere {"z"}. tmpDataAdd then drops the gs_yuhyung condition, and in
        ' DataAdd the letter "z" matches every category block.
        If ArrdbGubun(0).ToString = "99" Then
            Yuhyung = "0"
            ArrList(0) = ArrdbGubun(0).ToString
            Arrwhere(0) = ArrdbGubun(1).ToString
        Else
            Yuhyung = "1"
            ' Even indexes hold type codes and the next index holds the letter, so the Tag must
            ' have an even number of items for lLoop1 + 1 to stay in range.
            For lLoop1 As Integer = 0 To UBound(ArrdbGubun)
                If lLoop1 Mod 2 = 0 Then
                    ReDim Preserve ArrList(Lcnt), Arrwhere(Lcnt)
                    ArrList(Lcnt) = ArrdbGubun(lLoop1).ToString
                    Arrwhere(Lcnt) = ArrdbGubun(lLoop1 + 1).ToString
                    Lcnt += 1
                End If
            Next
        End If


        Sym = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        Eym = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")


        ' Checked selects rows with gs_skgubun '1'. Unchecked selects only rows with any other
        ' value, so the two choices never overlap.
        If opt_mSkcode.Checked = True Then
            IsmainSkCode = True
        Else
            IsmainSkCode = False
        End If


        ' Index 0 stays an empty placeholder, and codes start at index 1. tmpDataAdd also loops
        ' from 1, so a Count below 2 means no code was entered. For example, two codes give {"",
        ' "A10", "B20"}, with Count 3.
        Lcnt = 0
        ReDim Preserve ArrSkcode(Lcnt)

        If chk_All.Checked Then
        Else
            With sprCode.Sheets(0)
                ' The scan stops at the last row holding data, and blank rows before it are
                ' skipped. Dots are removed, so "A10.1" becomes "A101".
                For lLoop1 As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    If .Cells(lLoop1, 0).Value <> "" Then
                        Lcnt += 1
                        ReDim Preserve ArrSkcode(Lcnt)
                        ArrSkcode(Lcnt) = Replace(.Cells(lLoop1, 0).Text, ".", "")
                    End If
                Next
            End With


            If ArrSkcode.Count < 2 Then
                pnlBar.Visible = False
                MsgBox("조회할 상병을 선택하세요.!!", vbInformation, "예 시 메 디 (주)")
                Exit Sub
            End If
        End If


        ' Recreating the tables clears the previous results. When all units are searched, every
        ' unit's rows go into the same pair of tables.
        TmpTableCreate()


        ' The value "00" means all units. Items 1 to Count-1 are used and item 0 is skipped. The
        ' unit code passed on is the second and third characters of each item's text before the
        ' first comma.
        If Saup <> "00" Then
            ' Mid(...,1,6) passes only the year and month, so tmpDataAdd steps month by month and
            ' the day part of the range is ignored.
            DataAdd(Saup, Sde, WeibGu, ArrList, Arrwhere, Chasu, Mid(Sym, 1, 6), Mid(Eym, 1, 6), IsmainSkCode, ArrSkcode)
        Else
            For lLoop1 = 1 To (Public_Main.com_saup.Items.Count - 1)
                ArrdbGubun = Public_Main.com_saup.items(lLoop1).ToString.Split(New Char() {New Char, ","})
                Dim tSaup As String = Mid(ArrdbGubun(0).ToString, 2, 2)
                DataAdd(tSaup, Sde, WeibGu, ArrList, Arrwhere, Chasu, Mid(Sym, 1, 6), Mid(Eym, 1, 6), IsmainSkCode, ArrSkcode)
            Next
        End If


        If chk_List.Checked Then
            ListDisplay()
        Else
            DataDisplay()
        End If

        pnlBar.Visible = False

    End Sub

    ''' <summary>
    ''' For each (type, letter) pair, this calls tmpDataAdd once for every matching category block
    ''' and visit value. The letter "z" matches every block, and WeibGu "9" runs both "1" and "2"
    ''' wherever a block has both. Blocks d, l, u, o, k and w run only "1", and t runs only "2". For
    ''' example, ("01","b") with "9" makes two calls, ("1","b") and ("2","b").
    ''' </summary>
    Private Sub DataAdd(ByVal Saup As String, ByVal Sde As String, ByVal WeibGu As String, ByVal tYuhyung() As String, ByVal tdbGubun() As String, ByVal Chasu As String, ByVal Sym As String, ByVal Eym As String, ByVal ImpSk As Boolean, ByVal List() As String)
        Dim Lcnt As Integer = 0
        Dim Yuhyung As String = ""
        Dim dbGubun As String = ""

        Lcnt = UBound(tYuhyung)

        For lLoop1 As Integer = 0 To Lcnt

            Yuhyung = tYuhyung(lLoop1)
            dbGubun = tdbGubun(lLoop1)

            '보험
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "b" Then '보험
                ' DoEvents repaints the label. It also processes clicks and keys in the middle of
                ' the run, so other handlers on this form can run before the search finishes.
                lblInfo.Text = "보험 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "b", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "b", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '일반
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "i" Then '일반
                lblInfo.Text = "일반 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "i", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "i", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '자보
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "j" Then '자보
                lblInfo.Text = "자보 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "j", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "j", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '산재
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "s" Then '산재
                lblInfo.Text = "산재 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "s", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "s", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '보험100
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "h" Then '보험100
                lblInfo.Text = "보험100% 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "h", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "h", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '의료급여 정신과정액
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "n" Then '의료급여 정신과정액
                lblInfo.Text = "NP의료급여 정신과정액 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "n", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "n", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            'DRG
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "d" Then
                lblInfo.Text = "DRG 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "d", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '정신과 낮병동
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "p" Then
                lblInfo.Text = "정신과 낮병동 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "p", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "p", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '장기요양
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "l" Then
                lblInfo.Text = "장기요양 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "l", Chasu, Sym, Eym, ImpSk, List)
                End If

            End If

            '산재후유증상
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "f" Then '산재후유증상
                lblInfo.Text = "산재후유증상 데이터집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "f", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "f", Chasu, Sym, Eym, ImpSk, List)
                End If

            End If

            '외국인/노숙
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "c" Then '외국인
                lblInfo.Text = "외국인/노숙자 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "c", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "c", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '보훈
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "m" Then
                lblInfo.Text = "보훈(무자격자) 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "m", Chasu, Sym, Eym, ImpSk, List)
                End If

                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then '입원
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "m", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            '보훈장기요양청구
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "u" Then
                lblInfo.Text = "보훈(무자격자-장기요양) 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "u", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If

            'DRG(무자격자)
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "o" Then
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then
                    lblInfo.Text = "DRG(무자격자) 데이터 집계중..."
                    Application.DoEvents()
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "o", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If
            '자보(장기)
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "k" Then
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then
                    lblInfo.Text = "자보(장기) 데이터 집계중..."
                    Application.DoEvents()
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "k", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If
            '완화

            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "w" Then
                lblInfo.Text = "완화의료 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "1" Then '외래
                    tmpDataAdd(Saup, "1", Yuhyung, Sde, "w", Chasu, Sym, Eym, ImpSk, List)
                End If

            End If

            '의료급여투석정액
            If Trim(dbGubun) = "z" Or Trim(dbGubun) = "t" Then
                lblInfo.Text = "의료급여투석정액 데이터 집계중..."
                Application.DoEvents()
                If Trim(WeibGu) = "9" Or Trim(WeibGu) = "2" Then
                    tmpDataAdd(Saup, "2", Yuhyung, Sde, "t", Chasu, Sym, Eym, ImpSk, List)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Drops and recreates both work tables on "test". The clTable key has eight columns. tcTable
    ''' adds tc_skcode to that key, so one key can carry several codes. tmpDataAdd writes with
    ''' REPLACE INTO, so a second row with the same key overwrites the first instead of failing.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim SqlQuery As String = ""

        ' The names are computed again from the current com_saup selection, so they follow the
        ' unit chosen when the search starts, even when it was changed after Load.
        clTable = "csklist" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        tcTable = "tongcsk" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue


        If TableExist(myCon, "", "test", clTable, False) = True Then
            SqlQuery = ""
            SqlQuery = SqlQuery & vbLf & "DROP TABLE " & clTable & " "
            My_EXECUTE(myCon, SqlQuery, "test")
        End If
        SqlQuery = ""
        SqlQuery = SqlQuery & vbLf & "CREATE TABLE " & clTable & " ( "
        SqlQuery = SqlQuery & vbLf & "      csk_week VARCHAR(1) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_saup VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_weibgu VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_chart VARCHAR(8) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_yuhyung VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_ackgubun VARCHAR(3) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_inymd VARCHAR(8) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_gidup INTEGER NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "      csk_suname VARCHAR(50) DEFAULT '', "
        SqlQuery = SqlQuery & vbLf & "      csk_jumin VARCHAR(48) DEFAULT '', "
        SqlQuery = SqlQuery & vbLf & "      csk_ilsu INTEGER, "
        SqlQuery = SqlQuery & vbLf & "      csk_chong FLOAT, "
        SqlQuery = SqlQuery & vbLf & "      csk_telephone VARCHAR(20) DEFAULT '', "
        SqlQuery = SqlQuery & vbLf & "      csk_enctype VARCHAR(1) DEFAULT 'Y', "
        SqlQuery = SqlQuery & vbLf & "PRIMARY KEY ( csk_week, csk_saup, csk_weibgu, csk_chart, csk_yuhyung, csk_ackgubun, csk_inymd, csk_gidup )) "
        ' Aria with Transactional=0 is MariaDB table syntax, so this statement needs a MariaDB
        ' server behind myCon.
        SqlQuery = SqlQuery & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlQuery, "test")

        If TableExist(myCon, "", "test", tcTable, False) = True Then
            SqlQuery = ""
            SqlQuery = SqlQuery & vbLf & "DROP TABLE " & tcTable & " "
            My_EXECUTE(myCon, SqlQuery, "test")
        End If
        SqlQuery = ""
        SqlQuery = SqlQuery & vbLf & "CREATE TABLE " & tcTable & " ( "
        SqlQuery = SqlQuery & vbLf & "tc_week VARCHAR(1) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_saup VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_weibgu VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_chart VARCHAR(8) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_yuhyung VARCHAR(2) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_ackgubun VARCHAR(3) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_inymd VARCHAR(8) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_gidup INTEGER NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_skcode VARCHAR(8) NOT NULL, "
        SqlQuery = SqlQuery & vbLf & "tc_myung VARCHAR(60), "
        SqlQuery = SqlQuery & vbLf & "PRIMARY KEY ( tc_week, tc_saup, tc_weibgu, tc_chart, tc_yuhyung, tc_ackgubun, tc_inymd, tc_gidup, tc_skcode ) )"
        SqlQuery = SqlQuery & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlQuery, "test")


    End Sub

    ''' <summary>
    ''' Handles one unit, visit value, type and category. It walks each month from Sym to Eym, skips
    ''' months where either source table is missing, selects the gs rows joined to gi, and writes
    ''' one clTable row per distinct key and one tcTable row per result row. Each row is written
    ''' with its own statement.
    ''' </summary>
    Private Sub tmpDataAdd(ByVal Saup As String, ByVal WeibGu As String, ByVal Yuhyung As String, ByVal Sde As String, ByVal dbGubun As String, ByVal Chasu As String, ByVal Sym As String, ByVal Eym As String, ByVal ImpSk As Boolean, ByVal List() As String)
        Dim dt As New DataTable
        Dim dt2 As New DataTable

        Dim SqlQuery As String
        Dim SqlQuery1 As String = ""
        Dim SqlQuery2 As String = ""
        Dim SqlClTable As String = ""
        Dim SqlTcTable As String = ""
        Dim SqlClValue As String = ""
        Dim SqlTcValue As String = ""

        Dim YearMon As String = ""
        Dim Skgubun As String = ""

        Dim kSetup11 As Boolean = False

        Dim CskTable As String = ""
        Dim GsTable As String = ""
        Dim rt As Integer = 0
        Dim lt As Integer = 0
        Dim rCnt As Long = 0
        Dim lCnt As Long = 0
        Dim Row As Integer = 0
        Dim gubun As String = ""
        Dim Code As String = ""
        Dim ChartNumber As String = ""
        Dim CheckChart As String = ""
        Dim Telephone As String = ""
        Dim FilePath As String = ""

        ' When kSetup11 is not "Y", "1" reads from DiskDir and anything else from GdiskDir,
        ' lowercased. When it is "Y", "2" reads from Setup38 and anything else from Setup39. Saup
        ' is appended in every case. kSetup11 also selects "hsk" over "sk" for the name lookup.
        If WKSREC(Saup).kSetup11 <> "Y" Then
            If Trim(WeibGu) = "1" Then
                FilePath = LCase(Trim(WSREC.DiskDir)) + Saup
            Else
                FilePath = LCase(Trim(WSREC.GdiskDir)) + Saup
            End If
        Else
            If Trim(WeibGu) = "2" Then
                FilePath = WSREC.Setup38 + Saup
            Else
                FilePath = WSREC.Setup39 + Saup
            End If
            kSetup11 = True
        End If

        SqlClTable = SqlClTable & vbLf & "REPLACE INTO " & clTable & " VALUES "

        SqlTcTable = SqlTcTable & vbLf & " REPLACE INTO " & tcTable & " VALUES  "


        ' YearMon and Eym are both six-digit yyyyMM strings, so the string comparison in the loop
        ' follows calendar order.
        YearMon = Sym

        Do Until YearMon > Eym
            Application.DoEvents()
            rt = CInt(Strings.Left(YearMon, 4))
            lt = CInt(Mid(YearMon, 5, 2))


            CskTable = "gi" + Sde + dbGubun + Chasu + YearMon
            GsTable = "gs" + Sde + dbGubun + Chasu + YearMon

            ' GoTo jumps to the month step, so a missing table skips only the query and the loop
            ' still moves forward.
            If TableExist(myCon, "gumsaek", FilePath, CskTable, False) = False Then GoTo nexNum
            If TableExist(myCon, "gumsaek", FilePath, GsTable, False) = False Then GoTo nexNum

            SqlQuery = ""
            SqlQuery = SqlQuery & vbLf & "SELECT gs_week, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_skcode, gs_ymd "
            SqlQuery = SqlQuery & vbLf & "  ,gi_suname, " & Decryptsql("gi_jumin", "gi_jumin") & ", gi_chong, gi_ilsu, gi_enctype"
            ' skmyung is gs_etc3 when that is non-empty. Otherwise it is the newest sk or hsk name
            ' in the WSREC.DBDir database whose sk_ymd is not later than gs_ymd.
            SqlQuery = SqlQuery & vbLf & " , (CASE WHEN gs_etc3 <> '' THEN gs_etc3 ELSE (SELECT sk_kormyung FROM " + WSREC.DBDir + "." & If(kSetup11, "hsk", "sk") & " WHERE sk_code = gs_skcode AND sk_ymd <= gs_ymd ORDER BY sk_ymd DESC LIMIT 1 ) END ) as skmyung "
            SqlQuery = SqlQuery & vbLf & "FROM " & QuoteIdentifier(GsTable) & " "
            ' The outer join keeps gs rows that have no gi match. Those rows have an empty
            ' gi_suname and write no clTable row, and the inner joins in the display methods then
            ' drop their tcTable rows.
            SqlQuery = SqlQuery & vbLf & "LEFT OUTER JOIN " & QuoteIdentifier(CskTable) & " ON gs_week = gi_week AND gs_saup = gi_saup AND gs_weibgu = gi_weibgu AND gs_chart = gi_chart AND gs_yuhyung = gi_yuhyung ANd gs_ackgubun = gi_ackgubun AND gs_gidup = gi_dup  "
            SqlQuery = SqlQuery & vbLf & "WHERE gs_saup = '" & Saup & "' "
            SqlQuery = SqlQuery & vbLf & "  AND gs_weibgu = '" & WeibGu & "' "

            If Trim(Yuhyung) <> "99" Then
                SqlQuery = SqlQuery & vbLf & "  AND gs_yuhyung = '" & Yuhyung & "' "
            End If

            ' Builds "( gs_skcode = 'x' OR ... )" from List(1) to List(UBound); only the last code
            ' has no OR. For example, {"", "A10", "B20"} writes A10 with OR and B20 without it.
            ' Each code has its dots removed and is escaped.
            If chk_All.Checked = False Then
                SqlQuery = SqlQuery & vbLf & "  AND ( "
                For li As Integer = 1 To UBound(List)
                    If li < UBound(List) Then
                        SqlQuery = SqlQuery & vbLf & "       gs_skcode = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(List(li), ".", "")) & "' OR "
                    Else
                        SqlQuery = SqlQuery & vbLf & "       gs_skcode = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(List(li), ".", "")) & "' "
                    End If
                Next
                SqlQuery = SqlQuery & vbLf & "      ) "
            End If

            If ImpSk Then
                '조건(기존의 주상병 체크)
                SqlQuery = SqlQuery & vbLf & "  AND gs_skgubun = '1' "
            Else
                SqlQuery = SqlQuery & vbLf & "  AND gs_skgubun <> '1' "
            End If

            ' Sorting by the key fields keeps the rows of each key together, which the gubun check
            ' below relies on.
            SqlQuery = SqlQuery & vbLf & "ORDER BY gs_week, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode "
            dt = My_SELECT(myCon, SqlQuery, FilePath)
            gubun = ""

            cBar.Value = 0
            cBar.ProgressText = ""
            If dt.Rows.Count > 0 Then
                rCnt = dt.Rows.Count
                lCnt = 0

                For Each row3 As DataRow In dt.Rows
                    Application.DoEvents()
                    ' The concatenated key matches the clTable primary key fields. SqlQuery1 is
                    ' rebuilt only when the key changes, at the first row of each key.
                    Code = Trim(row3("gs_week") & "") & Saup & WeibGu & Trim(row3("gs_chart") & "") & Trim(row3("gs_yuhyung") & "") & Trim(row3("gs_ackgubun") & "") & Trim(row3("gs_inymd") & "") & row3("gs_gidup")
                    If Trim(gubun) <> Trim(Code) Then
                        If Trim(row3("gi_suname") & "") <> "" Then
                            Telephone = TelephoneSeek(Trim(row3("gs_chart") & ""))
                            SqlQuery1 = " ( '" & Trim(row3("gs_week") & "") & "', '" & Saup & "', '" & WeibGu & "', '" & Trim(row3("gs_chart") & "") & "'"
                            SqlQuery1 = SqlQuery1 & vbLf & "    , '" & Trim(row3("gs_yuhyung") & "") & "', '" & Trim(row3("gs_ackgubun") & "") & "', '" & Trim(row3("gs_inymd") & "") & "' "
                            SqlQuery1 = SqlQuery1 & vbLf & "    , " & (row3("gs_gidup") & ", '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(row3("gi_suname") & "")) + "'")
                            SqlQuery1 = SqlQuery1 & vbLf & "    , " + Encryptsql(DecryptValue(Trim(row3("gi_jumin") & ""), Trim(row3("gi_enctype") & ""))) & ""
                            SqlQuery1 = SqlQuery1 & vbLf & "    , " & (row3("gi_ilsu") & ", " & (row3("gi_chong") & ""))
                            SqlQuery1 = SqlQuery1 & vbLf & "    , '" & Telephone & "', '" & Trim(row3("gi_enctype") & "") & "' )" & Space(1)
                        End If
                        gubun = Trim(Code)
                    End If

                    ' When no name was found, the fixed text is stored as the name; otherwise
                    ' GetStr(...,0) of the name is stored.
                    Skgubun = IIf(Trim(row3("skmyung") & "") = "", "미 등 록 상 병", GetStr(Trim(row3("skmyung") & ""), 0))

                    SqlQuery2 = " ( '" & Trim(row3("gs_week") & "") & "', '" & Saup & "', '" & WeibGu & "', '" & Trim(row3("gs_chart") & "") & "' "
                    SqlQuery2 = SqlQuery2 & vbLf & "   , '" & Trim(row3("gs_yuhyung") & "") & "', '" & Trim(row3("gs_ackgubun") & "") & "', '" & Trim(row3("gs_inymd") & "") & "' "
                    SqlQuery2 = SqlQuery2 & vbLf & "   , " & row3("gs_gidup") & ", '" & Trim(row3("gs_skcode") & "") & "', '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(Skgubun)) & "' )" & Space(1)

                    lCnt = lCnt + 1
                    ' The percentage is rounded by CLng. For example, 3 of 8 rows is 37.5, which
                    ' becomes 38.
                    cBar.Value = CLng((lCnt / rCnt) * 100)
                    cBar.ProgressText = CLng((lCnt / rCnt) * 100) & "%"

                    ' SqlQuery1 keeps its value between rows, so it runs again for every following
                    ' row of the same key. REPLACE INTO on the same primary key makes each repeat
                    ' write the same data again.
                    If SqlQuery1 <> "" Then
                        My_EXECUTE(myCon, SqlClTable & SqlQuery1, "test")
                    End If
                    If SqlQuery2 <> "" Then
                        My_EXECUTE(myCon, SqlTcTable & SqlQuery2, "test")
                    End If


                Next
            End If
            dt = Nothing
' The month step runs both after a query and after a skipped month.
nexNum:
            lt += 1
            ' Month 12 rolls over: lt becomes 13, so rt goes up by one and lt goes back to 1.
            ' Format then rebuilds a four-digit year followed by "01".
            If lt > 12 Then
                rt += 1
                lt = 1
            End If
            YearMon = Format(rt, "0000") & Format(lt, "00")

        Loop

    End Sub

    ''' <summary>
    ''' Wraps the name in backticks and doubles any backtick inside it, so a`b becomes `a``b`.
    ''' </summary>
    Private Function QuoteIdentifier(ByVal Name As String) As String
        Return "`" & Name.Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' Shows one row per group of code, name, chart, type, patient name and jumin. COUNT(*) counts
    ''' the joined key rows in each group, and csk_ilsu and csk_chong are summed over them. A totals
    ''' row is added at the end. The graph stays disabled in this view.
    ''' </summary>
    Private Sub ListDisplay()
        Dim dt1 As DataTable
        Dim SqlQuery As String
        Dim Code As String = ""

        TongGraph1ChkEnabled(False)

        Dim WkCnt As Long = 0
        Dim iCnt As Long = 0
        Dim cnt As Long = 0
        Dim ilsicnt As Long = 0
        Dim vgunsoo As Single = 0
        Dim gunsoo As Double = 0
        Dim chongjin As Double = 0
        Dim sum1 As Long = 0
        Dim sum2 As Double = 0
        Dim sum3 As Long = 0
        Dim sum12 As Double = 0
        Dim sum13 As Single = 0


        SqlQuery = ""
        SqlQuery = SqlQuery & vbLf & "SELECT tc_skcode, tc_myung, COUNT(*) AS skcnt, SUM(csk_ilsu) AS ilsu, SUM(csk_chong) AS chong, csk_chart, csk_yuhyung, csk_suname"
        SqlQuery = SqlQuery & vbLf & "     , " & Decryptsql("csk_jumin", "csk_jumin") & ", csk_telephone, csk_enctype "
        SqlQuery = SqlQuery & vbLf & "FROM " & tcTable & ", " & clTable & " "
        SqlQuery = SqlQuery & vbLf & "WHERE tc_saup = csk_saup "
        SqlQuery = SqlQuery & vbLf & "  AND tc_week = csk_week "
        SqlQuery = SqlQuery & vbLf & "  AND tc_weibgu = csk_weibgu "
        SqlQuery = SqlQuery & vbLf & "  AND tc_chart = csk_chart "
        SqlQuery = SqlQuery & vbLf & "  AND tc_yuhyung = csk_yuhyung "
        SqlQuery = SqlQuery & vbLf & "  AND tc_ackgubun = csk_ackgubun "
        SqlQuery = SqlQuery & vbLf & "  AND tc_inymd = csk_inymd "
        SqlQuery = SqlQuery & vbLf & "  AND tc_gidup = csk_gidup "
        SqlQuery = SqlQuery & vbLf & "GROUP BY tc_skcode, tc_myung, csk_chart, csk_yuhyung, csk_suname, csk_jumin "

        dt1 = My_SELECT(myCon, SqlQuery, "test")
        sprList.Sheets(0).RowCount = 0
        If dt1.Rows.Count > 0 Then

            ' One extra row is reserved for the totals line.
            WkCnt = dt1.Rows.Count + 1
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(0).RowCount = WkCnt
            iCnt = 0
            sum1 = 0
            sum2 = 0
            sum12 = 0

            ' Built from every chart number in the result. SetDict runs before the loop so that
            ' GetModel can look up the address for each row.
            Dim jumin As New WjDataController(dt1.Rows.Cast(Of Object).Select(Function(dR) Trim(dR("csk_chart"))).ToArray)
            jumin.SetDict()

            For Each skRow As DataRow In dt1.Rows
                Application.DoEvents()
                cnt = skRow("skCnt")
                chongjin = skRow("Chong")
                ilsicnt = skRow("Ilsu")

                ' gunsoo is the total divided by the count, rounded to 0 decimals. vgunsoo is the
                ' total divided by the days, or 0 when there are no days. For example, a total of
                ' 90000 with count 4 and 9 days gives 22500 and 10000.
                gunsoo = Round(chongjin / cnt, 0, False, "")
                If ilsicnt > 0 Then
                    vgunsoo = Round(chongjin / ilsicnt, 0, False, "")
                Else
                    vgunsoo = 0
                End If
                With sprList.Sheets(0)
                    Dim chartNumber As String = Trim(skRow("csk_chart") & "")
                    ' The code and name cells are written only when tc_skcode differs from the
                    ' previous row's, so consecutive rows of one code show them once.
                    If Trim(Code) <> Trim(skRow("tc_skcode") & "") Then
                        .Cells(iCnt, 0).Value = Trim(skRow("tc_skcode") & "")
                        .Cells(iCnt, 1).Value = Trim(skRow("tc_myung") & "")
                        Code = Trim(skRow("tc_skcode") & "")
                    End If
                    .Cells(iCnt, 2).Value = Format(skRow("skCnt"), "##,###,##0")
                    .Cells(iCnt, 3).Value = Format(skRow("Chong"), "###,###,###,##0")
                    .Cells(iCnt, 4).Value = Format(gunsoo, "##,###,###,##0")
                    .Cells(iCnt, 5).Value = Format(ilsicnt, "###,###,##0")
                    .Cells(iCnt, 6).Value = Format(vgunsoo, "##,###,###,##0")
                    .Cells(iCnt, 7).Value = chartNumber
                    .Cells(iCnt, 8).Value = Trim(skRow("csk_yuhyung") & "")
                    .Cells(iCnt, 9).Value = Trim(skRow("csk_suname") & "")
                    ' Shows the first seven characters formatted as "000000-0" followed by
                    ' "******". For example, "0123456" gives "012345-6******"; the format restores
                    ' the leading zero that Val drops.
                    .Cells(iCnt, 10).Value = Format(Val(Strings.Left(DecryptValue(Trim(skRow("csk_jumin") & ""), Trim(skRow("csk_enctype") & "")), 7)), "000000-0") & "******"
                    .Cells(iCnt, 11).Value = Trim(skRow("csk_telephone") & "")
                    .Cells(iCnt, .Columns("주소").Index).Value = jumin.GetModel(chartNumber).juso
                End With

                sum1 = sum1 + cnt
                sum2 = sum2 + chongjin
                sum3 = sum3 + ilsicnt

                iCnt += 1
                cBar.Value = CLng((iCnt / WkCnt) * 100)
                cBar.ProgressText = CLng((iCnt / WkCnt) * 100) & "%"
            Next
            dt1 = Nothing

            With sprList.Sheets(0)
                ' The totals row ratios come from the column totals, not from averaging the row
                ' ratios.
                sum12 = Round(sum2 / sum1, 0, False, "")
                sum13 = Round(sum2 / sum3, 0, False, "")
                .Cells(iCnt, 1).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"
                .Cells(iCnt, 2).Value = Format(sum1, "##,###,##0")
                .Cells(iCnt, 3).Value = Format(sum2, "###,###,###,##0")
                .Cells(iCnt, 4).Value = Format(sum12, "##,###,###,##0")
                .Cells(iCnt, 5).Value = Format(sum3, "###,###,##0")
                .Cells(iCnt, 6).Value = Format(sum13, "##,###,###,##0")
                .Cells(iCnt, 7).Value = ""
                .Cells(iCnt, 8).Value = ""
                .Cells(iCnt, 9).Value = ""
                .Cells(iCnt, 10).Value = ""
                .Cells(iCnt, 11).Value = ""
                ' The whole totals row is shaded across every column.
                .Cells(iCnt, 0, iCnt, .ColumnCount - 1).BackColor = Color.FromArgb(221, 235, 211)

            End With

        End If

    End Sub

    ''' <summary>
    ''' Shows one row per code and name, summed over all keys, followed by a totals row. CList is
    ''' rebuilt in the same row order, and the graph is enabled only when at least one row was
    ''' written.
    ''' </summary>
    Private Sub DataDisplay()
        Dim dt1 As New DataTable
        Dim SqlQuery As String
        Dim Code As String

        Dim WkCnt As Long = 0
        Dim iCnt As Long = 0
        Dim cnt As Long = 0
        Dim ilsicnt As Long = 0
        Dim vgunsoo As Single = 0
        Dim gunsoo As Double = 0
        Dim chongjin As Double = 0
        Dim sum1 As Long = 0
        Dim sum2 As Double = 0
        Dim sum3 As Long = 0
        Dim sum12 As Double = 0
        Dim sum13 As Single = 0

        CList.Clear()
        SqlQuery = "SELECT tc_skcode, tc_myung, COUNT(*) AS skcnt, SUM(csk_ilsu) AS ilsu, SUM(csk_chong) AS chong "
        SqlQuery = SqlQuery & vbLf & "FROM " & tcTable & ", " & clTable & " "
        SqlQuery = SqlQuery & vbLf & "WHERE tc_week = csk_week "
        SqlQuery = SqlQuery & vbLf & "  And tc_saup = csk_saup "
        SqlQuery = SqlQuery & vbLf & "  AND tc_weibgu = csk_weibgu "
        SqlQuery = SqlQuery & vbLf & "  AND tc_chart = csk_chart "
        SqlQuery = SqlQuery & vbLf & "  AND tc_yuhyung = csk_yuhyung "
        SqlQuery = SqlQuery & vbLf & "  AND tc_ackgubun = csk_ackgubun "
        SqlQuery = SqlQuery & vbLf & "  AND tc_inymd = csk_inymd "
        SqlQuery = SqlQuery & vbLf & "  AND tc_gidup = csk_gidup "
        SqlQuery = SqlQuery & vbLf & "GROUP BY tc_skcode, tc_myung "

        dt1 = My_SELECT(myCon, SqlQuery, "test")
        With sprList.Sheets(0)
            ' Clears only the data in the existing cells before the row count is reset, so no old
            ' values remain in the formatted cells.
            If .RowCount > 0 Then
                Call .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
            End If
            .RowCount = 0
        End With

        If dt1.Rows.Count > 0 Then
            WkCnt = dt1.Rows.Count + 1
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(0).RowCount = WkCnt
            sum1 = 0
            sum2 = 0

            For Each skRow As DataRow In dt1.Rows
                Application.DoEvents()
                cnt = skRow("skCnt")
                ilsicnt = skRow("Ilsu")
                chongjin = skRow("Chong")

                ' The per-count and per-day figures use RoundD here. A day count of 0 or less
                ' gives a per-day value of 0. The totals are guarded against zero below.
                gunsoo = RoundD(chongjin / cnt, 0, False, "")
                vgunsoo = If(ilsicnt <= 0, 0, RoundD(chongjin / ilsicnt, 0, False, ""))

                With sprList.Sheets(0)
                    .Cells(iCnt, 0).Value = Trim(skRow("tc_skcode") & "")
                    Code = Trim(skRow("tc_skcode") & "")
                    .Cells(iCnt, 1).Value = Trim(skRow("tc_myung") & "")
                    Dim Gumsek As String = Trim(skRow("tc_myung") & "")
                    .Cells(iCnt, 2).Value = Format(skRow("skCnt"), "##,###,##0")
                    .Cells(iCnt, 5).Value = Format(ilsicnt, "###,###,##0")
                    .Cells(iCnt, 3).Value = Format(skRow("Chong"), "###,###,###,##0")
                    .Cells(iCnt, 4).Value = Format(gunsoo, "##,###,###,##0")
                    .Cells(iCnt, 6).Value = Format(vgunsoo, "##,###,###,##0")
                    .Cells(iCnt, 7).Value = ""
                    .Cells(iCnt, 8).Value = ""
                    .Cells(iCnt, 9).Value = ""
                    .Cells(iCnt, 10).Value = ""
                    .Cells(iCnt, 11).Value = ""
                    ' The entry stores the per-count figure as GunJinryo and the per-day figure as
                    ' ildangJinryo. These are the values the graph plots.
                    CList.Add(New CSKsource(Gumsek, Code, cnt, chongjin, gunsoo, vgunsoo))

                    sum1 = sum1 + cnt
                    sum2 = sum2 + chongjin
                    sum3 = sum3 + ilsicnt

                End With

                iCnt += 1
                cBar.Value = CLng((iCnt / WkCnt) * 100)
                cBar.ProgressText = CLng((iCnt / WkCnt) * 100) & "%"
            Next

            With sprList.Sheets(0)
                sum12 = If(sum1 <> 0, RoundD(sum2 / sum1, 0, False, ""), 0)
                sum13 = If(sum3 <> 0, RoundD(sum2 / sum3, 0, False, ""), 0)

                .Cells(iCnt, 1).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"
                .Cells(iCnt, 2).Value = Format(sum1, "##,###,##0")
                .Cells(iCnt, 3).Value = Format(sum2, "###,###,###,##0")
                .Cells(iCnt, 4).Value = Format(sum12, "##,###,###,##0")
                .Cells(iCnt, 5).Value = Format(sum3, "###,###,##0")
                .Cells(iCnt, 6).Value = Format(sum13, "##,###,###,##0")
                .Cells(iCnt, 7).Value = ""
                .Cells(iCnt, 8).Value = ""
                .Cells(iCnt, 9).Value = ""
                .Cells(iCnt, 10).Value = ""
                .Cells(iCnt, 11).Value = ""
                .Cells(iCnt, 0, iCnt, 11).BackColor = Color.FromArgb(221, 235, 211)
            End With
            TongGraph1ChkEnabled(True)
        End If

        dt1 = Nothing
    End Sub

    ''' <summary>
    ''' Sets the print header and the smart-print rules for sprList and prints it. The title changes
    ''' when kSetup11 is "Y", and the header shows the print date, the dt_sYmd to dt_eYmd range and
    ''' the com_Jinchal text.
    ''' </summary>
    Public Sub mPrint()
        Dim PrintTitle As String ' 양식 출력시 사업소명과 기간을 출력
        Dim PrintHeader As String ' 양식 출력시 상단 출력 문구
        Dim strYoung As String = ""
        Dim strJinchal As String = ""
        Dim StrPrintDate As String = ""
        Dim STitle1 As String = ""
        Dim STitle2 As String = ""

        ' These FarPoint header codes set the font name, size and style, and store the font under
        ' a number. Later, /f1 and /f2 apply the stored fonts, /c, /l and /r align the text, /p
        ' prints the page number and /n starts a new line.
        Dim strF1_Font As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1" '항목_사이즈 16
        Dim strF2_Font As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2" '항목_사이즈 10

        If Public_Main.opt_We.CheckState = CheckState.Checked Then
            strYoung = "외 래"
        ElseIf Public_Main.opt_ib.CheckState = CheckState.Checked Then
            strYoung = "입 원"
        Else
            strYoung = "입/외"
        End If

        ' Drops the first two characters of the com_Jinchal text.
        strJinchal = Trim(Mid(com_Jinchal.Text, 3))


        StrPrintDate = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")
        STitle2 = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        If WKSREC(Public_Main.com_saup.SelectedValue).kSetup11 <> "Y" Then
            STitle1 = strF1_Font + "/f1/c" & "청구 상병별 통계" + "(" + strYoung + " )" + "/n /n"
        Else
            STitle1 = strF1_Font + "/f1/c" & "한방 청구 상병별 통계" + "(" + strYoung + " )" + "/n /n"
        End If

        PrintTitle = STitle1
        PrintHeader = "/f2/l출력일자 : " & StrPrintDate & "/c 기간: " & STitle2 & "              진료실 : " & strJinchal & "/rPage: /p///pc /n"

        With sprList.Sheets(0).PrintInfo
            .Orientation = PrintOrientation.Auto '출력방향
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit '칼럼머리매 출력
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = PrintType.All

            ' Tries landscape first, then scales the output down from 1 to 0.3 in 0.01 steps.
            ' SmartPrintPagesWide 1 keeps every column on one page width, and 1000 allows that
            ' many pages in height.
            Dim smartPrintRules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
            smartPrintRules.Add(New LandscapeRule(ResetOption.None))
            smartPrintRules.Add(New ScaleRule(ResetOption.All, 1, 0.3F, 0.01F))

            .SmartPrintRules = smartPrintRules ' 스마트출력시
            .SmartPrintPagesWide = 1 ' 칼럼 출력페이지 수 
            .SmartPrintPagesTall = 1000 ' 행 출력페이지 수
            .UseSmartPrint = True
            .Centering = Centering.Horizontal

            .Header = PrintTitle + PrintHeader
        End With
        sprList.SafePrint(sprList, 0)
    End Sub

#Region "TongGraph1_Graph"
    ''' <summary>
    ''' Hides the graph design controls, disables the graph check, creates the controller on
    ''' sprList_Sheet1 and fills the series kinds with "bar" selected. Graph exists only after this
    ''' runs, and the other graph handlers use it.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        TongGraph1ChkEnabled(False)
        Graph = New SpreadGraphController(sprList_Sheet1)
        SetCmbOptionItemAdd()
        SetGraphDesignLocation()
    End Sub
    Private Sub SetGraphDesignLocation()
        TongGraph1.SetCmbOptionSeriesLocation(81, 1)
    End Sub
    Private Sub SetCmbOptionItemAdd()
        TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub
    Private Sub TongGraph1ChkEnabled(ByVal bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    ''' <summary>
    ''' sender carries the checked state. When checked, the design controls are shown and the name
    ''' and value choices are filled. When unchecked, they are hidden again and the sheet header is
    ''' turned off.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        If sender Then
            TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)
            SetCmbItem()
            SetCmbcheckItem()
        Else
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
            Graph.SetSheetHeaderVisible(False)
        End If
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        cmbItem = sender
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        TongGraphValue()
    End Sub
    ''' <summary>
    ''' Draws only when CList has entries and both the name choice and the value choice are set, not
    ''' empty and not the prompt text. Items are sorted by ChongJinryo, largest first, and labelled
    ''' by Code or Myung. The graph is cleared, the values are added, and the plot area and chart
    ''' are built.
    ''' </summary>
    Private Sub TongGraphValue()
        If CList.Count = 0 Then Return
        Dim GunsooCnt As Integer = Val(TongGraph1.GetTxt())
        Dim GetCmbTXT As String = TongGraph1.GetCmbTXT()
        Dim GetCmkTxt As String = TongGraph1.GetCmkTxt()
        If GetCmbTXT = "명칭 선택" Or GetCmbTXT = "" Or GetCmkTxt = "값 선택" Or GetCmkTxt = "" Then Return
        Dim SListArr As Array = Nothing
        If GetCmbTXT = "코드" Then
            SListArr = (From c In CList Order By c.ChongJinryo Descending
                        Select c.Code, c.GunSoo, c.ChongJinryo, c.GunJinryo, c.ildangJinryo).ToArray
        Else
            SListArr = (From c In CList Order By c.ChongJinryo Descending
                        Select c.Myung, c.GunSoo, c.ChongJinryo, c.GunJinryo, c.ildangJinryo).ToArray
        End If
        If SListArr.Length = 0 Then Return
        Graph.Clear()
        SetGraphValue(SListArr, GetCmbTXT)
        Graph.YPlotAreaAdd("청구상병별통계", GetCmbTXT)
        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)
    End Sub
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        ' sender is the series name as text. An unknown name leaves the series unchanged, and the
        ' graph is redrawn either way.
        Select Case sender
            Case "bar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select
        TongGraphValue()
    End Sub

    ''' <summary>
    ''' Each item is labelled by its code or by the first six characters of its name. One Y value is
    ''' added per selected measure. The loop stops at index SearchNumber, so with 10 items and the
    ''' text "3" only items 0 to 2 are plotted. Member access on List is late-bound against the
    ''' projected type.
    ''' </summary>
    Private Sub SetGraphValue(ByVal CListArr As Array, ByVal GetCmbTXT As String)
        Dim SearchNumber As Integer = GraphValue_Number(CListArr)
        Dim Number As Integer = -1

        Dim Arr As String = ""
        For Each List As Object In CListArr
            Number = Number + 1
            Select Case GetCmbTXT
                Case "코드"
                    Arr = List.Code
                Case Else
                    Arr = Strings.Left(List.Myung, 6)
            End Select

            Dim tempGunso As Single = 0

            For lLoop1 As Integer = 0 To cmbItem.Length - 1
                Select Case cmbItem(lLoop1)
                    Case "건수"
                        tempGunso = List.GunSoo
                    Case "총진료비"
                        tempGunso = List.ChongJinryo
                    Case "건당진료비"
                        tempGunso = List.GunJinryo
                    Case "일당진료비"
                        tempGunso = List.ildangJinryo
                End Select

                Graph.YSeriesAdd(Arr, tempGunso, cmbItem(lLoop1))
            Next

            If SearchNumber = Number Then
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' A blank or non-numeric text, which Val reads as 0, selects every item. A larger count is cut
    ''' to the last index; for example, "25" with 10 items gives 9. A negative count gives an index
    ''' the loop never reaches, so every item is plotted.
    ''' </summary>
    Private Function GraphValue_Number(ByVal SListArr As Array) As Integer
        Dim GunsooCnt As Integer = Val(TongGraph1.GetTxt())
        Dim Number As Integer = If(GunsooCnt = 0, SListArr.Length - 1, GunsooCnt - 1)
        If Number > SListArr.Length - 1 Then Number = SListArr.Length - 1
        Return Number
    End Function

    Private Sub SetCmbItem()
        TongGraph1.cmbMyungItemClear()
        ' These two texts are the ones TongGraphValue and SetGraphValue compare with "코드"; any
        ' other choice uses the name.
        TongGraph1.cmbGraphItemsAdd(New String() {"코드", "명칭"})
    End Sub

    Private Sub SetCmbcheckItem()
        ' Each entry must match one of the measure names in SetGraphValue's Select Case. An entry
        ' with any other name would plot 0.
        TongGraph1.cmkGraphItemAdd("건수", New String() {"건수"})
        TongGraph1.cmkGraphItemAdd("총진료비", New String() {"총진료비"})
        TongGraph1.cmkGraphItemAdd("건당진료비", New String() {"건당진료비"})
        TongGraph1.cmkGraphItemAdd("일당진료비", New String() {"일당진료비"})
    End Sub
#End Region
End Class
End Namespace
