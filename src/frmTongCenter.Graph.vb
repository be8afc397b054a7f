' Prints the facility-code roster sheet and draws a chart from the per-facility counts held in
' GihoList. TCPshow builds a print header from the main form's workplace, period and
' inpatient/outpatient options, then shrinks the sheet to fit one page wide. The TongGraph1 load
' handler creates the Graph controller over sprList_Sheet1 and fills the series combo. Checking
' the graph box loads the axis choices. Choosing an axis, pressing a key or changing the series
' kind then rebuilds the chart through GraphValue, which ranks GihoList by Gunsoo and limits it by
' the number typed into the control.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Namespace lanraLio
Partial Public Class frmTongCenter
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' One row of chart data; GraphValue sorts a list of these by Gunsoo and labels each point with
    ''' either FacilityCode or Myung.
    ''' </summary>
    Private Structure FacilityCount
        Dim FacilityCode As String
        Dim Myung As String
        Dim Gunsoo As Integer
        Public Sub New(FacilityCode As String, Myung As String, Gunsoo As Integer)
            Me.FacilityCode = FacilityCode
            Me.Myung = Myung
            Me.Gunsoo = Gunsoo
        End Sub
    End Structure

    ''' <summary>
    ''' Returns with a message before any print settings change if the sheet has no rows; otherwise
    ''' it sets the header and layout and prints sheet 0 through SafePrint.
    ''' </summary>
    Private Sub TCPshow(Optional ByVal preview As Boolean = False, Optional ByVal ShowPrtDialog As Boolean = False)


        Dim page As PrintInfo = New PrintInfo
        Dim margin As PrintMargin = New PrintMargin

        Dim Header1 As String = ""
        Dim Header2 As String = ""
        Dim Header1_1 As String = ""
        Dim Header2_1 As String = ""
        Dim now As String = ""
        Dim sDate As String = ""
        Dim eDate As String = ""
        Dim Saup As String = ""
        Dim InOut As String = ""
        Dim Sisul As String = ""

        Saup = Public_Main.com_saup.Text

        ' If none of the three options is checked, InOut stays empty and the header shows empty
        ' parentheses.
        If Public_Main.opt_Ib.Checked = True Then
            InOut = "입원"
        ElseIf Public_Main.opt_We.Checked = True Then
            InOut = "외래"
        ElseIf Public_Main.opt_All.Checked = True Then
            InOut = "외래/입원 전체"
        End If

        If com_Sisul.Text = "" Then
            Sisul = "시설기호 전체"
        Else
            Sisul = com_Sisul.Text
        End If

        If sprList.Sheets(0).RowCount = 0 Then
            Call cspModCommon.modCommon.Msg("인쇄할 데이터가 존재하지 않습니다.!!", MessageBoxButtons.OK, 1)
            Exit Sub
        End If
        ' Cuts characters 1-4, 6-7 and 9-10 from the current date's string form, so it yields
        ' yyyy-MM-dd only where that string starts with the year in that layout.
        now = Mid(DateTime.Now, 1, 4) + "-" + Mid(DateTime.Now, 6, 2) + "-" + Mid(DateTime.Now, 9, 2)
        Header1_1 = "/fn""돋움""/fz""14""/fb1/fi0/fu0/fk0"
        Header2_1 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"

        Header1 = "/c" + Header1_1 + " < 시 설 기 호 별  명 부 > " + "/n" + " /n"
        ' The same character positions turn the picker text into yyyy.MM.dd for the period line.
        sDate = Microsoft.VisualBasic.Left(Public_Main.dt_sYmd.Text, 4) + "." + Mid(Public_Main.dt_sYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_sYmd.Text, 9, 2)
        eDate = Microsoft.VisualBasic.Left(Public_Main.dt_eYmd.Text, 4) + "." + Mid(Public_Main.dt_eYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_eYmd.Text, 9, 2)
        Header2 = "/l" + Header2_1 + "출력일자 " + now + " /n"

        ' /l, /c and /r place text in the left, centre and right header sections, /n breaks the
        ' line, and the font codes in Header2_1 restyle each section.
        Header2 = Header2 + "/l" + Header2_1 + "[ " + Saup + " ]" + "/c" + Header2_1 + "기간 : " + sDate + " ~ " + eDate + "(" + InOut + ")  " + Sisul + "/rPage: /pc//" + "/p"

        With sprList.Sheets(0).PrintInfo
            .Header = Header1 + Header2
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            '용지방향
            .Orientation = PrintOrientation.Landscape
            .ShowColor = False
            .PrintType = PrintType.All
            .Centering = Centering.Horizontal
            ' The scale rule tries 1.0 down to 0.6 in steps of 0.01. With SmartPrintPagesWide = 1,
            ' the sheet shrinks until it fits one page across and runs up to 1000 pages tall.
            Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
            rules.Add(New ScaleRule(ResetOption.Current, 1.0F, 0.6F, 0.01F))
            .SmartPrintRules = rules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With

        sprList.SafePrint(sprList, 0)

    End Sub

    ''' <summary>
    ''' Graph is created here, so the other handlers that call Graph depend on this load having run
    ''' first.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)
        TongVisibleEnable(False)
        SetCmbOptionItemAdd()
        SetGraphDesignLocaion()
    End Sub
    Private Sub SetGraphDesignLocaion()
        TongGraph1.SetCmbLocation(81, 1)
        TongGraph1.SetpnlTxt(208, 1)
        TongGraph1.SetCmbOptionSeriesLocation(350, 1)
    End Sub
    Private Sub SetCmbOptionItemAdd()
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")

    End Sub
    Private Sub TongVisibleEnable([bool] As Boolean)
        TongGraph1.chkGraphVisible([bool])
    End Sub
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked

        ' sender carries the checked state as a Boolean, not the control, and is converted
        ' implicitly.
        If sender Then
            cmbGraphItemsAdd()
            TongGraph1.SetDesignVisible(TongGraph1, True, True, False, True, False)
        Else
            ' Hides the sheet header again, which the axis handler turned on.
            Graph.SetSheetHeaderVisible(False)
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        End If
    End Sub


    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        Dim Temp_Value As Double = Val(TongGraph1.GetTxt)
        ' Rebuilds the chart, then shows the sheet header.
        GraphValue()
        Graph.SetSheetHeaderVisible(True)

    End Sub
    Private Sub GraphValue()
        ' The descending sort makes the first N points that SetGraphValue takes the largest
        ' counts; the projection renames FacilityCode to Giho.
        Dim GihoOrder As IOrderedEnumerable(Of FacilityCount) = GihoList.OrderByDescending(Function(g As FacilityCount) g.Gunsoo)
        Dim GihoListArr() = GihoOrder.Select(Function(g As FacilityCount) New With {.Giho = g.FacilityCode, g.Myung, g.Gunsoo}).ToArray

        Dim CmbTxt As String = TongGraph1.GetCmbTXT
        Dim TitleMyung_Sisul As String = If(CmbTxt = "시설기호", "시설기호", "명칭")
        Graph.Clear()
        SetGraphValue(GihoListArr, CmbTxt)
        Graph.YPlotAreaAdd("시설기호별 통계", TitleMyung_Sisul)
        Graph.ChartAdd()
    End Sub

    ''' <summary>
    ''' Items are read late-bound as Object. An axis text other than the two cases gives an empty
    ''' title. The loop stops after index Numer, so Numer + 1 points are added.
    ''' </summary>
    Private Sub SetGraphValue(GihoListArr As Array, CmbMyungTxt As String)
        Dim Numer As Integer = GraphValue_Number()
        Dim Index As Integer = -1

        For Each GihoValueGeneric As Object In GihoListArr
            Index = Index + 1

            Dim TextTITLE As String = ""
            Select Case CmbMyungTxt
                Case "시설기호"
                    TextTITLE = GihoValueGeneric.Giho
                Case "명칭"
                    TextTITLE = GihoValueGeneric.Myung
            End Select

            Graph.YSeriesAdd(TextTITLE, GihoValueGeneric.Gunsoo, "건수")
            If Numer = Index Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Blank or 0 gives Count - 1, so all points are drawn; "3" gives 2, so three points are drawn;
    ''' "50" with 10 entries is capped at 9. A negative entry never equals an index, so all points
    ''' are added.
    ''' </summary>
    Private Function GraphValue_Number() As Integer

        Dim Temp_Value As Integer = Val(TongGraph1.GetTxt)
        Dim Temp_Gunsoo As Integer = If(Temp_Value = 0, GihoList.Count - 1, Temp_Value - 1)
        If Temp_Gunsoo > GihoList.Count - 1 Then Temp_Gunsoo = GihoList.Count - 1
        Return Temp_Gunsoo
    End Function

    ''' <summary>
    ''' sender is the chosen series name. An unlisted name leaves the series kind unchanged.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Area)
            Case Else
        End Select
        Dim CmbTxt As String = TongGraph1.GetCmbTXT
        ' Redraws only after an axis has been picked; "명칭 선택" is the combo's unpicked text.
        If CmbTxt <> "" And CmbTxt <> "명칭 선택" Then GraphValue()
    End Sub

    Private Sub cmbGraphItemsAdd()
        ' Clearing first keeps the two choices from being added again each time the box is
        ' checked.
        TongGraph1.cmbMyungItemClear()

        TongGraph1.cmbGraphItemsAdd({"시설기호", "명칭"})

    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        GraphValue()
    End Sub

    Private Sub chkMisu_CheckedChanged(sender As Object, e As EventArgs) Handles chkMisu.CheckedChanged
        ' The column is found by its string key.
        sprList.ActiveSheet.Columns("미수금액").Visible = chkMisu.Checked
    End Sub
End Class
End Namespace
