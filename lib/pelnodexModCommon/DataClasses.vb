Namespace pelnodexModCommon

    ''' <summary>A patient-master (wj) row: wj_chart, wj_juso.</summary>
    Public Class WjModel
        Public Property chart As String
        Public Property juso As String
    End Class

    ''' <summary>Reads the patient master wj of the main database.</summary>
    Public Class WjData
        ''' <summary>SELECT columns FROM wj WHERE 1=1 whereTail, mapped to WjModel (con Nothing = myCon). flag: no caller sets it.</summary>
        Public Shared Function GetList(con As MySqlConnection, columns As String, whereTail As String, flag As Boolean) As List(Of WjModel)
            Return modCommon.MapRows(Of WjModel)(modCommon.My_SELECT(If(con, modCommon.myCon), "SELECT " & columns & " FROM wj WHERE 1=1 " & whereTail, modCommon.WSREC.DBDir))
        End Function
    End Class

    Public Enum DoctorFindType
        JinchalCodeAndName
    End Enum

    ''' <summary>A doctor row (doctor_myung).</summary>
    Public Class DoctorModel
        Public Property myung As String = ""
    End Class

    Public Class DoctorData

        ''' <summary>Doctor lookup by code and date over the doctor table, read once.</summary>
        Public Class Find
            Implements IDisposable

            Private rows As DataTable

            Public Sub New(findType As DoctorFindType)
                rows = modCommon.My_SELECT(modCommon.myCon, "SELECT doctor_code, doctor_ymd, doctor_myung FROM doctor ORDER BY doctor_code, doctor_ymd DESC", modCommon.WSREC.DBDir)
            End Sub

            ''' <summary>The doctor jinchal in force on ymd (latest doctor_ymd on or before it); an empty model when none.</summary>
            Public Function GetDoctorModel(jinchal As String, ymd As String) As DoctorModel
                For Each dr As DataRow In rows.Rows
                    If Trim(dr("doctor_code") & "") = Trim(jinchal & "") AndAlso Trim(dr("doctor_ymd") & "") <= Trim(ymd & "") Then
                        Return New DoctorModel With {.myung = Trim(dr("doctor_myung") & "")}
                    End If
                Next
                Return New DoctorModel
            End Function

            Public Sub Dispose() Implements IDisposable.Dispose
                If rows IsNot Nothing Then rows.Dispose()
                rows = Nothing
            End Sub
        End Class

    End Class

    ''' <summary>A staff row (emp_name).</summary>
    Public Class EmployeeModel
        Public Property name As String = ""
    End Class

    ''' <summary>Reads the staff table employee of the main database.</summary>
    Public Class EmployeeData
        ''' <summary>The first row of SELECT columns FROM employee WHERE 1=1 whereTail; an empty model when none.</summary>
        Public Shared Function GetModel(columns As String, whereTail As String) As EmployeeModel
            Dim list As List(Of EmployeeModel) = modCommon.MapRows(Of EmployeeModel)(modCommon.My_SELECT(modCommon.myCon, "SELECT " & columns & " FROM employee WHERE 1=1 " & whereTail, modCommon.WSREC.DBDir))
            Return If(list.Count > 0, list(0), New EmployeeModel)
        End Function
    End Class

    ''' <summary>The admission insurance segments (ich).</summary>
    Public Class IchModel
        ''' <summary>Insurance type (ch_yuhyung) of the admission (chart, ibymd) in force on ymd; "" when none.</summary>
        Public Shared Function GetYuhyung(chart As String, ibymd As String, ymd As String) As String
            Dim dr As DataRow = modCommon.SeekRow(modCommon.myCon, "SELECT ch_yuhyung FROM ich WHERE ch_chart = @p0 AND ch_ibymd = @p1 " &
                                                  "AND ch_startymd <= @p2 AND (ch_endymd = '' OR ch_endymd >= @p2) ORDER BY ch_startymd DESC LIMIT 1",
                                                  Trim(chart & ""), Trim(ibymd & ""), Trim(ymd & ""))
            Return If(dr Is Nothing, "", Trim(dr("ch_yuhyung") & ""))
        End Function
    End Class

    ''' <summary>Admission (it) helpers.</summary>
    Public Class clsIt
        ''' <summary>A bed code (ward+room+bed) as shown in the lists: "ward-room-bed".</summary>
        Public Shared Function GetBsCodeStr(bsCode As String) As String
            Return modCommon.Bstrim(bsCode, 0)
        End Function
    End Class

End Namespace
