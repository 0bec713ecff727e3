Public Class BuyerHistory
    ''' <summary>
    ''' Buyer code read from column 2 of the order sheet row, kept so the buyer lookup that follows
    ''' can use it as its key.
    ''' </summary>
    Dim cod As String

    ''' <summary>
    ''' The form fills itself only when the shared flag is set before it loads; otherwise the labels
    ''' and list keep their designer values.
    ''' </summary>
    Private Sub BuyerHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If TORVAVIK.components.BuyerOSNOBool Then
            sahow_Data()
        End If

    End Sub

    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        ' Clearing the flag here means a later Load stays empty unless the caller sets it again.
        TORVAVIK.components.BuyerOSNOBool = False
        TORVAVIK.components.FadeClose(Me)
        lblcode.Text = "Buyer Code : "
        lblbname.Text = "Buyer Name : "
    End Sub
    ''' <summary>
    ''' Runs three queries in turn: sheet header, then buyer, then detail rows. It returns False
    ''' early when the header read fails, which skips the other two.
    ''' </summary>
    Function sahow_Data() As Boolean
        ' Clearing first keeps repeated loads from appending rows, and makes the row index counter
        ' below line up with the list.
        list.Items.Clear()
        '***********************************************************************************
        Dim que As String = "select * from ordersheet where osno=@osno"
        ' All three readers share TORVAVIK.components.con, and a MySQL connection allows one open
        ' reader at a time, so each reader must be closed before the next ExecuteReader.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(que, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@osno", TORVAVIK.components.Buyer_OSNO)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader
        Try

            ' If no sheet row matches, GetString throws and the Catch reports it and stops the
            ' load before the buyer lookup.
            dr.Read()
            lbldate.Text = "Date : " & dr.GetString(1)
            lblosno.Text = "Order Sheet No. : " & TORVAVIK.components.Buyer_OSNO
            lblpono.Text = "PONO. : " & dr.GetString(6)
            lbldd.Text = "Delevery Date. : " & dr.GetString(9)
            ' The piece total comes from the shared components value, not from this query.
            lbltotpcs.Text = "Total no.of Pcs. : " & TORVAVIK.components.Tot_pcs
            cod = dr.GetString(2)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            dr.Close()
        End Try

        '***************************************************************************************
        Dim que1 As String = "select bcode,bname from buyer where bcode=@bcode"
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(que1, TORVAVIK.components.con)
        cmd1.Parameters.AddWithValue("@bcode", cod)
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        dr1 = cmd1.ExecuteReader
        ' A failed buyer lookup is silent: the labels fall back to their bare prefixes and the
        ' detail rows still load.
        Try

            dr1.Read()

            lblcode.Text = "Buyer Code : " & dr1.GetString(0)
            lblbname.Text = "Buyer Name : " & dr1.GetString(1)
        Catch ex As Exception
            lblcode.Text = "Buyer Code : "
            lblbname.Text = "Buyer Name : "
        Finally
            dr1.Close()
        End Try

        '************************************************************************************
        Dim que0 As String = "select * from sheetdetails where osno=@osno"
        Dim cmd0 As New MySql.Data.MySqlClient.MySqlCommand(que0, TORVAVIK.components.con)
        cmd0.Parameters.AddWithValue("@osno", TORVAVIK.components.Buyer_OSNO)
        Dim dr0 As MySql.Data.MySqlClient.MySqlDataReader
        dr0 = cmd0.ExecuteReader
        ' Index of the row being built. After the Clear, each Add appends at position c, so
        ' Items(c) is that new row. For example, the third row has c = 2 and is shaded LightBlue,
        ' while odd indexes get LightCyan.
        Dim c As Integer = 0
        Try
            While dr0.Read
                list.Items.Add(dr0.GetString(14))
                If c Mod 2 = 0 Then
                    list.Items(c).BackColor = Color.LightBlue
                Else
                    list.Items(c).BackColor = Color.LightCyan
                End If
                ' Sub-items must follow the list's column order, which is why the fields are taken
                ' out of column order. Columns 9 and 10 are joined with a dash, so "A" and "B"
                ' show as "A-B".
                list.Items(c).SubItems.Add(dr0.GetString(2))
                list.Items(c).SubItems.Add(dr0.GetString(4))
                list.Items(c).SubItems.Add(dr0.GetString(1))
                list.Items(c).SubItems.Add(dr0.GetString(3))
                list.Items(c).SubItems.Add(dr0.GetString(5))
                list.Items(c).SubItems.Add(dr0.GetString(6))
                list.Items(c).SubItems.Add(dr0.GetString(9) & "-" & dr0.GetString(10))
                list.Items(c).SubItems.Add(dr0.GetString(12))
                c += 1
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dr0.Close()
        End Try
    End Function

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

End Class
