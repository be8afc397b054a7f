' Builds a per-workstation scratch table of claim statistics from the rounds ticked in the
' sprChasu grid, then shows the result through DataDisplay. mSearch gathers the filters from this
' form and Public_Main into a selectRecord and reads the ticked rows through spreadChasuSetting.
' It then recreates the table with TmpTableCreate, fills it row by row through DataAdd and
' tmpDataAdd, and finally calls DataDisplay. The table name in tmpTable is shared state, set on
' Load, so Load must run before mSearch. The opt_Sk, opt_Jinchal and opt_Ward handlers only re-run
' DataDisplay on the table already built, and they stay silent while OpenFlag is True.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Namespace lanraLio
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' mSearch reads opt_Paper and opt_Disk to choose the Sde code; opt_Edi is never read here and
    ''' only matters by being the fall-through case.
    ''' </summary>
    Public WithEvents opt_Edi As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Disk As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Paper As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Jinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Sk As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents opt_Ward As DevComponents.DotNetBar.Controls.CheckBoxX

    Public Sub JogunSet()
        Call ChasuList()
    End Sub

    ''' <summary>
    ''' Load ends by setting OpenFlag False, so checkbox changes made while the form is still
    ''' opening do not trigger DataDisplay.
    ''' </summary>
    Private Sub frmTongKwamok_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call modComSpread.SpreadSetCursor(Me)

        ' Hyphens in COMNAME become underscores so the result is a valid unquoted SQL identifier.
        ' For example, a COMNAME of "PC-01" with saup "10" gives "kwalistPC_0110".
        tmpTable = "kwalist" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        Call ChasuList()

        OpenFlag = False

    End Sub

    ''' <summary>
    ''' Only the transition to checked redraws, so unchecking a box never triggers DataDisplay.
    ''' </summary>
    Private Sub opt_Sk_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_Sk.CheckedChanged
        If OpenFlag = True Then Exit Sub
        If opt_Sk.Checked = True Then
            DataDisplay()
        End If
    End Sub

    Private Sub opt_Jinchal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_Jinchal.CheckedChanged
        If OpenFlag = True Then Exit Sub
        If opt_Jinchal.Checked = True Then
            DataDisplay()
        End If
    End Sub

    Private Sub opt_Ward_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_Ward.CheckedChanged
        If OpenFlag = True Then Exit Sub
        If opt_Ward.Checked = True Then
            DataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' The table is dropped and rebuilt on every search, so rows from an earlier run cannot collide
    ''' with the twelve-column primary key.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim strSql As String

        If TableExist(myCon, "", "test", tmpTable, False) = True Then
            strSql = ""
            strSql = strSql & vbLf & "DROP TABLE " & tmpTable & " "

            Call My_EXECUTE(myCon, strSql, "test")
        End If

        strSql = ""
        strSql = strSql & vbLf & "CREATE TABLE " & tmpTable & " ( "
        strSql = strSql & vbLf & "kwa_ym VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_dbgubun VARCHAR(1) NOT NULL, "
        strSql = strSql & vbLf & "kwa_chasu VARCHAR(3) NOT NULL, "
        strSql = strSql & vbLf & "kwa_week VARCHAR(1) NOT NULL, "
        strSql = strSql & vbLf & "kwa_section VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_saup VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_weibgu VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_chart VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_yuhyung VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_ackgubun VARCHAR(3) NOT NULL, "
        strSql = strSql & vbLf & "kwa_inymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_gidup INTEGER NOT NULL, "
        strSql = strSql & vbLf & "kwa_weibmyung VARCHAR(10) NOT NULL, "
        strSql = strSql & vbLf & "kwa_yumyung VARCHAR(20) NOT NULL, "
        strSql = strSql & vbLf & "kwa_kwamok VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_jinchal VARCHAR(2) NOT NULL, "
        strSql = strSql & vbLf & "kwa_ward VARCHAR(3) NOT NULL, "
        strSql = strSql & vbLf & "kwa_kwamyung VARCHAR(60) NOT NULL, "
        strSql = strSql & vbLf & "kwa_jinmyung VARCHAR(60) NOT NULL, "
        strSql = strSql & vbLf & "kwa_wardname VARCHAR(60) NOT NULL, "
        strSql = strSql & vbLf & "kwa_suname VARCHAR(50) NOT NULL, "
        strSql = strSql & vbLf & "kwa_ibymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_startymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_endymd VARCHAR(8) NOT NULL, "
        strSql = strSql & vbLf & "kwa_ilsu INTEGER NOT NULL, "
        strSql = strSql & vbLf & "kwa_chong DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_chung DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_bon DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_kikum DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_daebulkum DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_jiwon DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_bchung DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_drugmargin DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_schong DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_chongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_bchong DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_achong DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_bhbonkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_achongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_pchongkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_pbonkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_pchungkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "kwa_pbchungkumak DOUBLE NOT NULL, "
        strSql = strSql & vbLf & "PRIMARY KEY ( kwa_ym, kwa_dbgubun, kwa_chasu, kwa_week, kwa_section, kwa_saup, kwa_weibgu, kwa_chart, kwa_yuhyung, kwa_ackgubun, kwa_inymd, kwa_gidup )) "
        ' Aria with Transactional=0 is a MariaDB storage choice; the table holds only scratch data
        ' rebuilt on each search.
        strSql = strSql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        Call My_EXECUTE(myCon, strSql, "test")
    End Sub

    ''' <summary>
    ''' Returns an array whose slot 0 is a placeholder, with one filled slot per ticked row from 1
    ''' upward. For example, if rows 0 and 2 are ticked, the array has UBound 2 and slots 1 and 2
    ''' hold those rows. If no row is ticked, UBound is 0.
    ''' </summary>
    Private Function spreadChasuSetting() As dbGubunRecord()

        Dim i As Integer
        Dim r As Integer

        i = 0

        spreadChasuSetting = Nothing

        ' ReDim Preserve on Nothing creates the single placeholder element. This lets callers test
        ' UBound without checking for Nothing.
        ReDim Preserve spreadChasuSetting(0)

        With sprChasu.ActiveSheet
            For r = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ' Column 0 is the tick box; rows with it cleared are skipped.
                If .Cells(r, 0).Value = False Then Continue For

                i = i + 1

                ReDim Preserve spreadChasuSetting(i)
                ' spreadChasuSetting(i) would call this function again: the fields are set through dg, the same array.
                Dim dg() As dbGubunRecord = spreadChasuSetting

                ' Columns are found by their spread names, so reordering the grid does not shift
                ' these fields.
                dg(i).Ym = Trim(.Cells(r, .Columns("진료월").Index).Value)
                dg(i).Chasu = Trim(.Cells(r, .Columns("차수").Index).Value)
                dg(i).Saup = Trim(.Cells(r, .Columns("사업").Index).Value)
                dg(i).Gubun = Trim(.Cells(r, .Columns("gubun").Index).Value)
                dg(i).Yuhyung = Trim(.Cells(r, .Columns("유형").Index).Value)
                dg(i).Weibgu = Trim(.Cells(r, .Columns("외입").Index).Value)

            Next r

        End With

    End Function

    Public Sub mSearch()

        Dim selR As selectRecord

        ' The progress panel is sized to the list width and shown before the long aggregation
        ' begins.
        pnlBar.Size = New System.Drawing.Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New System.Drawing.Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "청구상병별 통계 준비중..."

        selR.Initialize()

        selR.Saup = Public_Main.com_saup.SelectedValue

        ' Paper maps to "s", disk to "d", and anything else to "e".
        selR.Sde = If(opt_Paper.Checked = True, "s", If(opt_Disk.Checked = True, "d", "e"))

        ' Inpatient maps to "1", outpatient to "2", and neither to "9".
        selR.Weibgu = If(Public_Main.opt_Ib.Checked, "1", If(Public_Main.opt_we.Checked, "2", "9"))

        ' The yyyyMMdd format matches the VARCHAR(8) date columns of the scratch table.
        selR.Symd = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        selR.Eymd = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")

        selR.coronaIndex = If(chkCorona.Checked = True, "1", "0")

        selR.dgR = spreadChasuSetting()

        ' With no ticked round, the method stops before TmpTableCreate, so the previous scratch
        ' table and its display are left untouched.
        If UBound(selR.dgR) < 1 Then pnlBar.Visible = False : Call Msg("차수를 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub

        ' The order matters: the table must exist before DataAdd inserts into it, and DataDisplay
        ' reads what DataAdd wrote.
        Call TmpTableCreate()

        Call DataAdd(selR)

        Call DataDisplay()

        pnlBar.Visible = False

    End Sub

    Private Sub DataAdd(selR As selectRecord)

        Dim i As Integer

        ' The loop starts at 1 to skip the placeholder slot that spreadChasuSetting leaves at
        ' index 0.
        For i = 1 To UBound(selR.dgR)

            ' DoEvents lets the label change below repaint during the loop, which runs on the UI
            ' thread.
            Application.DoEvents()

            lblInfo.Text = clsCalcModule.dbGubunNameSeek(selR.dgR(i).Gubun) & " 데이터 집계중..."

            ' The Saup and Weibgu passed here come from the ticked row, not from selR. Only Sde
            ' and coronaIndex are taken from the run-wide settings.
            Call tmpDataAdd(selR.dgR(i).Saup, selR.dgR(i).Weibgu, selR.dgR(i).Yuhyung, selR.Sde, selR.dgR(i).Gubun, selR.dgR(i).Chasu, selR.dgR(i).Ym, selR.coronaIndex)

        Next

        lblInfo.Text = "데이터 집계 완료!!!"

    End Sub

End Class
End Namespace
