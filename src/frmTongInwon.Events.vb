' Event handlers for this statistics form that switch the spreadsheet among its four sheets and
' column sets according to the option checkboxes, and refill cmbMore1 with a fixed list, doctors
' from the doctor table, or wards from bsbase. Load fills the combo, sets isTable and only then
' sets loadChk, so option handlers do nothing before that point. Each option change goes through
' Selected, and a chk_List change also runs mSearch. tmpTableCreate rebuilds the isTable working
' table, and isReadFromDr maps one row of that table into an inwonStatRecord.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Chart
Imports DevComponents.DotNetBar

Imports MySql.Data.MySqlClient
Imports pelnodexCalculate.calculate
Imports System.Text.RegularExpressions
Imports pelnodexModCommon
Namespace lanraLio
Partial Public Class frmTongInwon
    Inherits System.Windows.Forms.Form

    Public WithEvents chk_List As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Yuhyung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Jinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents opt_JinryoYuhyung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWard As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optKwamokYuhyung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optLastRoom As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' A new frmStatMain instance is created with this form, and JinchalAdd reads its dt_sYmd and
    ''' dt_eYmd pickers as the date range.
    ''' </summary>
    Public Public_Main As New frmStatMain

#Region "변수선언 End"

#End Region

    Dim InwonList As New List(Of InwonModel)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTongInwon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sprList.Sheets(0).RowCount = 0
        pelnodexModComSpread.modComSpread.SpreadSetCursor(Me)
        cmbMore1.Items.Clear()
        yuhyungComboSet()
        ' Set after the combo is filled so that CheckedChanged events raised while loading return
        ' early.
        loadChk = True
        ' The working table name depends on the company, so a COMNAME of "A1" gives "inwonstatA1"
        ' and each company gets its own table.
        isTable = "inwonstat" & modCommon.COMNAME
    End Sub

    ''' <summary>
    ''' One handler serves all six option boxes and re-lays out the grid through Selected.
    ''' </summary>
    Private Sub Opt_Jinryo_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_Yuhyung.CheckedChanged, Opt_Jinryo.CheckedChanged, opt_JinryoYuhyung.CheckedChanged, optWard.CheckedChanged, optKwamokYuhyung.CheckedChanged, optLastRoom.CheckedChanged
        If Not loadChk Then Exit Sub
        Selected()
    End Sub

    ''' <summary>
    ''' Picks the visible sheet, the columns of sheet 0 and the contents of cmbMore1 from the
    ''' checkbox states. The lookups by header label require those labels to exist on sheet 0.
    ''' </summary>
    Private Sub Selected()
        With sprList.Sheets(0)
            ' The column at label "실인원(입원)" splits the layout. If it sits at index 12, the checked
            ' state shows columns 1 to 11 and the unchecked state shows column 0 and columns 12
            ' onward, minus the three average columns.
            If chk_List.Checked Then
                .Columns(0).Visible = False
                .Columns(1, .Columns("실인원(입원)").Index - 1).Visible = True
                .Columns(.Columns("실인원(입원)").Index, .ColumnCount - 1).Visible = False
            Else
                .Columns(0).Visible = True
                .Columns(1, .Columns("실인원(입원)").Index - 1).Visible = False
                .Columns(.Columns("실인원(입원)").Index, .ColumnCount - 1).Visible = True
                .Columns(.Columns("실인원평균(입원)").Index).Visible = False
                .Columns(.Columns("실인원평균(외래)").Index).Visible = False
                .Columns(.Columns("실인원평균").Index).Visible = False
            End If
        End With

        ' List mode wins over the option boxes only while chk_List is visible. Three of the
        ' branches below hide chk_List, so it cannot override them.
        If chk_List.Visible AndAlso chk_List.Checked Then
            With sprList
                .Sheets(0).Visible = True
                .Sheets(1).Visible = False
                .Sheets(2).Visible = False
                .Sheets(3).Visible = False
            End With
        Else
            ' Sheet mapping: optKwamokYuhyung shows sheet 2, opt_JinryoYuhyung shows sheet 1 and
            ' optLastRoom shows sheet 3. Any other state shows sheet 0 and refills the combo.
            If optKwamokYuhyung.Checked Then
                cmbMore1.Visible = False
                chk_List.Visible = False
                With sprList
                    .Sheets(2).Visible = True
                    .Sheets(0).Visible = False
                    .Sheets(1).Visible = False
                    .Sheets(3).Visible = False
                End With
            ElseIf opt_JinryoYuhyung.Checked Then
                cmbMore1.Visible = False
                chk_List.Visible = False
                With sprList
                    .Sheets(1).Visible = True
                    .Sheets(0).Visible = False
                    .Sheets(2).Visible = False
                    .Sheets(3).Visible = False
                End With
            ElseIf optLastRoom.Checked Then
                cmbMore1.Visible = False
                chk_List.Visible = True
                With sprList
                    .Sheets(3).Visible = True
                    .Sheets(0).Visible = False
                    .Sheets(1).Visible = False
                    .Sheets(2).Visible = False
                End With
            Else
                cmbMore1.Visible = True
                chk_List.Visible = True
                With sprList
                    .Sheets(0).Visible = True
                    .Sheets(1).Visible = False
                    .Sheets(2).Visible = False
                    .Sheets(3).Visible = False
                End With
                With sprList.Sheets(0)
                    ' Opt_Jinryo loads doctors, optWard loads wards, and every other option gets
                    ' the fixed list.
                    If Opt_Jinryo.Checked Then
                        cmbMore1.Items.Clear()
                        JinchalAdd()
                    ElseIf optWard.Checked Then
                        wardComboSet()
                    Else
                        yuhyungComboSet()
                    End If
                    ' If chk_List was checked, clearing it raises chk_List_CheckedChanged, which
                    ' re-enters Selected and runs mSearch. gubunChk is held True for that span.
                    gubunChk = True
                    chk_List.Checked = False
                    .RowCount = 0
                    ' A fixed range of columns 1 to 10 is hidden, so sheet 0 must have at least 11
                    ' columns.
                    For col As Integer = 1 To 10
                        .Columns(col).Visible = False
                    Next
                    gubunChk = False
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the fixed choices, each a two-digit code, a space and a label, and selects the first
    ''' "00" entry.
    ''' </summary>
    Private Sub yuhyungComboSet()
        cmbMore1.Items.Clear()
        With cmbMore1.Items
            .Clear()
            .Add("00 전    체")
            .Add("04 보    험")
            .Add("05 의료급여")
            .Add("06 일    반")
            .Add("07 자    보")
            .Add("08 산    재")
            .Add("09 보험100%")
        End With
        cmbMore1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the doctors active in the period on the main form. A doctor qualifies if doctor_ymd is
    ''' on or before the end date and doctor_jungji is either empty or on or after the start date.
    ''' </summary>
    Private Sub JinchalAdd()
        Dim strSql As String
        Dim dt As DataTable
        Dim doctorCode, doctorName, sYmd, eYmd As String

        With cmbMore1
            .Items.Clear()
        End With

        ' Dates are formatted as yyyyMMdd so the string comparisons in the query follow calendar
        ' order.
        sYmd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        eYmd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        strSql = String.Format(" SELECT doctor_code, doctor_myung FROM doctor
      WHERE doctor_ymd <= '{0}'
      AND (doctor_jungji = '' 
      OR (doctor_jungji <> '' AND doctor_jungji >= '{1}'))
      GROUP BY doctor_code
      ORDER BY doctor_code ASC, doctor_ymd DESC ", eYmd, sYmd)

        dt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)
        ' If no doctor qualifies, the combo stays empty with no selection. Otherwise the "00"
        ' entry comes first, followed by one "code name" item per doctor.
        If dt.Rows.Count > 0 Then
            cmbMore1.Items.Add("00 전    체")
            For Each dr As DataRow In dt.Rows
                doctorCode = Trim(dr("doctor_code") & "")
                doctorName = Trim(dr("doctor_myung") & "")
                cmbMore1.Items.Add(doctorCode & " " & doctorName)
            Next
            cmbMore1.SelectedIndex = 0
        End If
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills the combo with an all-wards entry followed by "station name" items for bsbase rows
    ''' whose bsb_index is '0', in station order.
    ''' </summary>
    Private Sub wardComboSet()
        Dim dt As DataTable
        Dim strSql As String

        With cmbMore1
            .Items.Clear()
            .Items.Add("    전체")
        End With

        strSql = " SELECT * FROM bsbase
            WHERE bsb_index = '0'
            ORDER BY bsb_station "
        dt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

        ' SelectedIndex is set only when rows exist. With no rows, the combo holds just the
        ' all-wards entry and nothing is selected.
        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
        Else
            For Each dr As DataRow In dt.Rows
                With cmbMore1.Items
                    .Add(Trim(dr("bsb_station") & "") & " " & Trim(dr("bsb_stationname") & ""))
                End With
            Next
            dt.Dispose()
            dt = Nothing
            cmbMore1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Checking the list box disables the graph before the layout changes. Both checking and
    ''' unchecking then re-run the search.
    ''' </summary>
    Private Sub chk_List_CheckedChanged(sender As Object, e As EventArgs) Handles chk_List.CheckedChanged
        If Not loadChk Then Exit Sub
        If chk_List.Checked Then SetTongGraphEnable(False)
        Selected()
        mSearch()
    End Sub

    Private Sub cmbMore1_DropDown(sender As Object, e As EventArgs) Handles cmbMore1.DropDown
        ' The doctor list is reloaded every time the combo opens, so it follows any change to the
        ' main form's date range.
        If Opt_Jinryo.Checked Then JinchalAdd()
    End Sub

    ''' <summary>
    ''' Drops the isTable table if present in the "test" database, then recreates it empty, so any
    ''' earlier contents are lost each call.
    ''' </summary>
    Private Sub tmpTableCreate()
        Dim strSql As String

        If modCommon.TableExist(modCommon.myCon, "", "test", isTable, False) Then
            strSql = " DROP TABLE " & isTable & " "
            modCommon.My_EXECUTE(modCommon.myCon, strSql, "test")
        End If

        strSql = " CREATE TABLE " & isTable & " ( "
        strSql &= vbLf & " is_auto DOUBLE NOT NULL AUTO_INCREMENT, "
        strSql &= vbLf & " is_saup VARCHAR(2) NOT NULL, "
        strSql &= vbLf & " is_weibgu VARCHAR(1) NOT NULL, "
        strSql &= vbLf & " is_chart VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_yuhyung VARCHAR(2) NOT NULL, "
        strSql &= vbLf & " is_jinchal VARCHAR(2) NOT NULL, "
        strSql &= vbLf & " is_kwamok VARCHAR(2) NOT NULL, "
        strSql &= vbLf & " is_ibymd VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_teymd VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_ymd VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_yuhyungname VARCHAR(20) NOT NULL, "
        strSql &= vbLf & " is_jinchalname VARCHAR(50) NOT NULL, "
        strSql &= vbLf & " is_kwamokname VARCHAR(50) NOT NULL, "
        strSql &= vbLf & " is_suname VARCHAR(50) NOT NULL, "
        strSql &= vbLf & " is_sex VARCHAR(1) NOT NULL, "
        strSql &= vbLf & " is_age VARCHAR(3) NOT NULL, "
        strSql &= vbLf & " is_birthday VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_tel VARCHAR(20) NOT NULL, "
        strSql &= vbLf & " is_bscode VARCHAR(10) NOT NULL, "
        strSql &= vbLf & " is_wardname VARCHAR(60) NOT NULL, "
        strSql &= vbLf & " is_symd VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_eymd VARCHAR(8) NOT NULL, "
        strSql &= vbLf & " is_days INTEGER NOT NULL, "
        strSql &= vbLf & " is_key VARCHAR(20) NOT NULL, "
        strSql &= vbLf & " is_ibcount INTEGER NOT NULL, "
        strSql &= vbLf & " is_tecount INTEGER NOT NULL, "
        strSql &= vbLf & " is_indays INTEGER NOT NULL, "
        strSql &= vbLf & " is_firstcount INTEGER NOT NULL, "
        ' The auto-increment is_auto column is the only key, so repeated patient rows are allowed.
        ' The composite index covers the usual grouping columns in order.
        strSql &= vbLf & " PRIMARY KEY ( is_auto), "
        strSql &= vbLf & " INDEX ls_index01 ( is_saup, is_weibgu, is_chart, is_yuhyung, is_jinchal, is_kwamok, is_ibymd, is_ymd )) "
        ' The Aria engine with Transactional=0 creates a non-transactional table.
        strSql &= vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        modCommon.My_EXECUTE(modCommon.myCon, strSql, "test")
    End Sub

    ''' <summary>
    ''' Copies one working-table row into a record. Appending "" before Trim turns DBNull into an
    ''' empty string. is_days is read with CInt instead, and is_teymd and the count columns are not
    ''' copied.
    ''' </summary>
    Private Function isReadFromDr(dR As DataRow) As inwonStatRecord
        Dim rec As inwonStatRecord
        rec.Initialize()
        rec.Saup = Trim(dR("is_saup") & "")
        rec.Weibgu = Trim(dR("is_weibgu") & "")
        rec.Chart = Trim(dR("is_chart") & "")
        rec.Yuhyung = Trim(dR("is_yuhyung") & "")
        rec.Jinchal = Trim(dR("is_jinchal") & "")
        rec.Kwamok = Trim(dR("is_kwamok") & "")
        rec.Ibymd = Trim(dR("is_ibymd") & "")
        rec.Ymd = Trim(dR("is_ymd") & "")
        rec.yuhyungName = Trim(dR("is_yuhyungname") & "")
        rec.jinchalName = Trim(dR("is_jinchalname") & "")
        rec.kwamokName = Trim(dR("is_kwamokname") & "")
        rec.Suname = Trim(dR("is_suname") & "")
        rec.Sex = Trim(dR("is_sex") & "")
        rec.birthDay = Trim(dR("is_birthday") & "")
        rec.Age = Trim(dR("is_age") & "")
        rec.Tel = Trim(dR("is_tel") & "")
        rec.bsCode = Trim(dR("is_bscode") & "")
        rec.wardName = Trim(dR("is_wardname") & "")
        rec.Symd = Trim(dR("is_symd") & "")
        rec.Eymd = Trim(dR("is_eymd") & "")
        rec.Days = CInt(dR("is_days"))
        rec.Key = Trim(dR("is_key") & "")
        Return rec
    End Function

End Class
End Namespace
