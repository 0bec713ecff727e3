' Fills ListView1 with a weaving ledger for the party named in cmbnam: an opening-balance row,
' then rows for each date on which that party has received goods or weaving payments. It first
' reads the opening balance from netbal, then gathers the matching dates from recieved and
' payments into dtlstdesign and orders them with checkGreatermonth. For each date it emits one row
' per received entry, pricing it from issue and rate tables, and, when no received entry on that
' date found issue details, one green row per payment slip. A running balance Bal and the row
' index z are carried through every row. The method reads from con without opening it, so con must
' already be open, while con1 to con4 are opened here and must be closed on entry.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Clears ListView1 first, so each call rebuilds the ledger from scratch. Row indexes in z
    ''' start at 0 and must stay equal to the ListView item count, because every sub-item is added
    ''' through Items(z).
    ''' </summary>
    Public Sub load_saldata()
        ListView1.Items.Clear()
        Dim itmcnt As Integer = 0
        Dim mycom As MySqlCommand
        Dim mycom2 As MySqlCommand
        Dim dt As MySqlDataReader
        Dim dt2 As MySqlDataReader

        Dim dtlstdesign As New List(Of String)
        Dim bool As Boolean
        Dim flag As String
        Dim escsno As Decimal
        Dim osamt As Decimal
        Dim esrate As Decimal
        Dim esamt As Decimal
        Dim slnodes, slnotot As String
        Dim dte As String
        Dim Srt As String
        ' Assigning Nothing to a Decimal gives 0, so Bal and OpnBal start at zero and the opening
        ' row shows 0 when no netbal row matches.
        Dim Bal As Decimal = Nothing
        slnotot = ""
        ' flag holds the text "False" or "True" and is converted back to Boolean by the If test
        ' below. Later in the method the same variable is reused to hold SQL text.
        flag = CStr(False)
        Dim OpnBal As Decimal = Nothing
        Dim z As Integer = 0
        Srt = "select * from " & "netbal" & " where id= @id"
        mycom = New MySqlCommand(Srt, con)
        mycom.Parameters.AddWithValue("@id", cmbnam.Text)
        dt = mycom.ExecuteReader
        ' Every netbal row for the party is tested, and a later match overwrites an earlier one,
        ' so the last matching row in reader order supplies the date and the opening balance.
        Do While dt.Read

            bool = checkGreatermonth(Datfrom.Text, dt.GetValue(1)) And checkGreatermonth(dt.GetValue(1), Datto.Text)
            If bool = True Then
                slnotot = dt.GetString(1)
                OpnBal = dt.GetValue(2)
                flag = CStr(True)
            End If
        Loop
        dt.Close()
        ' With no match, the opening row is dated with the start date typed in Datfrom.
        If (flag) Then
            slnotot = slnotot
        Else
            slnotot = Datfrom.Text
        End If
        ' The opening row puts OpnBal in the value column and in both balance columns, with 0.00
        ' for paid and extra.
        ListView1.Items.Add(slnotot)
        ListView1.Items(z).SubItems.Add("Opening Balance ")
        ListView1.Items(z).SubItems.Add("Opn.Bal.")
        ListView1.Items(z).SubItems.Add(OpnBal)
        ListView1.Items(z).SubItems.Add("0.00")
        ListView1.Items(z).SubItems.Add("0.00")
        ListView1.Items(z).SubItems.Add(OpnBal)
        ListView1.Items(z).SubItems.Add(OpnBal)
        z = z + 1
        Bal = Bal + OpnBal

        ' Receipt dates are DISTINCT in SQL, so they go into the list without a duplicate check. A
        ' row whose date fails the comparison is skipped by the inner Try.
        Srt = "select distinct(recdate) from " & "recieved" & " where id= @id"
        mycom = New MySqlCommand(Srt, con)
        mycom.Parameters.AddWithValue("@id", cmbnam.Text)
        dt = mycom.ExecuteReader
        Try

            Do While dt.Read

                Try
                ' When CheckBox1 is ticked, the lower bound comes from TextBox1 instead of
                ' Datfrom. The upper bound is Datto in both cases.
                If CheckBox1.Checked = True Then
                    bool = checkGreatermonth(TextBox1.Text, dt.GetValue(0)) And checkGreatermonth(dt.GetValue(0), Datto.Text)
                    If bool = True Then

                        dtlstdesign.Add(dt.GetString(0))
                    End If
                Else
                    bool = checkGreatermonth(Datfrom.Text, dt.GetValue(0)) And checkGreatermonth(dt.GetValue(0), Datto.Text)
                    If bool = True Then

                        dtlstdesign.Add(dt.GetString(0))
                    End If
                End If
                Catch ex As Exception
                End Try

            Loop
            dt.Close()
        Catch ex As Exception
            dt.Close()
        End Try
        ' Payment dates are merged into the same list. The linear search adds a date only if a
        ' receipt already in the list does not have it, so each date is processed once below.
        Srt = "select distinct(dat) from " & "payments " & "where processof='weaving'and id= @id"
        mycom = New MySqlCommand(Srt, con)
        mycom.Parameters.AddWithValue("@id", cmbnam.Text)
        dt = mycom.ExecuteReader
        Try
            Do While dt.Read
                If CheckBox1.Checked = True Then
                    bool = checkGreatermonth(TextBox1.Text, dt.GetValue(0)) And checkGreatermonth(dt.GetValue(0), Datto.Text)
                    If bool = True Then
                        bool = False
                        For itmcnt = 0 To dtlstdesign.Count - 1
                            If dt.GetString(0) = dtlstdesign(itmcnt) Then
                                bool = True
                                Exit For
                            End If
                        Next
                        If Not bool Then
                            dtlstdesign.Add(dt.GetString(0))
                        End If
                    End If
                Else
                    bool = checkGreatermonth(Datfrom.Text, dt.GetValue(0)) And checkGreatermonth(dt.GetValue(0), Datto.Text)
                    If bool = True Then
                        bool = False
                        For itmcnt = 0 To dtlstdesign.Count - 1
                            If dt.GetString(0) = dtlstdesign(itmcnt) Then
                                bool = True
                                Exit For
                            End If
                        Next
                        If Not bool Then
                            dtlstdesign.Add(dt.GetString(0))
                        End If
                    End If
                End If
            Loop
            dt.Close()
        Catch ex As Exception
            dt.Close()
        End Try
        ' Bubble sort over the date strings. A pair is swapped whenever checkGreatermonth(earlier,
        ' later) is false, so the list ends in the order that function accepts. An empty or
        ' one-item list skips both loops.
        For itmcnt = 1 To dtlstdesign.Count - 1
            For J = 1 To dtlstdesign.Count - itmcnt

                If checkGreatermonth(dtlstdesign(J - 1), dtlstdesign(J)) Then
                Else
                    Dim tmp As String = dtlstdesign(J)
                    dtlstdesign(J) = dtlstdesign(J - 1)
                    dtlstdesign(J - 1) = tmp
                End If

            Next
        Next
        ' rcvagrn records whether any received row on the current date found issue details. If
        ' none did, the date is shown through its payment slips instead.
        Dim rcvagrn As Boolean = False
        Dim rcvdQty As Integer
        itmcnt = 0
        For cnt = 0 To dtlstdesign.Count - 1
            rcvagrn = False
            Dim dayPaid As Boolean = False
            osamt = 0
            Dim mycom1 As New MySqlCommand
            Dim dt1 As MySqlDataReader
            esrate = Nothing
            Dim newamt As Decimal = Nothing
            Dim newRate As Decimal
            escsno = Nothing
            rcvdQty = 0
            ' Each received row on the date is tested again against Datfrom and Datto through
            ' column 12. This test uses Datfrom even when CheckBox1 is ticked.
            flag = "select * from " & "recieved" & " where recdate=@dat and id= @id"
            mycom = New MySqlCommand(flag, con)
            mycom.Parameters.AddWithValue("@dat", dtlstdesign(cnt))
            mycom.Parameters.AddWithValue("@id", cmbnam.Text)
            dt = mycom.ExecuteReader
            Try
                Do While dt.Read
                    If checkGreatermonth(Datfrom.Text, dt.GetValue(12)) And checkGreatermonth(dt.GetValue(12), Datto.Text) Then
                        rcvdQty = 0
                        ' cAREA is reset for every row, so an area from the previous row cannot
                        ' carry into this row's amounts.
                        cAREA = 0
                        Try
                            ' Column 13 is a unit code. For any other code, calculateArea is not
                            ' called for this row and the area stays 0.
                            If dt.GetString(13) = "M" Then
                                calculateArea(dt.GetString(11), "Meter")
                            ElseIf dt.GetString(13) = "F" Then
                                calculateArea(dt.GetString(11), "Feet")
                            ElseIf dt.GetString(13) = "Y" Then
                                calculateArea(dt.GetString(11), "Yard")
                            ElseIf dt.GetString(13) = "I" Then
                                calculateArea(dt.GetString(11), "Inch")
                            ElseIf dt.GetString(13) = "P" Then
                                calculateArea(dt.GetString(11), "Piece")
                            End If
                        Catch ex As Exception

                        End Try
                        rcvdQty = dt.GetString(7)
                        ' A second connection is needed because con still has the open receipt
                        ' reader, and a MySQL connection allows only one open reader at a time.
                        con1.Open()
                        Dim quty1 As String = ""
                        Dim desg1 As String = ""
                        Dim eqty1 As String = ""
                        slnodes = ""
                        newRate = 0
                        flag = "select * from " & "isudetails" & " where osno=@osno and wf=@wf and Slipno=@slipno"
                        mycom1 = New MySqlCommand(flag, con1)
                        mycom1.Parameters.AddWithValue("@osno", dt.GetString(1))
                        mycom1.Parameters.AddWithValue("@wf", dt.GetString(4))
                        mycom1.Parameters.AddWithValue("@slipno", dt.GetString(2))
                        dt1 = mycom1.ExecuteReader
                        Try
                            ' When several issue rows match, the last one supplies quality, design
                            ' and issued quantity. The description joins column 11, design,
                            ' quality and received pieces with slashes.
                            Do While dt1.Read
                                rcvagrn = True
                                quty1 = dt1.GetString(3)
                                desg1 = dt1.GetString(4)
                                eqty1 = dt1.GetString(5)
                            Loop
                            slnodes = dt.GetString(2)
                            ListView1.Items.Add(dt.GetString(12))
                            ListView1.Items(z).SubItems.Add(dt.GetString(11) & "/" & desg1 & "/" & quty1 & "/" & rcvdQty & " Pcs")
                            ListView1.Items(z).SubItems.Add(dt.GetString(2))
                        Catch ex As Exception
                            dt1.Close()
                        End Try
                        dt1.Close()
                        flag = "select * from " & "isumasterrate" & " where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                        mycom1 = New MySqlCommand(flag, con1)
                        mycom1.Parameters.AddWithValue("@osno", dt.GetString(1))
                        mycom1.Parameters.AddWithValue("@qlty", quty1)
                        mycom1.Parameters.AddWithValue("@design", desg1)
                        mycom1.Parameters.AddWithValue("@slipno", slnodes)

                        Try
                            dt1 = mycom1.ExecuteReader
                            ' The rate in column 3 prices the value and column 5 prices the extra
                            ' amount, with the last matching row winning. If the query fails, both
                            ' rates become 0.
                            Do While dt1.Read
                                esrate = dt1.GetString(3)
                                newRate = dt1.GetString(5)
                            Loop
                        Catch ex As Exception
                            esrate = "0"
                            newRate = "0"
                        End Try
                        Try
                            osamt = dt.GetString(8)
                            ' Format rounds to two decimals as text, which is then converted back
                            ' to Decimal. For example, area 6, rate 12.5 and 4 pieces give 300.00.
                            escsno = Format(cAREA * esrate * rcvdQty, "0.00")
                            newamt = Format(cAREA * newRate * rcvdQty, "0.00")
                            ListView1.Items(z).SubItems.Add(escsno)

                            ' The rates are cleared so the next row cannot reuse them if its rate
                            ' query returns no rows.
                            esrate = "0"
                            newRate = "0"
                            dt1.Close()
                            con1.Close()
                        Catch ex As Exception
                            ListView1.Items(z).SubItems.Add("0")
                            dt1.Close()
                            con1.Close()
                        End Try
                        Dim pya As Decimal = 0
                        Dim osbal As Decimal = 0
                        ' dayPaid stays True for the rest of this date, so only the first received
                        ' row sums the day's weaving payments. Later rows on the same date show
                        ' pya as 0.
                        con3.Open()
                        flag = "select amount from " & "payments" & " where dat=@dat  and processof='weaving'and id= @id"
                        mycom2 = New MySqlCommand(flag, con3)
                        mycom2.Parameters.AddWithValue("@dat", dtlstdesign(cnt))
                        mycom2.Parameters.AddWithValue("@id", cmbnam.Text)
                        dt2 = mycom2.ExecuteReader
                        Try
                            Do While dt2.Read
                                If Not dayPaid Then pya = pya + dt2.GetValue(0)
                            Loop
                            dayPaid = True
                            ' The paid column shows that day's payments plus the amount from
                            ' column 8 of the receipt.
                            ListView1.Items(z).SubItems.Add(pya + osamt)
                        Catch ex As Exception
                            ListView1.Items(z).SubItems.Add("0")
                        Finally
                            dt2.Close()
                            con3.Close()
                        End Try
                        ' Example: value 1500, payments 500, column 8 amount 200, extra 100 gives
                        ' 1500 − 500 − 200 + 100 = 900. Only the first receipt on a date subtracts
                        ' that day's payments.
                        osbal = escsno - pya - osamt + newamt

                        ' Bal accumulates every row's balance. esamt keeps the last extra amount
                        ' so that payment-only rows can show it.
                        Bal = Bal + osbal
                        esamt = newamt

                        ListView1.Items(z).SubItems.Add(newamt)
                        ListView1.Items(z).SubItems.Add(osbal)
                        ListView1.Items(z).SubItems.Add(Bal)
                        dt2.Close()
                        con3.Close()
                        z = z + 1
                        itmcnt = itmcnt + 1
                    End If
                Loop
                dt.Close()
            Catch ex As Exception
                con1.Close()
                dt.Close()
                MessageBox.Show(ex.Message)
            End Try

            ' This branch runs only when no received row on the date matched issue details, so
            ' those payments are not already counted in a receipt row.
            If Not rcvagrn Then
                Dim pay As Decimal
                con2.Open()
                Try
                ' Slip numbers are read on con2 while each slip's amounts are read on con4,
                ' because the two readers are open at the same time.
                flag = "select distinct(slipno) from " & "payments" & " where dat=@dat and processof='weaving'and id= @id"
                mycom = New MySqlCommand(flag, con2)
                mycom.Parameters.AddWithValue("@dat", dtlstdesign(cnt))
                mycom.Parameters.AddWithValue("@id", cmbnam.Text)
                dt = mycom.ExecuteReader
                Do While dt.Read
                    pay = 0
                    con4.Open()
                    flag = "select amount,ddno,remarks from " & "payments" & " where slipno=@slipno and dat=@dat and processof='weaving'and id= @id"

                    mycom1 = New MySqlCommand(flag, con4)
                    mycom1.Parameters.AddWithValue("@slipno", dt.GetString(0))
                    mycom1.Parameters.AddWithValue("@dat", dtlstdesign(cnt))
                    mycom1.Parameters.AddWithValue("@id", cmbnam.Text)
                    dt1 = mycom1.ExecuteReader

                    Try
                        ' Amounts for the slip are summed, and the last row's ddno and remarks
                        ' fill the reference and description.
                        Do While dt1.Read
                            pay = pay + dt1.GetValue(0)
                            dte = dt1.GetValue(1)
                            Srt = Convert.ToString(dt1.GetValue(2))
                        Loop
                        dt1.Close()
                    Catch ex As Exception
                        dt1.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' Slips whose amounts total zero add no row. Each payment row is coloured
                    ' light green and lowers the running balance by its amount.
                    If pay <> 0 Then

                        ListView1.Items.Add(dtlstdesign(cnt))
                        ListView1.Items(z).SubItems.Add(" Pyt. Aganst W.Carpet  " & Srt)
                        ListView1.Items(z).SubItems.Add(dte)
                        ListView1.Items(z).SubItems.Add("0")
                        ListView1.Items(z).SubItems.Add(pay)
                        ListView1.Items(z).SubItems.Add(esamt)
                        ListView1.Items(z).SubItems.Add("0")
                        ListView1.Items(z).BackColor = Color.LightGreen
                        Bal = Bal - pay

                        ListView1.Items(z).SubItems.Add(Bal)
                        z = z + 1
                    End If
                Loop

                dt.Close()
                Finally
                con2.Close()
                con4.Close()
                End Try
            End If

        Next

    End Sub
End Class
