Imports MySql.Data.MySqlClient

Namespace Common
    ''' <summary>
    ''' Runs SQL on the local test database carpet (or mysql), to make a test's data and read back
    ''' what the program wrote.
    ''' </summary>
    Public NotInheritable Class Db
        Public Const Password As String = "YOUR_DB_PASSWORD"

        Private Shared Function Open(database As String) As MySqlConnection
            Dim c As New MySqlConnection("database=" & database & ";data source=localhost;user id=root;password=" & Password & ";")
            c.Open()
            Return c
        End Function

        Private Shared Function Command(c As MySqlConnection, sql As String, args() As Object) As MySqlCommand
            Dim cmd As New MySqlCommand(sql, c)
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return cmd
        End Function

        ''' <summary>Runs a statement on carpet; @p0, @p1... take args.</summary>
        Public Shared Function Exec(sql As String, ParamArray args() As Object) As Integer
            Using c = Open("carpet")
                Return Command(c, sql, args).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row, or Nothing.</summary>
        Public Shared Function Scalar(sql As String, ParamArray args() As Object) As Object
            Using c = Open("carpet")
                Dim v = Command(c, sql, args).ExecuteScalar()
                Return If(IsDBNull(v), Nothing, v)
            End Using
        End Function

        Public Shared Function Rows(sql As String, ParamArray args() As Object) As DataTable
            Using c = Open("carpet")
                Dim t As New DataTable
                Call New MySqlDataAdapter(Command(c, sql, args)).Fill(t)
                Return t
            End Using
        End Function

        ''' <summary>A weaver in table contractor, with every column filled as Contractor saves it.</summary>
        Public Shared Sub Weaver(id As String, name As String, street As String)
            Exec("insert into contractor values(@p0,@p1,@p2,'','','','','','','','','','','','---','Weaver','T')", id, name, street)
        End Sub

        ''' <summary>Makes the one default company that the main window shows.</summary>
        Public Shared Sub SetCompany(name As String, address As String)
            Using c = Open("mysql")
                Command(c, "delete from company", {}).ExecuteNonQuery()
                Command(c, "insert into company (name, address, isdefault) values (@p0, @p1, 'Y')", {name, address}).ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
