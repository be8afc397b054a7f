' Checks TongGraph's events and placeholder texts: the graph switch raises chkGraphChecked, the
' value menu raises cmkGraphValueCheckList with the checked values, and the name list shows a
' placeholder until a choice is set. Each handler reads the event's sender, which carries the
' value rather than the control.
Imports System.Windows.Forms
Imports pelnodexControls
Imports Xunit

Public Class TongGraphTests

    <Fact>
    Public Sub GraphSwitchSendsItsStateAndDisablingSwitchesItOff()
        Using tg As New TongGraph()
            Dim got As New List(Of Object)
            AddHandler tg.chkGraphChecked, Sub(sender, e) got.Add(sender)

            ' Checking raises True; chkGraphVisible(False) then unchecks the box, raising False,
            ' and disables it.
            tg.chkGraph.Checked = True
            tg.chkGraphVisible(False)

            Assert.Equal(New Object() {True, False}, got)
            Assert.False(tg.chkGraph.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ValueCheckListSendsCheckedValuesAndShowsPlaceholderWhenEmpty()
        Using tg As New TongGraph()
            Dim got As String() = Nothing
            AddHandler tg.cmkGraphValueCheckList, Sub(sender, e) got = CType(sender, String())
            tg.cmkGraphItemAdd("건수", {"건수"})
            tg.cmkGraphItemAdd("금액", "금액")
            ' Adding 건수 a second time still leaves two items, so repeated entries are not
            ' duplicated.
            tg.cmkGraphItemAdd("건수", {"건수"})
            Assert.Equal(2, tg.cmkMenu.Items.Count)

            CType(tg.cmkMenu.Items(1), ToolStripMenuItem).Checked = True
            CType(tg.cmkMenu.Items(0), ToolStripMenuItem).Checked = True
            ' Items are checked in reverse, yet the values arrive in menu order and GetCmkTxt
            ' joins them with a comma.
            Assert.Equal({"건수", "금액"}, got)
            Assert.Equal("건수,금액", tg.GetCmkTxt())

            CType(tg.cmkMenu.Items(0), ToolStripMenuItem).Checked = False
            CType(tg.cmkMenu.Items(1), ToolStripMenuItem).Checked = False
            ' With nothing checked the event sends an empty array and the text falls back to 값 선택.
            Assert.Empty(got)
            Assert.Equal("값 선택", tg.GetCmkTxt())
        End Using
    End Sub

    <Fact>
    Public Sub NameListShowsPlaceholderUntilPicked()
        Using tg As New TongGraph()
            ' Clearing SharedCmbTxt and the items first leaves no earlier choice, so the list
            ' shows the 명칭 선택 placeholder until SetCmbTxt sets a text.
            tg.SharedCmbTxt = ""
            tg.cmbMyungItemClear()
            tg.cmbGraphItemsAdd("코드", "명칭")
            Assert.Equal("명칭 선택", tg.GetCmbTXT())

            tg.SetCmbTxt("값 선택")
            Assert.Equal("값 선택", tg.GetCmbTXT())
        End Using
    End Sub

End Class
