' Drives the search form's option buttons and search button. An option button selects the first
' com_saup entry whose code, taken from characters 2–3 of its text, fits the chosen group. For any
' code other than "00", the group comes from that code's WKSREC kSetup11 flag. The search button
' disables its controls, runs displayValue for the current tab, then re-enables them.
Imports cspModCommon.modCommon

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub opt_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_Hanbang.Click, opt_Yang.Click, opt_YHAll.Click
        Dim nItem As String = ""
        Dim sItem As String
        Dim w_NGBN As String

        ' Both sides are upper-cased, so the name match ignores case; any other sender leaves
        ' nItem empty and no item is selected.
        Select Case sender.name.ToString.ToUpper
            Case "opt_YHAll".ToUpper : nItem = "0"
            Case "opt_Yang".ToUpper : nItem = "1"
            Case "opt_Hanbang".ToUpper : nItem = "2"
        End Select

        For ix = 0 To com_saup.Items.Count - 1
            ' An item text "A05xyz" gives "05"; "00" is matched only by opt_YHAll.
            w_NGBN = Mid(com_saup.Items(ix).ToString(), 2, 2)
            If w_NGBN = "00" Then
                If nItem = "0" Then
                    com_saup.SelectedIndex = ix
                    Exit For
                End If
            Else
                sItem = WKSREC(w_NGBN).kSetup11

                ' A "Y" flag matches only opt_Hanbang; any other flag falls through and matches
                ' only opt_Yang.
                Select Case sItem
                    Case "Y"
                        If nItem = "2" Then
                            SaupBol = True
                            com_saup.SelectedIndex = ix
                            Exit For
                        End If
                        Continue For
                End Select
                If nItem = "1" Then
                    SaupBol = True
                    com_saup.SelectedIndex = ix
                    Exit For
                End If
            End If
        Next
    End Sub
    Private Sub controlEnabled(ByVal nEnabled As Boolean)
        btn_mSearch.Enabled = nEnabled : btn_mPrint.Enabled = nEnabled : btn_mExcel.Enabled = nEnabled
        pnl_Top.Enabled = nEnabled
    End Sub
    Private Sub btn_mSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mSearch.Click
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        LogoutTimerMessageList.Add(pName.ToString & " 작업 진행중...")
        Call controlEnabled(False)
        Dim A() As String
        ' Splits on the null character or a comma; only the first field is passed on.
        A = Trim(Tab_Main.SelectedTab.Tag).Split(New Char() {Nothing, ","c})
        Call displayValue("조회", A(0).ToString, "", "")
        Call controlEnabled(True)

        ' For these program codes the progress message is left in LogoutTimerMessageList.
        Select Case _proCode
            Case "J0J2000007", "J0J2000025"
                Exit Sub
        End Select
        LogoutTimerMessageList.Remove(pName.ToString & " 작업 진행중...")
    End Sub

End Class
End Namespace
