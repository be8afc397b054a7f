Imports System.Linq
Imports System.Windows.Forms
Imports pelnodexModCommon.modCommon
Imports Xunit

''' <summary>
''' cspSeek's clsSeek, loaded and called late-bound the way the report forms do it. Each test works
''' the modal dialog through its own controls, from a timer that ticks inside the dialog's loop.
''' </summary>
Public Class SeekTests
    Implements IDisposable

    ''' <summary>
    ''' The scope is declared first, so the globals point at the test database before the module is
    ''' loaded.
    ''' </summary>
    Private ReadOnly db As New CspDb.Scope
    Private ReadOnly seek As Object = DllReflection("cspSeek.dll", "clsSeek")

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    <Fact>
    Public Sub SkSearch_MultiSelectReturnsTheCodesJoinedByBar()
        Exec("DELETE FROM test.sk WHERE sk_code LIKE 'ZQ9%'")
        ' ZQ901 has two versions, and ZQ903 is dated 29991231, which is after today, so it must
        ' not be listed.
        Exec("INSERT INTO test.sk VALUES ('ZQ901', '20000101', '옛 이름'), ('ZQ901', '20200101', '새 이름'), " &
             "('ZQ902', '20100101', '둘째 상병'), ('ZQ903', '29991231', '아직 없는 상병')")
        Dim codes As String = "", names As String = ""

        WithDialog(Sub(f)
                       Ctl(Of TextBox)(f, "txtFind").Text = "ZQ9"
                       Ctl(Of Button)(f, "btnFind").PerformClick()
                       Dim list As ListView = Ctl(Of ListView)(f, "lvList")
                       ' One row per code, in its newest version dated on or before today.
                       Assert.Equal(2, list.Items.Count)
                       ' The first row shows ZQ901 under its 20200101 name, not the one from
                       ' 20000101.
                       Assert.Equal("새 이름", list.Items(0).SubItems(1).Text)
                       list.Items(0).Selected = True
                       list.Items(1).Selected = True
                       ' Pressing OK closes the modal dialog, so SkSearch returns and writes its
                       ' ByRef results.
                       Ctl(Of Button)(f, "btnOk").PerformClick()
                   End Sub,
                   Sub() seek.SkSearch(WSREC, myCon, "Y", codes, names, MultiSelect:=True))

        ' Both codes and both names are joined with a bar, in the order of the list.
        Assert.Equal("ZQ901|ZQ902", codes)
        Assert.Equal("새 이름|둘째 상병", names)
    End Sub

    <Fact>
    Public Sub YsSearch_ReturnsThePickedCode()
        Exec("DELETE FROM test.ys WHERE ys_code LIKE 'ZQY%'")
        Exec("DELETE FROM test.jk WHERE jk_code LIKE 'ZQY%'")
        Exec("INSERT INTO test.ys (ys_code, ys_hcode, ys_mcode) VALUES ('ZQY01', '03', '01')")
        ' The drug has two price versions, and the list must show the name from 20200101.
        Exec("INSERT INTO test.jk (jk_code, jk_ymd, jk_ycode, jk_kormyung) VALUES ('ZQY01', '20000101', 'Q1', '옛 약'), ('ZQY01', '20200101', 'Q2', '새 약')")
        Dim code As String = Nothing

        WithDialog(Sub(f)
                       Ctl(Of TextBox)(f, "txtFind").Text = "ZQY"
                       Ctl(Of Button)(f, "btnFind").PerformClick()
                       Dim list As ListView = Ctl(Of ListView)(f, "lvList")
                       Assert.Equal(1, list.Items.Count)
                       Assert.Equal("새 약", list.Items(0).SubItems(2).Text)
                       Ctl(Of Button)(f, "btnOk").PerformClick()
                   End Sub,
                   Sub() seek.YsSearch(WSREC, myCon, "", "", code, "Y"))

        ' code starts as Nothing and is filled only by the pick.
        Assert.Equal("ZQY01", code)
    End Sub

    <Fact>
    Public Sub InjukSearch_ReturnsChartSeparatorAndName()
        Exec("DELETE FROM test.wj WHERE wj_chart = '99990003'")
        Exec("INSERT INTO test.wj (wj_chart, wj_suname) VALUES ('99990003', '김검색')")
        ' What the user typed comes in and is searched at once.
        Dim value As String = "김검색"

        WithDialog(Sub(f)
                       ' The dialog opens with the match already listed, without btnFind being
                       ' pressed.
                       Assert.Equal(1, Ctl(Of ListView)(f, "lvList").Items.Count)
                       Ctl(Of Button)(f, "btnOk").PerformClick()
                   End Sub,
                   Sub() seek.InjukSearch(WSREC, myCon, "통합", value))

        ' The chart is the first eight characters and the name starts at character eleven, so
        ' characters nine and ten separate them.
        Assert.Equal("99990003", Mid(value, 1, 8))
        Assert.Equal("김검색", Mid(value, 11))
    End Sub

    <Fact>
    Public Sub InjukSearch_CancelLeavesTheValueEmpty()
        Exec("DELETE FROM test.wj WHERE wj_chart = '99990003'")
        Exec("INSERT INTO test.wj (wj_chart, wj_suname) VALUES ('99990003', '김검색')")
        ' value starts out holding a chart, and pressing Cancel must clear it, not leave it
        ' unchanged.
        Dim value As String = "99990003"

        WithDialog(Sub(f) Ctl(Of Button)(f, "btnCancel").PerformClick(),
                   Sub() seek.InjukSearch(WSREC, myCon, "통합", value))

        Assert.Equal("", value)
    End Sub

    ''' <summary>
    ''' f.Controls(name) searches only the form's direct children; a missing control gives Nothing,
    ''' and a control of the wrong type makes DirectCast throw.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return DirectCast(f.Controls(name), T)
    End Function

    ''' <summary>
    ''' Runs search; once its dialog is up, user works it. A failure inside user, or a dialog
    ''' still open 20 seconds on, closes the dialog and fails the test.
    ''' </summary>
    Private Shared Sub WithDialog(user As Action(Of Form), search As Action)
        ' An exception thrown inside Tick would not reach the test, so it is kept here and thrown
        ' again after search returns.
        Dim failure As Exception = Nothing
        ' user runs only on the first tick that finds the dialog; later ticks only watch the
        ' deadline.
        Dim handled As Boolean = False
        Dim deadline As Date = Now.AddSeconds(20)

        ' A WinForms timer ticks on the UI thread, and the dialog's modal loop keeps pumping
        ' messages, so ticks keep coming while search is blocked in ShowDialog.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = "frmSeek" AndAlso x.Visible)
                    If f Is Nothing Then Exit Sub
                    If Not handled Then
                        handled = True
                        Try
                            user(f)
                        Catch ex As Exception
                            failure = ex
                            ' Closing the dialog ends its modal loop, so search returns and the
                            ' failure is thrown instead of the test hanging.
                            f.Close()
                        End Try
                    ElseIf Now > deadline Then
                        failure = New TimeoutException("the search dialog stayed open")
                        f.Close()
                    End If
                End Sub
            ' The timer must start before search, because search does not return until the dialog
            ' closes.
            t.Start()
            search()
            t.Stop()
        End Using

        If failure IsNot Nothing Then Throw failure
        ' If search returned without a visible frmSeek ever being found, user never ran, and the
        ' test fails here.
        Assert.True(handled, "no search dialog was shown")
    End Sub

End Class
