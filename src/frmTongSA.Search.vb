' mSearch gathers filter values from this form and from Public_Main (chart range, dates, business
' unit, ward, type list, codes, flags) and checks that at least one code is chosen. It feeds them
' through a chained TongSATempDataBuilder, which builds and fills the temporary tables while
' driving the progress bar through callbacks. The resulting table names are copied into the form's
' TSLTABLE, TSATABLE and related fields, and then saDisplay picks a display routine. The steps
' must run in order: TmpTableCreate, then CreateTablesAndAddData, then TmpDataAdd, then the field
' copies, then saDisplay.
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports cspModCommon

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Sub mSearch()
        Dim myJin As String
        Dim myIlbo As String
        Dim myInOut As String
        Dim myIptime As String

        Dim mySymd As String
        Dim myEymd As String
        Dim mySaup As String
        Dim jinCode() As String

        Dim iniChart As String
        Dim endChart As String
        Dim isDrugWon As Boolean

        Dim IsHang0_Y As Boolean, i As Integer
        Dim IsHang1_Y As Boolean
        Dim IsHang2_Y As Boolean, IsHang2_H As Boolean, seekStr As String
        Dim IsOwon As Boolean

        Dim mycode As String
        Dim myupdatedt As String

        Dim myWard As String
        Dim IsInOutBoth As Integer
        Dim myBuY As String
        Dim outLabIndex As Integer

        ' By default the chart range spans every eight-digit value. When chk_all is unchecked, the
        ' text boxes go through Val and are zero-padded, so "123" becomes "00000123" and
        ' non-numeric text becomes "00000000".
        iniChart = "00000000" : endChart = "99999999"
        isDrugWon = False
        myWard = cmbWard.SelectedValue
        If Public_Main.chk_all.Checked = False Then
            iniChart = Format(Val(Public_Main.txt_sChart.Text), "00000000")
            endChart = Format(Val(Public_Main.txt_eChart.Text), "00000000")
        End If


        BarVisible(True, "특정 행위별 통계 준비중...")
        TmpTableCreate()
        isDrugWon = False
        If Public_Main.opt_Hanbang.Checked Then isDrugWon = True
        mySaup = Public_Main.com_saup.SelectedValue
        myJin = com_Jinchal.SelectedValue
        ' myIlbo is "1" or "2" from the two option boxes, otherwise "9". When it is "2", none of
        ' the IsHang or IsOwon flags below can be set.
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            myIlbo = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            myIlbo = "2"
        Else
            myIlbo = "9"
        End If
        If optIn.CheckState = CheckState.Checked Then
            myInOut = "1"
        ElseIf optOut.CheckState = CheckState.Checked Then
            myInOut = "2"
        Else
            myInOut = "9"
        End If
        IsInOutBoth = 0
        If optChung.CheckState = CheckState.Checked Then IsInOutBoth = 1

        ' The tag is split on both Chr(0) and ",", giving alternating entries, and only the
        ' even-indexed ones are kept. For example, "01,A,03,B" yields myList {"01","03"}. If the
        ' first entry is "99", myList holds only "99".
        Dim myVal As String() = Public_Main.com_Yuhyung.tag.ToString.Split(Chr(0), ",")
        Dim myList(0) As String
        If myVal(0).ToString = "99" Then
            myIptime = "0"
            myList(0) = myVal(0).ToString
        Else
            myIptime = "1"
            Dim k = 0
            For i = 0 To UBound(myVal)
                If i Mod 2 = 0 Then
                    ReDim Preserve myList(k)
                    myList(k) = myVal(i).ToString
                    k = k + 1
                End If
            Next
        End If

        mySymd = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        myEymd = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")

        myupdatedt = ""
        IsHang2_Y = False
        jinCode = Nothing

        i = 0


        ' ReDim on the Nothing array creates a single empty slot at index 0. Codes are stored from
        ' index 1, so UBound(jinCode) > 0 means at least one code was selected.
        ReDim Preserve jinCode(i)
        ' Only a leading "1" or "2" in cmbBigup.Text is kept. Empty text, any other digit or a
        ' non-digit gives "0".
        myBuY = IIf(Val(Strings.Left(cmbBigup.Text, 1)) < 1 Or Val(Strings.Left(cmbBigup.Text, 1)) > 2, "0", Strings.Left(cmbBigup.Text, 1))
        ' 0 means neither out-lab option is chosen, 1 means optOutLabOnly and 2 means
        ' optOutLabNot.
        outLabIndex = 0
        If optOutLabOnly.Checked = True Then
            outLabIndex = 1
        ElseIf optOutLabNot.Checked = True Then
            outLabIndex = 2
        End If


        ' The kSetup11 setting of the selected business unit chooses between the 15 chkHang_Y
        ' boxes and the 8 chkHang_H boxes. In either set, checked boxes become two-digit codes:
        ' boxes 3 and 12 give jinCode {Nothing,"03","12"}. If the "0" box is checked, no codes are
        ' collected, so seekStr stays empty, and all five flags are set unless myIlbo is "2".
        If optHang.CheckState = CheckState.Checked Then
            If WKSREC(mySaup).kSetup11 <> "Y" Then
                If chkHang0_Y.CheckState = CheckState.Unchecked Then
                    i = 0
                    For k = 1 To 15
                        If chkHang_Y(k).CheckState = CheckState.Checked Then
                            i = i + 1
                            ReDim Preserve jinCode(i)
                            jinCode(i) = Format(k, "00")
                        End If
                    Next
                    ' If no box is checked, the progress bar is hidden and the search stops before
                    ' any table is built.
                    If i < 1 Then
                        BarVisible(False, Nothing)
                        Msg("조회할 항코드를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                    If Trim(myIlbo) <> "2" And chkHang2_Y.CheckState = CheckState.Checked Then
                        IsHang2_Y = True : IsHang2_H = True
                    End If
                    If Trim(myIlbo) <> "2" And chkHang1_Y.CheckState = CheckState.Checked Then
                        IsOwon = True : IsHang1_Y = True : IsHang0_Y = True
                    End If
                Else
                    If Trim(myIlbo) <> "2" Then
                        IsHang2_Y = True : IsHang2_H = True : IsHang1_Y = True
                        IsHang0_Y = True : IsOwon = True
                    End If
                End If

            Else
                If chkHang0_H.CheckState = CheckState.Unchecked Then
                    i = 0
                    For k = 1 To 8
                        If chkHang_H(k).CheckState = CheckState.Checked Then
                            i = i + 1
                            ReDim Preserve jinCode(i)
                            jinCode(i) = Format(k, "00")
                        End If
                    Next
                    If i < 1 Then
                        BarVisible(False, Nothing)
                        Msg("조회할 항코드를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                    If Trim(myIlbo) <> "2" And chkHang2_H.CheckState = CheckState.Checked Then
                        IsHang2_Y = True : IsHang2_H = True
                    End If
                    If Trim(myIlbo) <> "2" And chkHang1_Y.CheckState = CheckState.Checked Then
                        IsOwon = True : IsHang1_Y = True : IsHang0_Y = True
                    End If
                Else
                    If Trim(myIlbo) <> "2" Then
                        IsHang2_Y = True : IsHang2_H = True : IsHang1_Y = True
                        IsHang0_Y = True : IsOwon = True
                    End If
                End If
            End If
        Else
            ' In the code-grid path, each row with text in column 0 adds a code. Columns 2 and 3
            ' are normalised to two digits, so "2" and "95" become "02" and "95". That pair sets
            ' IsHang2_Y, "02" with any other column-3 value sets IsHang2_H, "01"/"30" sets
            ' IsHang1_Y and IsHang0_Y, and "01"/"60" sets IsOwon. Flags accumulate across rows and
            ' are never cleared.
            i = 0

            With sprCode.Sheets(0)
                ' GetLastNonEmptyRow returns -1 for an empty sheet. A sheet with rows but a blank
                ' column 0 passes this check yet adds no codes, leaving seekStr empty.
                If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                    BarVisible(False, Nothing)
                    Msg("조회할 코드를 추가하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                For k = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    If Trim(.Cells(k, 0).Text) <> "" Then
                        i = i + 1 : ReDim Preserve jinCode(i) : jinCode(i) = Trim(.Cells(k, 0).Text)
                        myupdatedt = Format(Val(Trim(.Cells(k, 2).Text)), "00") : mycode = Format(Val(Trim(.Cells(k, 3).Text)), "00")
                        If Trim(myIlbo) <> "2" And Trim(myupdatedt) = "02" And Strings.Left(mycode, 1) = "9" Then
                            IsHang2_Y = True
                        End If
                        If Trim(myIlbo) <> "2" And Trim(myupdatedt) = "02" And Strings.Left(mycode, 1) <> "9" Then
                            IsHang2_H = True
                        End If
                        If Trim(myIlbo) <> "2" And Trim(myupdatedt) = "01" And mycode = "30" Then
                            IsHang1_Y = True : IsHang0_Y = True
                        End If
                        If Trim(myIlbo) <> "2" And Trim(myupdatedt) = "01" And mycode = "60" Then
                            IsOwon = True
                        End If
                    End If
                Next
            End With
        End If
        ' Both list sheets are emptied before new data is built, so old rows cannot mix with the
        ' new results.
        sprList.Sheets(1).RowCount = 0
        sprList.Sheets(0).RowCount = 0
        seekStr = ""
        ' seekStrSeek runs only when at least one code sits beyond the empty slot at index 0.
        If UBound(jinCode) > 0 Then
            seekStr = seekStrSeek(jinCode)
        End If

        ' Each Build call stores one filter and returns a builder, which lets the calls chain. The
        ' three AddressOf callbacks let the builder show, advance and label this form's progress
        ' bar during the long build.
        Dim stBuilder As TongSATempDataBuilder = (New TongSATempDataBuilder).BuildSChartAndEChart(iniChart, endChart).BuildSymdAndEymd(mySymd, myEymd).BuildYuhyungs(myList).BuildJinchal(myJin).BuildWeibgu(
            myIlbo).BuildInOut(myInOut).BuildBigup(myBuY).BuildJinGubun(IsInOutBoth).BuildOutlab(outLabIndex).BuildAddings(IsHang2_Y, IsHang2_H,
            IsHang1_Y, IsOwon, IsHang0_Y).BuildSeekStr(seekStr).BuildIsJiwonCompleted(chkJiwon.Checked).BuildBarVisibleCallback(AddressOf BarVisible).BuildBarPercentageCallback(
            AddressOf BarValueDisplay).buildBarMessageCallback(AddressOf BarValueDisplayMessage)

        ' The tables must be created and filled before TmpDataAdd adds the ward and date-bounded
        ' data. chkLDrg is passed here and also controls the 율/액 column in saDisplay.
        stBuilder.CreateTablesAndAddData(mySaup, chkLDrg.Checked)

        stBuilder.TmpDataAdd(myWard, mySymd, myEymd)

        ' These fields must be set before saDisplay, which checks for TSLTABLE by name.
        TSLTABLE = stBuilder.TslTable
        TSATABLE = stBuilder.TsaTable
        TSKTABLE = stBuilder.TskTable
        TJRTABLE = stBuilder.TjrTable
        TJYTABLE = stBuilder.TjyTable
        TNameTable = stBuilder.TNameTable

        saDisplay()
    End Sub
    ''' <summary>
    ''' saDisplay hides the graph, clears SAList and JinchalList, and stops with a message if
    ''' TSLTABLE is missing from the "test" database on myCon. Otherwise it shows one sheet and
    ''' picks a display routine.
    ''' </summary>
    Private Sub saDisplay()

        TongGraphVisbile(False)

        SAList.Clear()
        JinchalList.Clear()

        If TableExist(myCon, "", "test", TSLTABLE, False) = False Then
            Msg("집계데이터가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        BarVisible(True, Nothing)

        Dim myVal As String = Public_Main.com_saup.SelectedValue


        ' Chart mode shows only sheet 2. Every other mode shows only sheet 1, with its column
        ' visibility adjusted first.
        If optChart.CheckState = CheckState.Checked Then
            sprList.Sheets(0).Visible = False
            sprList.Sheets(1).Visible = False
            sprList.Sheets(2).Visible = True
            chartDisplay()
        Else
            sprList.Sheets(1).Visible = True
            sprList.Sheets(0).Visible = False
            sprList.Sheets(2).Visible = False
            sprList.Sheets(1).Columns("주소").Visible = True

            ' The 전산코드 column is hidden when either optHCode or optMCode is chosen.
            If optHCode.Checked = True Or optMCode.Checked = True Then
                sprList.Sheets(1).Columns("전산코드").Visible = False
            Else
                sprList.Sheets(1).Columns("전산코드").Visible = True
            End If
            sprList.Sheets(1).Columns("율/액").Visible = chkLDrg.Checked
            ' Order of precedence: optSk first, then chkIlja with chkList together, then each
            ' alone, then DataDisplay. The 주소 column is hidden for optSk, and for optJinchal in
            ' the default case.
            If optSk.CheckState = CheckState.Checked Then
                sprList.Sheets(1).Columns("주소").Visible = False
                SkListDisplay()

            ElseIf chkIlja.CheckState = CheckState.Checked And chkList.CheckState = CheckState.Checked Then
                IljaListDisplay(myVal)
            ElseIf chkIlja.CheckState = CheckState.Checked Then
                IljaDisplay(myVal)
            ElseIf chkList.CheckState = CheckState.Checked Then
                ListDisplay(myVal)

            Else
                If optJinchal.Checked = True Then
                    sprList.Sheets(1).Columns("주소").Visible = False
                End If
                DataDisplay(myVal)
            End If

        End If

        ' Runs after every display branch, including chart mode, so the bar shown above is always
        ' hidden again.
        BarVisible(False, Nothing)

    End Sub

End Class
End Namespace
