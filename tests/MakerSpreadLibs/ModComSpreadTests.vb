' Exercises the spread helpers: CellX finds a cell by row and column header labels, SortSheet
' sorts rows by one column, clsSpreadPrint.HeaderCodes builds print header codes, and
' SpreadGraphController gathers series values into a ChartView placed over the sheet's spread.
' MakeSheet builds a five row sheet whose column labels are the only setup most tests need.
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports pelnodexModComSpread
Imports Xunit

Public Class ModComSpreadTests

    Private Shared Function MakeSheet(ParamArray labels() As String) As SheetView
        Dim sv As New SheetView()
        sv.ColumnCount = labels.Length
        sv.RowCount = 5
        For i As Integer = 0 To labels.Length - 1
            sv.Columns(i).Label = labels(i)
        Next
        Return sv
    End Function

    <Fact>
    Public Sub CellXFindsColumnAndRowByHeaderLabel()
        Dim sv = MakeSheet("코드", "명칭")
        sv.Rows(3).Label = "계"

        ' CellX is used both as a module function with a row index and as an extension with a row
        ' label; both locate columns by label.
        CellX(sv, 1, "명칭").Value = "감기"
        Assert.Equal("감기", sv.Cells(1, 1).Value)

        Dim c = sv.CellX("계", "코드")
        Assert.Equal(3, c.Row.Index)
        Assert.Equal(0, c.Column.Index)
    End Sub

    <Fact>
    Public Sub CellXWithUnknownLabelThrows()
        Dim sv = MakeSheet("코드", "명칭")
        Assert.Throws(Of ArgumentException)(Function() CellX(sv, 0, "금액"))
    End Sub

    <Fact>
    Public Sub HeaderSortIsNumericAndToggles()
        Dim sv = MakeSheet("금액", "명칭")
        Dim amounts = {"1,200", "30", "5"}
        For r As Integer = 0 To 2
            sv.Cells(r, 0).Value = amounts(r)
            sv.Cells(r, 1).Value = "n" & r
        Next

        ' Sorting as numbers gives 5, 30, 1,200, where text order would give "1,200", "30", "5";
        ' the second column moves with its row, so n2 follows 5 to the top.
        SortSheet(sv, 0)
        Assert.Equal({"5", "30", "1,200"}, {sv.Cells(0, 0).Text, sv.Cells(1, 0).Text, sv.Cells(2, 0).Text})
        Assert.Equal("n2", sv.Cells(0, 1).Text)

        ' A second call on the same column reverses the order, bringing n0 with 1,200 to the top.
        SortSheet(sv, 0)
        Assert.Equal({"1,200", "30", "5"}, {sv.Cells(0, 0).Text, sv.Cells(1, 0).Text, sv.Cells(2, 0).Text})
        Assert.Equal("n0", sv.Cells(0, 1).Text)
    End Sub

    <Fact>
    Public Sub EasyPrintCentresAPlainTitleAndKeepsACodedOne()
        Dim plain = clsSpreadPrint.HeaderCodes("약품통계", "출력일자", "기간", False)
        ' A plain title is wrapped in TitleFont and the /f1/c codes, and the two side texts follow
        ' under /f2 as left and right parts.
        Assert.StartsWith(clsSpreadPrint.TitleFont & "/f1/c약품통계/n", plain)
        Assert.EndsWith("/f2/l출력일자/r기간/n", plain)

        Dim coded = "/f1/c특정약품/n /n"
        ' A title that already holds codes is used as given, followed directly by TextFont.
        Assert.StartsWith(coded & clsSpreadPrint.TextFont, clsSpreadPrint.HeaderCodes(coded, "a", "b", False))
    End Sub

    <Fact>
    Public Sub ChartGetsEachSeriesPointsOnTheirCategories()
        Dim g As New SpreadGraphController(MakeSheet("A"))
        ' Each call adds one value: the first argument names the category and the last the series,
        ' so two categories by two series give the arrays asserted below.
        g.YSeriesAdd("내과", 10, "건수")
        g.YSeriesAdd("내과", 100, "금액")
        g.YSeriesAdd("외과", 20, "건수")
        g.YSeriesAdd("외과", 200, "금액")
        g.SetSeries(SpreadGraphController.KindOfSeries.Stackedbar)
        g.ChartAdd()

        Dim d = g.View.Data
        Assert.Equal({"내과", "외과"}, d.Categories)
        Assert.Equal({"건수", "금액"}, d.Series.Select(Function(s) s.Name))
        Assert.Equal({20.0F, 200.0F}, d.Series.Select(Function(s) s.Values(1)))
        Dim lo, hi As Single
        ChartView.ValueRange(d, lo, hi)
        ' In the stacked bar the tallest stack is 외과 at 20+200, so the range top is 220.
        Assert.Equal(220.0F, hi)

        ' Clear drops the series, so a new ChartAdd shows none.
        g.Clear()
        g.ChartAdd()
        Assert.Empty(g.View.Data.Series)
    End Sub

    <Fact>
    Public Sub ChartIsDrawnOverTheSpreadOfItsSheet()
        Using frm As New Form With {.Size = New Size(600, 500)}
            Dim spr As New FpSpread With {.Dock = DockStyle.Fill}
            Dim sv = MakeSheet("A")
            spr.Sheets.Add(sv)
            frm.Controls.Add(spr)
            frm.Show()

            Dim g As New SpreadGraphController(sv)
            g.YSeriesAdd("x", 5, "s")
            g.YPlotAreaAdd("통계", "명칭")
            g.ChartAdd()
            ' The chart view is placed on the FpSpread that holds the sheet.
            Assert.Same(spr, g.View.Parent)
            Assert.True(g.View.Visible)

            Using bmp As New Bitmap(g.View.Width, g.View.Height), bg = Graphics.FromImage(bmp)
                ChartView.Draw(bg, New Rectangle(Point.Empty, bmp.Size), g.View.Data)
                ' The one bar fills the middle of the plot in the first series colour.
                Dim barPixels = 0
                For x As Integer = 0 To bmp.Width - 1
                    ' The scan row at two thirds of the height is expected to cross the single
                    ' bar, drawn in SteelBlue as the first series colour.
                    If bmp.GetPixel(x, bmp.Height * 2 \ 3).ToArgb() = Color.SteelBlue.ToArgb() Then barPixels += 1
                Next
                Assert.True(barPixels > bmp.Width \ 4, "bar width " & barPixels)
            End Using

            ' Hiding the sheet header also hides the chart view.
            g.SetSheetHeaderVisible(False)
            Assert.False(g.View.Visible)
        End Using
    End Sub

End Class
