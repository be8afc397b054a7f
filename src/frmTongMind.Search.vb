' Builds and prints the statistics sheet for the psychiatric facility status survey on a spread
' form, using the period pickers of Public_Main as its date range. On load, GetTongMindTag fills
' MindRecord with the sheet's tagged cells, then the clinic combo is filled and the caption cells
' get today's date. Every later read or write of a count or caption cell goes through MindRecord,
' so that lookup must run first. mSearch checks the period, blanks the count cells, rewrites the
' captions for the chosen range and then calls IbTestSave. mPrint prints the filled sheet on one
' landscape page.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports DevComponents.DotNetBar
Imports cspControls
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Partial Public Class frmTongMind
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Win 폼 생성자"

    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
#End Region


#Region " SPREAD & MISC VARIABLES "
#End Region

#Region " 내원유형/검진유형 콤보박스 "

    Private Sub frmTongMind_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strYY As String
        Dim strMM As String
        Dim strDD As String
        Dim strHlag As String

        ' The date parts are cut by position from the yyyyMMdd text, so 20240915 gives "2024",
        ' "09" and "15".
        strYY = Microsoft.VisualBasic.Left(Format(Date.Now, "yyyyMMdd"), 4)
        strMM = Mid(Format(Date.Now, "yyyyMMdd"), 5, 2)
        strDD = Mid(Format(Date.Now, "yyyyMMdd"), 7, 2)

        ' The months are zero-padded and two digits long, so comparing them as text gives the same
        ' order as comparing numbers. "07" to "12" select 하반기, and "01" to "06" select 상반기.
        If strMM > "06" Then
            strHlag = "하반기"
        Else
            strHlag = "상반기"
        End If

        SpreadSetCursor(Me)

        ' GetTongMindTag has to run before the cell writes below. Those writes take their row and
        ' column from MindRecord, which is empty until the tags have been looked up.
        GetTongMindTag()

        With Me

            ' On load the list is built for the print date alone, with an empty end date. The
            ' DropDown handler replaces it with the list for the search period.
            MCombox_Doctor(com_Jinchal, Format(Public_Main.dt_pYmd.Value, "yyyyMMdd"), False, CBool(Public_Main.HanBang), True, "")

            With .sprList.Sheets(0)

                .Cells(MindRecord.LeftHang.Row.Index, MindRecord.LeftHang.Column.Index).Value = " " & strYY & "." & strMM & "." & strDD & vbCrLf & vbCrLf & "현재" & vbCrLf & vbCrLf & "입원중인" & vbCrLf & vbCrLf & "재원환자" & vbCrLf & vbCrLf & "분류" & vbCrLf & vbCrLf & "(폐쇄병상," & vbCrLf & vbCrLf & "개방병상," & vbCrLf & vbCrLf & "포함," & vbCrLf & vbCrLf & "낮병동" & vbCrLf & vbCrLf & "제외)"
                ' Both ends of the range are today at load time, for example "2024년 하반기 중
                ' 09.15~09.15". mSearch later overwrites these captions with the real start and
                ' end of the period.
                .Cells(MindRecord.Hwanja1.Row.Index, MindRecord.Hwanja1.Column.Index).Value = strYY & "년 " & strHlag & " 중 " & strMM & "." & strDD & "~" & strMM & "." & strDD & " " & "정신과에 입원한 환자누계" & vbCrLf & "(동일환자가 2회이상 입원한경우 2번계산)"
                .Cells(MindRecord.Hwanja2.Row.Index, MindRecord.Hwanja2.Column.Index).Value = strYY & "년 " & strHlag & " 중 " & strMM & "." & strDD & "~" & strMM & "." & strDD & " " & "정신과에 퇴원한 환자누계" & vbCrLf & "(동일환자가 2회이상 퇴원한경우 2번계산)"

            End With

        End With

    End Sub

    ''' <summary>
    ''' Load fills the doctor list for the print date only; each drop-down rebuilds it for the
    ''' main window's search period, with the same 한방 flag and "00 전체" entry as on load.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim sDate As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eDate As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        MCombox_Doctor(com_Jinchal, sDate, False, CBool(Public_Main.HanBang), True, eDate)
    End Sub
#End Region

#Region " TEMP TABLE "

    Private Sub TempTableCreate()

        ' With On Error Resume Next, a failed DROP does not stop the CREATE from running. A failed
        ' CREATE raises nothing to the caller either.
        On Error Resume Next

        Dim SqlStmt As String

        ' The table name ends with COMNAME, so each COMNAME value gets its own work table.
        ' Dropping the table and creating it again on every call means it always starts empty.
        SqlStmt = "DROP TABLE IF EXISTS jss" & COMNAME
        My_EXECUTE(myCon, SqlStmt, "test")

        SqlStmt = "CREATE TABLE jss" & COMNAME & " ( "
        SqlStmt = SqlStmt & vbCrLf & " jss_chart CHAR(8) NOT NULL, jss_ibymd CHAR(8) NOT NULL, jss_fymd CHAR(8), "
        SqlStmt = SqlStmt & vbCrLf & " jss_yuhyung CHAR(2), jss_jongbl CHAR(1), jss_gubun CHAR(1), jss_jinchal CHAR(2), jss_kwamok CHAR(2), jss_ibyuhyung CHAR(2), "
        SqlStmt = SqlStmt & vbCrLf & " jss_sex CHAR(2), jss_nai INTEGER, jss_skcode CHAR(10), jss_ilsu FLOAT, "
        SqlStmt = SqlStmt & vbCrLf & " jss_etc1 VARCHAR(60), jss_etc2 VARCHAR(60), jss_etc3 VARCHAR(60), "
        ' The primary key allows at most one row for each pair of chart and admission date. A
        ' second insert with the same pair is rejected.
        SqlStmt = SqlStmt & vbCrLf & " PRIMARY KEY (jss_chart, jss_ibymd)) "
        My_EXECUTE(myCon, SqlStmt, "test")

    End Sub

#End Region

#Region "Tag"
    ''' <summary>
    ''' Each MindRecord field is set to the cell of sheet 0 that carries the matching tag text.
    ''' Cells can therefore move on the sheet layout without any change here, as long as each tag
    ''' stays on its cell.
    ''' </summary>
    Private Sub GetTongMindTag()

        With Me.sprList.Sheets(0)
            MindRecord.LeftHang = .GetCellFromTag(Nothing, "왼쪽항목")

            MindRecord.M = .GetCellFromTag(Nothing, "남자")
            MindRecord.F = .GetCellFromTag(Nothing, "여자")

            MindRecord.Self = .GetCellFromTag(Nothing, "자의입원")
            MindRecord.Agree = .GetCellFromTag(Nothing, "동의입원")
            MindRecord.Bohoja = .GetCellFromTag(Nothing, "보호의무자입원1")
            MindRecord.Haengjeong = .GetCellFromTag(Nothing, "행정입원")
            MindRecord.Emergency = .GetCellFromTag(Nothing, "응급입원")
            MindRecord.IbKita = .GetCellFromTag(Nothing, "입원유형기타")

            MindRecord.Bohum = .GetCellFromTag(Nothing, "건강보험")

            MindRecord.Jong1 = .GetCellFromTag(Nothing, "의료급여1종")
            MindRecord.Jong2 = .GetCellFromTag(Nothing, "의료급여2종")

            MindRecord.BohumKita = .GetCellFromTag(Nothing, "의료보장기타")

            MindRecord.Under10 = .GetCellFromTag(Nothing, "10세미만")
            ' The age brackets are matched by their upper bound. Under20 is found by "19세",
            ' Under30 by "29세", and so on up to Under65 with "64세".
            MindRecord.Under20 = .GetCellFromTag(Nothing, "19세")
            MindRecord.Under30 = .GetCellFromTag(Nothing, "29세")
            MindRecord.Under40 = .GetCellFromTag(Nothing, "39세")
            MindRecord.Under50 = .GetCellFromTag(Nothing, "49세")
            MindRecord.Under60 = .GetCellFromTag(Nothing, "59세")
            MindRecord.Under65 = .GetCellFromTag(Nothing, "64세")
            MindRecord.Over65 = .GetCellFromTag(Nothing, "65세이상")
            MindRecord.AgeUnknown = .GetCellFromTag(Nothing, "연령미상")

            MindRecord.Bun = .GetCellFromTag(Nothing, "정신분열증")
            MindRecord.Jo = .GetCellFromTag(Nothing, "조울증")
            MindRecord.Al = .GetCellFromTag(Nothing, "알코올중독")
            MindRecord.Wo = .GetCellFromTag(Nothing, "우울증")
            MindRecord.Jiche = .GetCellFromTag(Nothing, "정신지체")
            MindRecord.Chi = .GetCellFromTag(Nothing, "치매")
            MindRecord.Sin = .GetCellFromTag(Nothing, "신경증")
            MindRecord.Epilepsy = .GetCellFromTag(Nothing, "뇌전증")
            MindRecord.SKKita = .GetCellFromTag(Nothing, "질병별기타")

            MindRecord.Under1month = .GetCellFromTag(Nothing, "1개월미만")
            MindRecord.Under3months = .GetCellFromTag(Nothing, "3개월미만")
            MindRecord.Under6months = .GetCellFromTag(Nothing, "6개월미만")
            MindRecord.Under1year = .GetCellFromTag(Nothing, "1년미만")
            MindRecord.Under3years = .GetCellFromTag(Nothing, "3년미만")
            MindRecord.Under5years = .GetCellFromTag(Nothing, "5년미만")
            MindRecord.Under10years = .GetCellFromTag(Nothing, "10년미만")
            MindRecord.Over10years = .GetCellFromTag(Nothing, "10년이상")
            MindRecord.IbdateKita = .GetCellFromTag(Nothing, "입원기간별기타")

            ' IbSum and TeSum are the count cells for admissions and discharges. Hwanja1 and
            ' Hwanja2 below are the caption cells that describe those two counts.
            MindRecord.IbSum = .GetCellFromTag(Nothing, "입원한환자누계")
            MindRecord.TeSum = .GetCellFromTag(Nothing, "퇴원한환자누계")

            MindRecord.Hwanja1 = .GetCellFromTag(Nothing, "환자누계1")
            MindRecord.Hwanja2 = .GetCellFromTag(Nothing, "환자누계2")

        End With

    End Sub
#End Region

    ''' <summary>
    ''' Blanks every count cell that GetTongMindTag located. The LeftHang, Hwanja1 and Hwanja2
    ''' caption cells are left alone because mSearch rewrites them right after calling this.
    ''' </summary>
    Private Sub Clear()

        With Me.sprList.Sheets(0)
            .Cells(MindRecord.M.Row.Index, MindRecord.M.Column.Index).Value = ""
            .Cells(MindRecord.F.Row.Index, MindRecord.F.Column.Index).Value = ""
            .Cells(MindRecord.Self.Row.Index, MindRecord.Self.Column.Index).Value = ""
            .Cells(MindRecord.Agree.Row.Index, MindRecord.Agree.Column.Index).Value = ""
            .Cells(MindRecord.Bohoja.Row.Index, MindRecord.Bohoja.Column.Index).Value = ""
            .Cells(MindRecord.Haengjeong.Row.Index, MindRecord.Haengjeong.Column.Index).Value = ""
            .Cells(MindRecord.Emergency.Row.Index, MindRecord.Emergency.Column.Index).Value = ""
            .Cells(MindRecord.IbKita.Row.Index, MindRecord.IbKita.Column.Index).Value = ""

            .Cells(MindRecord.Bohum.Row.Index, MindRecord.Bohum.Column.Index).Value = ""

            .Cells(MindRecord.Jong1.Row.Index, MindRecord.Jong1.Column.Index).Value = ""
            .Cells(MindRecord.Jong2.Row.Index, MindRecord.Jong2.Column.Index).Value = ""

            .Cells(MindRecord.BohumKita.Row.Index, MindRecord.BohumKita.Column.Index).Value = ""

            .Cells(MindRecord.Under10.Row.Index, MindRecord.Under10.Column.Index).Value = ""
            .Cells(MindRecord.Under20.Row.Index, MindRecord.Under20.Column.Index).Value = ""
            .Cells(MindRecord.Under30.Row.Index, MindRecord.Under30.Column.Index).Value = ""
            .Cells(MindRecord.Under40.Row.Index, MindRecord.Under40.Column.Index).Value = ""
            .Cells(MindRecord.Under50.Row.Index, MindRecord.Under50.Column.Index).Value = ""
            .Cells(MindRecord.Under60.Row.Index, MindRecord.Under60.Column.Index).Value = ""
            .Cells(MindRecord.Under65.Row.Index, MindRecord.Under65.Column.Index).Value = ""
            .Cells(MindRecord.Over65.Row.Index, MindRecord.Over65.Column.Index).Value = ""
            .Cells(MindRecord.AgeUnknown.Row.Index, MindRecord.AgeUnknown.Column.Index).Value = ""

            .Cells(MindRecord.Bun.Row.Index, MindRecord.Bun.Column.Index).Value = ""
            .Cells(MindRecord.Jo.Row.Index, MindRecord.Jo.Column.Index).Value = ""
            .Cells(MindRecord.Al.Row.Index, MindRecord.Al.Column.Index).Value = ""
            .Cells(MindRecord.Wo.Row.Index, MindRecord.Wo.Column.Index).Value = ""

            .Cells(MindRecord.Jiche.Row.Index, MindRecord.Jiche.Column.Index).Value = ""
            .Cells(MindRecord.Chi.Row.Index, MindRecord.Chi.Column.Index).Value = ""
            .Cells(MindRecord.Sin.Row.Index, MindRecord.Sin.Column.Index).Value = ""
            .Cells(MindRecord.Epilepsy.Row.Index, MindRecord.Epilepsy.Column.Index).Value = ""
            .Cells(MindRecord.SKKita.Row.Index, MindRecord.SKKita.Column.Index).Value = ""

            .Cells(MindRecord.Under1month.Row.Index, MindRecord.Under1month.Column.Index).Value = ""
            .Cells(MindRecord.Under3months.Row.Index, MindRecord.Under3months.Column.Index).Value = ""
            .Cells(MindRecord.Under6months.Row.Index, MindRecord.Under6months.Column.Index).Value = ""
            .Cells(MindRecord.Under1year.Row.Index, MindRecord.Under1year.Column.Index).Value = ""
            .Cells(MindRecord.Under3years.Row.Index, MindRecord.Under3years.Column.Index).Value = ""
            .Cells(MindRecord.Under5years.Row.Index, MindRecord.Under5years.Column.Index).Value = ""
            .Cells(MindRecord.Under10years.Row.Index, MindRecord.Under10years.Column.Index).Value = ""
            .Cells(MindRecord.Over10years.Row.Index, MindRecord.Over10years.Column.Index).Value = ""
            .Cells(MindRecord.IbdateKita.Row.Index, MindRecord.IbdateKita.Column.Index).Value = ""

            .Cells(MindRecord.IbSum.Row.Index, MindRecord.IbSum.Column.Index).Value = ""
            .Cells(MindRecord.TeSum.Row.Index, MindRecord.TeSum.Column.Index).Value = ""

        End With

    End Sub

    ''' <summary>
    ''' The search runs in a fixed order: validate the period, clear the counts, lock the clinic
    ''' combo, write the captions, call IbTestSave, then unlock the combo. An invalid period leaves
    ''' the sheet and the combo as they were.
    ''' </summary>
    Public Sub mSearch()

        Dim strYY As String
        Dim strStMM As String
        Dim strStDD As String
        Dim strEndYY As String
        Dim strEndMM As String
        Dim strEndDD As String
        Dim strHlag As String

        ' Dates in yyyyMMdd form compare as text in the same order as dates, so a plain string
        ' comparison is enough. Equal dates pass, which gives a single-day period.
        If Format(Public_Main.dt_sYmd.Value, "yyyyMMdd") > Format(Public_Main.dt_eYmd.Value, "yyyyMMdd") Then
            Msg("시작일자가 종료일자보다 앞날짜여야 합니다.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Call Clear()

        lblInfo.Text = "정신의료기관현황조사표 통계 준비중..."
        ' The clinic combo stays disabled while the statistics are built, and is enabled again
        ' only after IbTestSave returns.
        com_Jinchal.Enabled = False

        ' The year comes from the start date, while the half-year label comes from the end month.
        ' A search from 20240101 to 20240630 gives "2024년 상반기 중 01.01~06.30". A range that spans
        ' two years still shows the start year.
        strYY = Microsoft.VisualBasic.Left(Format(Public_Main.dt_sYmd.Value, "yyyyMMdd"), 4)
        strStMM = Mid(Format(Public_Main.dt_sYmd.Value, "yyyyMMdd"), 5, 2)
        strStDD = Mid(Format(Public_Main.dt_sYmd.Value, "yyyyMMdd"), 7, 2)

        strEndYY = Microsoft.VisualBasic.Left(Format(Public_Main.dt_eYmd.Value, "yyyyMMdd"), 4)
        strEndMM = Mid(Format(Public_Main.dt_eYmd.Value, "yyyyMMdd"), 5, 2)
        strEndDD = Mid(Format(Public_Main.dt_eYmd.Value, "yyyyMMdd"), 7, 2)

        If strEndMM > "06" Then
            strHlag = "하반기"
        Else
            strHlag = "상반기"
        End If

        With Me

            With .sprList.Sheets(0)

                ' The end date is used as the "as of" date in the caption for inpatients currently
                ' admitted.
                .Cells(MindRecord.LeftHang.Row.Index, MindRecord.LeftHang.Column.Index).Value = " " & strEndYY & "." & strEndMM & "." & strEndDD & vbCrLf & vbCrLf & "현재" & vbCrLf & vbCrLf & "입원중인" & vbCrLf & vbCrLf & "재원환자" & vbCrLf & vbCrLf & "분류" & vbCrLf & vbCrLf & "(폐쇄병상," & vbCrLf & vbCrLf & "개방병상," & vbCrLf & vbCrLf & "포함," & vbCrLf & vbCrLf & "낮병동" & vbCrLf & vbCrLf & "제외)"
                .Cells(MindRecord.Hwanja1.Row.Index, MindRecord.Hwanja1.Column.Index).Value = strYY & "년 " & strHlag & " 중 " & strStMM & "." & strStDD & "~" & strEndMM & "." & strEndDD & " " & "정신과에 입원한 환자누계" & vbCrLf & "(동일환자가 2회이상 입원한경우 2번계산)"
                .Cells(MindRecord.Hwanja2.Row.Index, MindRecord.Hwanja2.Column.Index).Value = strYY & "년 " & strHlag & " 중 " & strStMM & "." & strStDD & "~" & strEndMM & "." & strEndDD & " " & "정신과에 퇴원한 환자누계" & vbCrLf & "(동일환자가 2회이상 퇴원한경우 2번계산)"

            End With

            ' IbTestSave is called after Clear and after the captions are written, so the count
            ' cells are blank when it starts.
            Call IbTestSave()

            lblInfo.Text = "조회완료!!"
            com_Jinchal.Enabled = True

        End With

    End Sub

    ''' <summary>
    ''' Prints the survey sheet as it is shown, with the title, print date, period and clinic at
    ''' the top. The sheet is a fixed form wider than it is tall, so it is scaled onto one
    ''' landscape page. Its row and column headers are hidden and stay unprinted.
    ''' </summary>
    Public Sub mPrint()
        Dim Title As String
        Dim Bottom As String
        Dim Today As String
        Dim DateT As String

        Today = Format(Public_Main.dt_pYmd.Value, "yyyy-MM-dd")
        DateT = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        ' /f1 and /f2 use the fonts set before them; /l, /c and /r align, /p and /pc are the page
        ' number and count, and /n breaks the line. The first two characters of the clinic combo
        ' text are its code, which the header leaves out.
        Title = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1" & "/f1/c정신의료기관현황조사표/n /n"
        Bottom = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2" & "/f2/l출력일자 : " & Today & "/c 기간 : " & DateT & Space(14) & "진료실 : " & Trim(Mid(com_Jinchal.Text, 3)) & "/rPage: /p///pc /n"

        With sprList.Sheets(0).PrintInfo
            .Orientation = PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = PrintHeader.Inherit
            .ShowRowHeader = PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = PrintType.All
            Dim rules As New SmartPrintRulesCollection()
            ' The rule starts at full scale and shrinks in steps of 0.01, down to no less than
            ' 0.3, until the sheet fits the one page wide and one page tall set below.
            rules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = rules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1
            .UseSmartPrint = True
            ' Only horizontal centering is applied, so the sheet stays against the top margin of
            ' the page.
            .Centering = Centering.Horizontal
            .Header = Title & Bottom
        End With
        sprList.SafePrint(sprList, 0)
    End Sub

End Class


End Namespace
