' Drives the statistics main form by dispatching one action string to whichever statistics child
' form matches the current program name in pName. Each program branch handles the same set of
' action strings: the "생성" branch builds the child form and prepares the shared filter controls,
' and the "조회", "출력", "엑셀" and "PDF" branches forward to the child form created earlier. The
' screen-layout actions ("화면저장", "화면초기화", "화면불러오기") store, clear or apply control sizes kept in
' per-program My.MySettings entries. The "생성" call must come first, because the later actions call
' members on the child-form field that it assigns. After the branch runs, a shared tail either
' shows the new child form or saves the settings and reports the result.
Imports ConvenientLib
Imports DevExpress
Imports pelnodexModCommon

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns a child form only for the "엑셀" action of programs that hand the export back to the
    ''' caller; every other path, including "엑셀" for programs that export by themselves, ends at the
    ''' final Return Nothing. proGubun and proName are only passed on to FormShow on the "생성" path.
    ''' </summary>
    Private Function displayValue(ByVal Gubun As String, ByVal proCode As String, Optional ByVal proGubun As String = "", Optional ByVal proName As String = "") As Object

        ' Settings are created only for the three layout actions, so setDt stays Nothing for every
        ' other action, and the settings members are read only inside those three cases.
        Dim setDt As My.MySettings = Nothing

        Select Case Gubun
            Case "화면저장", "화면초기화", "화면불러오기"
                setDt = New My.MySettings
        End Select

        ' The program code is stored on the form before any branch runs, so child forms built
        ' below can already see it.
        _proCode = proCode

        ' Programs whose name ends in the two characters "한방" run in HanBang mode. This flag
        ' selects which radio button MakeCombox checks and is passed on to FormShow.
        HanBang = (Strings.Right(pName.ToString, 2) = "한방")

        ' These three visibility settings are reset on every call, so a branch that changes them
        ' (for example the daily report hiding the end date) does not carry that change over to
        ' the next program. A branch may override them right after this.
        Me.dt_eYmd.Visible = True
        Me.btn_mPDF.Visible = False
        Me.btn_mExcel.Visible = True

        ' Steps through each business-site item by setting SelectedIndex and reading
        ' SelectedValue, then stops at the first site whose kSetup11 fits the mode: "Y" in HanBang
        ' mode, anything else otherwise. For example, with items A ("N") and B ("Y") in HanBang
        ' mode, index 0 is skipped, index 1 matches, opt_Hanbang is checked and the combo is left
        ' on B. If nothing matches, the combo ends on the last item and neither option is checked.
        ' An empty combo does nothing.
        Dim MakeCombox As New Notification(
            Sub()
                Dim ii As Integer
                For ii = 0 To Me.com_saup.Items.Count - 1
                    Me.com_saup.SelectedIndex = ii
                    Dim saupCode As String = Me.com_saup.SelectedValue

                    If HanBang = True Then
                        If WKSREC(saupCode).kSetup11 = "Y" Then
                            Me.opt_Hanbang.Checked = True
                            Exit For
                        End If
                    Else
                        If WKSREC(saupCode).kSetup11 <> "Y" Then
                            Me.opt_Yang.Checked = True
                            Exit For
                        End If
                    End If
                Next
            End Sub
            )
        ' Switches both date pickers to a year-month display. Only the three claim-based
        ' statistics programs call it; the other programs keep whatever format the pickers already
        ' have.
        Dim MakeDTYYMM As New Notification(
            Sub()
                Me.dt_sYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
                Me.dt_sYmd.CustomFormat = "yyyy-MM"
                Me.dt_eYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
                Me.dt_eYmd.CustomFormat = "yyyy-MM"
            End Sub
            )
        ' Hides the all-types option and narrows Panel1 to a fixed 105 width. The receipt and
        ' receivable programs instead make opt_YHAll visible and checked.
        Dim HanBangIII As New Notification(
            Sub()
                Me.opt_YHAll.Visible = False
                Me.Panel1.Width = 105
            End Sub
            )

        ' Receives the child form created by a "생성" branch. It stays Nothing for every other
        ' action, and also when pName matches no case, in which case FormShow is skipped.
        Dim frm As Object = Nothing
        Select Case pName
            ' Plain programs and their "_한방" variants share one branch, so only the HanBang flag
            ' computed above tells them apart.
            Case programName.청구상병별통계, programName.청구상병별통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongCSK = New frmTongCSK
                        frm = frmTongCSK
                        ' Fills the site combo before MakeCombox runs, because MakeCombox walks
                        ' the items this call puts there. The helpers then run in a fixed order:
                        ' panel adjustment, date format, then site and mode selection.
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeDTYYMM.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongCSK.mSearch()
                    Case "출력"
                        frmTongCSK.mPrint()
                    Case "엑셀"
                        ' Returns the child form itself so the caller can carry out the Excel
                        ' export.
                        Return frmTongCSK
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_청구상병별통계)
                    Case "화면초기화"
                        ' Clearing the stored sizes only takes effect when the shared tail calls
                        ' setDt.Save.
                        setDt.size_청구상병별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_청구상병별통계)
                End Select

            Case programName.청구행위별통계, programName.청구행위별통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongCSA = New frmTongCSA
                        frm = frmTongCSA
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeDTYYMM.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongCSA.mSearch()
                    Case "출력"
                        frmTongCSA.mPrint()
                    Case "엑셀"
                        Return frmTongCSA
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_청구행위별통계)
                    Case "화면초기화"
                        setDt.size_청구행위별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_청구행위별통계)
                End Select


            Case programName.청구과목별통계, programName.청구과목별통계_한방
                Select Case Gubun
                    Case "생성"
                        ' Unlike the other child forms, this one is given a reference back to this
                        ' main form through Public_Main.
                        frmTongKwamok = New frmTongKwamok With {.Public_Main = Me}
                        frm = frmTongKwamok
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeDTYYMM.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongKwamok.mSearch()
                    Case "출력"
                        frmTongKwamok.mPrint()
                    Case "엑셀"
                        Return frmTongKwamok
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_청구과목별통계)
                    Case "화면초기화"
                        setDt.size_청구과목별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_청구과목별통계)
                End Select

            Case programName.상병별통계, programName.상병별통계_한방
                Select Case Gubun
                    Case "생성"
                        ' Non-claim statistics such as this one skip MakeDTYYMM, so their date
                        ' pickers keep their existing format.
                        frmTongSK = New frmTongSK
                        frm = frmTongSK
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongSK.mSearch()
                    Case "출력"
                        frmTongSK.mPrint()
                    Case "엑셀"
                        Return frmTongSK
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_상병별통계)
                    Case "화면초기화"
                        setDt.size_상병별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_상병별통계)
                End Select

            Case programName.약수가통계, programName.약수가통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongSA = New frmTongSA
                        ' Before anything else runs, the child form receives the current user
                        ' record, which it can use in its search and print steps.
                        frmTongSA.sUsrR = CurrentUserRecord
                        frm = frmTongSA
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongSA.mSearch()
                    Case "출력"
                        frmTongSA.mPrint()
                    Case "엑셀"
                        ' This program exports by itself instead of returning its form, so
                        ' execution falls through to the final Return Nothing.
                        frmTongSA.excelPrint()
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_약수가통계)
                    Case "화면초기화"
                        setDt.size_약수가통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_약수가통계)
                End Select

            Case programName.특정약품소모대장
                ' The PDF button is turned on for every action on this program, not only on
                ' creation, because the top of the method hides it on each call.
                Me.btn_mPDF.Visible = True

                Select Case Gubun
                    Case "생성"
                        ' No site combo is filled and no filter helpers run for this program, so
                        ' the shared filter controls keep their previous state.
                        frmTongSYS = New frmTongSYS
                        frm = frmTongSYS
                    Case "조회"
                        frmTongSYS.mSearch()
                    Case "출력"
                        ' The same print routine serves both outputs: False here for printing,
                        ' True in the "PDF" case.
                        frmTongSYS.mPrint(False)
                    Case "엑셀"
                        Return frmTongSYS
                    Case "PDF"
                        frmTongSYS.mPrint(True)
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_특정약품소모대장)
                    Case "화면초기화"
                        setDt.size_특정약품소모대장 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_특정약품소모대장)
                End Select

            Case programName.지역별통계, programName.지역별통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongLC = New frmTongLC
                        frm = frmTongLC
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()

                        ' Region statistics hide the type filter and its label. The age statistics
                        ' branch does the same below.
                        Me.com_Yuhyung.Visible = False
                        Me.lblYuhyung.Visible = False
                    Case "조회"
                        frmTongLC.mSearch()
                    Case "출력"
                        ' The active sheet name picks the print layout: "Sheet1" gives 0, "Sheet2"
                        ' gives 1 and "Sheet3" gives 2. Any other sheet name prints nothing.
                        Select Case frmTongLC.sprList.ActiveSheet.SheetName
                            Case "Sheet1"
                                frmTongLC.mPrint(0)
                            Case "Sheet2"
                                frmTongLC.mPrint(1)
                            Case "Sheet3"
                                frmTongLC.mPrint(2)
                        End Select
                    Case "엑셀"
                        Return frmTongLC
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_지역별통계)
                    Case "화면초기화"
                        setDt.size_지역별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_지역별통계)
                End Select

            Case programName.연령별통계, programName.연령별통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongOld = New frmTongOld
                        frm = frmTongOld
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()

                        Me.com_Yuhyung.Visible = False
                        Me.lblYuhyung.Visible = False
                    Case "조회"
                        frmTongOld.mSearch()
                    Case "출력"
                        frmTongOld.mPrint()
                    Case "엑셀"
                        Return frmTongOld
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_연령별통계)
                    Case "화면초기화"
                        setDt.size_연령별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_연령별통계)
                End Select

            Case programName.진료비현황, programName.진료비현황_한방
                Select Case Gubun
                    Case "생성"
                        frmTongJN = New frmTongJN
                        frm = frmTongJN
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongJN.mSearch()
                    Case "출력"
                        frmTongJN.mPrint()
                    Case "엑셀"
                        ' Exports directly and then returns Nothing explicitly, so the caller
                        ' receives no form to export.
                        frmTongJN.excelPrint()
                        Return Nothing
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_진료비현황)
                    Case "화면초기화"
                        setDt.size_진료비현황 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_진료비현황)
                End Select

            Case programName.외래진료현황, programName.외래진료현황_한방
                Select Case Gubun
                    Case "생성"
                        frmTongWeJin = New frmTongWeJin
                        frm = frmTongWeJin
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongWeJin.mSearch()
                    Case "출력"
                        ' The print layout follows the active sheet: "인원" prints layout 0 and
                        ' "리스트" prints layout 1. Other sheet names print nothing.
                        Select Case frmTongWeJin.sprList.ActiveSheet.SheetName
                            Case "인원"
                                frmTongWeJin.mPrint(0)
                            Case "리스트"
                                frmTongWeJin.mPrint(1)
                        End Select

                    Case "엑셀"
                        ' Export also follows the active sheet. If the sheet name matches neither
                        ' case, no export happens and control reaches the final Return Nothing.
                        Select Case frmTongWeJin.sprList.ActiveSheet.SheetName
                            Case "인원"
                                frmTongWeJin.Excelmsg(0)
                                Return Nothing
                            Case "리스트"
                                frmTongWeJin.Excelmsg(1)
                                Return Nothing
                        End Select

                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_외래진료현황)
                    Case "화면초기화"
                        setDt.size_외래진료현황 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_외래진료현황)
                End Select

            Case programName.시설기호별통계, programName.시설기호별통계_한방
                Select Case Gubun
                    Case "생성"
                        frmTongCenter = New frmTongCenter
                        frm = frmTongCenter
                        MCombox_Saup(com_saup, False, True, True)
                        HanBangIII.Invoke()
                        MakeCombox.Invoke()
                    Case "조회"
                        frmTongCenter.mSearch()
                    Case "출력"
                        frmTongCenter.mPrint()
                    Case "엑셀"
                        Return frmTongCenter
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_시설기호별통계)
                    Case "화면초기화"
                        setDt.size_시설기호별통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_시설기호별통계)
                End Select

            Case programName.정신현황조사표
                Select Case Gubun
                    Case "생성"
                        frmTongMind = New frmTongMind
                        frm = frmTongMind
                        ' This program fills the site combo but runs none of the HanBangIII,
                        ' date-format or mode-selection helpers.
                        MCombox_Saup(com_saup, False, True, True)
                    Case "조회"
                        frmTongMind.mSearch()
                    Case "출력"
                        frmTongMind.mPrint()
                    Case "엑셀"
                        Return frmTongMind
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_정신현황조사표)
                    Case "화면초기화"
                        setDt.size_정신현황조사표 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_정신현황조사표)
                End Select

            Case programName.수납현황
                Select Case Gubun
                    Case "생성"
                        frmTongSunap = New frmTongSunap
                        frm = frmTongSunap
                        ' The receipt-type programs show and check the all-types option, reversing
                        ' what HanBangIII does elsewhere, and fill the site combo with False as
                        ' the last argument instead of True.
                        Me.opt_YHAll.Visible = True
                        Me.opt_YHAll.Checked = True
                        MCombox_Saup(com_saup, False, True, False)
                    Case "조회"
                        frmTongSunap.mSearch()
                    Case "출력"
                        frmTongSunap.mPrint()
                    Case "엑셀"
                        Return frmTongSunap
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_수납현황)
                    Case "화면초기화"
                        setDt.size_수납현황 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_수납현황)
                End Select

            Case programName.미수금현황
                Select Case Gubun
                    Case "생성"
                        frmTongMSL = New frmTongMSL
                        frm = frmTongMSL
                        Me.opt_YHAll.Visible = True
                        Me.opt_YHAll.Checked = True
                        MCombox_Saup(com_saup, False, True, False)
                    Case "조회"
                        frmTongMSL.mSearch()
                    Case "출력"
                        frmTongMSL.mPrint()
                    Case "엑셀"
                        Return frmTongMSL
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_미수금현황)
                    Case "화면초기화"
                        setDt.size_미수금현황 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_미수금현황)
                End Select

            Case programName.수납집계
                Select Case Gubun
                    Case "생성"
                        frmTongSunapSum = New frmTongSunapSum
                        frm = frmTongSunapSum
                        Me.opt_YHAll.Visible = True
                        Me.opt_YHAll.Checked = True
                        MCombox_Saup(com_saup, False, True, False)
                    Case "조회"
                        frmTongSunapSum.mSearch()
                    Case "출력"
                        frmTongSunapSum.mPrint()
                    Case "엑셀"
                        Return frmTongSunapSum
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_수납집계)
                    Case "화면초기화"
                        setDt.size_수납집계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_수납집계)
                End Select

            Case programName.일일진료실적보고서
                ' The result of this lookup decides which daily-report form is used. Because it is
                ' evaluated again on every call, a later action reaches the same form that the
                ' matching "생성" call created only while the result stays the same.
                If clsBaseList.Exists("통계", "일계표") = True Then
                    ' This report form hides the end date and shows the PDF button.
                    Me.dt_eYmd.Visible = False

                    Me.btn_mPDF.Visible = True

                    Select Case Gubun
                        Case "생성"
                            frmStatDailyReport = New frmStatDailyReport()
                            frm = frmStatDailyReport
                            Me.opt_YHAll.Visible = True
                            Me.opt_YHAll.Checked = True
                            MCombox_Saup(com_saup, False, True, False)
                        Case "조회"
                            frmStatDailyReport.mSearch()
                        Case "출력"
                            ' A single print routine handles all three outputs, selected by mode:
                            ' 0 for print, 1 for Excel and 2 for PDF.
                            frmStatDailyReport.mPrint(0)
                        Case "엑셀"
                            frmStatDailyReport.mPrint(1)
                        Case "PDF"
                            frmStatDailyReport.mPrint(2)
                        Case "화면저장"
                            ControlsSize_MakeCollection(Me, setDt.size_일일진료실적보고서)
                        Case "화면초기화"
                            setDt.size_일일진료실적보고서 = Nothing
                        Case "화면불러오기"
                            ControlsSize_Load(Me, setDt.size_일일진료실적보고서)
                    End Select
                Else
                    ' On the other report form the Excel button is hidden, even though its "엑셀"
                    ' case still returns the form if that action is sent.
                    Me.btn_mExcel.Visible = False

                    Select Case Gubun
                        Case "생성"
                            frmReportDay = New frmReportDay
                            frm = frmReportDay
                            Me.opt_YHAll.Visible = True
                            Me.opt_YHAll.Checked = True
                            MCombox_Saup(com_saup, False, True, False)
                        Case "조회"
                            frmReportDay.mSearch()
                        Case "출력"
                            frmReportDay.mPrint()
                        Case "엑셀"
                            Return frmReportDay
                        Case "화면저장"
                            ' Both daily-report variants store their layout in the same settings
                            ' entry, so saved sizes are shared between them.
                            ControlsSize_MakeCollection(Me, setDt.size_일일진료실적보고서)
                        Case "화면초기화"
                            setDt.size_일일진료실적보고서 = Nothing
                        Case "화면불러오기"
                            ControlsSize_Load(Me, setDt.size_일일진료실적보고서)
                    End Select

                End If

            Case programName.기간별인원건수
                Select Case Gubun
                    Case "생성"
                        frmTongInwon = New frmTongInwon
                        frm = frmTongInwon

                        ' The period headcount and home-nursing programs hide both the
                        ' outpatient/inpatient selector and the type filter when their forms are
                        ' created.
                        Me.lblWeibgu.Visible = False
                        Me.pnlWeibgu.Visible = False
                        Me.com_Yuhyung.Visible = False
                        Me.lblYuhyung.Visible = False

                        MCombox_Saup(com_saup, False, True, True)

                    Case "조회"
                        ' The list checkbox on the child form is cleared before every search, so
                        ' each search starts from the summary view whatever the user left checked.
                        frmTongInwon.chk_List.Checked = False
                        frmTongInwon.mSearch()
                    Case "출력"
                        frmTongInwon.mPrint()
                    Case "엑셀"
                        Return frmTongInwon
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_기간별인원건수)
                    Case "화면초기화"
                        setDt.size_기간별인원건수 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_기간별인원건수)
                End Select

            Case programName.가정간호통계
                Select Case Gubun
                    Case "생성"
                        frmStatHomeNursing = New frmStatHomeNursing
                        frm = frmStatHomeNursing

                        Me.lblWeibgu.Visible = False
                        Me.pnlWeibgu.Visible = False
                        Me.com_Yuhyung.Visible = False
                        Me.lblYuhyung.Visible = False

                        MCombox_Saup(com_saup, False, True, True)

                    Case "조회"
                        frmStatHomeNursing.mSearch()
                    Case "출력"
                        frmStatHomeNursing.mPrint()
                    Case "엑셀"
                        Return frmStatHomeNursing
                    Case "화면저장"
                        ControlsSize_MakeCollection(Me, setDt.size_가정간호통계)
                    Case "화면초기화"
                        setDt.size_가정간호통계 = Nothing
                    Case "화면불러오기"
                        ControlsSize_Load(Me, setDt.size_가정간호통계)
                End Select
        End Select


        ' Only a "생성" call that produced a form reaches FormShow, which receives the HanBang flag
        ' computed at the top.
        If Gubun = "생성" Then
            If Not frm Is Nothing Then
                FormShow(frm, proName, proCode, proGubun, HanBang)
            End If
        Else
            ' Only the save and reset actions write settings to storage. The load action applies
            ' stored sizes without saving anything. Because setDt is created only for these
            ' actions, it is never Nothing when Save is reached here.
            Select Case Gubun
                Case "화면저장"
                    setDt.Save()
                    ' The confirmation messages are shown only after Save has completed without
                    ' throwing.
                    Msg("저장 되었습니다.", MessageBoxButtons.OK, 1, "")
                Case "화면초기화"
                    setDt.Save()
                    Msg("초기화 되었습니다.", MessageBoxButtons.OK, 1, "")
            End Select
        End If

        ' Every path that does not return a form explicitly ends here, including all creation,
        ' search, print and layout actions.
        Return Nothing
    End Function

End Class
End Namespace
