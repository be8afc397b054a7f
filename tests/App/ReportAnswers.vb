Imports System.IO
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' For the tests of 지역별통계, 연령별통계 and 진료비현황: rows put in the database, the report form
    ''' of the selected tab, and the answers a user gives to the print preview and the save dialog.
    ''' </summary>
    Friend Module ReportAnswers
        ''' <summary>Runs one statement on the program's connection; @p0, @p1, … take the values.</summary>
        Friend Sub Exec(sql As String, ParamArray values() As Object)
            Using cmd As New MySqlCommand(sql, myCon)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Removes the rows of charts 14000001-14000099 from the tables these tests fill.</summary>
        Friend Sub ClearRows()
            If myCon Is Nothing OrElse myCon.State <> ConnectionState.Open Then lanraLio.AppStart.Connect()
            For Each t In {"cs2002.wj|wj", "jinryo01.jr202504|jr", "jinryo01.jy202504|jy", "hjinryo02.jr202504|jr",
                           "hjinryo02.jy202504|jy", "cs2002.it|it", "cs2002.ich|ch", "cs2002.bsh|bsh", "cs2002.sn2025|sn"}
                Dim p = t.Split("|"c)
                Exec("DELETE FROM " & p(0) & " WHERE " & p(1) & "_chart BETWEEN '14000001' AND '14000099'")
            Next
        End Sub

        ''' <summary>A patient: chart, resident number (stored encrypted) and postcode.</summary>
        Friend Sub AddPatient(chart As String, jumin As String, post As String)
            Exec("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_enctype, wj_post) VALUES (@p0, @p1, " & Encryptsql(jumin) & ", 'Y', @p2)",
                 chart, "환자" & Right(chart, 2), post)
        End Sub

        ''' <summary>A visit in 2025-04 of the unit's visit database; returns its jr_auto.</summary>
        Friend Function AddVisit(db As String, saup As String, weibgu As String, chart As String, jinchal As String, dd As String, Optional dc As String = "0") As Long
            Exec("INSERT INTO " & db & ".jr202504 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_dc, jr_kwamok) " &
                 "VALUES (@p0, @p1, @p2, '04', @p3, @p4, @p5, @p6, @p7)", saup, weibgu, chart, jinchal, "202504" & dd, dd, dc, If(db = "hjinryo02", "80", "01"))
            Using cmd As New MySqlCommand("SELECT LAST_INSERT_ID()", myCon)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>An order line of a visit in 2025-04, "hcode/mcode/gu/amount" (e.g. "03//A/2000").</summary>
        Friend Sub AddLine(db As String, jrAuto As Long, weibgu As String, chart As String, jinchal As String, dd As String, line As String)
            Dim f = line.Split("/"c)
            Exec("INSERT INTO " & db & ".jy202504 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dd, jy_hcode, jy_mcode, jy_gu, jy_kumak) " &
                 "VALUES (@p0, @p1, @p2, @p3, '04', @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                 jrAuto, If(db = "hjinryo02", "02", "01"), weibgu, chart, jinchal, "202504" & dd, dd, f(0), f(1), f(2), CDbl(f(3)))
        End Sub

        ''' <summary>The report form shown in the selected tab.</summary>
        Friend Function ReportForm(Of T As Form)(main As lanraLio.frmStatMain) As T
            Return main.Tab_Main.SelectedPanel.Controls.OfType(Of T)().Single()
        End Function

        ''' <summary>
        ''' Runs the action (the 출력 button) and waits up to 20 s for a new PDF from the CUPS-PDF
        ''' printer; a print preview that opens meanwhile is printed from its own print button and
        ''' closed, as a user does.
        ''' </summary>
        Friend Function PrintsPdf(action As Action) As Boolean
            Dim dir = "/root/PDF"
            Dim before = If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").ToList(), New List(Of String))
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick,
                    Sub()
                        For Each dlg In Application.OpenForms.OfType(Of PrintPreviewDialog)().ToList()
                            t.Stop()
                            Dim bar = dlg.Controls.OfType(Of ToolBar)().First()
                            Dim click = GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            click.Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                            dlg.Close()
                        Next
                    End Sub
                t.Start()
                action()
            End Using
            Dim until = Date.Now.AddSeconds(20)
            Do While Date.Now < until
                If Directory.Exists(dir) AndAlso Directory.GetFiles(dir, "*.pdf").Any(Function(f) Not before.Contains(f)) Then Return True
                Threading.Thread.Sleep(250)
                Application.DoEvents()
            Loop
            Return False
        End Function

        ''' <summary>
        ''' Runs the action (the 엑셀 button); the save dialog that opens is given fileName and its
        ''' Save button pressed.
        ''' </summary>
        Friend Sub SavesAs(fileName As String, action As Action)
            If File.Exists(fileName) Then File.Delete(fileName)
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            Dim save = Controls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                            If save Is Nothing OrElse Not f.Visible Then Continue For
                            t.Stop()
                            Controls(f).OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".xls")).Text = fileName
                            save.PerformClick()
                        Next
                    End Sub
                t.Start()
                action()
            End Using
        End Sub

        Private Function Controls(c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
        End Function

        ''' <summary>The cell texts of the first sheet of an Excel file.</summary>
        Friend Function ExcelTexts(fileName As String) As List(Of String)
            Dim texts As New List(Of String)
            Using f As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(f).GetSheetAt(0)
                For Each r As NPOI.SS.UserModel.IRow In sheet
                    For Each c In r.Cells
                        texts.Add(c.ToString())
                    Next
                Next
            End Using
            Return texts
        End Function
    End Module
End Namespace
