' Fills the slips report from three tables: weaving receipts in wasrec tagged CUT, receipts in
' finrec tagged LOOP, and 'Weaving Carpet' payments, each turned into map_class rows in one list.
' The filter combo boxes pick which WHERE clause each query uses, and the Datfrom/Datto range
' screens receipt rows unless a bill number or cno narrows the search. For each receipt row,
' knotrec and bindrec lookups on a second connection, con1, decide whether CheckBox3 or CheckBox4
' replace the stored rate with one derived from the size. Payment rows and a closing total row
' follow, then the list becomes the BindingSource data and one of two report viewers is refreshed.
Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects con to be open already, since readers run on con without opening it, while con1 and
    ''' con3 must be closed on entry because this method opens them itself.
    ''' </summary>
    Function load_data2()
        Dim selcom4 As New MySql.Data.MySqlClient.MySqlCommand
        Dim rdr4 As MySql.Data.MySqlClient.MySqlDataReader
        Dim sql As String

        Dim selcom6 As New MySql.Data.MySqlClient.MySqlCommand
        Dim rdr6, rdr7 As MySql.Data.MySqlClient.MySqlDataReader
        Dim clsmap1 As New List(Of map_class)

        Dim selcom1 As MySql.Data.MySqlClient.MySqlCommand
        Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim str1, str2 As String
        Dim empty, flg2 As String
        Dim flg1 As String = False
        Dim d1, d2, d3 As String
        Dim d5, d6 As Decimal

        ' Branches are tried top-down and the first true one wins; e.g. name and design filled
        ' with osno empty reaches the id-and-design query whatever cno and bill hold. A
        ' combination that matches no branch, such as bill and cno both filled with name empty,
        ' leaves sql Nothing.
        If cmbbilno.Text = "" And cmbnam.Text = "" And cmbosno.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec order by gpno,cno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text <> "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where cno=@cno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where gpno=@gpno and id=@id"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where id=@id order by gpno,cno"
        ElseIf cmbosno.Text <> "" And cmbnam.Text <> "" And cmbdgn.Text <> "" Then
            sql = "select * from wasrec where osno=@osno and id=@id and design =@design order by gpno,cno"
        ElseIf cmbosno.Text = "" And cmbnam.Text <> "" And cmbdgn.Text <> "" Then
            sql = "select * from wasrec where id=@id and design =@design order by gpno,cno"
        ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbdgn.Text <> "" Then
            sql = "select * from wasrec where design =@design order by gpno,cno"
        ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where gpno=@gpno order by cno"
        ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where osno=@osno order by gpno,cno"
        ElseIf cmbosno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from wasrec where osno=@osno and id=@id order by gpno,cno"
        End If
        ' No filter combination matched, so nothing is loaded and BindingSource and the viewers
        ' are left as they were.
        If sql Is Nothing Then Exit Function

        selcom4 = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        selcom4.Parameters.AddWithValue("@gpno", cmbbilno.Text)
        selcom4.Parameters.AddWithValue("@id", cmbnam.Text)
        selcom4.Parameters.AddWithValue("@osno", cmbosno.Text)
        selcom4.Parameters.AddWithValue("@cno", cmbcno.Text)
        selcom4.Parameters.AddWithValue("@design", cmbdgn.Text)
        ' rdr4 stays open on con for the whole loop, which is why the per-row knotrec and bindrec
        ' lookups go through the separate con1.
        rdr4 = selcom4.ExecuteReader
        Try
        Do While rdr4.Read
            ' The date window applies only when neither bill number nor cno is given; column 0 is
            ' the date compared, and a row is kept only if both CheckGreaterMonth calls, Datfrom
            ' to row date and row date to Datto, return True.
            If cmbbilno.Text = "" And cmbcno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, rdr4.GetValue(0)) = True And CheckGreaterMonth(rdr4.GetValue(0), Datto.Text) = True Then
                Else
                    Continue Do
                End If
            End If

            Dim mapnew50 As New map_class
            ' The radio buttons only change the title text here; RadioButton2 also selects
            ' ReportViewer2 at the end.
            If RadioButton1.Checked = True Then
                mapnew50.ReportName = "Weaving CUT Receipt Slip"
            ElseIf RadioButton2.Checked = True Then
                mapnew50.ReportName = "Weaving LOOP Receipt Slip"
            Else
                mapnew50.ReportName = "Weaving Receipt Slip All"
            End If

            mapnew50.CompanyName = CompanyNam
            mapnew50.CompanyAddress = CompanyAddress1
            ' The party name column is filled only when the slip is narrowed by name, cno or bill;
            ' an unfiltered report leaves it blank.
            If cmbnam.Text <> "" Or cmbcno.Text <> "" Or cmbbilno.Text <> "" Then
                mapnew50.Name = rdr4.GetString(2)
            Else
                mapnew50.Name = ""
            End If
            mapnew50.Address = rdr4.GetString(13)
            mapnew50.Osno = rdr4.GetString(3)
            ' Gpno is set only under a name filter, and Pcs below then takes column 1, the same
            ' column as Gpno, rather than column 2.
            If cmbnam.Text <> "" Then
                mapnew50.Gpno = rdr4.GetString(1)
            Else
            End If
            mapnew50.Quality = rdr4.GetString(5)
            mapnew50.design = rdr4.GetString(6)
            mapnew50.Color = rdr4.GetString(0)
            mapnew50.Siz = rdr4.GetString(8)
            If cmbnam.Text <> "" Then
                mapnew50.Pcs = rdr4.GetString(1) & " CUT"
            Else
                mapnew50.Pcs = rdr4.GetString(2) & " CUT"
            End If
            mapnew50.len = rdr4.GetString(14)
            mapnew50.Rate = rdr4.GetString(10)
            ' calculateArea leaves its result in the shared field cAREA, so it must run right
            ' before cAREA is read; that value is then multiplied by column 9, converted
            ' implicitly from its string.
            calculateArea(rdr4.GetString(8), rdr4.GetString(14))
            mapnew50.Area = cAREA * rdr4.GetString(9)

            ' flg1 records whether knotrec holds at least one row for this piece's cno from column
            ' 16; one row is enough, so the loop exits on the first.
            flg1 = False
            Dim str As String
            ' con1 is opened and closed around each lookup so every row gets a fresh reader while
            ' rdr4 is still reading on con.
            con1.Open()
            str = "Select cno from knotrec where cno =@cno"
            selcom1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
            selcom1.Parameters.AddWithValue("@cno", rdr4.GetString(16))
            rdr1 = selcom1.ExecuteReader
            Try
                Do While rdr1.Read
                    flg1 = True
                    Exit Do
                Loop
                rdr1.Close()
                con1.Close()
                ' Splits the size at the x into its two sides, d2 and d3, and keeps the whole part
                ' of each. For "5.6x8.2", d5 = 5 and d6 = 8. Binding (CheckBox4) needs d6 too.
                If CheckBox3.Checked = True Or CheckBox4.Checked = True Then
                    ' Any conversion failure while parsing is swallowed; d5 and d6 keep whatever
                    ' they held when it failed, 0 if it failed before they were assigned, which
                    ' yields a rate of 0.
                    Try
                        Dim g As Integer
                        d1 = rdr4.GetString(8)
                        d6 = 0 : d5 = 0 : d2 = "" : d3 = ""
                        ' Mid is 1-based. If the size has more than one x, the last one decides
                        ' the split; with no x at all, d2 and d3 stay empty.
                        For g = 1 To d1.Length
                            If (Mid(d1, g, 1) = "x" Or Mid(d1, g, 1) = "X") Then
                                d2 = Mid(d1, 1, g - 1)
                                d3 = Mid(d1, g + 1, d1.Length)
                            End If
                        Next

                        Dim j2 As Integer : j2 = 0
                        For j = 1 To d2.Length
                            If Mid(d2, j, 1) = "." Then
                                d5 = Mid(d2, 1, j - 1)
                                j2 = Mid(d2, j + 1, d2.Length)
                            End If
                        Next

                        ' With no dot, d5 is still 0 and takes the whole side, e.g. "6x9" gives d5
                        ' = 6. A side like "0.5" also lands here because its whole part is 0, so
                        ' d5 becomes 0.5.
                        If d5 = 0 Then d5 = d2

                        ' Same rule for the second side: "8.2" gives d6 = 8, while "9" gives d6 =
                        ' 9 through the fallback below.
                        For j = 1 To d3.Length
                            If Mid(d3, j, 1) = "." Then
                                d6 = Mid(d3, 1, j - 1)
                                j2 = Mid(d3, j + 1, d3.Length)
                            End If
                        Next
                        If d6 = 0 Then d6 = d3

                    Catch ex As Exception
                    End Try

                    ' Knotted pieces get a rate of twice the first whole dimension, e.g. size
                    ' 5.6x8.2 gives 10; pieces with no knotrec row get 0. Either way the stored
                    ' rate from column 10 is replaced.
                    If flg1 = True Then
                        str1 = 0
                        str1 = d5 * 2
                        mapnew50.Rate = str1
                    Else
                        mapnew50.Rate = 0
                    End If
                End If
            Catch ex As Exception
                con1.Close()
            End Try
            ' flg1 is reset so that it now means a bindrec row exists; when both boxes are
            ' checked, this binding rate overwrites the knotting rate set above.
            If CheckBox4.Checked = True Then
                str1 = 0
                flg1 = False
                con1.Open()
                str = "Select cno from bindrec where cno =@cno"
                selcom1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                selcom1.Parameters.AddWithValue("@cno", rdr4.GetString(16))
                rdr1 = selcom1.ExecuteReader
                Try
                    Do While rdr1.Read
                        flg1 = True
                        Exit Do
                    Loop
                    rdr1.Close()
                    con1.Close()
                Catch ex As Exception
                    rdr1.Close()
                    con1.Close()
                End Try
                ' Bound pieces get a rate of twice the second whole dimension, as knotted pieces
                ' do with the first; pieces without a bindrec row get 0.
                If flg1 = True Then
                    str1 = d6 * 2
                    mapnew50.Rate = str1
                Else
                    mapnew50.Rate = 0
                End If
            End If
            ' A length unit of "Pcs" means the rate is per piece, so the amount equals the rate;
            ' otherwise the amount is area times rate, e.g. area 12 and rate 10 give 120.
            If mapnew50.len = "Pcs" Then
                mapnew50.Remark = mapnew50.Rate
            Else
                mapnew50.Remark = mapnew50.Area * mapnew50.Rate
            End If
            mapnew50.Type = rdr4.GetString(16)
            ' Address was first set from column 13 and is overwritten here with column 12, so
            ' column 12 is what the report shows.
            mapnew50.Address = rdr4.GetString(12)
            ' With a bill number the slip shows the row's own date; otherwise it shows the chosen
            ' range as text.
            If cmbbilno.Text = "" Then
                mapnew50.Dat = Datfrom.Text & " To " & Datto.Text
            Else
                mapnew50.Dat = rdr4.GetString(0)
            End If
            clsmap1.Add(mapnew50)
        Loop
        Finally
        rdr4.Close()
        con1.Close()
        End Try

        ' The finrec branches run in a different order: the design filters come before the bill
        ' and name ones, so name plus design matches the design-and-id query and osno is not used,
        ' unlike the wasrec list.
        If cmbbilno.Text = "" And cmbnam.Text = "" And cmbosno.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec order by gpno,cno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text <> "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where cno=@cno"
        ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbdgn.Text <> "" Then
            sql = "select * from finrec where design=@design"
        ElseIf cmbnam.Text <> "" And cmbdgn.Text <> "" Then
            sql = "select * from finrec where design=@design and id=@id"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where gpno=@gpno and id=@id"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where id=@id order by gpno,cno"
        ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where gpno=@gpno order by cno"
        ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where osno=@osno order by gpno,cno"
        ElseIf cmbosno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
            sql = "select * from finrec where osno=@osno and id=@id order by gpno,cno"
        End If

        selcom4 = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        selcom4.Parameters.AddWithValue("@gpno", cmbbilno.Text)
        selcom4.Parameters.AddWithValue("@id", cmbnam.Text)
        selcom4.Parameters.AddWithValue("@osno", cmbosno.Text)
        selcom4.Parameters.AddWithValue("@cno", cmbcno.Text)
        selcom4.Parameters.AddWithValue("@design", cmbdgn.Text)
        rdr4 = selcom4.ExecuteReader
        Try
        Do While rdr4.Read
            If cmbbilno.Text = "" And cmbcno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, rdr4.GetValue(0)) = True And CheckGreaterMonth(rdr4.GetValue(0), Datto.Text) = True Then
                Else
                    Continue Do
                End If
            End If

            ' LOOP rows carry no ReportName, company or Name values; only the CUT rows above set
            ' those.
            Dim mapnew51 As New map_class
            mapnew51.Osno = rdr4.GetString(3)
            If cmbnam.Text <> "" Then
                mapnew51.Gpno = rdr4.GetString(1)
            Else
            End If
            mapnew51.Quality = rdr4.GetString(5)
            mapnew51.design = rdr4.GetString(6)
            mapnew51.Color = rdr4.GetString(0)
            mapnew51.Siz = rdr4.GetString(8)
            If cmbnam.Text <> "" Then
                mapnew51.Pcs = rdr4.GetString(1) & " LOOP"
            Else
                mapnew51.Pcs = rdr4.GetString(2) & " LOOP"
            End If
            mapnew51.len = rdr4.GetString(14)
            mapnew51.Rate = rdr4.GetString(10)
            calculateArea(rdr4.GetString(8), rdr4.GetString(14))
            mapnew51.Area = cAREA * rdr4.GetString(9)

            ' The knotrec and bindrec rate rules match the CUT rows above, reusing the shared d5,
            ' d6, str1 and flg1 variables.
            flg1 = False
            Dim str As String
            con1.Open()
            str = "Select cno from knotrec where cno =@cno"
            selcom1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
            selcom1.Parameters.AddWithValue("@cno", rdr4.GetString(16))
            rdr1 = selcom1.ExecuteReader
            Try
                Do While rdr1.Read
                    flg1 = True
                    Exit Do
                Loop
                rdr1.Close()
                con1.Close()
                If CheckBox3.Checked = True Or CheckBox4.Checked = True Then
                    Try
                        Dim g As Integer
                        d1 = rdr4.GetString(8)
                        d6 = 0 : d5 = 0 : d2 = "" : d3 = ""
                        For g = 1 To d1.Length
                            If (Mid(d1, g, 1) = "x" Or Mid(d1, g, 1) = "X") Then
                                d2 = Mid(d1, 1, g - 1)
                                d3 = Mid(d1, g + 1, d1.Length)
                            End If
                        Next

                        Dim j2 As Integer : j2 = 0
                        For j = 1 To d2.Length
                            If Mid(d2, j, 1) = "." Then
                                d5 = Mid(d2, 1, j - 1)
                                j2 = Mid(d2, j + 1, d2.Length)
                            End If
                        Next

                        If d5 = 0 Then d5 = d2

                        For j = 1 To d3.Length
                            If Mid(d3, j, 1) = "." Then
                                d6 = Mid(d3, 1, j - 1)
                                j2 = Mid(d3, j + 1, d3.Length)
                            End If
                        Next
                        If d6 = 0 Then d6 = d3

                    Catch ex As Exception
                    End Try
                    If flg1 = True Then
                        str1 = 0
                        str1 = d5 * 2
                        mapnew51.Rate = str1
                    Else
                        mapnew51.Rate = 0
                    End If
                End If
            Catch ex As Exception
                con1.Close()
            End Try


            If CheckBox4.Checked = True Then
                str1 = 0
                flg1 = False
                con1.Open()
                str = "Select cno from bindrec where cno =@cno"
                selcom1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                selcom1.Parameters.AddWithValue("@cno", rdr4.GetString(16))
                rdr1 = selcom1.ExecuteReader
                Try
                    Do While rdr1.Read
                        flg1 = True
                        Exit Do
                    Loop
                    rdr1.Close()
                    con1.Close()
                Catch ex As Exception
                    rdr1.Close()
                    con1.Close()
                End Try
                ' Bound pieces get a rate of twice the second whole dimension, as knotted pieces
                ' do with the first; pieces without a bindrec row get 0.
                If flg1 = True Then
                    str1 = d6 * 2
                    mapnew51.Rate = str1
                Else
                    mapnew51.Rate = 0
                End If
            End If
            If mapnew51.len = "Pcs" Then
                mapnew51.Remark = mapnew51.Rate
            Else
                mapnew51.Remark = mapnew51.Area * mapnew51.Rate
            End If
            mapnew51.Type = rdr4.GetString(16)
            mapnew51.Address = rdr4.GetString(12)
            If cmbbilno.Text = "" Then
                mapnew51.Dat = Datfrom.Text & " To " & Datto.Text
            Else
                mapnew51.Dat = rdr4.GetString(0)
            End If
            clsmap1.Add(mapnew51)
        Loop
        Finally
        rdr4.Close()
        con1.Close()
        End Try


        ' Payments are read from con3 into four parallel lists and turned into rows only after the
        ' reader closes; index a in each list refers to the same payment.
        Dim mapnew1t, mapnew1tot As New map_class
        Dim selcom7 As New MySql.Data.MySqlClient.MySqlCommand
        Dim rtamt, t1payamt As Decimal
        Dim list1, list2, list3, list4 As New List(Of String)
        Dim tiot As Decimal

        rtamt = 0 : tiot = 0 : t1payamt = 0
        Dim abc3 As String
        con3.Open()
        ' Without a name filter, payments of every party are listed; bill, osno, cno and design do
        ' not narrow payments.
        If cmbnam.Text = "" Then
            abc3 = "select amount,dat,ddno,id from payments where processof='Weaving Carpet'"
        Else
            abc3 = "select amount,dat,ddno,id from payments where processof='Weaving Carpet'and id= @id"
        End If
        selcom7 = New MySql.Data.MySqlClient.MySqlCommand(abc3, con3)
        selcom7.Parameters.AddWithValue("@id", cmbnam.Text)
        rdr7 = selcom7.ExecuteReader
        list1.Clear()
        list2.Clear()
        list3.Clear()
        Try
            Do While rdr7.Read
                ' Payments are always date-screened on column 1, even when a bill number or cno is
                ' given.
                If CheckGreaterMonth(Datfrom.Text, rdr7.GetValue(1)) = True And CheckGreaterMonth(rdr7.GetValue(1), Datto.Text) = True Then
                    list1.Add(rdr7.GetValue(0))
                    list2.Add(rdr7.GetValue(1))
                    list3.Add(rdr7.GetValue(2))
                    list4.Add(rdr7.GetString(3))
                End If
            Loop
            rdr7.Close()
            con3.Close()
        Catch ex As Exception
            Throw
        Finally
            rdr7.Close()
            con3.Close()
        End Try
        ' Each payment becomes a row that reuses report columns: date in Type, party id in Pcs,
        ' ddno in Siz, and the amount as "Rs " text in design.
        For a = 0 To list2.Count - 1

            mapnew1t = New map_class
            mapnew1t.Type = list2(a)
            mapnew1t.Pcs = list4(a)
            mapnew1t.Siz = list3(a)
            mapnew1t.Quality = "Payment"
            mapnew1t.design = "Rs " & list1(a)
            ' list1 holds the raw amount values, so this addition converts each one to Decimal.
            tiot = tiot + list1(a)
            clsmap1.Add(mapnew1t)
        Next
        ' Format rounds to two places as text and the assignment converts it back to Decimal, e.g.
        ' 1234.567 becomes 1234.57.
        tiot = Format(tiot, "0.00")

        ' The total row is added even when no payment falls in the range, totalling 0; DelDate
        ' carries the numeric total alongside the text in design.
        mapnew1tot.Type = "Total"
        mapnew1tot.Quality = "Payment"
        mapnew1tot.design = "Rs " & tiot
        mapnew1tot.DelDate = tiot
        clsmap1.Add(mapnew1tot)
        ' The report receives the whole list at once: CUT rows, then LOOP rows, then payments and
        ' the total, in that order.
        BindingSource.DataSource = clsmap1

        ' RadioButton2 uses ReportViewer2; RadioButton1 and the "All" choice both use
        ' ReportViewer1.
        If RadioButton2.Checked = True Then
            Me.ReportViewer2.RefreshReport()
        Else
            Me.ReportViewer1.RefreshReport()
        End If

    End Function
End Class
