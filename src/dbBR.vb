Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text

Namespace dbBR
    ''' <summary>
    ''' Backs up a database (its tables' structure and rows) into one file
    ''' &lt;BackupLocation&gt;\&lt;BackupName&gt;.dat, and restores such a file into DatabaseName.
    ''' The file holds one SQL statement a line.
    ''' </summary>
    Public Class dbBR
        Public Property DatabaseConnection As MySqlConnection
        Public Property BackupLocation As String
        Public Property BackupName As String
        Public Property UserId As String
        Public Property Password As String
        Public Property ServerAddress As String
        Public Property DatabaseName As String

        Private Function BackupFile() As String
            Return Path.Combine(BackupLocation.Replace("\", Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar), BackupName & ".dat")
        End Function

        ''' <summary>
        ''' Writes the structure and data of DatabaseConnection's database. Throws when the file
        ''' exists already or the database can't be read. The connection is left open.
        ''' </summary>
        Public Sub StartBackup()
            Dim file As String = BackupFile()
            If IO.File.Exists(file) Then Throw New IOException("Backup " & file & " already exists.")
            If DatabaseConnection.State <> ConnectionState.Open Then DatabaseConnection.Open()
            Dim tables As New List(Of String)
            Using rd As MySqlDataReader = New MySqlCommand("show tables", DatabaseConnection).ExecuteReader()
                While rd.Read()
                    tables.Add(rd.GetString(0))
                End While
            End Using
            Dim sb As New StringBuilder
            For Each t As String In tables
                sb.AppendLine("DROP TABLE IF EXISTS `" & t & "`;")
                Using rd As MySqlDataReader = New MySqlCommand("show create table `" & t & "`", DatabaseConnection).ExecuteReader()
                    rd.Read()
                    sb.AppendLine(rd.GetString(1).Replace(vbLf, " ").Replace(vbCr, " ") & ";")
                End Using
                Dim data As New DataTable
                Using da As New MySqlDataAdapter("select * from `" & t & "`", DatabaseConnection)
                    da.Fill(data)
                End Using
                For Each row As DataRow In data.Rows
                    Dim values As New List(Of String)
                    For Each v As Object In row.ItemArray
                        values.Add(SqlValue(v))
                    Next
                    sb.AppendLine("INSERT INTO `" & t & "` VALUES(" & String.Join(",", values) & ");")
                Next
            Next
            IO.File.WriteAllText(file, sb.ToString())
        End Sub

        Private Shared Function SqlValue(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
            If TypeOf v Is Date Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If TypeOf v Is Byte() Then Return "0x" & BitConverter.ToString(CType(v, Byte())).Replace("-", "")
            If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
            If IsNumeric(v) AndAlso Not TypeOf v Is String Then Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            Return "'" & MySqlHelper.EscapeString(Convert.ToString(v)).Replace(vbLf, "\n").Replace(vbCr, "\r") & "'"
        End Function

        ''' <summary>
        ''' Replaces the tables of DatabaseName with those in the backup file, connecting to
        ''' ServerAddress as UserId. Throws when the file is missing or a statement fails.
        ''' </summary>
        Public Sub StartRestore()
            Dim lines() As String = IO.File.ReadAllLines(BackupFile())
            Using c As New MySqlConnection("data source=" & ServerAddress & ";database=" & DatabaseName & ";user id=" & UserId & ";password=" & Password & ";")
                c.Open()
                For Each line As String In lines
                    If line.Trim.Length > 0 Then Call New MySqlCommand(line, c).ExecuteNonQuery()
                Next
            End Using
        End Sub
    End Class
End Namespace
