' Fills in one printed page of the daily report and manages the sign-off names shown on it.
' InputData copies text from the form's grids into a buffer of SprPrint rows and draws each cell
' through the clsDrawPrint object at fixed row and column positions. The shared NowPage counter
' picks which slice of the admission and department grids goes on the page. It is advanced after
' every call, so pages must be drawn in order starting from page 1. Logo loads an image stored in
' the setup table. The sign-off names are stored in baselist as one pipe-joined string and split
' back into five grid cells when the panel is shown.
Option Strict On
Option Explicit On

Imports cspModCommon.modCommon
Imports cspDrawPrint


Namespace lanraLio
Partial Public Class frmReportDay
  Inherits DevComponents.DotNetBar.OfficeForm

  Public Structure SearchInfo
    Dim sDt As DateTime
    Dim eDt As DateTime
    Dim Saup As String
    Dim Gubun As String
  End Structure

  ''' <summary>
  ''' Row buffer for the drawing pass: each ColN holds one grid column's text for one printed row,
  ''' and InputData fills at most Col1 through Col6.
  ''' </summary>
  Public Structure SprPrint
    Dim Col1 As String
    Dim Col2 As String
    Dim Col3 As String
    Dim Col4 As String
    Dim Col5 As String
    Dim Col6 As String
    Dim Col7 As String
    Dim Col8 As String
    Dim Col9 As String
    Dim Col10 As String
    Dim Col11 As String
    Dim Col12 As String
    Dim Col13 As String
    Dim Col14 As String
  End Structure

  Public Structure ilTong
    Dim Saup As String
    Dim Weibgu As String
    Dim Sunapgu As String
    Dim SunapChong As Double
    Dim Cash As Double
    Dim Cashyong As Double
    Dim Card As Double
    Dim WeSunap As Double
    Dim TeSunp As Double
    Dim JungSunap As Double
    Dim HbSunap As Double
    Dim WeHbSunap As Double
    Dim IbHbSunap As Double
    Dim MisuSunap As Double
    Dim TongSunap As Double
    Dim WeCnt As Double
    Dim Chojin As Double
    Dim Jaejin As Double
    Dim Gajung As Double
    Dim Kita As Double
    Dim YesterJae As Double
    Dim TodayIb As Double
    Dim TodayTe As Double
    Dim TodayJae As Double
    Dim ErWe As Double
    Dim ErIb As Double
    Dim All As JinryoKumak
    Dim We As JinryoKumak
    Dim Ib As JinryoKumak

    Public Structure JinryoKumak
      Dim ChongKumak As Double
      Dim SujinKumak As Double
      Dim ChungKumak As Double
      Dim BoninKumak As Double
      Dim BigupKumak As Double
    End Structure
  End Structure

  ''' <summary>
  ''' Draws the page numbered NowPage: the summary and prescription blocks only on page 1, then up
  ''' to 22 admission/discharge rows and up to 11 department rows for this page, each row 3 units
  ''' tall.
  ''' </summary>
  Private Sub InputData(ByVal dPrt As clsDrawPrint)
    Dim Prt() As SprPrint = Nothing
    Dim I As Integer
    Dim J As Integer
    Dim K As Integer
    Dim L As Integer

    ' Only the first page carries the spr_main summary column(s) and the YuhyungSpread table.
    If NowPage = 1 Then
      If WSREC.HanbangYn = True Then

        Erase Prt
        ' After Erase, ReDim Preserve simply allocates 22 empty rows (0..21); only rows 0..20 are
        ' filled and drawn.
        ReDim Preserve Prt(21)
        With spr_main.Sheets(0)
          For I = 0 To 2
            For J = 0 To 20
              If I = 0 Then
                Prt(J).Col1 = .Cells(J, I).Text
              ElseIf I = 1 Then
                Prt(J).Col2 = .Cells(J, I).Text
              ElseIf I = 2 Then
                Prt(J).Col3 = .Cells(J, I).Text
              End If
            Next
          Next
        End With

        'second
        I = 20
        J = 0
        ' Each of the 21 rows is 3 units tall starting at 20, so the last row spans 80 to 83, just
        ' above the table that starts at 87.
        Do While J <= 20
          dPrt.myCelText_ForVB(Prt(J).Col1, CSng(I), CSng(I + 3), 20, 32.8#, "R", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
          dPrt.myCelText_ForVB(Prt(J).Col2, CSng(I), CSng(I + 3), 35, 45.8#, "R", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
          dPrt.myCelText_ForVB(Prt(J).Col3, CSng(I), CSng(I + 3), 50, 58.8#, "R", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
          I = I + 3
          J = J + 1
        Loop
      Else
        Erase Prt
        ReDim Preserve Prt(21)
        With spr_main.Sheets(0)
          For K = 0 To 20
            Prt(K).Col1 = .Cells(K, 0).Text
          Next

        End With

        'second
        I = 20
        J = 0
        Do While J <= 20
          ' With only one column, the value gets the wider box from 20 to 43.8, the space the
          ' three narrower boxes share in the other layout.
          dPrt.myCelText_ForVB(Prt(J).Col1, CSng(I), CSng(I + 3), 20, 43.8#, "R", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)

          I = I + 3
          J = J + 1
        Loop


      End If

      '처방별
      dPrt.Font("돋움", 10, FontStyle.Regular, GraphicsUnit.Point, 1, False)
      I = 87
      With YuhyungSpread.Sheets(0)
        For J = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
          For K = 0 To .ColumnCount - 1
            If K = 0 Then
              dPrt.myCelText_ForVB(Trim(.Cells(J, K).Text), CSng(I), CSng(I + 3), 3, 19, "C", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
            ElseIf K >= 1 Then
              ' Column 0 takes 3 to 19, and each later column K gets a 6-unit box starting at
              ' 19+(K-1)*6, so K=1 spans 19 to 25 and K=3 spans 31 to 37.
              dPrt.myCelText_ForVB(Trim(.Cells(J, K).Text), CSng(I), CSng(I + 3), CSng(19 + ((K - 1) * 6)), CSng(19 + ((K - 1) * 6) + 6), "C", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
            End If
          Next
          I = I + 3
        Next
      End With
    End If


    '입,퇴원-------------------------------------------------------------
    If IbTeSpread.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1 - (NowPage * 22) > 0 Then
      K = NowPage * 22
    Else
      K = IbTeSpread.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
    End If

    If K > 0 Then
      Erase Prt
      ReDim Preserve Prt(22)
      With IbTeSpread.Sheets(0)
        If IbTeSpread.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1 >= 0 Then
          For I = 0 To 5
            J = 0
            ' J restarts at 0 for each column, so Prt(0) always holds the page's first row. Each
            ' column is routed by its header name, so the grid's column order does not matter.
            For L = (NowPage - 1) * 22 To K - 1
              Select Case I
                Case .Columns("구분").Index
                  Prt(J).Col1 = CStr(.Cells(L, I).Value)
                Case .Columns("일자").Index
                  Prt(J).Col2 = CStr(.Cells(L, I).Value)
                Case .Columns("병실").Index
                  Prt(J).Col3 = CStr(.Cells(L, I).Value)
                Case .Columns("성명").Index
                  Prt(J).Col4 = CStr(.Cells(L, I).Value)
                Case .Columns("과목").Index
                  ' Mid from position 3 drops the first two characters of the subject and type
                  ' values before printing.
                  Prt(J).Col5 = Mid(CStr(.Cells(L, I).Value), 3)
                Case .Columns("유형").Index
                  Prt(J).Col6 = Mid(CStr(.Cells(L, I).Value), 3)
              End Select
              J = J + 1
            Next
          Next

          J = 0
          dPrt.Font("돋움", 8, FontStyle.Regular, GraphicsUnit.Point, 1, False)
          ' This block restarts at height 16 in 8-point text and uses the right-hand area from 60
          ' to 97.
          I = 16
          For L = (NowPage - 1) * 22 To K
            '구분
            dPrt.myCelText_ForVB(Prt(J).Col1, CSng(I), CSng(I + 3), 60, 63, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)
            '일자
            dPrt.myCelText_ForVB(Prt(J).Col2, CSng(I), CSng(I + 3), 63, 71, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)
            '병실
            dPrt.myCelText_ForVB(Prt(J).Col3, CSng(I), CSng(I + 3), 71, 79, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)
            '성명
            dPrt.myCelText_ForVB(Prt(J).Col4, CSng(I), CSng(I + 3), 79, 85, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)
            '과목
            dPrt.myCelText_ForVB(Prt(J).Col5, CSng(I), CSng(I + 3), 85, 94, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)
            '유형
            dPrt.myCelText_ForVB(Prt(J).Col6, CSng(I), CSng(I + 3), 94, 97, "L", 0.0!, 0.0!, (Nothing), 0, False, 0.45!)

            J = J + 1
            I = I + 3
          Next
        End If
      End With
    End If

    '과별-----------------------------------------------------------------
    If KwaSpread.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1 - (NowPage * 11) > 0 Then
      K = NowPage * 11
    Else
      K = KwaSpread.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
    End If

    I = 112
    With KwaSpread.Sheets(0)
      For J = (NowPage - 1) * 11 To K - 1
        ' VB evaluates a For loop's end value once on entry, so reusing K as the column counter
        ' here does not change how many rows the outer loop draws.
        For K = 0 To .ColumnCount - 1
          If K = 0 Then
            dPrt.myCelText_ForVB(Trim(.Cells(J, K).Text), CSng(I), CSng(I + 3), 3, 19, "C", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
          ElseIf K >= 1 Then
            dPrt.myCelText_ForVB(Trim(.Cells(J, K).Text), CSng(I), CSng(I + 3), CSng(19 + ((K - 1) * 6)), CSng(19 + ((K - 1) * 6) + 6), "C", 0.0!, 0.0!, (Nothing), -1, False, 0.45!)
          End If
        Next
        I = I + 3
      Next
    End With

    ' Moves the shared counter on so the next call draws the following slice of each grid.
    NowPage += 1
  End Sub

  ''' <summary>
  ''' Returns the image bytes stored under setup code 01/040 as a Bitmap, or Nothing when no row or
  ''' a null value is found.
  ''' </summary>
  Friend Function Logo() As System.Drawing.Image
    Dim SQL As String
    Dim Dt As DataTable
    Logo = Nothing
    SQL = " SELECT su_image FROM setup"
    SQL = SQL & " WHERE su_kwamok = '01'"
    SQL = SQL & " AND su_no = '040'"
    SQL = SQL & " AND su_image <> '' "

    Dt = My_SELECT(myCon, SQL, WSREC.DBDir)
    If Dt.Rows.Count > 0 Then
      If Not Dt.Rows(0).IsNull("su_image") Then
        Using MS As New System.IO.MemoryStream(CType(Dt.Rows(0).Item("su_image"), System.Byte()))
          Using Img As System.Drawing.Image = System.Drawing.Image.FromStream(MS)
            ' Image.FromStream needs its stream kept open while the image lives, so a separate
            ' Bitmap copy is returned and the stream and source image can then be disposed.
            Logo = New System.Drawing.Bitmap(Img)
          End Using
        End Using
      End If
    End If
    Dt = Nothing
  End Function

#Region " 2022.08.08 결재란 setting "
  ''' <summary>
  ''' Shows or hides the sign-off panel, and reloads the stored names each time it is shown,
  ''' discarding any unsaved edits in the grid.
  ''' </summary>
  Private Sub chkSanction_CheckedChanged(sender As Object, e As EventArgs) Handles chkSanction.CheckedChanged
    pnlSanction.Visible = chkSanction.Checked

    If pnlSanction.Visible = True Then
      SanctionSetting()
    End If
  End Sub

  Private Sub SanctionSetting()
    Dim sanctionName() As String = sanctionSeek()

    With SprSanction.Sheets(0)
      If sanctionName.Length > 0 Then
        .Cells(0, 1).Value = sanctionName(0)
        .Cells(0, 2).Value = sanctionName(1)
        .Cells(0, 3).Value = sanctionName(2)
        .Cells(0, 4).Value = sanctionName(3)
        .Cells(0, 5).Value = sanctionName(4)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Returns exactly five names. The stored string is split on "|" when present, otherwise the
  ''' built-in defaults are used.
  ''' </summary>
  Private Function sanctionSeek() As String()
    Dim sanctionStr As String = baseListSeek("STA", "EMRSILJUK")
    Dim sanctionNameArr() As String

    If Trim(sanctionStr) = "" Then
      sanctionNameArr = baseSanctionSetting()
    Else
      sanctionNameArr = Split(sanctionStr, "|")
    End If

    ' This pads or truncates to indexes 0..4: "A|B" becomes A, B and three Nothing entries, and a
    ' seven-part string loses its last two parts.
    ReDim Preserve sanctionNameArr(4)

    Return sanctionNameArr
  End Function

  ''' <summary>
  ''' Returns bl_etc1 of the first baselist row matching the group and code, or an empty string when
  ''' none matches.
  ''' </summary>
  Private Function baseListSeek(ByVal blGubun As String, ByVal blCode As String) As String
    Dim SQL As String
    Dim Dt As Data.DataTable

    SQL = String.Format(" SELECT bl_etc1 FROM baselist WHERE bl_gubun = '{0}' AND bl_code = '{1}' ", EscapeSql(blGubun), EscapeSql(blCode))
    Dt = My_SELECT(myCon, SQL, WSREC.DBDir)

    If Dt.Rows.Count > 0 Then
      baseListSeek = CType(Dt.Rows(0)("bl_etc1"), String)
    Else
      baseListSeek = ""
    End If

    Dt.Dispose()
    Dt = Nothing
  End Function

  Private Function baseSanctionSetting() As String()
    Dim userArr(4) As String

    userArr(0) = "담 당"
    userArr(1) = "원무과장"
    userArr(2) = "총무과장"
    userArr(3) = "부 장"
    userArr(4) = "병원장"

    Return userArr
  End Function

  ''' <summary>
  ''' Saves the five sign-off names from the grid and closes the panel. The user is asked once per
  ''' blank cell, and answering No stops without saving.
  ''' </summary>
  Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
    Dim sanctionName() As String = Nothing
    Dim msgCheck As Boolean
    Dim sanctionText As String
    ReDim Preserve sanctionName(4)

    With SprSanction.Sheets(0)
      sanctionName(0) = CType(.Cells(0, 1).Value, String)
      sanctionName(1) = CType(.Cells(0, 2).Value, String)
      sanctionName(2) = CType(.Cells(0, 3).Value, String)
      sanctionName(3) = CType(.Cells(0, 4).Value, String)
      sanctionName(4) = CType(.Cells(0, 5).Value, String)
    End With

    '빈칸이 있다는 Msg 가 2번이나 등장하면 불편함, 그래서 msgCheck 로 처리
    '빈칸이 존재해도 결재자는 적으면되니 DOT
    msgCheck = False

    For i As Integer = 0 To 4
      ' Trim of a Nothing cell value returns an empty string, so cells never filled count as
      ' blank.
      If Trim(sanctionName(i)) <> "" Then
        msgCheck = True
      Else
        If Msg((i + 1) & "번째 결재란이 비어있습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
          Exit Sub
        End If
      End If
    Next

    ' Reached only when all five cells are blank and every prompt was answered Yes; nothing is
    ' saved.
    If Not msgCheck Then
      Msg("결재란을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
      Exit Sub
    End If

    ' Joined with "|" so sanctionSeek can split the names back into the same five slots.
    sanctionText = Join(sanctionName, "|")
    baseListTableInsert("STA", "EMRSILJUK", sanctionText)
    chkSanction.Checked = False
  End Sub

  Private Sub baseListTableInsert(ByVal blGubun As String, ByVal blCode As String, ByVal blEtc1 As String)
    Dim SQL As String

    ' REPLACE INTO inserts the row, or replaces an existing row when a unique key matches, with
    ' the unused columns written as empty strings.
    SQL = String.Format(" REPLACE INTO baselist 
                 ( bl_gubun, bl_code, bl_myung, bl_user, bl_etc1, bl_etc2, bl_etc3, bl_etc4, bl_etc5 ) 
                 VALUES ('{0}', '{1}', '', '', '{2}', '', '', '', '' ) ", EscapeSql(blGubun), EscapeSql(blCode), EscapeSql(blEtc1))
    My_EXECUTE(myCon, SQL, WSREC.DBDir)
  End Sub

  ''' <summary>
  ''' Doubles backslashes and single quotes so a value cannot end the quoted SQL literal early:
  ''' it's\ becomes it''s\\.
  ''' </summary>
  Private Function EscapeSql(ByVal value As String) As String
    Return Replace(Replace(value, "\", "\\"), "'", "''")
  End Function

  ''' <summary>
  ''' Unchecking fires CheckedChanged, which hides the panel without saving anything.
  ''' </summary>
  Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
    chkSanction.Checked = False
  End Sub

#End Region

End Class
End Namespace
