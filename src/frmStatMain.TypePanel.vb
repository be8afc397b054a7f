' Drives the type-selection panel and several event handlers of the statistics main form.
' Yuhyung_Display relabels, retags and shows or hides the twenty-one option buttons for a given
' mode. GetYuhyung turns the comma-separated text of com_Yuhyung into the same two-digit codes
' used as tag prefixes in modes 2 and 3. Two lookups query the pronew table, one by program name
' and one by code, and hand results back through ByRef parameters. The save, reset and PDF buttons
' and ControlsSizeLoad forward an action key to displayValue, while the option and date handlers
' call frmTongKwamok.JogunSet only when the selected tab's code is one of two fixed values.
Imports System.Data.SqlClient
Imports pelnodexControls
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar
Imports pelnodexModels

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits OfficeForm

    '------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     유형(통계구분)설정 화면 변경
    ''' </summary>
    ''' <param name="Gubun"></param>
    ''' <remarks></remarks>
    Private Sub Yuhyung_Display(Gubun As String)
        ' Mode "1" uses all twenty-one options, and modes "2" and "3" run identical code; any
        ' other value changes nothing, so the previous layout stays on screen.
        If Gubun = "1" Then
            ' Only the panel height differs between modes: 250 for the twenty-one-button layout
            ' and 100 for the seven-button one.
            Pnl_Yuhyung.Size = New Size(217, 250)
            opt_Yuhyung0.Text = "전체"
            opt_Yuhyung1.Text = "보험"
            opt_Yuhyung2.Text = "급여"
            opt_Yuhyung3.Text = "NP"
            opt_Yuhyung4.Text = "NP낮병동"
            opt_Yuhyung5.Text = "장기(보험)"
            opt_Yuhyung6.Text = "장기(급여)"
            opt_Yuhyung7.Text = "완화(보험)"
            opt_Yuhyung8.Text = "완화(급여)"
            opt_Yuhyung9.Text = "DRG"
            opt_Yuhyung10.Text = "DRG(보훈무자격)"
            opt_Yuhyung11.Text = "일반"
            opt_Yuhyung12.Text = "100%"
            opt_Yuhyung13.Text = "자보"
            opt_Yuhyung14.Text = "자보(장기)"
            opt_Yuhyung15.Text = "산재"
            opt_Yuhyung16.Text = "산재후유"
            opt_Yuhyung17.Text = "외국인"
            opt_Yuhyung18.Text = "보훈(무자격)"
            opt_Yuhyung19.Text = "의급투석정액"
            opt_Yuhyung20.Text = "보훈(장기)"
            '@@유형Col을 기록해야함.
            opt_Yuhyung0.Tag = "00"
            ' Each tag apart from option 0's "00" is a two-digit code, a comma and one letter.
            ' Codes repeat (04 appears on options 1, 5, 7, 9, 10, 18 and 20), and so do letters (b
            ' on options 1 and 2), so only the full pair tells options apart.
            opt_Yuhyung1.Tag = "04,b"
            opt_Yuhyung2.Tag = "05,b"
            opt_Yuhyung3.Tag = "05,n"
            opt_Yuhyung4.Tag = "05,p"
            opt_Yuhyung5.Tag = "04,l"
            opt_Yuhyung6.Tag = "05,l"
            opt_Yuhyung7.Tag = "04,w"
            opt_Yuhyung8.Tag = "05,w"
            opt_Yuhyung9.Tag = "04,d"
            opt_Yuhyung10.Tag = "04,o"
            opt_Yuhyung11.Tag = "06,i"
            opt_Yuhyung12.Tag = "09,h"
            opt_Yuhyung13.Tag = "07,j"
            opt_Yuhyung14.Tag = "07,k"
            opt_Yuhyung15.Tag = "08,s"
            opt_Yuhyung16.Tag = "08,f"
            opt_Yuhyung17.Tag = "05,c"
            opt_Yuhyung18.Tag = "04,m"
            opt_Yuhyung19.Tag = "05,t"
            opt_Yuhyung20.Tag = "04,u"

            ' Every button is made visible again because modes 2 and 3 hide options 7 to 20, and
            ' switching back to this mode must restore them.
            opt_Yuhyung0.Visible = True
            opt_Yuhyung1.Visible = True
            opt_Yuhyung2.Visible = True
            opt_Yuhyung3.Visible = True
            opt_Yuhyung4.Visible = True
            opt_Yuhyung5.Visible = True
            opt_Yuhyung6.Visible = True
            opt_Yuhyung7.Visible = True
            opt_Yuhyung8.Visible = True
            opt_Yuhyung9.Visible = True
            opt_Yuhyung10.Visible = True
            opt_Yuhyung11.Visible = True
            opt_Yuhyung12.Visible = True
            opt_Yuhyung13.Visible = True
            opt_Yuhyung14.Visible = True
            opt_Yuhyung15.Visible = True
            opt_Yuhyung16.Visible = True
            opt_Yuhyung17.Visible = True
            opt_Yuhyung18.Visible = True
            opt_Yuhyung19.Visible = True
            opt_Yuhyung20.Visible = True
        ElseIf Gubun = "2" Then
            Pnl_Yuhyung.Size = New Size(217, 100)
            opt_Yuhyung0.Text = "전체"
            opt_Yuhyung1.Text = "보험"
            opt_Yuhyung2.Text = "의급"
            opt_Yuhyung3.Text = "일반"
            opt_Yuhyung4.Text = "자보"
            opt_Yuhyung5.Text = "산재"
            opt_Yuhyung6.Text = "100%"
            '@@유형Col을 기록해야함.
            opt_Yuhyung0.Tag = "00"
            ' Every tag here ends in the same letter z, so the two-digit prefix alone separates
            ' the options; prefixes 04 to 09 are the codes GetYuhyung returns for the same labels.
            opt_Yuhyung1.Tag = "04,z"
            opt_Yuhyung2.Tag = "05,z"
            opt_Yuhyung3.Tag = "06,z"
            opt_Yuhyung4.Tag = "07,z"
            opt_Yuhyung5.Tag = "08,z"
            opt_Yuhyung6.Tag = "09,z"

            opt_Yuhyung0.Visible = True
            opt_Yuhyung1.Visible = True
            opt_Yuhyung2.Visible = True
            opt_Yuhyung3.Visible = True
            opt_Yuhyung4.Visible = True
            opt_Yuhyung5.Visible = True
            opt_Yuhyung6.Visible = True
            ' Options 7 to 20 keep whatever Text and Tag mode 1 last gave them; only their
            ' visibility changes.
            opt_Yuhyung7.Visible = False
            opt_Yuhyung8.Visible = False
            opt_Yuhyung9.Visible = False
            opt_Yuhyung10.Visible = False
            opt_Yuhyung11.Visible = False
            opt_Yuhyung12.Visible = False
            opt_Yuhyung13.Visible = False
            opt_Yuhyung14.Visible = False
            opt_Yuhyung15.Visible = False
            opt_Yuhyung16.Visible = False
            opt_Yuhyung17.Visible = False
            opt_Yuhyung18.Visible = False
            opt_Yuhyung19.Visible = False
            opt_Yuhyung20.Visible = False
        ElseIf Gubun = "3" Then
            ' Same size, labels, tags and visibility as mode 2.
            Pnl_Yuhyung.Size = New Size(217, 100)
            opt_Yuhyung0.Text = "전체"
            opt_Yuhyung1.Text = "보험"
            opt_Yuhyung2.Text = "의급"
            opt_Yuhyung3.Text = "일반"
            opt_Yuhyung4.Text = "자보"
            opt_Yuhyung5.Text = "산재"
            opt_Yuhyung6.Text = "100%"
            '@@유형Col을 기록해야함.
            opt_Yuhyung0.Tag = "00"
            opt_Yuhyung1.Tag = "04,z"
            opt_Yuhyung2.Tag = "05,z"
            opt_Yuhyung3.Tag = "06,z"
            opt_Yuhyung4.Tag = "07,z"
            opt_Yuhyung5.Tag = "08,z"
            opt_Yuhyung6.Tag = "09,z"

            opt_Yuhyung0.Visible = True
            opt_Yuhyung1.Visible = True
            opt_Yuhyung2.Visible = True
            opt_Yuhyung3.Visible = True
            opt_Yuhyung4.Visible = True
            opt_Yuhyung5.Visible = True
            opt_Yuhyung6.Visible = True
            opt_Yuhyung7.Visible = False
            opt_Yuhyung8.Visible = False
            opt_Yuhyung9.Visible = False
            opt_Yuhyung10.Visible = False
            opt_Yuhyung11.Visible = False
            opt_Yuhyung12.Visible = False
            opt_Yuhyung13.Visible = False
            opt_Yuhyung14.Visible = False
            opt_Yuhyung15.Visible = False
            opt_Yuhyung16.Visible = False
            opt_Yuhyung17.Visible = False
            opt_Yuhyung18.Visible = False
            opt_Yuhyung19.Visible = False
            opt_Yuhyung20.Visible = False
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     Proname Select
    ''' </summary>
    ''' <param name="proMyung"></param>
    ''' <param name="Code"></param>
    ''' <param name="Gubun"></param>
    ''' <remarks></remarks>
    Private Sub programCodeSearch(proMyung As String, ByRef Code As String, ByRef Gubun As String)
        Dim SQL As String
        SQL = ""
        SQL = SQL + ControlChars.Lf + "SELECT  pro_code, pro_group, pro_subgroup, pro_myung, pro_seq, pro_groupseq"
        SQL = SQL + ControlChars.Lf + "FROM pronew"
        SQL = SQL + ControlChars.Lf + "WHERE pro_seq = '9'"
        SQL = SQL + ControlChars.Lf + "  AND pro_groupseq <> '0'"
        SQL = SQL + ControlChars.Lf + "  AND pro_index <> '1'"
        SQL = SQL + ControlChars.Lf + "  AND pro_hanbang <> '2'"
        ' The name is placed inline as a quoted literal. Backslashes are doubled first and single
        ' quotes second, so a value like ab'c is sent as ab''c inside the quotes.
        SQL = SQL + ControlChars.Lf + "  AND pro_myung = '" + Replace(Replace(proMyung, "\", "\\"), "'", "''") + "' "
        SQL = SQL + ControlChars.Lf + "ORDER BY pro_code "

        Dim iRow As DataTable
        Dim i As Integer

        iRow = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no matching row, Code and Gubun keep whatever the caller passed in, so a caller can
        ' detect a miss only by presetting them.
        If iRow.Rows.Count = 0 Then
            iRow = Nothing
            Return
        End If

        ' Each row overwrites the outputs, so when several rows match, the values from the last
        ' row in pro_code order are returned.
        For i = 0 To iRow.Rows.Count - 1
            Code = Trim(iRow.Rows(i).Item("pro_code") & "")
            Me.Name = Trim(iRow.Rows(i).Item("pro_myung") & "")
            Gubun = Trim(iRow.Rows(i).Item("pro_groupseq") & "")
        Next i

        iRow = Nothing
        Return
    End Sub

    '------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     Proname Select
    ''' </summary>
    ''' <param name="proCode"></param>
    ''' <param name="Myung"></param>
    ''' <param name="Gubun"></param>
    ''' <remarks></remarks>
    Public Sub programMyungSearch(proCode As String, ByRef Myung As String, ByRef Gubun As String)
        Dim SQL As String
        SQL = ""
        SQL = SQL + ControlChars.Lf + "SELECT  pro_code, pro_group, pro_subgroup, pro_myung, pro_seq, pro_groupseq"
        SQL = SQL + ControlChars.Lf + "FROM pronew"
        SQL = SQL + ControlChars.Lf + "WHERE pro_seq = '9'"
        SQL = SQL + ControlChars.Lf + "  AND pro_groupseq <> '0'"
        SQL = SQL + ControlChars.Lf + "  AND pro_index <> '1'"
        ' Unlike programCodeSearch, this query has no pro_hanbang filter. It matches on pro_code,
        ' with the same backslash and quote doubling.
        SQL = SQL + ControlChars.Lf + "  AND pro_code = '" + Replace(Replace(proCode, "\", "\\"), "'", "''") + "' "
        SQL = SQL + ControlChars.Lf + "ORDER BY pro_code "

        Dim iRow As DataTable
        Dim i As Integer

        iRow = My_SELECT(myCon, SQL, WSREC.DBDir)

        If iRow.Rows.Count = 0 Then
            iRow = Nothing
            Return
        End If

        ' As in programCodeSearch, no row leaves Myung and Gubun unchanged, and several rows leave
        ' the last row's values.
        For i = 0 To iRow.Rows.Count - 1
            Myung = Trim(iRow.Rows(i).Item("pro_myung") & "")
            Gubun = Trim(iRow.Rows(i).Item("pro_groupseq") & "")
        Next i

        iRow = Nothing
    End Sub

    Private Sub dt_eYmd_KeyDown(sender As Object, e As KeyEventArgs) Handles dt_eYmd.KeyDown
        ' Pressing Enter in the end date moves focus to the search button.
        If e.KeyCode = Keys.Enter Then btn_mSearch.Focus()
    End Sub

    ''' <summary>
    ''' Returns the two-digit codes for the labels in com_Yuhyung's text, in the order the labels
    ''' appear.
    ''' </summary>
    Friend Function [GetYuhyung]() As List(Of String)
        Dim buffer As New List(Of String)
        Dim splitBuffer As String()
        ' Pieces are split on a bare comma and compared untrimmed. For example, "보험, 의급" gives
        ' "보험" and " 의급", and only the first maps to a code, giving ["04"].
        splitBuffer = Split(com_Yuhyung.Text, ",")

        ' Pieces matching none of the six known labels are skipped, and a repeated label adds its
        ' code twice. Empty text yields a single empty piece and therefore an empty list.
        For i As Integer = 0 To UBound(splitBuffer)
            If splitBuffer(i) = "보험" Then buffer.Add("04")
            If splitBuffer(i) = "의급" Then buffer.Add("05")
            If splitBuffer(i) = "일반" Then buffer.Add("06")
            If splitBuffer(i) = "자보" Then buffer.Add("07")
            If splitBuffer(i) = "산재" Then buffer.Add("08")
            If splitBuffer(i) = "100%" Then buffer.Add("09")
        Next

        Return buffer
    End Function

    Private Sub dt_eYmd_ValueChanged(sender As Object, e As EventArgs) Handles dt_eYmd.ValueChanged
    End Sub

    ''' <summary>
    ''' Sends the save action key and the current program code to displayValue, with the last two
    ''' arguments left empty.
    ''' </summary>
    Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
        displayValue("화면저장", Me._proCode, "", "")
    End Sub

    Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
        displayValue("화면초기화", _proCode, "", "")
    End Sub

    ''' <summary>
    ''' Uses the same displayValue route as the save and reset buttons, with the load action key and
    ''' _proCode.
    ''' </summary>
    Friend Sub ControlsSizeLoad()
        displayValue("화면불러오기", _proCode, "", "")
    End Sub

    Private Sub btn_mPDF_Click(sender As Object, e As EventArgs) Handles btn_mPDF.Click
        ' With no selected tab there is no program code to read, so nothing happens.
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        ' Controls are disabled around the displayValue call so no other action can be started
        ' while it runs.
        controlEnabled(False)
        Dim Dim2 As String()
        ' The Tag is split on NUL or comma, and only the first part is passed on. For example, a
        ' Tag of "ABC,x" gives "ABC" as Dim2(0).
        Dim2 = Tab_Main.SelectedTab.Tag.ToString.Split(Chr(0), ",")
        displayValue("PDF", Dim2(0).ToString, "", "")
        controlEnabled(True)
    End Sub

    ''' <summary>
    ''' Shared by opt_We, opt_All and opt_Ib. Both guards return early when there is no tab to read
    ''' a code from.
    ''' </summary>
    Private Sub opt_Ib_CheckedChanged(sender As Object, e As EventArgs) Handles opt_We.CheckedChanged, opt_All.CheckedChanged, opt_Ib.CheckedChanged
        If Tab_Main.Tabs.Count = 0 Then Return
        If Tab_Main.SelectedTab Is Nothing Then Return

        Dim proCode As String = Trim(CStr(Tab_Main.SelectedTab.Tag))
        ' The code is the text before the first NUL or comma, upper-cased, so a Tag of
        ' "j0j1000010,a" becomes "J0J1000010" and still matches below.
        Dim split As String() = proCode.Split(New Char(1) {Chr(0), ","c})
        Dim Code As String = split(0).ToString.ToUpper
        ' Only these two program codes cause frmTongKwamok.JogunSet to run; for any other tab the
        ' change is ignored.
        If Code = "J0J1000004" OrElse Code = "J0J1000010" Then
            frmTongKwamok.JogunSet()
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Handles both date pickers with the same tab-code test as the option handler above, so
    ''' changing either date re-runs JogunSet for the two listed programs.
    ''' </summary>
    Private Sub dt_sYmd_ValueChanged(sender As Object, e As EventArgs) Handles dt_sYmd.ValueChanged, dt_eYmd.ValueChanged
        If Tab_Main.Tabs.Count = 0 Then Return
        If Tab_Main.SelectedTab Is Nothing Then Return

        Dim proCode As String = Trim(CStr(Tab_Main.SelectedTab.Tag))
        Dim split As String() = proCode.Split(New Char(1) {Chr(0), ","c})
        Dim Code As String = split(0).ToString.ToUpper
        If Code = "J0J1000004" OrElse Code = "J0J1000010" Then
            frmTongKwamok.JogunSet()
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Members take the default values 0, 1, 2 and so on in declaration order, so inserting or
    ''' reordering a name changes the number of every later member.
    ''' </summary>
    Friend Enum programName
        청구상병별통계
        청구상병별통계_한방
        청구행위별통계
        청구행위별통계_한방
        청구과목별통계
        청구과목별통계_한방
        상병별통계
        상병별통계_한방
        약수가통계
        약수가통계_한방
        특정약품소모대장
        지역별통계
        지역별통계_한방
        연령별통계
        연령별통계_한방
        진료비현황
        진료비현황_한방
        외래진료현황
        외래진료현황_한방
        시설기호별통계
        시설기호별통계_한방
        정신현황조사표
        수납현황
        미수금현황
        수납집계
        일일진료실적보고서
        기간별인원건수
        가정간호통계
    End Enum
End Class
End Namespace
