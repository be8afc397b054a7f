Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports NPOI.HSSF.UserModel
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' Drives the program as a user does: its own start, the main window, a menu button and the
    ''' toolbar. Message boxes and choice windows that open meanwhile are answered and the
    ''' message texts kept; the print preview, the save dialog, the printed PDF and the Excel
    ''' file written are handled here for every test, as are the rows the tests put in.
    ''' </summary>
    Friend Module Ui
        ''' <summary>Texts of the message boxes answered since the last Watch.</summary>
        Friend ReadOnly Messages As New List(Of String)
        ''' <summary>How a message box is answered (the first button by default).</summary>
        Friend Answer As DialogResult = DialogResult.None
        ''' <summary>How the choice window (printMsg) is answered: 0 mPrint, 1 jPrint, 2 Cancel; -1 leaves it open.</summary>
        Friend Choice As Integer = -1
        Private WithEvents Watcher As Timer

        Friend Function StartMain() As lanraLio.frmStatMain
            lanraLio.AppStart.Connect()
            Dim main As New lanraLio.frmStatMain()
            main.Show()
            Application.DoEvents()
            Watch()
            Return main
        End Function

        ''' <summary>Clicks the menu button of the report (pronew code), as the menu panel does.</summary>
        Friend Sub OpenReport(main As lanraLio.frmStatMain, proCode As String)
            For Each panel In {main.iPnl_sChungGu, main.JinryoItemPanel, main.iPnl_sSunap}
                For Each item As ToolStripItem In panel.Items
                    If item.Name = proCode Then
                        main.BtnStat_Click(item, EventArgs.Empty)
                        Application.DoEvents()
                        Return
                    End If
                Next
            Next
            Throw New ArgumentException("no menu button " & proCode)
        End Sub

        ''' <summary>Clicks the menu button of the report, then sets the unit (when given) and the period, as a user does before 조회.</summary>
        Friend Sub OpenReport(main As lanraLio.frmStatMain, proCode As String, first As Date, last As Date, Optional saup As String = Nothing)
            OpenReport(main, proCode)
            If saup IsNot Nothing Then main.com_saup.SelectedValue = saup
            main.dt_sYmd.Value = first
            main.dt_eYmd.Value = last
            Application.DoEvents()
        End Sub

        ''' <summary>Starts answering dialogs and forgets the messages seen so far.</summary>
        Friend Sub Watch()
            Messages.Clear()
            Answer = DialogResult.None
            Choice = -1
            If Watcher Is Nothing Then
                Watcher = New Timer With {.Interval = 100}
                Watcher.Start()
            End If
        End Sub

        Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not f.Visible Then Continue For
                Dim choiceWindow = TryCast(f, lanraLio.printMsg)
                If choiceWindow IsNot Nothing AndAlso Choice >= 0 Then
                    CType({choiceWindow.mPrint, choiceWindow.jPrint, choiceWindow.Cancel}(Choice), DevComponents.DotNetBar.ButtonX).PerformClick()
                    Continue For
                End If
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text Is Nothing Then Continue For
                Messages.Add(CStr(text.GetValue(f)))
                f.DialogResult = If(Answer = DialogResult.None, DialogResult.OK, Answer)
                f.Close()
            Next
        End Sub

        ''' <summary>
        ''' The report form shown in the selected tab, once it is created (its Load runs when the
        ''' tab is laid out, as before a user's next click).
        ''' </summary>
        Friend Function ReportForm(Of T As Form)(main As lanraLio.frmStatMain) As T
            Dim f = main.Tab_Main.SelectedPanel.Controls.OfType(Of T)().Single()
            For i = 1 To 100
                If f.Created Then Exit For
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            Return f
        End Function

        ''' <summary>Raises a control's event as the user's action does (OnDropDown, OnKeyDown, ...).</summary>
        Friend Sub Raise(target As Control, onEvent As String, e As EventArgs)
            target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
            Application.DoEvents()
        End Sub

        ''' <summary>The Enter key in a box, as typed.</summary>
        Friend Sub PressEnter(box As Control)
            Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        End Sub

        ''' <summary>A double click on a data row of the grid (its first column).</summary>
        Friend Sub DoubleClick(spread As FarPoint.Win.Spread.FpSpread, row As Integer)
            spread.ActiveSheet.ActiveRowIndex = row
            Dim handler = DirectCast(GetType(FarPoint.Win.Spread.FpSpread).GetField("CellDoubleClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(spread), [Delegate])
            handler.DynamicInvoke(spread, Activator.CreateInstance(GetType(FarPoint.Win.Spread.CellClickEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance,
                                                                   Nothing, {row, 0, False, False, MouseButtons.Left}, Nothing))
        End Sub

        ''' <summary>The row's cell texts from column first to last, joined by "|".</summary>
        Friend Function RowText(sheet As FarPoint.Win.Spread.SheetView, row As Integer, last As Integer, Optional first As Integer = 0) As String
            Return String.Join("|", Enumerable.Range(first, last - first + 1).Select(Function(c) sheet.Cells(row, c).Text))
        End Function

        ''' <summary>
        ''' Runs the action (a click that opens a modal window) while a timer looks every 100 ms for the
        ''' first visible window that window picks, and hands it to answer as the user does (again each
        ''' second while it stays open).
        ''' </summary>
        Friend Sub Answering(window As Func(Of Form, Boolean), answer As Action(Of Form), action As Action)
            Dim answered As Form = Nothing, answeredAt As Date
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick,
                    Sub()
                        Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso window(x))
                        ' A window still open a second after its answer did not take it (it was not ready yet): answer again.
                        If f Is Nothing OrElse (f Is answered AndAlso Date.Now < answeredAt.AddSeconds(1)) Then Return
                        answered = f : answeredAt = Date.Now
                        answer(f)
                    End Sub
                t.Start()
                action()
            End Using
        End Sub

        ''' <summary>
        ''' Runs the action (the 출력 button) and waits up to 20 s for the CUPS-PDF printer to write;
        ''' a print preview that opens meanwhile is printed from its own print button and closed,
        ''' as a user does. Returns the PDFs written (none when nothing came).
        ''' </summary>
        Friend Function PrintedPdfs(action As Action) As String()
            Dim dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            Dim pdfs = Function() If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf"), New String() {})
            Dim before = pdfs().ToDictionary(Function(f) f, Function(f) File.GetLastWriteTimeUtc(f))
            Answering(Function(f) TypeOf f Is PrintPreviewDialog,
                      Sub(preview)
                          Dim bar = preview.Controls.OfType(Of ToolBar)().First()
                          Dim click = GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                          click.Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                          preview.Close()
                      End Sub, action)
            Dim until = Date.Now.AddSeconds(20)
            Do
                ' New, or written again since (a file name the printer used before).
                Dim written = pdfs().Where(Function(f) Not before.ContainsKey(f) OrElse File.GetLastWriteTimeUtc(f) > before(f)).ToArray()
                If written.Any() OrElse Date.Now >= until Then Return written
                Threading.Thread.Sleep(200)
                Application.DoEvents()
            Loop
        End Function

        ''' <summary>
        ''' Runs the action (엑셀, PDF); the save dialog it opens is given fileName and its Save
        ''' button pressed, or its Cancel button when fileName is Nothing. Returns fileName.
        ''' </summary>
        Friend Function SavesAs(fileName As String, action As Action) As String
            If fileName IsNot Nothing Then
                Directory.CreateDirectory(Path.GetDirectoryName(fileName))
                If File.Exists(fileName) Then File.Delete(fileName)
            End If
            ' Mono's dialog window keeps its FileDialog in "owner"; the dialog keeps its controls.
            Dim fileDialog = Function(f As Form) TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
            Answering(Function(f) fileDialog(f) IsNot Nothing,
                      Sub(f)
                          Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileDialog(f))
                          If fileName Is Nothing Then
                              CType(field("cancelButton"), Button).PerformClick()
                          Else
                              CType(field("fileNameComboBox"), ComboBox).Text = fileName
                              CType(field("openSaveButton"), Button).PerformClick()
                          End If
                      End Sub, action)
            Return fileName
        End Function

        ''' <summary>A sheet of an Excel file.</summary>
        Friend Function ExcelSheet(fileName As String, Optional sheetIndex As Integer = 0) As NPOI.SS.UserModel.ISheet
            Using f = File.OpenRead(fileName)
                Return New HSSFWorkbook(f).GetSheetAt(sheetIndex)
            End Using
        End Function

        ''' <summary>The cell texts of a sheet of an Excel file, row by row, or of its one row.</summary>
        Friend Function ExcelTexts(fileName As String, Optional sheetIndex As Integer = 0, Optional row As Integer = -1) As List(Of String)
            Dim sheet = ExcelSheet(fileName, sheetIndex)
            Dim rows As IEnumerable(Of NPOI.SS.UserModel.IRow) = If(row < 0, sheet.Cast(Of NPOI.SS.UserModel.IRow)(), {sheet.GetRow(row)})
            Return rows.SelectMany(Function(r) r.Cells.Select(Function(c) c.ToString())).ToList()
        End Function

        ''' <summary>The cell texts of a sheet of an Excel file joined by "|" (neighbouring cells read as "a|b").</summary>
        Friend Function ExcelText(fileName As String, Optional sheetIndex As Integer = 0) As String
            Return String.Join("|", ExcelTexts(fileName, sheetIndex))
        End Function

        ''' <summary>The pages of a PDF file, each with its words and their heights (poppler's pdftotext -bbox).</summary>
        Friend Function PdfPages(fileName As String) As List(Of Dictionary(Of String, Double))
            Dim psi As New ProcessStartInfo("pdftotext", "-bbox """ & fileName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim number = Function(s As String) Double.Parse(s, Globalization.CultureInfo.InvariantCulture)
            Using p = Process.Start(psi)
                Return p.StandardOutput.ReadToEnd().Split({"<page "}, StringSplitOptions.None).Skip(1).Select(
                    Function(page) Text.RegularExpressions.Regex.Matches(page, "yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)"">([^<]*)<").Cast(Of Text.RegularExpressions.Match)().
                        GroupBy(Function(m) m.Groups(3).Value).ToDictionary(Function(g) g.Key, Function(g) number(g.First().Groups(2).Value) - number(g.First().Groups(1).Value))).ToList()
            End Using
        End Function

        ''' <summary>Runs one statement on the program's connection; @p0, @p1, … take the values.</summary>
        Friend Sub Exec(sql As String, ParamArray values() As Object)
            Using cmd As New MySqlCommand(sql, myCon)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Inserts rows (one array of values each) into table's columns, as parameters.</summary>
        Friend Sub Insert(table As String, columns As String, ParamArray rows()() As Object)
            Dim n = columns.Split(","c).Length
            For Each row In rows
                Exec("INSERT INTO " & table & " (" & columns & ") VALUES (" &
                     String.Join(",", Enumerable.Range(0, n).Select(Function(i) "@p" & i)) & ")", row)
            Next
        End Sub
    End Module

    ''' <summary>
    ''' A test class whose rows are taken out (Cleanup) before each test and after it, and put in
    ''' (Seed, none unless given) before it, on the program's connection.
    ''' </summary>
    Public MustInherit Class CleanedUpAroundEachTest
        Implements IDisposable

        Protected Sub New()
            lanraLio.AppStart.Connect()
            Cleanup()
            Seed()
        End Sub

        Protected MustOverride Sub Cleanup()

        Protected Overridable Sub Seed()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Cleanup()
        End Sub
    End Class
End Namespace
