' Stand-in for the database backup library (dbBR) that CreateBackup in components.vb uses, which
' cannot be had here. Written from that one caller: it hands the work on to the system's mysqldump,
' which writes a restorable SQL dump of the connection's database.
Imports System.Diagnostics
Imports System.Reflection
Imports MySql.Data.MySqlClient

Namespace dbBR

    Public Class dbBR
        Public Property DatabaseConnection As MySqlConnection
        ' Folder, ending with a path separator.
        Public Property BackupLocation As String
        ' File name without ".sql".
        Public Property BackupName As String

        ' Writes BackupLocation & BackupName & ".sql"; throws when mysqldump fails.
        Public Sub StartBackup()
            ' Once the connection is open its ConnectionString no longer shows the password; the
            ' connection's own settings still hold it.
            Dim cs As MySqlConnectionStringBuilder = GetType(MySqlConnection).GetProperty("Settings",
                BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(DatabaseConnection)
            Dim target As String = BackupLocation & BackupName & ".sql"
            If IO.Path.DirectorySeparatorChar <> "\"c Then target = target.Replace("\", "/")
            Dim info As New ProcessStartInfo("mysqldump")
            info.Arguments = "--host=" & Quote(cs.Server) & " --port=" & cs.Port & " --user=" & Quote(cs.UserID) &
                " --routines --result-file=" & Quote(target) & " " & Quote(cs.Database)
            info.EnvironmentVariables("MYSQL_PWD") = cs.Password
            info.UseShellExecute = False
            info.RedirectStandardError = True
            Using p As Process = Process.Start(info)
                Dim errors As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New Exception("mysqldump failed: " & errors)
            End Using
        End Sub

        Private Shared Function Quote(s As String) As String
            Return """" & s.Replace("""", "\""") & """"
        End Function
    End Class

End Namespace
