' Checks that a form's layout can be captured into a StringCollection with
' ControlsSize_MakeCollection and put back with ControlsSize_Load. The round trip covers a button
' nested in a panel, a label with no name and a SplitContainer's SplitterDistance, and a Nothing
' collection is checked to leave bounds untouched.
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Windows.Forms
Imports ConvenientLib
Imports Xunit

Public Class ControlsSizeTests

    ''' <summary>
    ''' The button and label come back through ByRef so tests can move them directly; the label gets
    ''' no Name, so its restore cannot rest on a name lookup.
    ''' </summary>
    Private Shared Function MakeForm(ByRef inner As Button, ByRef unnamed As Label) As Form
        Dim frm As New Form
        Dim pnl As New Panel With {.Name = "pnl", .Bounds = New Rectangle(10, 10, 200, 150)}
        inner = New Button With {.Name = "btn", .Bounds = New Rectangle(5, 6, 70, 20)}
        unnamed = New Label With {.Bounds = New Rectangle(1, 2, 30, 12)}
        pnl.Controls.Add(inner)
        pnl.Controls.Add(unnamed)
        frm.Controls.Add(pnl)
        frm.Controls.Add(New SplitContainer With {.Name = "split", .Bounds = New Rectangle(0, 200, 300, 100), .SplitterDistance = 120})
        Return frm
    End Function

    <Fact>
    Public Sub SavedLayoutIsRestoredIncludingNestedAndUnnamedControls()
        Dim btn As Button = Nothing, lbl As Label = Nothing
        Using frm = MakeForm(btn, lbl)
            Dim saved As StringCollection = Nothing
            ControlsSize_MakeCollection(frm, saved)

            ' Every saved value is changed before loading, so each assertion below shows a restore
            ' rather than an untouched value.
            frm.Controls("pnl").Bounds = New Rectangle(0, 0, 50, 50)
            btn.Bounds = New Rectangle(40, 41, 42, 43)
            lbl.Bounds = New Rectangle(9, 9, 9, 9)
            CType(frm.Controls("split"), SplitContainer).SplitterDistance = 60
            ControlsSize_Load(frm, saved)

            Assert.Equal(New Rectangle(10, 10, 200, 150), frm.Controls("pnl").Bounds)
            Assert.Equal(New Rectangle(5, 6, 70, 20), btn.Bounds)
            Assert.Equal(New Rectangle(1, 2, 30, 12), lbl.Bounds)
            Assert.Equal(120, CType(frm.Controls("split"), SplitContainer).SplitterDistance)
        End Using
    End Sub

    <Fact>
    Public Sub NothingSettingLeavesLayoutAlone()
        Dim btn As Button = Nothing, lbl As Label = Nothing
        Using frm = MakeForm(btn, lbl)
            btn.Bounds = New Rectangle(40, 41, 42, 43)
            ControlsSize_Load(frm, Nothing)
            Assert.Equal(New Rectangle(40, 41, 42, 43), btn.Bounds)
        End Using
    End Sub

End Class
