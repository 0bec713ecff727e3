' Builds the rows of a weaving report and hands them to one of two report viewers. load_data picks
' a SQL query from the checked radio button, the balance check box and which filter combo boxes
' hold text. It runs that query on con, drops rows outside the date range and copies columns into
' map_class objects. In balance mode each purchase row is looked up in wasrec or finrec on con1
' and kept only when no row there has the same cno. Otherwise payments for the period are read on
' con3 and added as payment rows plus a total row, and the finished list becomes BindingSource's
' data source before the chosen viewer is refreshed.
Imports MySql.Data.MySqlClient
Imports Num2Alpha
Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' con is never opened here, so it must already be open when this is called. con1 and con3 are
    ''' opened and closed inside, so they must be closed on entry.
    ''' </summary>
    Public Function load_data()
        Dim str2 As String
        Dim cmd As New MySqlCommand
        Dim balcmd As MySqlCommand
        Dim PayCmd As New MySqlCommand
        Dim PayRate, Amount, PTotal As Decimal
        Dim po As Boolean = False
        Dim payflg As String
        Dim pflg As Boolean
        pflg = po
        ' RadioButton1 reads wasrec and RadioButton2 reads finrec, except that balance mode always
        ' reads purchase. Which combo boxes are non-empty decides the WHERE clause.
        If RadioButton1.Checked = True Then
            ' With no bill, name, osno or cno filter, the inner tests only look at cmbdgn. A
            ' design narrows the query to that design, and an empty design selects the whole
            ' table.
            If cmbbilno.Text = "" And cmbnam.Text = "" And cmbosno.Text = "" And cmbcno.Text = "" Then
                If chkbal.Checked = True Then
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from purchase where design=@dgn order by baleno"

                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase order by baleno"

                    End If

                Else

                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from wasrec where design=@dgn order by gpno,cno"

                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from wasrec order by gpno,cno"


                    End If
                End If

            ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text <> "" And cmbdgn.Text = "" Then
                str2 = "select * from wasrec where cno=@cno"

            ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                str2 = "select * from wasrec where design=@dgn"

            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                str2 = "select * from wasrec where design=@dgn and id=@nam"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from wasrec where gpno=@bilno and id=@nam"

            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from wasrec where id=@nam order by gpno,cno"


            ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from wasrec where gpno=@bilno order by cno"


            ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" Then
                If chkbal.Checked = True Then
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from purchase where design=@dgn order by baleno"
                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase order by baleno"
                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase where osno=@osno order by baleno"
                    End If

                Else

                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from wasrec where design=@dgn order by gpno,cno"
                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" Then
                        str2 = "select * from wasrec order by gpno,cno"
                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from wasrec where osno=@osno order by baleno"

                    End If
                End If

            ElseIf cmbosno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from wasrec where osno=@osno and id=@nam order by gpno,cno"

            End If
        ElseIf RadioButton2.Checked = True Then
            If cmbbilno.Text = "" And cmbnam.Text = "" And cmbosno.Text = "" And cmbcno.Text = "" Then
                If chkbal.Checked = True Then
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from purchase where design=@dgn order by baleno"

                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase order by baleno"
                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase where osno=@osno order by baleno"

                    End If
                Else
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from finrec where design=@dgn order by gpno,cno"

                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" Then
                        str2 = "select * from finrec order by gpno,cno"

                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from finrec where osno=@osno order by baleno"

                    End If

                End If

            ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text <> "" And cmbdgn.Text = "" Then
                str2 = "select * from finrec where cno=@cno"

            ElseIf cmbbilno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                str2 = "select * from finrec where design=@dgn"

            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                str2 = "select * from finrec where design=@dgn and id=@nam"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from finrec where gpno=@bilno and id=@nam"

            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from finrec where id=@nam order by gpno,cno"


            ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from finrec where gpno=@bilno order by cno"


            ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                If chkbal.Checked = True Then
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from purchase where design=@dgn order by baleno"
                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase order by baleno"
                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from purchase where osno=@osno order by baleno"

                    End If

                Else
                    If cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text <> "" Then
                        str2 = "select * from finrec where design=@dgn order by gpno,cno"
                    ElseIf cmbosno.Text = "" And cmbnam.Text = "" And cmbcno.Text = "" Then
                        str2 = "select * from finrec order by gpno,cno"

                    ElseIf cmbosno.Text <> "" And cmbnam.Text = "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                        str2 = "select * from finrec where osno=@osno order by baleno"

                    End If

                End If
            ElseIf cmbosno.Text <> "" And cmbnam.Text <> "" And cmbcno.Text = "" And cmbdgn.Text = "" Then
                str2 = "select * from finrec where osno=@osno and id=@nam order by gpno,cno"
            End If
        End If
        ' When no branch matched, nothing is queried and the viewers keep their previous data.
        If str2 Is Nothing Then Exit Function
        cmd = New MySqlCommand(str2, con)
        ' All five parameters are bound whichever query was chosen. Each query uses only the names
        ' it contains, so one binding block serves every branch.
        cmd.Parameters.AddWithValue("@dgn", cmbdgn.Text)
        cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        cmd.Parameters.AddWithValue("@cno", cmbcno.Text)
        Dim reader As MySqlDataReader
        ' This reader keeps con busy until it is closed in Finally. That is why the balance lookup
        ' and the payment query use con1 and con3 instead.
        reader = cmd.ExecuteReader
        Dim maplist As New List(Of map_class)
        Dim sr(), sm, slen, Purcha As String
        Dim map, weavedmap As map_class
        Dim amount1 As String

        Try
        While reader.Read

            ' The date range applies only when neither a bill number nor a cno is chosen;
            ' otherwise every returned row is kept.
            If cmbbilno.Text = "" Then
                If cmbcno.Text = "" Then
                    If chkbal.Checked = True Then
                        ' Purchase rows carry their date in column 1 and receipt rows in column 0.
                        ' In balance mode an out-of-range row is still kept when a design is
                        ' chosen, because the skip needs cmbdgn to be empty.
                        If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then

                        ElseIf cmbdgn.Text = "" Then
                            GoTo a1
                        End If
                    Else
                        If CheckGreaterMonth(Datfrom.Text, reader.GetValue(0)) = True And CheckGreaterMonth(reader.GetValue(0), Datto.Text) = True Then

                        Else
                            GoTo a1

                        End If

                    End If
                End If
            End If


            ' A new map_class is made per row, so each list entry is independent.
            map = New map_class
            If chkbal.Checked = True Then
                map.ReportName = "Weaving Balance Report"
            Else

                If RadioButton1.Checked = True Then

                    map.ReportName = "Weaving CUT Receipt Slip"
                ElseIf RadioButton2.Checked = True Then
                    map.ReportName = "Weaving LOOP Receipt Slip"
                End If
            End If
            ' pflg is reset for every row. Without this, one matched cno would hide all later
            ' purchase rows.
            pflg = po
            ' Balance lookup: the cno in column 3 of the purchase row is searched in the receipt
            ' table on con1.
            If chkbal.Checked = True Then
                ''Start Balance func

                con1.Open()
                If RadioButton1.Checked = True Then
                    str2 = "Select cno from wasrec where cno =@cno"
                Else
                    str2 = "Select cno from finrec where cno =@cno"

                End If
                balcmd = New MySqlCommand(str2, con1)
                balcmd.Parameters.AddWithValue("@cno", reader.GetString(3))
                Dim balreader As MySqlDataReader
                balreader = balcmd.ExecuteReader
                While balreader.Read

                    pflg = True
                    ' One match is enough to mark the row as received, so reading stops at the
                    ' first row.
                    Exit While

                End While
                ' Both are closed before the next row so that con1.Open succeeds on the next pass.
                balreader.Close()
                con1.Close()
            End If


            If chkbal.Checked = True Then
                ' Only purchase rows with no matching receipt are built and listed.
                If Not pflg Then
                    map.CompanyName = CompanyNam
                    map.CompanyAddress = CompanyAddress1
                    ' The party name is shown only when a name, cno or bill filter is set; a broad
                    ' report leaves it blank.
                    If cmbnam.Text <> "" Or cmbcno.Text <> "" Or cmbbilno.Text <> "" Then
                        map.Name = reader.GetString(2)
                    Else
                        map.Name = ""
                    End If
                    ' Columns are read by position from select *, so these ordinals follow the
                    ' purchase table's column order.
                    map.Address = reader.GetString(13)
                    map.Osno = reader.GetString(0)
                    If cmbnam.Text <> "" Then
                        map.Gpno = reader.GetString(1)
                    Else
                        map.Gpno = reader.GetString(0)
                    End If
                    map.Quality = reader.GetString(5)
                    map.design = reader.GetString(6)
                    map.Color = reader.GetString(1)
                    map.Siz = reader.GetString(7)
                    If cmbnam.Text <> "" Then
                        map.Pcs = reader.GetString(1)
                    Else
                        map.Pcs = reader.GetString(0)
                    End If
                    ' Column 10 holds a one-letter unit. Y, F, M and P become Yard, Feet, Meter
                    ' and Piece, and any other value falls back to Yard.
                    Purcha = reader.GetString(10)
                    If Purcha = "Y" Then
                        Purcha = "Yard"
                    ElseIf Purcha = "F" Then
                        Purcha = "Feet"
                    ElseIf Purcha = "M" Then
                        Purcha = "Meter"
                    ElseIf Purcha = "P" Then
                        Purcha = "Piece"
                    Else
                        Purcha = "Yard"
                    End If
                    map.len = Purcha
                    map.Rate = reader.GetString(9)
                    ' calculateArea leaves its result in cAREA, so the call must come before cAREA
                    ' is read.
                    calculateArea(reader.GetString(7), Purcha)
                    map.Area = cAREA
                End If

            Else
                map.CompanyName = CompanyNam
                map.CompanyAddress = CompanyAddress1
                If cmbnam.Text <> "" Or cmbcno.Text <> "" Or cmbbilno.Text <> "" Then
                    map.Name = reader.GetString(2)
                Else
                    map.Name = ""
                End If
                map.Address = reader.GetString(13)
                ' Receipt tables use a different column layout from purchase, so the ordinals here
                ' differ from the balance branch.
                map.Osno = reader.GetString(3)
                If cmbnam.Text <> "" Then
                    map.Gpno = reader.GetString(1)
                Else

                End If
                map.Quality = reader.GetString(5)
                map.design = reader.GetString(6)
                map.Color = reader.GetString(0)
                map.Siz = reader.GetString(8)
                If cmbnam.Text <> "" Then
                    map.Pcs = reader.GetString(1)
                Else
                    map.Pcs = reader.GetString(2)
                End If
                map.len = reader.GetString(14)
                map.Rate = reader.GetString(10)
                calculateArea(reader.GetString(8), reader.GetString(14))
                ' The area from the size and unit is multiplied by column 9 through implicit
                ' conversion of the string, so column 9 must hold a number.
                map.Area = cAREA * reader.GetString(9)
            End If
            If chkbal.Checked <> True Then

            End If
            If chkbal.Checked = True Then
                If Not pflg Then
                    map.Type = reader.GetString(3)
                    map.Address = ""

                    ' Piece-priced rows use the rate as the amount; others use area times rate.
                    ' For example, area 12.5 at rate 40 gives 500. Balance rows also test "Piece"
                    ' because their unit comes from the letter mapping above.
                    If map.len = "Pcs" Or map.len = "Piece" Then
                        map.Remark = map.Rate
                    Else
                        map.Remark = map.Area * map.Rate

                    End If
                    ' Without a bill number the slip shows the chosen range as "from To to"; with
                    ' one it shows column 0 of the row.
                    If cmbbilno.Text = "" Then
                        map.Dat = Datfrom.Text & " To " & Datto.Text
                    Else
                        map.Dat = reader.GetString(0)
                    End If
                    maplist.Add(map)
                End If
            Else
                map.Type = reader.GetString(16)
                map.Address = ""

                If map.len = "Pcs" Then
                    map.Remark = map.Rate
                Else
                    map.Remark = map.Area * map.Rate

                End If
                If cmbbilno.Text = "" Then
                    map.Dat = Datfrom.Text & " To " & Datto.Text
                Else
                    map.Dat = reader.GetString(0)
                End If
                maplist.Add(map)
            End If
a1:
        End While
        Finally
            reader.Close()
        End Try

        ' Payments are added only to receipt slips, never to the balance report.
        If chkbal.Checked <> True Then
            Dim PayMap, PayMap1 As New map_class
            Dim tot As Decimal
            PayCmd = New MySqlCommand
            PTotal = 0
            tot = 0
            Dim PayReader As MySqlDataReader
            Dim sqst As String
            Dim amtlist As New List(Of String)
            Dim datlist As New List(Of String)
            Dim ddnolist As New List(Of String)
            Dim nolist As New List(Of String)

            datlist.Clear()

            nolist.Clear()
            amtlist.Clear()

            Dim ddno As String = ""
            Dim amt As String = ""
            Dim amt1 As Decimal = 0

            con3.Open()

            ' All Weaving Carpet payments are read when no name is chosen; otherwise only those
            ' for that id.
            If cmbnam.Text = "" Then

                sqst = "select amount,dat,ddno,id from payments where processof='Weaving Carpet'"
            Else
                sqst = "select amount,dat,ddno,id from payments where processof='Weaving Carpet' and id= @nam"
            End If


            PayCmd = New MySqlCommand(sqst, con3)
            PayCmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            PayReader = PayCmd.ExecuteReader
            amtlist.Clear()
            nolist.Clear()
            datlist.Clear()
            ddnolist.Clear()
            ' An exception while reading is passed on, so no report shows a partial payment
            ' total; Finally closes con3 on both paths.
            Try
                While PayReader.Read
                    ' The same CheckGreaterMonth range test as the receipt rows, applied to the
                    ' payment date in column 1.
                    If CheckGreaterMonth(Datfrom.Text, PayReader.GetValue(1)) = True And CheckGreaterMonth(PayReader.GetValue(1), Datto.Text) = True Then

                        ' The four lists are filled together, so index i refers to the same
                        ' payment in each of them.
                        amtlist.Add(PayReader.GetValue(0))
                        datlist.Add((PayReader.GetValue(1)))
                        ddnolist.Add(PayReader.GetValue(2))
                        nolist.Add(PayReader.GetValue(3))
                        amt1 = PayReader.GetValue(0)
                    End If
                End While


                PayReader.Close()
                con3.Close()


            Catch ex As Exception
                Throw
            Finally
                PayReader.Close()
                con3.Close()

            End Try

            ' Payment rows follow all receipt rows in the list. They reuse map_class fields: Type
            ' holds the date, Pcs the id, Siz the ddno, and design the amount with "Rs ".
            For i = 0 To datlist.Count - 1

                PayMap = New map_class
                PayMap.Type = datlist(i)
                PayMap.Pcs = nolist(i)
                PayMap.Siz = ddnolist(i)
                PayMap.Quality = "Payment"
                PayMap.design = "Rs " & amtlist(i)
                ' Each amount string is converted to Decimal as it is added; a non-numeric amount
                ' would throw here.
                tot = tot + amtlist(i)
                maplist.Add(PayMap)
            Next


            ' Format$ rounds to two places before the value is stored back as Decimal; for
            ' example, 10.456 becomes 10.46.
            tot = Format$(tot, "0.00")

            PayMap1.Type = "Total"
            PayMap1.Quality = "Payment"
            PayMap1.design = "Rs " & tot
            ' DelDate also carries the total, so the report can read it from a separate field.
            PayMap1.DelDate = tot
            maplist.Add(PayMap1)

        End If


        ' The list is complete at this point: receipt or balance rows first, then payment rows and
        ' the total. RadioButton2 refreshes ReportViewer2, and any other state refreshes
        ' ReportViewer1.
        BindingSource.DataSource = maplist
        If RadioButton2.Checked = True Then

            Me.ReportViewer2.RefreshReport()
        Else
            Me.ReportViewer1.RefreshReport()
        End If

    End Function


End Class
