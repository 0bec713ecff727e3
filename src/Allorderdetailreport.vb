Imports MySql.Data.MySqlClient
''' <summary>
''' Detail of one order sheet: its header from the globals that allorderreport sets, its lines from sheetdetails.
''' </summary>
Public Class Allorderdetailreport

    ''' <summary>
    ''' Builds the header from shared values (bCode and the all… fields), which must already hold
    ''' the chosen sheet before the form loads. Then it lists that sheet's lines.
    ''' </summary>
    Private Sub Allorderdetailreport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Buyer: " & bCode & "   OS No.: " & allOsno & "   Date: " & allDate & "   Total: " & allTqnt & "   Issued: " & allIsuqnt & vbCrLf & "Length: " & allLen & "   Bale No.: " & allBale & "   Delivery Date: " & allDd
        For Each c As String In New String() {"Quality", "Design", "Color", "Size", "Quantity", "Issued", "Recieved", "Bale No."}
            ListView1.Columns.Add(c, 90)
        Next
        ' The bale range is joined in SQL as "start-end", for example 5 and 9 give "5-9". The
        ' eight selected columns line up with the eight headers: column 0 becomes the item text
        ' and columns 1 to 7 its sub-items. Rows come in tno order.
        Dim cmd As New MySqlCommand("select quality, design, color, siz, quantity, isueqnty, recqnty, concat(startbale,'-',endbale) from sheetdetails where osno=@osno order by tno", con)
        cmd.Parameters.AddWithValue("@osno", allOsno)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                Dim it As ListViewItem = ListView1.Items.Add(rd.GetValue(0).ToString)
                For k As Integer = 1 To 7
                    it.SubItems.Add(rd.GetValue(k).ToString)
                Next
            End While
        Finally
            ' Closing in Finally frees the connection even when a read fails, since the connection
            ' takes only one open reader at a time.
            rd.Close()
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
