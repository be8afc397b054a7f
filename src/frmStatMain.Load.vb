' Prepares the statistics form when it opens, cleans up when it closes, and maps the form's
' program code to a programName value. On load it fills the site combo box according to the
' HanBang flag, hides and collapses three side panels, and sets default filters: all types, the
' full chart range and today's dates. It then checks the matching option box, builds the menu and
' clears OpenFlag. The close handler reads pName to rebuild the notice text it removes from
' LogoutTimerMessageList.
Imports cspModCommon

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents dt_eYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dt_sYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents com_saup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents opt_Hanbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yang As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents com_Yuhyung As DevComponents.DotNetBar.Controls.TextBoxDropDown
    Public WithEvents chk_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_YHAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents pnlChart As Panel
    Public WithEvents lblWeibgu As DevComponents.DotNetBar.LabelX
    Public WithEvents pnlWeibgu As Panel
    Public WithEvents Panel1 As Panel
    Public WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Public WithEvents lblYuhyung As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Maps _proCode to a programName. Any code not listed, including an empty one, falls to Case
    ''' Else and gives 청구상병별통계. For example, "J0J2000020" returns 상병별통계_한방.
    ''' </summary>
    Friend ReadOnly Property pName As programName
        Get
            Select Case _proCode
                    '청구월별통계
                Case "J0J1000002"
                    Return programName.청구상병별통계
                Case "J0J1000008"
                    Return programName.청구상병별통계_한방
                Case "J0J1000003"
                    Return programName.청구행위별통계
                Case "J0J1000009"
                    Return programName.청구행위별통계_한방
                Case "J0J1000004"
                    Return programName.청구과목별통계
                Case "J0J1000010"
                    Return programName.청구과목별통계_한방

                    '통계
                Case "J0J2000002"
                    Return programName.상병별통계
                Case "J0J2000020"
                    Return programName.상병별통계_한방
                Case "J0J2000003"
                    Return programName.약수가통계
                Case "J0J2000021"
                    Return programName.약수가통계_한방
                Case "J0J2000004"
                    Return programName.특정약품소모대장
                Case "J0J2000005"
                    Return programName.지역별통계
                Case "J0J2000023"
                    Return programName.지역별통계_한방
                Case "J0J2000006"
                    Return programName.연령별통계
                Case "J0J2000024"
                    Return programName.연령별통계_한방
                Case "J0J2000007"
                    Return programName.진료비현황
                Case "J0J2000025"
                    Return programName.진료비현황_한방
                Case "J0J2000008"
                    Return programName.외래진료현황
                Case "J0J2000026"
                    Return programName.외래진료현황_한방
                Case "J0J2000009"
                    Return programName.시설기호별통계
                Case "J0J2000027"
                    Return programName.시설기호별통계_한방
                Case "J0J2000010"
                    Return programName.정신현황조사표

                    '수납통계
                Case "J0J3000002"
                    Return programName.수납현황
                Case "J0J3000003"
                    Return programName.미수금현황
                Case "J0J3000004"
                    Return programName.수납집계
                Case "J0J3000005"
                    Return programName.일일진료실적보고서

                Case "J0J2000028"
                    Return programName.기간별인원건수
                Case "J0J2000029"
                    Return programName.가정간호통계

                Case Else
                    Return programName.청구상병별통계
            End Select
        End Get
    End Property

    Private Sub frmStatMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Every open form is cast to Form so the query can compare Name. Me is excluded so this
        ' window never counts itself when the handler checks for other open copies.
        Dim openedForms = Application.OpenForms.Cast(Of Object).Select(Function(s) CType(s, Form))
        Dim frmList = (From s As Form In openedForms Where s.Name = "frmStatMain" AndAlso s IsNot Me Select s).ToList
        ' The notice is removed only when no other form named frmStatMain is found open, so the last
        ' window closed clears it. Removal matches by exact text, so this must build the same
        ' string that was added.
        If frmList.Count = 0 Then LogoutTimerMessageList.Remove(pName.ToString & " 작업 진행중...")
        ' The form is disposed only after pName has been read to build the notice text.
        MyBase.Dispose()
    End Sub

    Private Sub frmStatMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim rtn As String = ""
        Me.Location = New Point(0, 0)

        ' The only difference between the two calls is the first argument, which passes the
        ' HanBang state to MCombox_Saup.
        If HanBang Then
            MCombox_Saup(com_saup, True, False, False)
        Else
            MCombox_Saup(com_saup, False, False, False)
        End If

        ' On every load all three side panels start both hidden and collapsed, whatever state they
        ' were left in.
        Me.sPnl_sChungGu.Visible = False
        Me.sPnl_sJinryo.Visible = False
        Me.sPnl_sSunap.Visible = False

        Me.sPnl_sChungGu.IsOpen = False
        Me.sPnl_sJinryo.IsOpen = False
        Me.sPnl_sSunap.IsOpen = False

        ' Text and Tag are set as a pair for the default 전체 selection.
        com_Yuhyung.Text = "전체"
        com_Yuhyung.Tag = "99,z"   '2024.04.23(J000-000)

        ' 00000000 to 99999999 is the widest eight-digit chart range, so by default no chart
        ' number is excluded.
        Me.txt_sChart.Text = "00000000"
        Me.txt_eChart.Text = "99999999"

        ' The start date, end date and dt_pYmd all default to today, so the default period is a
        ' single day.
        dt_sYmd.Value = Date.Now
        dt_eYmd.Value = Date.Now
        dt_pYmd.Value = Date.Now

        ' Exactly one of the two option boxes is checked, chosen from the same HanBang flag used
        ' for the combo box above.
        If HanBang Then
            Me.opt_Hanbang.Checked = True
        Else
            Me.opt_Yang.Checked = True
            HanBang = False
        End If

        ' ProgramMenuMake is called only after the filter defaults above are in place.
        ProgramMenuMake()

        ' OpenFlag is cleared as the last step of loading.
        OpenFlag = False

    End Sub


End Class

End Namespace
