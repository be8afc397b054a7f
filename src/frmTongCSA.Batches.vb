' Builds the batch list in sprChasu, recreates two scratch tables, and passes typed codes to a
' lookup. ChasuList reads claim rows from f0102 and n0102 for the month range set on Public_Main.
' It keeps each claim that has a '7AT' row but no '7ET' row and looks each one up in chasu by
' month, parsed claim number and the selected saup. Rows with no chasu match are marked deleted
' and skipped when the grid is filled. TmpTableCreate drops and rebuilds clTable and then always
' rebuilds tcTable through tcTableCreate; both run their DDL on myCon. Ysresult picks the yj or
' hyj table from the selected business's kSetup11 and hands a normalised code to InputYs.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports pelnodexModCommon
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCSA_CSA
Namespace lanraLio
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' 탐색 차수 리스트 : 청구서 차수정보 (f0102, n0102)
    ''' </summary>
    Public Sub ChasuList()

        '속도가 느려서 모두 다시 작업...0814
        Dim z01 As String = ""
        Dim z02 As String = ""

        Dim ssql As String = ""
        ' Keeps only the yyyyMM part of each picker, so both bounds compare as six-character month
        ' strings against LEFT(chnum, 6) and n0102_ym.
        Dim Ymcha1 As String = Mid(Format(Public_Main.dt_Symd.Value, "yyyyMMdd"), 1, 6)
        Dim Ymcha2 As String = Mid(Format(Public_Main.dt_Eymd.Value, "yyyyMMdd"), 1, 6)
        ' The selected business code, used later to restrict every chasu lookup.
        Dim saup As String = (Public_Main.com_Saup.SelectedValue)


        '8월3일 속도문제로 다시
        ssql = " SELECT '' as chk, " & _
                     " f0102_jupnum as jupsunum, " & _
                     "   '' as jabokiho, " & _
                     "              f0102_chnum as chungguno, "
        ssql += vbCrLf & "			 LEFT(f0102_chnum, 6)  as ym, " & _
                      "  f0102_chunggu as chunggu, f0102_bojonggubun as boGu FROM f0102 "
        ssql += vbCrLf & " WHERE LEFT(f0102_chnum, 6) >= '" & Ymcha1 & "' "
        ssql += vbCrLf & " AND LEFT(f0102_chnum, 6) <= '" & Ymcha2 & "' "
        ssql += vbCrLf & " AND f0102_gubun = '7AT' "
        ' A claim number is dropped if it also has a '7ET' row in the same month range under the
        ' same bojonggubun and jupgubun filters, so only claims with '7AT' alone survive.
        ssql += vbCrLf & " AND f0102_chnum not in ( SELECT f0102_chnum FROM f0102 "
        ssql += vbCrLf & "                           WHERE LEFT(f0102_chnum, 6) >= '" & Ymcha1 & "' "
        ssql += vbCrLf & "                           AND LEFT(f0102_chnum, 6) <= '" & Ymcha2 & "' "
        ssql += vbCrLf & "                           AND f0102_gubun = '7ET' "
        ssql += vbCrLf & "                           AND f0102_bojonggubun IN ( '4', '5', '7' ) "
        ssql += vbCrLf & "                           AND f0102_jupgubun IN ( '1', '2', '6', '7', '8' ) ) "
        ssql += vbCrLf & " AND f0102_bojonggubun IN ( '4', '5', '7' ) "
        ssql += vbCrLf & " AND f0102_jupgubun IN ( '1', '2', '6', '7', '8' ) "
        ' UNION ALL keeps duplicates across the two sources. The result columns take their names
        ' from the aliases in the first SELECT.
        ssql += vbCrLf & " UNION ALL "
        ssql += vbCrLf & " SELECT ' ' as chk, n0102_acnumber as jupsunum, " & _
                                    " n0102_jabokiho as jabokiho, " & _
                                    " n0102_chungguno as chungguno,"
        ssql += vbCrLf & "			n0102_ym as ym, " & _
                            " n0102_chunggu as chunggu, " & _
                            " n0102_bogubun as boGu FROM n0102 "
        ssql += vbCrLf & " WHERE n0102_ym >= '" & Ymcha1 & "' "
        ssql += vbCrLf & " AND n0102_ym <= '" & Ymcha2 & "' "
        ssql += vbCrLf & " AND n0102_acgubun = '7AT' "
        ' This branch excludes by n0102_acnumber rather than by claim number. The inner range uses
        ' LEFT(n0102_ym, 6) while the outer range compares n0102_ym directly.
        ssql += vbCrLf & " AND n0102_acnumber not in ( SELECT n0102_acnumber FROM n0102 "
        ssql += vbCrLf & "                           WHERE LEFT(n0102_ym, 6) >= '" & Ymcha1 & "' "
        ssql += vbCrLf & "                           AND LEFT(n0102_ym, 6) <= '" & Ymcha2 & "' "
        ssql += vbCrLf & "                           AND n0102_acgubun = '7ET' "
        ssql += vbCrLf & "                           AND n0102_acsection IN ( '2', '8' ) )"
        ssql += vbCrLf & " AND n0102_acsection IN ( '2', '8' ) "
        ' Ordering by boGu and then jupsunum decides the order of rows in the grid.
        ssql += vbCrLf & " ORDER BY boGu ASC, jupsunum ASC "


        Dim dt = My_SELECT(myCon, ssql, "")

        If dt.Rows.Count > 0 Then

            ' Seven empty columns are added to hold the matching chasu row. They are added only
            ' when there are rows, which is also the only case in which the fill loop reads them.
            Dim chasu_saup = New DataColumn("chasu_saup")
            Dim chasu_sde = New DataColumn("chasu_sde")
            Dim chasu_gubun = New DataColumn("chasu_gubun")
            Dim chasu_chasu = New DataColumn("chasu_chasu")
            Dim chasu_weibgu = New DataColumn("chasu_weibgu")
            Dim chasu_han = New DataColumn("chasu_han")
            Dim chasu_ymd = New DataColumn("chasu_ymd")

            dt.Columns.Add(chasu_saup)
            dt.Columns.Add(chasu_sde)
            dt.Columns.Add(chasu_gubun)
            dt.Columns.Add(chasu_chasu)
            dt.Columns.Add(chasu_weibgu)
            dt.Columns.Add(chasu_han)
            dt.Columns.Add(chasu_ymd)

            Dim jinco As String
            Dim chungno As String
            Dim dt1 As DataTable

            For Each dr2 As DataRow In dt.Rows
                ssql = " SELECT chasu_saup, chasu_sde, chasu_gubun, chasu_chamgo, chasu_chasu, chasu_weibgu, chasu_han, chasu_ymd FROM chasu "
                ' A single-row query runs per claim, so the number of round trips grows with the
                ' size of the result.
                ssql &= vbCrLf & " WHERE chasu_ym = '" & dr2.Item("ym") & "' "
                ' The chasu key is the numeric tail of the claim number. If the 7th character is
                ' D, characters 8 to 10 are used, so "D012" gives 12; otherwise characters 7 to 10
                ' are used, so "0034" gives 34. CInt removes leading zeros and throws on
                ' non-digits. The value is compared unquoted.
                If Mid(dr2.Item("chungguno"), 7, 1).ToUpper = "D" Then
                    jinco = CInt(Mid(Trim(dr2.Item("chungguno")), 8, 3))
                Else
                    jinco = CInt(Mid(Trim(dr2.Item("chungguno")), 7, 4))
                End If
                chungno = Strings.Left(dr2.Item("chungguno"), 6)
                ssql &= vbCrLf & " AND chasu_chungno = " & jinco & " "
                ssql &= vbCrLf & " AND chasu_saup = '" & saup & "' "
                ' Only the first matching chasu row is copied if several match.
                dt1 = My_SELECT(myCon, ssql, "")
                If dt1.Rows.Count > 0 Then
                    dr2.BeginEdit()
                    dr2("chasu_saup") = dt1.Rows(0).Item("chasu_saup")
                    dr2("chasu_sde") = dt1.Rows(0).Item("chasu_sde")
                    dr2("chasu_gubun") = dt1.Rows(0).Item("chasu_gubun")
                    dr2("chasu_chasu") = dt1.Rows(0).Item("chasu_chasu")
                    dr2("chasu_weibgu") = dt1.Rows(0).Item("chasu_weibgu")
                    dr2("chasu_han") = dt1.Rows(0).Item("chasu_han")
                    dr2("chasu_ymd") = dt1.Rows(0).Item("chasu_ymd")
                    dr2.EndEdit()
                    ' Accepting the edit stops it from counting as a pending change on the row.
                    dr2.AcceptChanges()
                Else
                    ' Claims with no chasu entry for this saup are marked Deleted and stay in the
                    ' collection. The grid loop below tests RowState to skip them.
                    dr2.Delete()
                End If
                dt1 = Nothing
            Next
        End If

        '청구서 정보 리스트
        sprChasu.Sheets(0).RowCount = dt.Rows.Count + 1
        ' ii counts grid rows separately from dt rows, so skipped rows leave no gaps in the sheet.
        Dim ii As Integer = 0

        For Each dr As DataRow In dt.Rows
            '삭제일경우
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            End If

            With sprChasu.Sheets(0)
                ' Every listed claim starts checked.
                .Cells(ii, .Columns("C").Index).Value = True

                If Not IsDBNull(dr.Item("chasu_chasu")) Then .Cells(ii, .Columns("차수").Index).Value = dr.Item("chasu_chasu")


                ' The 유형 cell shows the name found by ChungCodeMyungSeek, while its Tag keeps the
                ' raw bogu code for later use.
                .Cells(ii, .Columns("유형").Index).Value = ChungCodeMyungSeek(dr.Item("bogu"), Trim(dr.Item("chasu_gubun")))
                .Cells(ii, .Columns("유형").Index).Tag = dr.Item("bogu")

                If Not IsDBNull(dr.Item("chunggu")) Then
                    .Cells(ii, .Columns("청구유형").Index).Value = ChungguSeek(dr.Item("chunggu"))
                End If

                If Not IsDBNull(dr.Item("chungguno")) Then .Cells(ii, .Columns("청구번호").Index).Value = dr.Item("chungguno")
                If Not IsDBNull(dr.Item("jupsunum")) Then .Cells(ii, .Columns("접수번호").Index).Value = dr.Item("jupsunum")
                If Not IsDBNull(dr.Item("chasu_ymd")) Then .Cells(ii, .Columns("접수일자").Index).Value = dr.Item("chasu_ymd")
                If Not IsDBNull(dr.Item("chasu_sde")) Then .Cells(ii, .Columns("sde").Index).Value = dr.Item("chasu_sde")
                If Not IsDBNull(dr.Item("chasu_gubun")) Then .Cells(ii, .Columns("청구유형구분").Index).Value = dr.Item("chasu_gubun")
                If Not IsDBNull(dr.Item("chasu_weibgu")) Then .Cells(ii, .Columns("외/입").Index).Value = dr.Item("chasu_weibgu")
                If Not IsDBNull(dr.Item("chasu_han")) Then .Cells(ii, .Columns("한방").Index).Value = dr.Item("chasu_han")
                ' The 한방 cell's Tag carries the chasu saup, even when the cell itself is left
                ' empty.
                .Cells(ii, .Columns("한방").Index).Tag = dr.Item("chasu_saup")

                If Not IsDBNull(dr.Item("ym")) Then .Cells(ii, .Columns("진료월").Index).Value = dr.Item("ym")
                ' 자보기호 is filled only for bogu "07"; rows from the f0102 branch carry an empty
                ' jabokiho.
                If dr.Item("bogu") = "07" Then
                    .Cells(ii, .Columns("자보기호").Index).Value = dr.Item("jabokiho")
                End If

            End With
            ii += 1

        Next

        ' RowCount was set from dt.Rows.Count, which includes deleted rows, so it is trimmed back
        ' to the last row that holds data.
        sprChasu.Sheets(0).RowCount = sprChasu.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

    End Sub

    ''' <summary>
    ''' 진료비 영수증 심결자료 테이블 생성
    ''' </summary>
    Private Sub TmpTableCreate()


        Dim ssql As String

        ' An existing clTable is dropped so each run starts from an empty table; the plain CREATE
        ' below would fail if the table remained.
        If TableExist(myCon, "", "test", clTable, False) Then

            ssql = ""
            ssql &= vbLf & "DROP TABLE " & clTable & " "

            My_EXECUTE(myCon, ssql, "test")
        End If

        ssql = ""
        ssql &= vbLf & "CREATE TABLE " & clTable & " ( "

        ssql &= vbLf & "csa_saup VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "csa_weibgu VARCHAR(1) NOT NULL, "
        ssql &= vbLf & "csa_chart VARCHAR(8) NOT NULL, "
        ssql &= vbLf & "csa_yuhyung VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "csa_suname VARCHAR(50) DEFAULT '', "
        ssql &= vbLf & "csa_jumin VARCHAR(48) DEFAULT '', "
        ssql &= vbLf & "csa_enctype VARCHAR(1) DEFAULT 'Y', "

        ' The composite key allows one row per saup, weibgu, chart and yuhyung combination.
        ssql &= vbLf & "PRIMARY KEY ( csa_saup, csa_weibgu, csa_chart, csa_yuhyung )) "

        ' Aria with Transactional=0 is a MariaDB engine option; writes to this table are not
        ' transactional.
        ssql &= vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        My_EXECUTE(myCon, ssql, "test")

        ' The treatment table is always dropped and rebuilt alongside clTable.
        tcTableCreate(True, tcTable)

    End Sub


    ''' <summary>
    ''' 치료내역 생성
    ''' </summary>
    Private Sub tcTableCreate(ByVal dropYN As Boolean, ByVal tableName As String)

        Dim ssql As String

        ' dropYN decides whether an existing table is removed before the CREATE runs.
        If dropYN Then
            If TableExist(myCon, "", "test", tableName, False) Then

                ssql = ""
                ssql &= vbLf & " DROP TABLE " & tableName & " "

                My_EXECUTE(myCon, ssql, "test")
            End If
        End If

        ssql = ""
        ssql &= vbLf & "CREATE TABLE " & tableName & " ( "

        ssql &= vbLf & "tc_saup VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "tc_weibgu VARCHAR(1) NOT NULL, "
        ssql &= vbLf & "tc_chart VARCHAR(8) NOT NULL, "
        ssql &= vbLf & "tc_yuhyung VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "tc_yulaek VARCHAR(1) NOT NULL, "
        ssql &= vbLf & "tc_yscode VARCHAR(20) NOT NULL, "
        ssql &= vbLf & "tc_ycode VARCHAR(9) NOT NULL, "
        ssql &= vbLf & "tc_hcode VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "tc_mcode VARCHAR(2) NOT NULL, "
        ssql &= vbLf & "tc_myung VARCHAR(60), "
        ssql &= vbLf & "tc_yakgu VARCHAR(1), "
        ssql &= vbLf & "tc_gasan VARCHAR(1), "
        ssql &= vbLf & "tc_toyeo FLOAT, "
        ssql &= vbLf & "tc_danga FLOAT NOT NULL, "
        ssql &= vbLf & "tc_kumak1 FLOAT, "
        ssql &= vbLf & "tc_kumak2 FLOAT, "

        ' tc_danga is part of the key, so the same code at different unit prices is stored as
        ' separate rows.
        ssql &= vbLf & "PRIMARY KEY ( tc_saup, tc_weibgu, tc_chart, tc_yuhyung, tc_yulaek, tc_yscode, tc_ycode, tc_hcode, tc_mcode, tc_danga )) "

        ssql &= vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        My_EXECUTE(myCon, ssql, "test")

    End Sub


    Private Sub Ysresult(ByVal ysCode As String)


        Dim saupja As String = Public_Main.com_saup.SelectedValue
        Dim searchTable As String

        ' A kSetup11 value of exactly "Y" switches the search to hyj; any other value, including
        ' blank, uses yj.
        If WKSREC(saupja).kSetup11 <> "Y" Then
            searchTable = "yj"
        Else
            searchTable = "hyj"
        End If

        ' The code is normalised before the blank check, so input that NumFormat reduces to blank
        ' also returns early, with focus back on txtInput.
        ysCode = NumFormat(ysCode)

        If Trim(ysCode) = "" Then
            txtInput.Focus()
            Return
        End If

        ' The code is searched against the chosen table and the result goes into the first sheet
        ' of sprCode.
        Call InputYs(ysCode, sprCode.Sheets(0), searchTable, True)


        ' The box is cleared and refocused so the next code can be typed straight away.
        txtInput.Text = ""
        txtInput.Focus()

    End Sub

End Class
End Namespace
