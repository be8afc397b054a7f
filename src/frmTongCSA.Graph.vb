' Prints the list spreadsheet and draws a chart from the rows held in CList, alongside the
' checkbox and option handlers that shape what is listed. The chart path runs from TongGraph1
' events (value check list, name combo, row-count key entry, chart type) into TongGraphValue.
' TongGraphValue sorts CList by Keumaek, takes the top rows, feeds one series point per checked
' value through SetGraphValue, then asks Graph to build the axis and chart. TongGraph1_Load must
' run first because it creates Graph on Sheet1, and the graph checkbox later repoints it at
' whichever sheet is active. Option Strict Off is what lets the helpers read fields from the
' Object-typed anonymous rows by late binding.
Option Strict Off
Option Explicit On

Imports pelnodexControls
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread.SpreadGraph

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports pelnodexModComSpread.modComSpread
Imports DevComponents.AdvTree

Namespace lanraLio
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds one row's code, name and three numeric measures; its field names match the members
    ''' projected in TongGraphValue and read by GetValueAdd and GetCtegoryName.
    ''' </summary>
    Private Structure CSAmodel
        Dim Code As String
        Dim Myung As String
        Dim TooYeo As Single
        Dim Inwon As Single
        Dim Keumaek As Single

        Public Sub New(Code As String, Myung As String, TooYeo As Single, Inwon As Single, Keumaek As Single)
            Me.Code = Code
            Me.Myung = Myung
            Me.TooYeo = TooYeo
            Me.Inwon = Inwon
            Me.Keumaek = Keumaek
        End Sub
    End Structure

    ''' <summary>
    ''' Builds a two-part page header from the current search options and prints the active sheet,
    ''' scaled so every column fits one page wide.
    ''' </summary>
    Public Sub mPrint()
        '인쇄

        Dim stHeader1 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1" '윗줄
        Dim stHeader2 As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"  '아래줄

        Dim prt_Title1 As String
        Dim prt_Title2 As String

        Dim stTil As String
        ' The inpatient/outpatient label falls through to the combined label when neither option
        ' is checked.
        If Public_Main.opt_We.CheckState = CheckState.Checked Then
            stTil = "외 래"
        ElseIf Public_Main.opt_ib.CheckState = CheckState.Checked Then
            stTil = "입 원"
        Else
            stTil = "입/외"
        End If


        Dim PrintDate As String = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")

        Dim StDate As String
        Dim EnDate As String
        Dim stTil2 As String

        Dim stS_Kind As String = Public_Main.com_saup.SelectedValue

        ' A kSetup11 of "Y" for the selected business value switches to the alternative title; any
        ' other value, including empty, keeps the default one.
        If WKSREC(stS_Kind).kSetup11 <> "Y" Then
            prt_Title1 = stHeader1 + "/f1/c" + "청구특정행위별내역(" + stTil + " )/n /n"
        Else
            prt_Title1 = stHeader1 + "/f1/c" + "한방청구특정행위별내역(" + stTil + " )/n /n"
        End If

        StDate = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd")
        EnDate = Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        stTil2 = StDate + " ~ " + EnDate

        ' In the header, /l, /c and /r place the business name, dates and page counter left,
        ' centre and right, and /n ends each line.
        prt_Title2 = "/f2/l[" & Public_Main.com_saup.text & "] /n " _
                  & " /f2/l출력일자 : " & PrintDate _
                  & "/c 기간 : " & StDate & " ~ " & EnDate _
                  & "/rPage: /p/" & "/" _
                  & "/" & "pc " & "/n"

        With sprList.ActiveSheet.PrintInfo


            .Orientation = PrintOrientation.Auto
            .ShowGrid = True    'Grid선 인쇄
            .ShowColumnHeader = PrintHeader.Show
            .ShowRowHeader = PrintHeader.Show
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40

            'Printtype
            .PrintType = PrintType.All

            Dim stRules As New SmartPrintRulesCollection

            ' The landscape rule is added before the scale rule so orientation is decided before
            ' scaling is tried.
            stRules.Add(New LandscapeRule(ResetOption.None)) 'orientation must be first, then scale

            stRules.Add(New ScaleRule(ResetOption.All, 1, 2, 0.01))

            .SmartPrintRules = stRules
            ' One page wide with up to 1000 pages tall means only the width is forced to fit and
            ' rows flow onto as many pages as needed.
            .SmartPrintPagesWide = 1  'enables this to smart print this # of pages 
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

            .Centering = Centering.Horizontal

            .Header = prt_Title1 + prt_Title2
        End With
        ' Prints only the sheet that is active at the time of the call.
        sprList.SafePrint(sprList, sprList.ActiveSheetIndex)
    End Sub

    Private Sub chkH_CheckValueChanged(sender As Object, e As EventArgs) Handles chkH.CheckValueChanged
        ' Ignored until FormLoad is True, so setting the checkbox during startup does not touch
        ' cmbHyang.
        If FormLoad = False Then Exit Sub

        If chkH.CheckState = CheckState.Checked Then
            cmbHyang.Enabled = True
            cmbHyang.BackColor = Color.White
        Else
            cmbHyang.Enabled = False
            cmbHyang.BackColor = Color.Gray
        End If

    End Sub

    ''' <summary>
    ''' Index 0 is Nothing so that the caller's loops can use 1 to 15 and match the control numbers
    ''' directly.
    ''' </summary>
    Friend Function chkHang_Y() As CheckBoxX()
        Dim chkAr() As CheckBoxX = Nothing

        chkAr = {Nothing,
            chkHang1_Y, chkHang2_Y, chkHang3_Y, chkHang4_Y, chkHang5_Y,
            chkHang6_Y, chkHang7_Y, chkHang8_Y, chkHang9_Y, chkHang10_Y,
            chkHang11_Y, chkHang12_Y, chkHang13_Y, chkHang14_Y, chkHang15_Y}

        Return chkAr
    End Function
    ''' <summary>
    ''' Same 1-based layout as chkHang_Y, with eight usable entries.
    ''' </summary>
    Friend Function chkHang_H() As CheckBoxX()
        Dim chkAr() As CheckBoxX = Nothing

        chkAr = {Nothing,
            chkHang1_H, chkHang2_H, chkHang3_H, chkHang4_H, chkHang5_H,
            chkHang6_H, chkHang7_H, chkHang8_H}

        Return chkAr
    End Function
    ''' <summary>
    ''' Checking the "all" box (index 0) greys out and clears every numbered box, and unchecking it
    ''' re-enables them. kSetup11 chooses which set is affected: the fifteen _Y boxes or the eight
    ''' _H boxes.
    ''' </summary>
    Private Sub chkHang0_CheckValueChanged(sender As Object, e As EventArgs) Handles chkHang0_H.CheckValueChanged, chkHang0_Y.CheckValueChanged
        If FormLoad = False Then Exit Sub

        Dim mFlag As String

        mFlag = Public_Main.com_saup.SelectedValue

        If WKSREC(mFlag).kSetup11 <> "Y" Then '급여
            If chkHang0_Y.CheckState = CheckState.Unchecked Then
                For I As Integer = 1 To 15
                    chkHang_Y(I).Enabled = True
                    chkHang_Y(I).TextColor = Color.Black
                Next
            Else
                For I As Integer = 1 To 15
                    chkHang_Y(I).Enabled = False
                    chkHang_Y(I).TextColor = Color.Gray
                    chkHang_Y(I).Checked = False
                Next
            End If
        Else '한방
            If chkHang0_H.CheckState = CheckState.Unchecked Then
                For I As Integer = 1 To 8
                    chkHang_H(I).Enabled = True
                    chkHang_H(I).TextColor = Color.Black
                Next
            Else
                For I As Integer = 1 To 8
                    chkHang_H(I).Enabled = False
                    chkHang_H(I).TextColor = Color.Gray
                    chkHang_H(I).Checked = False
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the "all" box (Tag 0) has an effect here; it toggles the numbered boxes' enabled state
    ''' and colour but leaves their Checked values as they are.
    ''' </summary>
    Private Sub chkHang_Click(sender As Object, e As EventArgs) Handles chkHang6_Y.Click, chkHang5_Y.Click, chkHang4_Y.Click, chkHang15_Y.Click, chkHang14_Y.Click, chkHang13_Y.Click, chkHang12_Y.Click, chkHang11_Y.Click, chkHang10_Y.Click, chkHang9_Y.Click, chkHang8_Y.Click, chkHang7_Y.Click, chkHang3_Y.Click, chkHang2_Y.Click, chkHang1_Y.Click, chkHang0_Y.Click
        Dim Wtag = sender.Tag
        If Wtag = 0 Then
            If chkHang0_Y.CheckState = CheckState.Unchecked Then
                For I As Integer = 1 To 15
                    chkHang_Y(I).Enabled = True
                    chkHang_Y(I).TextColor = Color.Black
                Next
            Else
                For I As Integer = 1 To 15
                    chkHang_Y(I).Enabled = False
                    chkHang_Y(I).TextColor = Color.Gray
                Next
            End If
        End If
    End Sub

    Private Sub chkList_CheckedChanged(sender As Object, e As EventArgs) Handles chkList.CheckedChanged
        If FormLoad = False Then Exit Sub
        displayStat()
    End Sub

    ''' <summary>
    ''' Reads and writes the spreadsheet's active sheet index, so setting it also switches the
    ''' visible sheet.
    ''' </summary>
    Private Property svInt As Integer
        Get
            Return sprList.ActiveSheetIndex
        End Get
        Set(value As Integer)
            sprList.ActiveSheetIndex() = value
        End Set
    End Property


    ''' <summary>
    ''' Maps sheet index 0 to sprList_Sheet1 and 1 to sprList_Sheet2, letting Graph follow the sheet
    ''' the user is viewing.
    ''' </summary>
    Private Function SetSheetViewInt()
        Select Case svInt
            Case 0
                SetSheetViewInt = sprList_Sheet1
            Case 1
                SetSheetViewInt = sprList_Sheet2
        End Select
    End Function

    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load

        ' Starts with all graph design parts hidden and the graph checkbox turned off.
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        TongChkEnabled(False)
        '그래프
        Graph = New pelnodexModComSpread.SpreadGraphController(sprList_Sheet1)
        GraphDesignLocation()

        SetCmbOptionItemAdd()

    End Sub

    Private Sub SetCmbOptionItemAdd()
        ' These literals must match the Case labels in TongGraph1_cmbOptionSeries, and "bar" is
        ' preselected.
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub TongChkEnabled(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    ''' <summary>
    ''' sender carries the checkbox state. Checking it reveals the design controls and refills both
    ''' pickers; unchecking hides them and the sheet header Graph had shown.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        Graph.SetSheetView(SetSheetViewInt)
        If CBool(sender) Then
            TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)

            TongCmbItem()
            TongCmkItem()

        Else
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
            Graph.SetSheetHeaderVisible(False)
        End If
    End Sub


    Private Sub GraphDesignLocation()

        TongGraph1.SetCmbOptionSeriesLocation(81, 1)

    End Sub

    Private Sub TongCmbItem()
        TongGraph1.cmbMyungItemClear()
        If optHCode.Checked = True Then
            ' Whichever text is chosen, GetCtegoryName uses Code only for the first literal and
            ' Myung for any other, so both second options label categories by Myung.
            TongGraph1.cmbGraphItemsAdd({"코드", "명칭"})
        Else
            TongGraph1.cmbGraphItemsAdd({"코드", "명칭/전산코드"})

        End If
    End Sub

    Private Sub TongCmkItem()
        ' These value names are the ones GetValueAdd recognises; CmkListItem later holds whichever
        ' of them are checked.
        TongGraph1.cmkGraphItemAdd("투여량", {"투여량"})
        TongGraph1.cmkGraphItemAdd("인원수", {"인원수"})
        TongGraph1.cmkGraphItemAdd("금액", {"금액"})
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' Stores the checked value names before redrawing, because SetGraphValue loops over
        ' CmkListItem.
        CmkListItem = sender
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        TongGraphValue()
    End Sub


    Private Sub TongGraphValue()

        ' Leaves an empty CList untouched, and returns when the name or value picker still shows
        ' its placeholder or is blank, so nothing is cleared or drawn.
        If CList.Count = 0 Then Exit Sub
        Dim GraphRowCnt As Integer = Val(TongGraph1.GetTxt) '숫자부분
        Dim GetCmbTXT As String = TongGraph1.GetCmbTXT   '명칭/코드 부분
        Dim GetCmkTxt As String = TongGraph1.GetCmkTxt   '금액/투여량

        If GetCmbTXT = "명칭 선택" Or GetCmbTXT = "" Or GetCmkTxt = "값 선택" Or GetCmkTxt = "" Then
            Exit Sub
        End If
        Dim CListArr As Array = Nothing

        ' Sorting by Keumaek descending makes the row limit pick the highest-amount entries first.
        CListArr = (From c In CList
                    Order By c.Keumaek Descending
                    Select c.Code, c.Myung, c.TooYeo, c.Inwon, c.Keumaek).ToArray

        If CListArr.Length = 0 Then
            Msg("자료가 없습니다.")
            Exit Sub
        End If

        Graph.Clear()

        ' The returned value is the last zero-based index to plot, not a count.
        Dim StartRow As Integer = GraphValue_Number(CListArr)

        SetGraphValue(CListArr, GetCmbTXT, StartRow)


        Dim YpaItemName As String = GetYpaName()

        ' A smaller font is used for the optPCode labels or when StartRow is 14 or more, that is
        ' 15 or more categories.
        If optPCode.Checked Or StartRow >= 14 Then
            Graph.YpaFontChange(New System.Drawing.Font("regular", 7))
        Else
            Graph.YpaFontChange(New System.Drawing.Font("돋움", 9))
        End If
        Graph.YPlotAreaAdd(YpaItemName, GetCmbTXT)
        Graph.ChartAdd()

        Graph.SetSheetHeaderVisible(True)
    End Sub

    Private Function GraphValue_Number(CListArr As Array) As Integer
        Dim GraphRowCnt As Integer = Val(TongGraph1.GetTxt)
        ' A blank or non-numeric entry gives Val 0 and plots every row. With 20 rows, entering 5
        ' gives 4 (rows 0 to 4), while entering 30 gives 29, which the next line caps at 19.
        Dim StartRow As Integer = If(GraphRowCnt = 0, CListArr.Length - 1, GraphRowCnt - 1)
        If StartRow > CListArr.Length - 1 Then StartRow = CListArr.Length - 1
        Return StartRow
    End Function

    Private Sub SetGraphValue(CListArr As Array, GetCmbTXT As String, row As Integer)
        Dim csa As Object
        Dim ctegoryName As String = ""
        Dim I As Integer = -1
        Dim value As Single = 0
        ' Adds one point per checked value for each row, then stops after index row. With row 4
        ' and two checked values that is 5 × 2 = 10 YSeriesAdd calls.
        For Each csa In CListArr
            I += 1
            ctegoryName = GetCtegoryName(csa, GetCmbTXT)
            For X As Integer = 0 To CmkListItem.Length - 1
                value = GetValueAdd(csa, CmkListItem(X))
                Graph.YSeriesAdd(ctegoryName, value, CmkListItem(X))
            Next
            If row = I Then
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Selects the field by value name; any other name returns the function's default value.
    ''' </summary>
    Private Function GetValueAdd(c As Object, CheckListItem As String) As String
        Select Case CheckListItem
            Case "투여량"
                GetValueAdd = c.TooYeo
            Case "인원수"
                GetValueAdd = c.Inwon
            Case "금액"
                GetValueAdd = c.Keumaek
            Case Else

        End Select
    End Function

    Private Function GetCtegoryName(c As Object, GetCmbTXT As String) As String
        Select Case GetCmbTXT
            Case "코드"
                Return c.Code
            Case Else

        End Select
        Return c.Myung

    End Function

    ''' <summary>
    ''' sender is the chosen chart-type text. The series kind is set first and the chart is then
    ''' rebuilt with the current selections.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar"
                Graph.SetSeries(pelnodexModComSpread.SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(pelnodexModComSpread.SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(pelnodexModComSpread.SpreadGraphController.KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(pelnodexModComSpread.SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(pelnodexModComSpread.SpreadGraphController.KindOfSeries.Area)
        End Select
        Dim GetCmbTXT As String = TongGraph1.GetCmbTXT
        TongGraphValue()
    End Sub

    ''' <summary>
    ''' The axis title is the text of whichever of the three code options is checked.
    ''' </summary>
    Private Function GetYpaName() As String
        If optHCode.Checked Then
            GetYpaName = optHCode.Text
        ElseIf optHMCode.Checked Then
            GetYpaName = optHMCode.Text
        ElseIf optPCode.Checked Then
            GetYpaName = optPCode.Text
        End If
    End Function

    ''' <summary>
    ''' chkJy is only offered with optAll. Switching away also unchecks it, which raises
    ''' chkJy_CheckedChanged and hides its column again.
    ''' </summary>
    Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged, optAek.CheckedChanged, optYul.CheckedChanged

        If optAll.Checked Then
            chkJy.Visible = True
        Else
            chkJy.Visible = False
            chkJy.Checked = False
        End If

    End Sub

    Private Sub chkJy_CheckedChanged(sender As Object, e As EventArgs) Handles chkJy.CheckedChanged
        If FormLoad = False Then Exit Sub

        ' Sheets(1) is the second sheet; its "율/액" column is shown only while chkJy is checked,
        ' and the statistics are then redisplayed.
        With sprList.Sheets(1)
            .Columns("율/액").Visible = chkJy.Checked
        End With
        displayStat()
    End Sub
End Class
End Namespace
