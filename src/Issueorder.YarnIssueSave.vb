' Builds and saves a material issue from the form: material, submaterial, quantity, remarks and
' rate are queued as rows in ListView1save, and issue_save writes the queue in one transaction.
' Adding a row also registers an unseen material/submaterial pair in materials with zero stock, so
' the later stock lookup and update find a row. issue_save inserts each row into issuedmaterial
' with the shared header fields and subtracts its quantity from the matching materials stock. The
' field i is the next list row index and returns to 0 after a successful save.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    Public Function invoiceno()
        Dim STR As String
        ' When chk_matret is ticked the number comes from gpno in creditmaterial, otherwise from
        ' challan in issuedmaterial.
        If chk_matret.Checked Then
            STR = "select distinct (gpno) from creditmaterial"
        Else
            STR = "select distinct (challan) from issuedmaterial"
        End If

        Dim cmd As MySqlCommand = New MySqlCommand(STR, con)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader 'declaring a reader
        Try
            ' The loop body is empty; it only advances the reader through the query's rows before
            ' the value is taken.
            While rdr.Read = True  'looping through the values of the reader
            End While
            Dim V As Integer
            V = rdr.GetValue(0)
            ' The next number is the read value plus one, e.g. 41 gives 42.
            txtinvoice.Text = V + 1
            rdr.Close()
        Catch ex As Exception
            ' Any failure, including an empty table, closes the reader and falls back to 1.
            rdr.Close()
            txtinvoice.Text = 1
        End Try
    End Function
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' A True result from check or found_duplicate stops the row from being added, and nothing
        ' else happens here.
        If check() = True Then
        ElseIf found_duplicate() = True Then
        Else
            ' Errors from add_List are reported, and focus still returns to the material box.
            Try
                add_List()

            Catch ex As Exception
                MsgBox("Error while adding data: " & ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
            cmbmaterial.Focus()

        End If
    End Sub
    Public Function add_List2() As Boolean
    End Function
    Public Function add_List() As Boolean
        ' Fields are checked in order material, submaterial, quantity; only the first blank one is
        ' reported and focused, and no row is added.
        If cmbmaterial.Text = Nothing Then
            MsgBox("Please fill Material fields", MsgBoxStyle.Information, "Blank fields")
            cmbmaterial.Focus()
        ElseIf cmbsubmaterial.Text = "" Then
            MsgBox("Please fill Submaterial field", MsgBoxStyle.Information, "Blank fields")
            cmbsubmaterial.Focus()
        ElseIf txtqnty.Text = Nothing Then
            MsgBox("Please fill txtqnty field", MsgBoxStyle.Information, "Blank fields")
            txtqnty.Focus()
        Else
            Try

                ' The row is addressed by index i, so i must equal the current item count;
                ' subitems 1 to 4 hold submaterial, quantity, remarks and rate, the order
                ' issue_save reads back.
                ListView1save.Items.Add(cmbmaterial.Text)
                ListView1save.Items.Item(i).SubItems.Add(cmbsubmaterial.Text)
                ListView1save.Items.Item(i).SubItems.Add(txtqnty.Text)
                ListView1save.Items.Item(i).SubItems.Add(txtremarks.Text)
                ListView1save.Items.Item(i).SubItems.Add(txtrate.Text)

                ' i advances only when every subitem was added; exceptions here are swallowed.
                i = i + 1
            Catch ex As Exception

            End Try
            If cmbmaterial.Text <> "" And cmbsubmaterial.Text <> "" Then
                ' ch is a found flag (0 or 1); c and r hold the pair being looked for.
                Dim ch, c, r, s, n As String
                ch = 0
                c = 0
                r = 0
                c = cmbmaterial.Text
                r = cmbsubmaterial.Text
                n = "select * from materials "
                Dim cmdp As MySqlCommand = New MySqlCommand(n, con)
                Dim rp As MySqlDataReader = cmdp.ExecuteReader 'declaring a reader

                Try
                ' Scans all materials rows, comparing the first two columns with the pair, and
                ' stops at the first match.
                While rp.Read

                    s = rp.GetString(0)
                    n = rp.GetString(1)
                    If s = c And n = r Then
                        ch = 1
                        Exit While
                    End If

                End While

                Finally
                    ' The reader must be closed before the insert below can run on the shared
                    ' connection.
                    rp.Close()
                End Try
                If ch = 0 Then

                    Try
                        ' A new pair starts at stock 0 with unit 'Kg. ', so issuing 5 of it later
                        ' leaves -5; insert errors are ignored.
                        Dim ckk As MySqlCommand = New MySqlCommand("insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,@quantity,'Kg. ')", con)
                        ckk.Parameters.AddWithValue("@material", cmbmaterial.Text)
                        ckk.Parameters.AddWithValue("@submaterial", cmbsubmaterial.Text)
                        ckk.Parameters.AddWithValue("@quantity", 0)
                        ckk.ExecuteNonQuery()

                    Catch ex As Exception

                    End Try

                End If
            End If

        End If
    End Function
    Public Function issue_save() As Boolean
        If check() = True Then
        Else
            If ListView1save.Items.Count = 0 Then
                MsgBox("There are no data for Save Material in List", MsgBoxStyle.Information, "No data")

            Else
                ' Declared outside the Try so the Catch can close the reader and roll back.
                Dim tr As MySqlTransaction = Nothing
                Dim rdrr As MySqlDataReader = Nothing
                Try
                    tr = con.BeginTransaction()
                    ' Each queued row is written with the same id, ordersheet, slip, invoice and
                    ' date; the trailing 0 fills the last issuedmaterial column.
                    For iloop As Integer = 0 To ListView1save.Items.Count - 1

                        Dim cmd112 As MySqlCommand = New MySqlCommand("insert into issuedmaterial values(@id,@ordersheet,@slipno,@invoice,@date,@material,@submaterial,@quantity,@remarks,@rate,0)", con)
                        cmd112.Parameters.AddWithValue("@id", txtid2.Text)
                        cmd112.Parameters.AddWithValue("@ordersheet", txtordersheet2.Text)
                        cmd112.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                        cmd112.Parameters.AddWithValue("@invoice", txtinvoice.Text)
                        cmd112.Parameters.AddWithValue("@date", txtdate.Text)
                        cmd112.Parameters.AddWithValue("@material", ListView1save.Items(iloop).Text)
                        cmd112.Parameters.AddWithValue("@submaterial", ListView1save.Items(iloop).SubItems(1).Text)
                        cmd112.Parameters.AddWithValue("@quantity", ListView1save.Items(iloop).SubItems(2).Text)
                        cmd112.Parameters.AddWithValue("@remarks", ListView1save.Items(iloop).SubItems(3).Text)
                        cmd112.Parameters.AddWithValue("@rate", ListView1save.Items(iloop).SubItems(4).Text)

                        cmd112.Transaction = tr
                        cmd112.ExecuteNonQuery()

                        ' Stock is read inside the same transaction; if several rows match, the
                        ' last quantity read is used.
                        Dim cmd100 As MySqlCommand = New MySqlCommand("select quantity from materials where material=@material and submaterial=@submaterial", con)
                        cmd100.Parameters.AddWithValue("@material", ListView1save.Items(iloop).Text)
                        cmd100.Parameters.AddWithValue("@submaterial", ListView1save.Items(iloop).SubItems(1).Text)
                        cmd100.Transaction = tr
                        rdrr = cmd100.ExecuteReader
                        'declaring a reader
                        Dim G As Decimal
                        While rdrr.Read = True  'looping through the values of the reader
                            G = rdrr.GetString(0)
                        End While
                        rdrr.Close()

                        Dim subg As Decimal
                        ' New stock is current minus issued, e.g. 50 in stock and 12 issued gives
                        ' 38; a non-numeric quantity raises an error that rolls back the whole
                        ' save.
                        subg = Convert.ToDouble(G * 1) - ListView1save.Items(iloop).SubItems(2).Text * 1

                        Dim cmda As MySqlCommand = New MySqlCommand("update materials set quantity=@quantity where material=@material and submaterial=@submaterial", con)
                        cmda.Parameters.AddWithValue("@quantity", subg)
                        cmda.Parameters.AddWithValue("@material", ListView1save.Items(iloop).Text)
                        cmda.Parameters.AddWithValue("@submaterial", ListView1save.Items(iloop).SubItems(1).Text)
                        cmda.Transaction = tr
                        cmda.ExecuteNonQuery()

                    Next
                    ' Committing only after every row is inserted and updated means a failure on
                    ' any row leaves both tables unchanged.
                    tr.Commit()
                    MsgBox("Record saved", MsgBoxStyle.Information, "Saved")
                    ' Clearing the list and resetting i keeps add_List's row index in step for the
                    ' next issue.
                    ListView1save.Items.Clear()
                    i = 0

                Catch ex As Exception
                    ' Rollback fails while the stock reader is still open on con.
                    If rdrr IsNot Nothing Then rdrr.Close()
                    If tr IsNot Nothing Then tr.Rollback()
                    MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
                End Try

            End If
        End If
    End Function
End Class
