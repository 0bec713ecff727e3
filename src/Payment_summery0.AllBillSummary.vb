' Builds two purchase balance summaries in ListView1, one for carpet purchases from the purchase
' table and one for material purchases from purchasematerial, each limited to the dates in Datfrom
' and Datto and leaving out office and branch entries. Each routine first collects the distinct
' challan numbers on con, then rereads each challan's rows to total their value, and sums that
' challan's payments on the second connection con3. Each challan becomes one list row showing
' value, paid amount, balance and a running balance. Both routines share the form fields Tot_pcs
' and cAREA, and they expect con to be open and con3 to be closed when called.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop.Excel
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim id2 As String
    ''' <summary>
    ''' Together with id2 above, these hold the branch names that load_datallpursummat0 excludes;
    ''' load_datallpursum0 declares its own local id2, which hides this field inside that routine.
    ''' </summary>
    Dim id3 As String
    Dim id4 As String

    ''' <summary>
    ''' Fills ListView1 with one balance row per carpet challan. The value is area times rate, and
    ''' the balance is that value less payments and the quantity column, added up over the rows in
    ''' order.
    ''' </summary>
    Sub load_datallpursum0()
        ListView1.Items.Clear()
        Dim Challan As String

        Dim sql2 As String

        Dim cmd, cmd2 As MySqlCommand
        Dim dr2, dr3, dr32 As MySqlDataReader

        ' Keeps the challans in first-seen order, which follows the query's order by challan.
        Dim slip_array As New List(Of String)
        Dim ctpp As Decimal = 0
        Dim StrucC As String = False
        Dim ro As Integer = 0
        Dim cp As Decimal = 0
        Dim Cpc As Decimal = 0
        Dim id As String = "HEAD OFFICE-SRINAGAR"
        Dim id2 As String = "HEAD OFFICE"

        ' DISTINCT applies to the challan and date pair, so a challan recorded on more than one
        ' date comes back once per date; it is queued only once below.
        cmd = New MySqlCommand("select distinct(challan),dat from purchase  where sid <> @id and sid <> @id2 order by challan", con)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@id2", id2)
        ' ExecuteReader is called on con without opening it, so con must already be open.
        dr2 = cmd.ExecuteReader
        Try
            While dr2.Read

                Challan = dr2.GetValue(0)
                ' Only challans numerically below 999 are listed. A challan that is not a number
                ' is skipped.
                If IsNumeric(Challan) AndAlso Challan < 999 Then
                    ' A row is kept only when both checks pass, Datfrom against the row date and
                    ' the row date against Datto.
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(1)) And CheckGreaterMonth(dr2.GetValue(1), Datto.Text) AndAlso Not slip_array.Contains(dr2.GetString(0)) Then
                        slip_array.Add(dr2.GetString(0))

                    End If

                End If
            End While
            dr2.Close()
        Catch ex As Exception
            ' A read error ends the scan early, but the challans already queued are still
            ' summarised below.
            dr2.Close()
        End Try
        Dim slipfind As Boolean = False
        Dim S As Integer = 0

        For i = 0 To slip_array.Count - 1

            slipfind = False
            Dim cqty As Decimal = 0
            Dim cs As Decimal = 0
            Dim cr As Decimal = 0
            Dim cgt As Decimal = 0
            Dim pqty As Decimal
            Dim cd As Integer = 0
            Dim rdat As String = "", rsid As String = "", rch As String = ""
            ' The date test is applied again because a challan can also have rows outside the
            ' range, and those must not be added in.
            sql2 = "select * from purchase where challan = @challan"
            cmd = New MySqlCommand(sql2, con)
            cmd.Parameters.AddWithValue("@challan", slip_array.Item(i))
            dr3 = cmd.ExecuteReader
            Try
                While dr3.Read
                    If CheckGreaterMonth(Datfrom.Text, dr3.GetValue(1)) And CheckGreaterMonth(dr3.GetValue(1), Datto.Text) Then
                        cd = 0
                        slipfind = False
                        rdat = dr3.GetString(1)
                        rsid = dr3.GetString(4)
                        rch = dr3.GetString(2)
                        ' cAREA is a form field, so it is cleared for each row; otherwise the
                        ' previous row's area would carry over.
                        cAREA = 0

                        Try
                            ' Any other unit code skips calculateArea, so cAREA stays 0 for that
                            ' row.
                            If dr3.GetString(10) = "M" Then
                                calculateArea(dr3.GetString(7), "Meter")
                            ElseIf dr3.GetString(10) = "F" Then
                                calculateArea(dr3.GetString(7), "Feet")
                            ElseIf dr3.GetString(10) = "Y" Then
                                calculateArea(dr3.GetString(7), "Yard")
                            ElseIf dr3.GetString(10) = "I" Then
                                calculateArea(dr3.GetString(7), "Inch")
                            ElseIf dr3.GetString(10) = "P" Then
                                calculateArea(dr3.GetString(7), "Piece")
                            End If
                        Catch ex As Exception

                        End Try
                        ' cd is reset to 0 for each row, so it is always 1 here and each row
                        ' counts as a single piece.
                        cd = cd + 1

                        Dim struc As String = ""
                        Dim cmat As String = ""
                        Dim [ctype] As String = ""
                        Dim ctqty As String = ""
                        Dim crm As Decimal = 0
                        Try
                            struc = dr3.GetString(5)
                            cmat = dr3.GetString(6)
                            [ctype] = dr3.GetString(8)
                            ctqty = dr3.GetString(2)
                        Catch ex As Exception

                        End Try
                        Try
                            ' If the rate column can't be read or converted, cs becomes 0 and the
                            ' row adds nothing to cgt.
                            cs = dr3.GetString(9)
                            crm = "0"
                        Catch ex As Exception
                            cs = "0"
                            crm = "0"
                        End Try

                        Try

                            ' Format rounds each row to a whole number before it is added; for
                            ' example, area 2.46 at rate 30 gives 73.8, which becomes 74.
                            cgt = cgt + Format(cAREA * cs * cd, "0")
                            cr = cr + Format(cAREA * crm * cd, "0")
                            Tot_pcs = Tot_pcs + cd
                            cs = "0"
                            crm = "0"
                            ' The quantity is added last, so a bad value here still leaves the
                            ' row's amount and piece count already added.
                            cqty = cqty + dr3.GetString(11)
                        Catch ex As Exception
                        End Try

                    End If

                End While

                ' Payments are read on con3 because dr3 is still open on con, and a
                ' MySqlConnection allows only one open reader at a time.
                con3.Open()
                cp = 0

                cmd2 = New MySqlCommand("select amount from payments where slipno = @slipno  and processof='Purchase Carpet' and id = @id", con3)
                cmd2.Parameters.AddWithValue("@slipno", slip_array.Item(i))
                ' rsid comes from the last in-range row read for this challan.
                cmd2.Parameters.AddWithValue("@id", rsid)
                dr32 = cmd2.ExecuteReader
                Try

                    While dr32.Read
                        cp = cp + dr32.GetValue(0)


                    End While
                Catch ex As Exception
                Finally

                    dr32.Close()
                    con3.Close()
                End Try
                ' For example, a value of 5000 with payments of 3000 and a quantity total of 200
                ' gives a balance of 1800, which is then added to the running total.
                Cpc = cgt - cp - cqty + cr

                ctpp = ctpp + Cpc
                pqty = cr
                dr32.Close()
                con3.Close()

                ' Columns are date, supplier id, column 2 of the row, value, payments plus
                ' quantity, cr, balance and running balance.
                ListView1.Items.Add(rdat)
                ListView1.Items(ro).SubItems.Add(rsid)
                ListView1.Items(ro).SubItems.Add(rch)
                ListView1.Items(ro).SubItems.Add(cgt)

                ListView1.Items(ro).SubItems.Add(cp + cqty)
                ListView1.Items(ro).SubItems.Add(cr)
                ListView1.Items(ro).SubItems.Add(Cpc)
                ListView1.Items(ro).SubItems.Add(ctpp)
                ' dr3 must be closed before the next challan's ExecuteReader on con, or that call
                ' fails.
                dr3.Close()

            Catch ex As Exception
                ' On any error the readers and connections are closed so that the next challan can
                ' still run.
                con3.Close()
                con1.Close()
                dr3.Close()
            End Try
            ' ro is taken from the item count rather than increased by one, so it stays correct
            ' whether or not this challan's row was added.
            ro = ListView1.Items.Count

            S = S + 1
            ' Tot_pcs is cleared after each challan, so it only ever holds one challan's count.
            Tot_pcs = 0
        Next
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one balance row per material challan. The value is rate times quantity
    ''' plus a percentage add-on from column 11, and payments are taken away from it.
    ''' </summary>
    Sub load_datallpursummat0()
        ListView1.Items.Clear()
        Dim Challan As String

        Dim sql2 As String

        Dim cmd, cmd2 As MySqlCommand
        Dim dr2, dr3, dr32 As MySqlDataReader

        Dim slip_array As New List(Of String)
        Dim ctpp As Decimal = 0
        Dim StrucC As String = False
        Dim ro As Integer = 0
        Dim cp As Decimal = 0
        Dim Cpc As Decimal = 0
        ' These are the form fields, so the four excluded names stay in them after the routine
        ' returns.
        id = "HEAD OFFICE"
        id2 = "HEAD OFFICE-SRINAGAR"
        id3 = "B.O. DELHI"
        id4 = "B.O.DELHI"

        ' DISTINCT covers the chno and date pair, so a challan with several dates comes back once
        ' per date; it is queued only once below.
        cmd = New MySqlCommand("select distinct(chno),dat from purchasematerial  where name <> @id and name <> @id2 and name <> @id3 and name <> @id4 order by chno", con)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@id2", id2)
        cmd.Parameters.AddWithValue("@id3", id3)
        cmd.Parameters.AddWithValue("@id4", id4)
        dr2 = cmd.ExecuteReader
        Try
            While dr2.Read

                Challan = dr2.GetValue(0)
                ' Unlike the carpet list, there is no numeric limit on chno here.
                If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(1)) And CheckGreaterMonth(dr2.GetValue(1), Datto.Text) AndAlso Not slip_array.Contains(dr2.GetString(0)) Then
                    slip_array.Add(dr2.GetString(0))
                End If
            End While
            dr2.Close()
        Catch ex As Exception
            dr2.Close()
        End Try
        Dim slipfind As Boolean = False
        Dim S As Integer = 0

        For i = 0 To slip_array.Count - 1

            slipfind = False
            Dim crm As Decimal = 0
            Dim Cpa As Decimal = 0
            Dim cr As Decimal = 0
            Dim pqty As Decimal = 0
            Dim rdat As String = "", rsid As String = "", rch As String = ""
            sql2 = "select * from purchasematerial where chno = @chno"
            cmd = New MySqlCommand(sql2, con)
            cmd.Parameters.AddWithValue("@chno", slip_array.Item(i))
            dr3 = cmd.ExecuteReader
            Try
                While dr3.Read
                    ' In purchasematerial the date is column 0, not column 1.
                    If CheckGreaterMonth(Datfrom.Text, dr3.GetValue(0)) And CheckGreaterMonth(dr3.GetValue(0), Datto.Text) Then
                        ' pqty holds only the current row's quantity, while Tot_pcs collects the
                        ' quantities for the whole challan.
                        pqty = 0
                        slipfind = False
                        rdat = dr3.GetString(0)
                        rsid = dr3.GetString(2)
                        rch = dr3.GetString(9)
                        Dim struc As String = ""
                        Dim cmat As String = ""
                        Dim [ctype] As String = ""
                        Dim ctqty As String = ""
                        Dim cwa As Decimal = 0
                        Try
                            pqty = pqty + dr3.GetValue(6)
                            ctqty = dr3.GetString(9)
                        Catch ex As Exception

                        End Try
                        Try
                            crm = dr3.GetValue(7)
                            cwa = dr3.GetValue(11)
                        Catch ex As Exception
                            ' If either column fails, both the rate and the percentage become 0,
                            ' so the row adds nothing to cr or Cpa.
                            crm = "0"
                            cwa = "0"
                        End Try
                        Try

                            ' For example, rate 150 and quantity 20 add 3000 to cr, and a
                            ' percentage of 5 adds 3000 × 5 / 100 = 150 to Cpa.
                            cr = cr + Format(crm * pqty, "0")
                            Cpa = Cpa + Format(((crm * pqty) * cwa) / 100, "0")
                            Tot_pcs = Tot_pcs + pqty
                            crm = "0"
                            cwa = "0"
                        Catch ex As Exception
                        End Try

                    End If

                End While

                con3.Open()
                cp = 0

                cmd2 = New MySqlCommand("select amount from payments where slipno = @slipno  and processof='Purchase Material' and id = @id", con3)
                cmd2.Parameters.AddWithValue("@slipno", slip_array.Item(i))
                cmd2.Parameters.AddWithValue("@id", rsid)
                dr32 = cmd2.ExecuteReader
                Try

                    While dr32.Read
                        cp = cp + dr32.GetValue(0)


                    End While
                Catch ex As Exception
                Finally

                    dr32.Close()
                    con3.Close()
                End Try
                ' Continuing the example, 3000 − 2000 paid + 150 gives a balance of 1150.
                Cpc = cr - cp + Cpa

                ctpp = ctpp + Cpc
                pqty = Cpa
                dr32.Close()
                con3.Close()

                ' Columns are date, name, column 9 of the row, value, payments, add-on, balance
                ' and running balance.
                ListView1.Items.Add(rdat)
                ListView1.Items(ro).SubItems.Add(rsid)
                ListView1.Items(ro).SubItems.Add(rch)
                ListView1.Items(ro).SubItems.Add(cr)

                ListView1.Items(ro).SubItems.Add(cp)
                ListView1.Items(ro).SubItems.Add(Cpa)
                ListView1.Items(ro).SubItems.Add(Cpc)
                ListView1.Items(ro).SubItems.Add(ctpp)
                dr3.Close()

            Catch ex As Exception
                con3.Close()
                con1.Close()
                dr3.Close()
            End Try
            ro = ListView1.Items.Count

            S = S + 1
            Tot_pcs = 0
        Next
    End Sub
    ' The loaders that Button2 and showpaymnt call are the 0 variants of this file and .5.
    Sub load_datallpursum()
        load_datallpursum0()
    End Sub

    Sub load_datapursum()
        load_datapursum0()
    End Sub

    ''' <summary>
    ''' Each wrapper takes no arguments, so the routine it calls reads the date range only from
    ''' Datfrom and Datto.
    ''' </summary>
    Sub load_datallpursummat()
        load_datallpursummat0()
    End Sub

    Sub load_datapursummat()
        load_datapursummat0()
    End Sub

End Class
