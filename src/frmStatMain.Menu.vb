' Builds and drives the statistics main form's menu: report buttons are loaded from the pronew
' table and placed in one of three panels, and clicking one opens its report form inside a tab.
' Each button's Tag holds "code,group"; the tab created for it receives the same Tag, and the
' Excel and print handlers later split it to recover the report code. Those handlers pass the code
' to displayValue and act on the form object it returns. All three tab-based handlers assume
' Tab_Main already has a selected tab.
Imports System.Dynamic
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread
Imports DevComponents.DotNetBar
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient
Imports pelnodexModels.DataModel

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Exports the selected tab's report grid to an .xls file. The user can cancel at the save
    ''' dialog, and nothing happens if displayValue returns Nothing.
    ''' </summary>
    Private Sub btn_mExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mExcel.Click
        Dim fileName As String
        Dim reportForm As Object
        Dim sprList As Object

        ' This check runs before controlEnabled(False), so an early exit never leaves the controls
        ' disabled.
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        Call controlEnabled(False)
        Try

        Dim btnTag_ As String = Trim(CType(Tab_Main.SelectedTab, DevComponents.DotNetBar.BaseItem).Tag)
        Dim cTmp() As String
        ' The tab Tag is "code,group", copied from the menu button. Splitting on NUL or comma
        ' gives, for "J0J1000002,1", cTmp(0) = "J0J1000002".
        cTmp = btnTag_.Split(New Char() {ChrW(0), CType(",", Char)})

        ' reportForm is typed Object, so sprList and its members below are resolved late-bound at
        ' run time and fail only then if the returned form has no such grid.
        reportForm = displayValue("엑셀", cTmp(0).ToString, "", "")
        If Not reportForm Is Nothing Then

            SaveFileDialog1.Filter = "xls files (*.xls)|*.xls"
            SaveFileDialog1.FileName = Tab_Main.SelectedTab.Text & ".xls"

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fileName = SaveFileDialog1.FileName
                sprList = reportForm.sprList
                ' Sheet protection is lifted only for the save. The inner Finally restores it even
                ' if SaveExcel throws, so the on-screen grid stays protected.
                sprList.ActiveSheet.Protect = False
                Try
                    sprList.SaveExcel(fileName, IncludeHeaders.ColumnHeadersCustomOnly)
                Finally
                    sprList.ActiveSheet.Protect = True
                End Try
                sprList = Nothing
            End If
        End If

        Finally
            ' Runs on every path out of the Try, including exceptions, so the form's controls are
            ' always re-enabled.
            Call controlEnabled(True)
        End Try
    End Sub

    ''' <summary>
    ''' Same Tag parsing and disable/enable bracket as the Excel export, but the print label is
    ''' passed to displayValue and the result is not used further here.
    ''' </summary>
    Private Sub btn_mPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mPrint.Click
        Dim reportForm
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        Call controlEnabled(False)
        Try

        Dim btnTag_ As String = Trim(CType(Tab_Main.SelectedTab, DevComponents.DotNetBar.BaseItem).Tag)
        Dim cTmp() As String
        cTmp = btnTag_.Split(New Char() {ChrW(0), CType(",", Char)})

        reportForm = displayValue("출력", cTmp(0).ToString, "", "")

        Finally
            Call controlEnabled(True)
        End Try

    End Sub

    Private Sub btn_mExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the report list from pronew and creates one ButtonItem per row through AddmnuButton,
    ''' which also wires each button to btnTongForm_Click.
    ''' </summary>
    Private Sub FormMenuAdd()

        Dim dt As DataTable = New DataTable
        Dim sql As String = ""
        Dim btn As DevComponents.DotNetBar.ButtonItem

        Dim qCode As String = ""
        Dim qName As String = ""
        Dim qGroupseq As String = ""
        Dim bullet As String = ""

        bullet = Format(Date.Now, "yyyyMMdd")

        Try

            ' Only this panel is emptied before loading; the buttons for the other two panels are
            ' added without clearing them first.
            iPnl_sChungGu.Items.Clear()

            sql = ""
            ' The filter keeps rows with pro_seq '9' and excludes rows where pro_groupseq is '0',
            ' pro_index is '1' or pro_hanbang is '2'. ORDER BY pro_code fixes the order in which
            ' buttons appear within each panel.
            sql += vbLf + "SELECT  pro_code, pro_group, pro_subgroup, pro_myung, pro_seq, pro_groupseq"
            sql += vbLf + "FROM pronew"
            sql += vbLf + "WHERE pro_seq = '9'"
            sql += vbLf + "  AND pro_groupseq <> '0'"
            sql += vbLf + "  AND pro_index <> '1'"
            sql += vbLf + "  AND pro_hanbang <> '2'"
            sql += vbLf + "ORDER BY pro_code "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)

            ' An empty result leaves the menus without any report buttons.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            Dim mnuBYN As Boolean
            For i = 0 To dt.Rows.Count - 1
                ' Appending "" turns a DBNull field into an empty string before Trim, so null
                ' columns do not throw.
                qCode = Trim(dt.Rows(i)("pro_code") & "")
                qName = Trim(dt.Rows(i)("pro_myung") & "")
                qGroupseq = Trim(dt.Rows(i)("pro_groupseq") & "")

                mnuBYN = False
                ' Only the very first row of the whole result gets BeginGroup, not the first
                ' button of each panel. With rows A, B, C, only A starts a group.
                If i = 0 Then
                    mnuBYN = True
                End If

                btn = New DevComponents.DotNetBar.ButtonItem()
                AddmnuButton(btn, qGroupseq, qCode, qName, mnuBYN)

            Next

        Catch ex As Exception
            ' On failure the error is logged and the loop stops. Buttons already added before the
            ' failing row stay in their panels.
            ErrLog2(Err.Description, True)

            dt = Nothing
            Exit Sub
        End Try

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Configures a button and routes it to a panel by gubun. "1" goes to iPnl_sChungGu, "2" to
    ''' JinryoItemPanel and "3" to iPnl_sSunap.
    ''' </summary>
    Private Sub AddmnuButton(ByVal btnObj As DevComponents.DotNetBar.ButtonItem, ByVal gubun As String, ByVal Code As String, ByVal Name As String, Optional ByVal beginGroup As Boolean = False)

        With btnObj
            .Text = Name
            .Name = "btn_" & Code
            ' btnTongForm_Click copies this Tag onto the new tab, and the Excel/print handlers
            ' split it back apart. The code must therefore stay first and be followed by a comma.
            .Tag = Code & "," & gubun  '통계코드(JO...00001)
            .ImagePaddingHorizontal = 8
            .ImagePaddingVertical = 20
            ' When beginGroup is False the property is left at whatever value the button already
            ' has.
            If beginGroup = True Then .BeginGroup = beginGroup '구분긋기
        End With

        ' Any other gubun value leaves the button outside every panel, though the Click handler
        ' below is still attached.
        If gubun = "1" Then
            iPnl_sChungGu.Items.Add(btnObj)
        ElseIf gubun = "2" Then
            JinryoItemPanel.Items.Add(btnObj)
        ElseIf gubun = "3" Then
            iPnl_sSunap.Items.Add(btnObj)
        End If

        ' Every button shares one handler, which tells reports apart only by the code in the
        ' sender's Tag.
        AddHandler btnObj.Click, AddressOf btnTongForm_Click

    End Sub

    ''' <summary>
    ''' Opens the report for the clicked button in its own tab, or re-selects the existing tab if
    ''' one with the same caption is already open.
    ''' </summary>
    Public Sub btnTongForm_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim btn As DevComponents.DotNetBar.ButtonItem = CType(sender, DevComponents.DotNetBar.ButtonItem)
        Dim In_ProInfo = New Object
        Dim ProCode As String()
        Dim indx As Integer

        '이미 열려있으면
        If Tab_Main.Tabs.Count <> 0 Then
            For indx = 0 To Tab_Main.Tabs.Count - 1

                ' Matching is by caption text, not by code. Two buttons with identical names would
                ' therefore share a single tab.
                If btn.Text = Tab_Main.Tabs.Item(indx).Text.ToString Then
                    Tab_Main.SelectedTabIndex = indx
                    Exit Sub
                End If
            Next
        End If

        ' The tab is appended at index Tabs.Count, i.e. after all existing tabs, and selected so
        ' SelectedPanel below refers to its panel.
        Tab_Main.SelectedTab = Tab_Main.CreateTab(btn.Text, Tab_Main.Tabs.Count)
        ' Copying the button Tag lets btn_mExcel_Click and btn_mPrint_Click find the report code
        ' from the selected tab alone.
        CType(Tab_Main.SelectedTab, DevComponents.DotNetBar.BaseItem).Tag = btn.Tag

        ' For Tag "J0J2000003,2", ProCode(0) is "J0J2000003", and that value selects the Case
        ' below.
        ProCode = btn.Tag.ToString.Split(ChrW(0), ",")    '(1)주.야.총,(2)외래.입원구분

        Select Case ProCode(0).ToString
            Case "J0J1000002"   '진료과목수입총괄표

                ' Each branch follows the same pattern. TopLevel must be False before a Form can
                ' be added as a child control, and Dock Fill sizes it to the tab panel.
                ' Public_Main gives the child form a reference back to this form. The form field
                ' is reassigned, so it refers to the instance most recently opened for that
                ' report.
                frmTongCSK = New frmTongCSK
                frmTongCSK.TopLevel = False
                frmTongCSK.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongCSK.Dock = DockStyle.Fill
                frmTongCSK.Public_Main = CType(Me, Object)
                frmTongCSK.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongCSK)

            Case "J0J1000003"   '검사실적.영상실적.성형종합실적
                frmTongCSA = New frmTongCSA
                frmTongCSA.TopLevel = False
                frmTongCSA.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongCSA.Dock = DockStyle.Fill
                frmTongCSA.Public_Main = CType(Me, Object)
                frmTongCSA.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongCSA)

            Case "J0J1000004"   '(영한)과목별실적현황
                frmTongKwamok = New frmTongKwamok
                frmTongKwamok.TopLevel = False
                frmTongKwamok.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongKwamok.Dock = DockStyle.Fill
                frmTongKwamok.Public_Main = CType(Me, Object)
                frmTongKwamok.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongKwamok)

            Case "J0J2000002"   '성별
                frmTongSK = New frmTongSK
                frmTongSK.TopLevel = False
                frmTongSK.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongSK.Dock = DockStyle.Fill
                frmTongSK.Public_Main = CType(Me, Object)
                frmTongSK.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongSK)

            Case "J0J2000003"   '주소별
                frmTongSA = New frmTongSA
                frmTongSA.TopLevel = False
                frmTongSA.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongSA.Dock = DockStyle.Fill
                frmTongSA.Public_Main = CType(Me, Object)
                frmTongSA.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongSA)

            Case "J0J2000004"   '연령별
                frmTongSYS = New frmTongSYS
                frmTongSYS.TopLevel = False
                frmTongSYS.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongSYS.Dock = DockStyle.Fill
                frmTongSYS.Public_Main = CType(Me, Object)
                frmTongSYS.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongSYS)

            Case "J0J2000005"   '료양실적통계
                frmTongLC = New frmTongLC
                frmTongLC.TopLevel = False
                frmTongLC.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongLC.Dock = DockStyle.Fill
                frmTongLC.Public_Main = CType(Me, Object)
                frmTongLC.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongLC)

            Case "J0J2000006"   '건협통계
                frmTongOld = New frmTongOld
                frmTongOld.TopLevel = False
                frmTongOld.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongOld.Dock = DockStyle.Fill
                frmTongOld.Public_Main = CType(Me, Object)
                frmTongOld.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongOld)

            ' Codes whose Case has no body still get a new tab with its Tag set, but nothing is
            ' placed in its panel.
            Case "J0J2000007"   '1세트통계

            Case "J0J2000008"   '의료보험별
                frmTongWeJin = New frmTongWeJin
                frmTongWeJin.TopLevel = False
                frmTongWeJin.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongWeJin.Dock = DockStyle.Fill
                frmTongWeJin.Public_Main = CType(Me, Object)
                frmTongWeJin.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongWeJin)

            Case "J0J2000009"   '센타통계
                frmTongCenter = New frmTongCenter
                frmTongCenter.TopLevel = False
                frmTongCenter.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongCenter.Dock = DockStyle.Fill
                frmTongCenter.Public_Main = CType(Me, Object)
                frmTongCenter.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongCenter)

            Case "J0J2000010"   '심리실통계(5월26일 추가)

                Me.frmTongMind = New frmTongMind()
                frmTongMind = New frmTongMind
                frmTongMind.TopLevel = False
                frmTongMind.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongMind.Dock = DockStyle.Fill
                frmTongMind.Public_Main = CType(Me, Object)
                frmTongMind.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongMind)

            Case "J0J3000002"   '원무팀수납통계
                frmTongSunap = New frmTongSunap
                frmTongSunap.TopLevel = False
                frmTongSunap.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongSunap.Dock = DockStyle.Fill
                frmTongSunap.Public_Main = CType(Me, Object)
                frmTongSunap.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongSunap)

            Case "J0J3000003"   '일마감
                frmTongMSL = New frmTongMSL
                frmTongMSL.TopLevel = False
                frmTongMSL.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongMSL.Dock = DockStyle.Fill
                frmTongMSL.Public_Main = CType(Me, Object)
                frmTongMSL.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongMSL)

            Case "J0J3000004"   '수납회계통계
                frmTongSunapSum = New frmTongSunapSum
                frmTongSunapSum.TopLevel = False
                frmTongSunapSum.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongSunapSum.Dock = DockStyle.Fill
                frmTongSunapSum.Public_Main = CType(Me, Object)
                frmTongSunapSum.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongSunapSum)

            Case "J0J3000005"   '일일사업장현황보고서
                frmReportDay = New frmReportDay
                frmReportDay.TopLevel = False
                frmReportDay.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmReportDay.Dock = DockStyle.Fill
                frmReportDay.Public_Main = CType(Me, Object)
                frmReportDay.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmReportDay)

            Case "J0J1000008"

            Case "J0J1000009"

            Case "J0J1000010"

            Case "J0J2000020"

            Case "J0J2000021"

            Case "J0J2000022"

            Case "J0J2000023"

            Case "J0J2000024"

            Case "J0J2000025"

            Case "J0J2000026"

            Case "J0J2000027"

            Case "J0J2000028"   '재원환자보고서
                frmTongInwon = New frmTongInwon
                frmTongInwon.TopLevel = False
                frmTongInwon.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                frmTongInwon.Dock = DockStyle.Fill
                frmTongInwon.Public_Main = CType(Me, Object)
                frmTongInwon.Show()
                Tab_Main.SelectedPanel.Controls.Add(frmTongInwon)

            Case "J0J2000029"
                frmStatHomeNursing = New frmStatHomeNursing
                With frmStatHomeNursing
                    .TopLevel = False
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                    .Dock = DockStyle.Fill
                    .Public_Main = Me
                    .Show()
                End With

                Tab_Main.SelectedPanel.Controls.Add(frmStatHomeNursing)
            ' An unrecognised code likewise leaves an empty tab.
            Case Else


        End Select

        In_ProInfo = Nothing
    End Sub

    '탭의 색상을 변경해준다
    Private Sub Tab_Color(ByVal gubun As Integer)

        ' Assigns one of eTabItemColor's defined members to the selected tab; SelectedTab must not
        ' be Nothing when this runs.
        Dim k As Integer

        ' A new Random is created on each call, so calls made in very quick succession can receive
        ' the same seed and pick the same color.
        Dim rnd As New Random()
        ' GetValues returns only the enum's defined members. rnd.Next(0, items.Length) excludes
        ' its upper bound, so the index always falls within 0 to items.Length - 1.
        Dim items = [Enum].GetValues(GetType(DevComponents.DotNetBar.eTabItemColor))

        If gubun = 1 Then
            ' The value is one of the enum's defined members, drawn at random. Both branches
            ' compute the same thing, so gubun does not change the result.
            Tab_Main.SelectedTab.PredefinedColor = CType(items.GetValue(rnd.Next(0, items.Length)), DevComponents.DotNetBar.eTabItemColor)
        Else
            Tab_Main.SelectedTab.PredefinedColor = CType(items.GetValue(rnd.Next(0, items.Length)), DevComponents.DotNetBar.eTabItemColor)
        End If

    End Sub

End Class
End Namespace
