Imports System.Reflection
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' Drives the program as a user does: its own start, the main window, a menu button and the
    ''' toolbar. Message boxes that open meanwhile are answered and their texts kept.
    ''' </summary>
    Friend Module Ui
        ''' <summary>Texts of the message boxes answered since the last Watch.</summary>
        Friend ReadOnly Messages As New List(Of String)
        ''' <summary>How a message box is answered (the first button by default).</summary>
        Friend Answer As DialogResult = DialogResult.None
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

        ''' <summary>Starts answering dialogs and forgets the messages seen so far.</summary>
        Friend Sub Watch()
            Messages.Clear()
            Answer = DialogResult.None
            If Watcher Is Nothing Then
                Watcher = New Timer With {.Interval = 100}
                Watcher.Start()
            End If
        End Sub

        Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text Is Nothing OrElse Not f.Visible Then Continue For
                Messages.Add(CStr(text.GetValue(f)))
                f.DialogResult = If(Answer = DialogResult.None, DialogResult.OK, Answer)
                f.Close()
            Next
        End Sub
    End Module
End Namespace
