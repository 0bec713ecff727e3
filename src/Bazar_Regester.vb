Imports MySql.Data.MySqlClient
''' <summary>
''' Bazar register: the carpets received from the looms (recieved), with the issue date of their slip (issueorder).
''' </summary>
Public Class Bazar_Regester

    Private Sub Bazar_Regester_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each c As String In New String() {"Rec. Date", "Challan No.", "Id", "Slip No.", "Iss. Date", "OS No.", "Bale No.", "Size", "Quantity", "Weight", "Penalty"}
            ListView1.Columns.Add(c, 78)
        Next
        ' Fills the id choices with every distinct id in recieved. The reader is closed before any
        ' other command runs on con.
        Dim rd As MySqlDataReader = New MySqlCommand("select distinct(id) from recieved", con).ExecuteReader
        While rd.Read
            ComboBox1.Items.Add(rd.GetValue(0).ToString)
        End While
        rd.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListView1.Items.Clear()
        ' The left join keeps a receipt even when no issueorder row matches its slip, order and
        ' tno; Iss. Date is then blank. The test "or @id=''" makes an empty id list every receipt.
        ' Rows come in challan order.
        Dim cmd As New MySqlCommand("select r.recdate, r.challan, r.id, r.slipno, i.dat, r.osno, r.baleno, r.recievedsiz, r.quantity, r.weight, r.penalty from recieved r left join issueorder i on i.slipno=r.slipno and i.osno=r.osno and i.tno=r.tno where r.id=@id or @id='' order by r.challan", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                Dim it As ListViewItem = ListView1.Items.Add(rd.GetValue(0).ToString)
                ' Indexes 1 to 10 fill the sub-items under the ten headers after "Rec. Date", so
                ' the select list and header list must keep the same order.
                For k As Integer = 1 To 10
                    it.SubItems.Add(rd.GetValue(k).ToString)
                Next
            End While
        Finally
            rd.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FadeClose(Me)
    End Sub
End Class
