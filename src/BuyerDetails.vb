''' <summary>
''' Lists the order sheet rows for the buyer code in Buyer_Cod, read from MySQL on load and only
''' when Buyer_Boolean is set. Selecting a row stores its index in ind. Double-clicking then copies
''' that row's order number and piece count into shared values and opens BuyerHistory modally.
''' Closing clears Buyer_Boolean before the form fades out.
''' </summary>
Public Class BuyerDetails
    Dim index As ListView.SelectedIndexCollection
    Dim ind As Integer

    Private Sub BuyerDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Buyer_Boolean = True Then
            load_data()
        End If
    End Sub
    Function load_data() As Boolean
        Dim sql As String = "select * from ordersheet where buyercode=@buyercode"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@buyercode", Buyer_Cod)
        ' The reader opens outside the Try, so a failing query is not caught by the MsgBox handler
        ' below.
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        Dim i As Integer = 0
        Try
            Do While reader.Read()
                ListView1.Items.Add(reader.GetString(1))
                ' Row colours alternate: row 0 is pink, row 1 blue, row 2 pink.
                If i Mod 2 = 0 Then
                    ListView1.Items(i).BackColor = System.Drawing.Color.LightPink
                Else
                    ListView1.Items(i).BackColor = System.Drawing.Color.LightBlue
                End If
                ' Subitem 1 holds column 0 and subitem 4 holds column 3, which is what the
                ' double-click handler reads.
                ListView1.Items(i).SubItems.Add(reader.GetString(0))
                ListView1.Items(i).SubItems.Add(reader.GetString(6))
                ListView1.Items(i).SubItems.Add(reader.GetString(9))
                ListView1.Items(i).SubItems.Add(reader.GetString(3))
                ListView1.Items(i).SubItems.Add(reader.GetString(4))
                ListView1.Items(i).SubItems.Add(reader.GetString(7) & "-" & reader.GetString(8))
                i = i + 1
            Loop
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            reader.Close()
        End Try
    End Function

    Private Sub btnPclose_Click(sender As Object, e As EventArgs) Handles btnPclose.Click
        Buyer_Boolean = False
        FadeClose(Me)
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick

        ' ind stays 0 until a row is selected, so double-clicking before any selection uses the
        ' first row.
        Buyer_OSNO = ListView1.Items.Item(ind).SubItems(1).Text
        Tot_pcs = ListView1.Items.Item(ind).SubItems(4).Text
        BuyerOSNOBool = True
        Dim f = New BuyerHistory()
        f.ShowDialog()
        f.Focus()
        f.Dispose()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        ' With several rows selected, the last index wins, and an empty selection leaves ind
        ' unchanged.
        For Each itm In index
            ind = itm
        Next
    End Sub
End Class
