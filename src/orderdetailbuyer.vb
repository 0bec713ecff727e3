Imports MySql.Data.MySqlClient
''' <summary>
''' Fills the buyer pick list when the form loads, then on each buyer selection lists that buyer's
''' order sheets in ListView1 with date, total quantity, and summed issued and received quantities.
''' Both queries use the shared connection con, and each closes its reader afterwards.
''' </summary>
Public Class orderdetailbuyer

    Private Sub orderdetailbuyer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim cmd As New MySqlCommand("select bcode from buyer order by bcode", con)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                cmbbuyer.Items.Add(rd(0).ToString)
            End While
            rd.Close()
        Catch ex As Exception

        End Try
    End Sub

    ' Lists the buyer's order sheets with the ordered quantity and the quantities issued
    ' (issueorder) and received (recieved) against each.
    Function load_data() As Boolean
        ' Cleared first so that picking another buyer replaces the rows instead of appending to
        ' them.
        ListView1.Items.Clear()
        ' The ifnull wrappers make an order with no issue or receipt rows show 0 instead of an
        ' empty cell.
        Dim sql As String = "select osno,dat,totqnty,ifnull((select sum(quantity) from issueorder i where i.osno=o.osno),0),ifnull((select sum(quantity) from recieved r where r.osno=o.osno),0) from ordersheet o where buyercode=@buyercode"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@buyercode", cmbbuyer.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Try
            Do While reader.Read()
                With ListView1.Items.Add(reader(0).ToString)
                    ' Columns 1 to 4 follow the order of the select, after osno has become the row
                    ' text.
                    For c As Integer = 1 To 4
                        .SubItems.Add(reader(c).ToString)
                    Next
                End With
            Loop
        Catch myerror As Exception
        End Try
        reader.Close()
    End Function

    Private Sub cmbbuyer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbuyer.SelectedIndexChanged
        load_data()
    End Sub

    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        FadeClose(Me)
    End Sub
End Class
