Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace pelnodexModCommon

    ''' <summary>A parameterless callback: New Notification(Sub() ... End Sub).</summary>
    Public Delegate Sub Notification()

    ''' <summary>Site setup (WSREC): database names, switches and dates of the whole site.</summary>
    Public Structure wsRecord
        Public DBDir As String          ' main database
        Public JinryoDir As String      ' visit database prefix of a western unit (& saup)
        Public MisDir As String         ' visit database prefix of a 한방 unit (& saup)
        Public DiskDir As String        ' claim database prefix, inpatient (& saup)
        Public GdiskDir As String       ' claim database prefix, outpatient (& saup)
        Public Local As String          ' "M" = regional mode
        Public CityYn As Boolean
        Public HanLocalYn As Boolean
        Public HanbangYn As Boolean
        Public Setup4 As String
        Public Setup38 As String        ' 한방 claim database prefix, outpatient
        Public Setup39 As String        ' 한방 claim database prefix, inpatient
        Public Setup42 As String
        Public Setup123 As String
        Public Setup124 As String
        Public Setup199 As String
        Public Setup204 As String
        Public Setup209 As String
        Public Setup237 As String
    End Structure

    ''' <summary>Setup of one business unit (WKSREC(saup)).</summary>
    Public Structure wksRecord
        Public kSetup4 As String
        Public kSetup10 As String
        Public kSetup11 As String       ' "Y" = 한방 unit
        Public kSetup28 As String
    End Structure

    Public Module modCommon

        ''' <summary>The open connection every helper takes.</summary>
        Public myCon As MySqlConnection
        Public WSREC As wsRecord
        ''' <summary>Unit setup, indexed by the unit number (0 = all units).</summary>
        Public WKSREC(99) As wksRecord
        ''' <summary>This workstation's name; suffix of the per-workstation work tables.</summary>
        Public COMNAME As String = ""
        ''' <summary>Work in progress, read by the host's auto-logout timer.</summary>
        Public LogoutTimerMessageList As New List(Of String)
        ''' <summary>Key of the resident-number encoding; the start sets it from the settings.</summary>
        Public EncKey As String = ""

        ''' <summary>
        ''' Fills WSREC and WKSREC from the table setup of database db: rows with su_kwamok = '' are
        ''' site fields (su_no = field name), rows with su_kwamok = unit number are that unit's fields.
        ''' The *Yn fields are True for "Y". DBDir is db unless a row names it.
        ''' </summary>
        Public Sub SetupRead(con As MySqlConnection, db As String)
            Dim rows As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each dr As DataRow In My_SELECT(con, "SELECT su_kwamok, su_no, su_value FROM setup", db).Rows
                rows(Trim(dr("su_kwamok") & "") & "|" & Trim(dr("su_no") & "")) = Trim(dr("su_value") & "")
            Next
            Dim v = Function(unit As String, name As String, def As String) As String
                        Dim value As String = Nothing
                        Return If(rows.TryGetValue(unit & "|" & name, value), value, def)
                    End Function

            With WSREC
                .DBDir = v("", "DBDir", db)
                .JinryoDir = v("", "JinryoDir", "")
                .MisDir = v("", "MisDir", "")
                .DiskDir = v("", "DiskDir", "")
                .GdiskDir = v("", "GdiskDir", "")
                .Local = v("", "Local", "")
                .CityYn = UCase(v("", "CityYn", "")) = "Y"
                .HanLocalYn = UCase(v("", "HanLocalYn", "")) = "Y"
                .HanbangYn = UCase(v("", "HanbangYn", "")) = "Y"
                .Setup4 = v("", "Setup4", "")
                .Setup38 = v("", "Setup38", "")
                .Setup39 = v("", "Setup39", "")
                .Setup42 = v("", "Setup42", "")
                .Setup123 = v("", "Setup123", "")
                .Setup124 = v("", "Setup124", "")
                .Setup199 = v("", "Setup199", "")
                .Setup204 = v("", "Setup204", "")
                .Setup209 = v("", "Setup209", "")
                .Setup237 = v("", "Setup237", "")
            End With
            For i As Integer = 0 To 99
                Dim unit As String = Format(i, "00")
                WKSREC(i).kSetup4 = v(unit, "kSetup4", "")
                WKSREC(i).kSetup10 = v(unit, "kSetup10", "")
                WKSREC(i).kSetup11 = v(unit, "kSetup11", "")
                WKSREC(i).kSetup28 = v(unit, "kSetup28", "")
            Next
        End Sub

        ''' <summary>The maker's message box; returns the button pressed. icon: 1 information, 2 warning, 3 error, 4 question.</summary>
        Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK,
                            Optional icon As Integer = 1, Optional title As String = "") As DialogResult
            Dim ic As MessageBoxIcon
            Select Case icon
                Case 1 : ic = MessageBoxIcon.Information
                Case 2 : ic = MessageBoxIcon.Warning
                Case 3 : ic = MessageBoxIcon.Error
                Case 4 : ic = MessageBoxIcon.Question
                Case Else : ic = MessageBoxIcon.None
            End Select
            Return MessageBox.Show(text, If(title = "", "알림", title), buttons, ic)
        End Function

        ''' <summary>Appends the message to ErrLog.txt beside the program, and shows it when show is True.</summary>
        Public Sub ErrLog2(message As String, Optional show As Boolean = False)
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ErrLog.txt"),
                               Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & COMNAME & " " & message & vbCrLf)
            If show Then MessageBox.Show(message, "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Private ReadOnly pumpWatch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

        ''' <summary>Pumps the window messages when at least ms milliseconds passed since the last pump (for tight loops).</summary>
        Public Sub DoEvents(ms As Integer)
            If pumpWatch.ElapsedMilliseconds >= ms Then
                Application.DoEvents()
                pumpWatch.Restart()
            End If
        End Sub

        ''' <summary>Loads dllFile from the program's folder and creates its public class named className.</summary>
        Public Function DllReflection(dllFile As String, className As String) As Object
            Dim asm As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dllFile))
            Dim t As Type = asm.GetExportedTypes().FirstOrDefault(Function(x) String.Equals(x.Name, className, StringComparison.OrdinalIgnoreCase))
            If t Is Nothing Then Throw New TypeLoadException(className & " is not in " & dllFile)
            Return Activator.CreateInstance(t)
        End Function

        ''' <summary>Older name of DllReflection.</summary>
        Public Function DllRef(dllFile As String, className As String) As Object
            Return DllReflection(dllFile, className)
        End Function

    End Module

End Namespace
