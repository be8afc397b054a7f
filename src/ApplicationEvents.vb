Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>

Namespace My
    ' The start: what the rest of the records system did before this window opened.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            lanraLio.AppStart.Connect()
        End Sub
    End Class
End Namespace

Namespace lanraLio
    Friend Module AppStart
        ''' <summary>
        ''' Opens myCon from the settings and fills the site and unit setup, the workstation name and
        ''' the current user.
        ''' </summary>
        Friend Sub Connect()
            Dim s As My.MySettings = My.MySettings.Default
            ' The records system runs in the Korean culture: dates and weekdays are shown and sliced in its form.
            Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("ko-KR")
            Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
            Dim csb As New MySqlConnectionStringBuilder With {
                .Server = s.Server, .Port = CUInt(s.Port), .UserID = s.DbUser, .Password = s.DbPassword,
                .Database = s.Database, .CharacterSet = "utf8mb4", .SslMode = MySqlSslMode.None}
            myCon = New MySqlConnection(csb.ConnectionString)
            myCon.Open()
            EncKey = s.EncKey
            COMNAME = Environment.MachineName.Replace("-", "_")
            SetupRead(myCon, s.Database)
            With CurrentUserRecord
                .ID = s.UserID
                .Name = s.UserName
                .aSelect = s.UserSelect
                .aInsert = s.UserInsert
                .aDelete = s.UserDelete
            End With
        End Sub
    End Module
End Namespace
