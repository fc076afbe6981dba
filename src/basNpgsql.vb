Option Explicit On

Module basNpgsql

    ''' <summary>
    ''' Shared by all forms: one connection, one command, and one reader that each
    ''' Execute_QueryNpgSQL replaces.
    ''' </summary>
    Public NpgsqlConn As Npgsql.NpgsqlConnection
    Public NpgsqlCmd As Npgsql.NpgsqlCommand
    Public NpgsqlDataRdr As Npgsql.NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean
    Public strNpgsqlConnection As String = ""

    'ORCA接続設定
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String = "5432"
    Public strORCADBName As String = "orca"
    Public strORCAUser As String = "orca"
    Public strORCAPassword As String = ""

    ''' <summary>Reads the ORCA settings from the INI; no address means a first start.</summary>
    Public Function Get_Sys_ORCA2() As Integer
        ' A key absent from the INI yields the third argument, so a missing section still gives
        ' port 5432 and database and user orca.
        strORCAIPAddress = Get_IniValue("ORCA", "IPAddress", "")
        strORCAPort = Get_IniValue("ORCA", "Port", "5432")
        strORCADBName = Get_IniValue("ORCA", "DBName", "orca")
        strORCAUser = Get_IniValue("ORCA", "User", "orca")
        strORCAPassword = Get_IniValue("ORCA", "Password", "")
        Return 0
    End Function

    Public Function Put_Sys_ORCA2() As Integer
        ' The path is read once so that all five keys go to the same file.
        Dim strIniFile As String = Get_IniFileName()

        WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, strIniFile)
        WritePrivateProfileString("ORCA", "Port", strORCAPort, strIniFile)
        WritePrivateProfileString("ORCA", "DBName", strORCADBName, strIniFile)
        WritePrivateProfileString("ORCA", "User", strORCAUser, strIniFile)
        WritePrivateProfileString("ORCA", "Password", strORCAPassword, strIniFile)
        Return 0
    End Function

    Public Function Create_Connection_Npgsql2() As String
        Dim csb As New Npgsql.NpgsqlConnectionStringBuilder
        csb.Host = strORCAIPAddress
        ' CInt throws for a port that is not a number, such as an empty box, so callers must catch
        ' it.
        csb.Port = CInt(strORCAPort)
        csb.Database = strORCADBName
        csb.Username = strORCAUser
        csb.Password = strORCAPassword
        Return csb.ConnectionString
    End Function

    ''' <summary>
    ''' Runs the query on NpgsqlConn and leaves its reader in NpgsqlDataRdr: 0 on success. With
    ''' intMsg = 1 an error is shown.
    ''' </summary>
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMsg As Integer) As Integer
        Try
            ' A reader still open on the connection must be closed first, since Npgsql runs one
            ' command at a time per connection.
            If NpgsqlDataRdr IsNot Nothing AndAlso Not NpgsqlDataRdr.IsClosed Then NpgsqlDataRdr.Close()
            ' NpgsqlCmd and NpgsqlConn must already exist and be open; otherwise the exception
            ' lands in the Catch and 1 is returned.
            NpgsqlCmd.Connection = NpgsqlConn
            NpgsqlCmd.CommandText = strSQL
            NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
            Return 0
        Catch ex As Exception
            ' Cleared so that a caller cannot go on reading the previous query's rows after a
            ' failure.
            NpgsqlDataRdr = Nothing
            If intMsg = 1 Then MessageBox.Show(ex.Message, "ORCA検索エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 1
        End Try
    End Function

End Module
