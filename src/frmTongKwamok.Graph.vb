' Drives the chart panel of frmTongKwamok and the drill-down from its list sheet. Loading hides
' the chart controls and binds a SpreadGraphController to sprList_Sheet1. Ticking the graph
' checkbox enlarges the panel and fills the option lists. After that, every choice (subject,
' inpatient/outpatient, value checklist, row count, chart type) funnels into TongGraphValue, which
' redraws from KList. The labels added in TongCmkItem are the same strings GetValueAdd matches, so
' both must change together.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspModels.Tables
Imports DevComponents.DotNetBar
Imports GrapeCity.Spreadsheet
Imports System.Math

Namespace lanraLio
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Event TongGraph1"

    ''' <summary>
    ''' Graph must exist before any handler below runs, so it is created here while the controls
    ''' start hidden and the checkbox disabled.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        TongGraphVisible(False)
        TongChkEnabled(False)

        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)

        SetCmbOptionItemAdd()
    End Sub

    Private Sub SetCmbOptionItemAdd()
        ' These texts are the exact keys matched in TongGraph1_cmbOptionSeries.
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        ' sender carries the checkbox state as a Boolean. Checking grows the panel from 65 to 90
        ' pixels and refills the lists, leaving the combos on placeholder texts that
        ' TongGraphValue treats as no selection.
        If CBool(sender) = True Then
            ExpandablePanel1Size(90)
            TongCmkItem()
            TongGraphVisible(True)

            TongCmbItem()
            TongGraph1.SetCmbGubunTxt("과목 선택")
        Else
            ExpandablePanel1Size(65)
            TongGraphVisible(False)
            Graph.SetSheetHeaderVisible(False)
        End If
    End Sub

    Private Sub TongGraph1_cmbGubunSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGubunSelect
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        TongGraphValue()
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' sender is the array of checked value labels; SetGraphValue plots one point per label per
        ' row.
        CmkItem = sender
        TongGraphValue()
    End Sub


    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        TongGraphValue()
    End Sub


    Private Sub TongGraphValue()
        ' Each guard exits silently until data exists and the subject, inpatient/outpatient and
        ' value choices are all off their placeholder or empty texts.
        If KList.Count = 0 Then Exit Sub

        Dim iNumber As Integer = Val(TongGraph1.GetTxt())
        Dim sIpwon As String = TongGraph1.GetCmbTXT()
        Dim CmkText As String = TongGraph1.GetCmkTxt()


        Dim sGubun As String = TongGraph1.GetCmbGubunTxt()
        If sGubun = "과목 선택" Or sGubun = "" Then Exit Sub
        If sIpwon = "입원/외래 선택" Or sIpwon = "" Then Exit Sub

        If CmkText = "값 선택" Or CmkText = "" Then Exit Sub

        ' Keeps only rows of the chosen type, largest Chunggoo first, so a row limit shows the top
        ' claims; each row's il value becomes the Kwamok used as its label.
        Dim KListArr = KList.Where(Function(c) c.Yoohyung = sIpwon).OrderByDescending(Function(c) c.Chunggoo).Select(Function(c As Kwamok) New With {.Kwamok = c.il, c.ibGubun, c.Yoohyung, c.Gunsoo, c.ilsoo _
                                                                                                            , c.Yakje, c.Sujinja, c.Yoyang, c.Chunggoo, c.Bonin, c.JangE, c.Jiwon, c.Sanghan, c.HundredTwo _
                                                                                                            , c.Gundang, c.ildang, c.Jinryo, c.BohoonChunggoo, c.BohoonBonin, c.BohoonBikeub, c.BohoonHundredTwo}).ToArray()

        If KListArr.Length = 0 Then
            Msg("자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The chart is rebuilt from scratch on each call, in the order clear, series, plot area,
        ' chart.
        Graph.Clear()
        SetGraphValue(KListArr)
        Graph.YPlotAreaAdd(sGubun, sIpwon)
        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)
    End Sub

    ''' <summary>
    ''' Returns the last zero-based row index to plot. An entry of 0 or non-numeric text plots all
    ''' rows; otherwise it is the entry minus one, capped at the last index. With 5 rows, 3 gives 2
    ''' (three rows), while 10 or blank gives 4.
    ''' </summary>
    Private Function GraphValue_Number(SListArr As Array) As Integer
        Dim iNumber As Integer = Val(TongGraph1.GetTxt)
        GraphValue_Number = If(iNumber = 0, SListArr.Length - 1, iNumber - 1)
        If GraphValue_Number > SListArr.Length - 1 Then GraphValue_Number = SListArr.Length - 1
    End Function

    ''' <summary>
    ''' Rows are late-bound anonymous objects. For each row, one value per checked label is added
    ''' under its Kwamok, and the exit check comes after the adds, so ShowLimit is inclusive. A
    ''' negative entry yields an index never reached, so all rows plot.
    ''' </summary>
    Private Sub SetGraphValue(KListArr As Array)
        Dim ShowLimit As Integer = GraphValue_Number(KListArr)
        Dim Xindex = -1
        For Each K In KListArr
            Xindex += 1
            Dim Val As Single = 0
            For i As Integer = 0 To CmkItem.Length - 1
                Val = GetValueAdd(K, CmkItem(i))
                Graph.YSeriesAdd(K.Kwamok, Val, CmkItem(i))
            Next
            If ShowLimit = Xindex Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Maps a checklist label to the matching row property; an unmatched label returns the Single
    ''' default, 0.
    ''' </summary>
    Private Function GetValueAdd(K As Object, CmkItems As String) As Single
        Select Case CmkItems
            Case "건수"
                Return K.Gunsoo   '''건수
            Case "일수"
                Return K.ilsoo   '''일수
            Case "약제상하차액"
                Return K.Yakje   '''약제상하차액
            Case "수진자총액"
                Return K.Sujinja   '''수진자총액
            Case "요양비용총액"
                Return K.Yoyang    '''요양비용총액
            Case "청구액"
                Return K.Chunggoo    '''청구액
            Case "본인부담"
                Return K.Bonin    '''본인부담
            Case "장애의료비"
                Return K.JangE    '''장애의료비
            Case "지원금"
                Return K.Jiwon    '''지원금
            Case "상한초과금"
                Return K.Sanghan   '''상한초과금
            Case "100/100"
                Return K.HundredTwo   '''100 /100
            Case "건당진료비"
                Return K.Gundang    '''건당진료비
            Case "일당진료비"
                Return K.ildang   '''일당진료비
            Case "진료비총액"
                Return K.Jinryo    '''진료비총액
            Case "보훈청구액"
                Return K.BohoonChunggoo   '''BohoonChunggoo
            Case "보훈본인부담"
                Return K.BohoonBonin   '''BohoonBonin
            Case "보훈비급여"
                Return K.BohoonBikeub   '''BohoonBikeub
            Case "보훈100/100"
                Return K.BohoonHundredTwo   '''BohoonHundredTwo
            Case Else
        End Select
    End Function

    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        ' sender is the chosen option text; Clusterbar is drawn as stackedbar. The redraw that
        ' follows does nothing until the TongGraphValue guards pass.
        Select Case sender
            Case "bar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.bar)
            Case "line"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.line)
            Case "Clusterbar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.stackedbar)
            Case "Point"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.point)
            Case "Area"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.area)
        End Select
        TongGraphValue()
    End Sub

    Private Sub TongGraphVisible(bool As Boolean)
        TongGraph1.SetDesignVisible(TongGraph1, bool, bool, bool, bool, bool)
    End Sub

    Private Sub TongChkEnabled(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub ExpandablePanel1Size(height As Integer)
        ' Width stays 1199; only the height switches between 65 and 90.
        ExpandablePanel1.Size = New Size(1199, height)
    End Sub

    Private Sub CmbKwamokItem(item() As String)
        If Not item Is Nothing Then
            TongGraph1.cmbGubunItemAdd(item)
        End If
    End Sub

    Private Sub TongCmbItem()
        TongGraph1.cmbMyungItemClear()
        TongGraph1.cmbGraphItemsAdd({"입원", "외래"})
        ' This placeholder matches the text TongGraphValue tests, so an untouched combo is never
        ' used as a type filter.
        TongGraph1.SetCmbTxt("입원/외래 선택")
    End Sub

    Private Sub TongCmkItem()
        ' Each label here is also a Case in GetValueAdd; a label without one would plot zeros.
        TongGraph1.cmkGraphItemAdd("건수", {"건수"})
        TongGraph1.cmkGraphItemAdd("일수", {"일수"})
        TongGraph1.cmkGraphItemAdd("약제상하차액", {"약제상하차액"})
        TongGraph1.cmkGraphItemAdd("수진자총액", {"수진자총액"})
        TongGraph1.cmkGraphItemAdd("요양비용총액", {"요양비용총액"})
        TongGraph1.cmkGraphItemAdd("청구액", {"청구액"})
        TongGraph1.cmkGraphItemAdd("본인부담", {"본인부담"})
        TongGraph1.cmkGraphItemAdd("장애의료비", {"장애의료비"})
        TongGraph1.cmkGraphItemAdd("지원금", {"지원금"})
        TongGraph1.cmkGraphItemAdd("상한초과금", {"상한초과금"})
        TongGraph1.cmkGraphItemAdd("100/100", {"100/100"})
        TongGraph1.cmkGraphItemAdd("건당진료비", {"건당진료비"})
        TongGraph1.cmkGraphItemAdd("일당진료비", {"일당진료비"})
        TongGraph1.cmkGraphItemAdd("진료비총액", {"진료비총액"})
        TongGraph1.cmkGraphItemAdd("보훈청구액", {"보훈청구액"})
        TongGraph1.cmkGraphItemAdd("보훈본인부담", {"보훈본인부담"})
        TongGraph1.cmkGraphItemAdd("보훈비급여", {"보훈비급여"})
        TongGraph1.cmkGraphItemAdd("보훈100/100", {"보훈100/100"})
    End Sub
#End Region


    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick
        If e.ColumnHeader = True Then Exit Sub
        Dim ShowKwamok As String
        With sprList.ActiveSheet
            ' The subject code comes from the Tag of column 0 in the clicked row, not the cell
            ' text; header clicks and blank tags open nothing.
            ShowKwamok = Trim(.Cells.Item(e.Row, 0).Tag)
        End With
        If Trim(ShowKwamok) = "" Then Exit Sub
        detailListShow(ShowKwamok)
    End Sub

    Private Sub detailListShow(Kwamok As String)
        ' Mode code is 2 for opt_Jinchal, 3 for opt_Ward, otherwise 1.
        Dim gubun As String = If(opt_Jinchal.Checked = True, "2", If(opt_Ward.Checked = True, "3", "1"))
        Dim nt As New frmTongDetail

        ' An already open detail form is closed first so only one stays visible; the new form is
        ' shown only when firstSetting on tmpTable returns True.
        Dim openedForm As Form = Application.OpenForms("frmTongDetail")
        If Not openedForm Is Nothing Then
            openedForm.Close()
        End If

        With nt
            If .firstSetting(tmpTable, gubun, Kwamok) = True Then .Show()
        End With
    End Sub

    ''' <summary>
    ''' Splits the type combo's tag on null characters and commas into pairs: each even token is a
    ''' Yuhyung and the next token its Gubun. Element 0 stays empty and pairs fill from index 1. The
    ''' exception is a blank tag or one starting with 99: then element 0 alone gets Gubun z and
    ''' Yuhyung 99, and both ByRef lists stay empty.
    ''' </summary>
    Private Function dbGubunSeekFromCombo(ByRef dbGubuns As String, ByRef dbYuhyungs As String) As dbGubunRecord()
        Dim TmpStr As String() = Nothing
        Dim dbGB As dbGubunRecord()
        dbGB = Nothing
        ReDim Preserve dbGB(0)

        TmpStr = Public_Main.com_Yuhyung.tag.ToString.Split(char.MinValue, ",")
        dbGubuns = ""
        dbYuhyungs = ""
        If TmpStr(0).ToString = "99" OrElse Trim(Public_Main.com_Yuhyung.tag) = "" Then
            dbGB(0).Gubun = "z"
            dbGB(0).Yuhyung = "99"
        Else
            Dim lp As Integer = 0
            For i As Integer = 0 To UBound(TmpStr)
                If i Mod 2 = 0 Then
                    lp = lp + 1
                    ReDim Preserve dbGB(lp)
                    dbGB(lp).Gubun = TmpStr(i + 1).ToString
                    dbGB(lp).Yuhyung = TmpStr(i).ToString

                    ' Builds quoted comma-separated lists, skipping values already present. For
                    ' tag 11,A,12,B,11,A the records are A/11, B/12, A/11, dbGubuns is 'A','B' and
                    ' dbYuhyungs is '11','12'.
                    If Trim(dbGubuns) = "" Then
                        dbGubuns = "'" + dbGB(lp).Gubun + "'"
                    Else
                        If InStr(1, dbGubuns, dbGB(lp).Gubun) = 0 Then dbGubuns = dbGubuns + ",'" + dbGB(lp).Gubun + "'"
                    End If
                    If Trim(dbYuhyungs) = "" Then
                        dbYuhyungs = "'" + dbGB(lp).Yuhyung + "'"
                    Else
                        If InStr(1, dbYuhyungs, dbGB(lp).Yuhyung) = 0 Then dbYuhyungs = dbYuhyungs + ",'" + dbGB(lp).Yuhyung + "'"
                    End If
                End If
            Next
        End If
        Return dbGB
    End Function

End Class
End Namespace
