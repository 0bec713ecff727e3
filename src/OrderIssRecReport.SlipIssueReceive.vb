' Builds a two-part report in ListView3 for the slip chosen in ComboBox1. The first part has issue
' rows from issueorder, followed by a totals row, a separator and a heading row. The second part
' has receive rows from recieved and their totals. Each outer row comes from a reader on con,
' while the per-row lookups into sheetdetails, a distinct paymode query and isumasterrate run on
' con1, which is opened and closed around them. Area values come from calculateArea through the
' cAREA field, and isumasterrate rates feed the receive amounts.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

#Region "Order Vs Iss.Vs Rec.Partywise Datewise"


    ''' <summary>
    ''' Expects con to be open already, since it is used here but never opened. k1 tracks the index
    ''' of the last added ListView item across both sections, so every kept row must add exactly one
    ''' item before its subitems are appended.
    ''' </summary>
    Function by_Slip()
        ' Clearing is required because k1 starts at 0 and indexes Items directly, so leftover rows
        ' would put subitems on the wrong item.
        ListView3.Items.Clear()

        Dim slipno As String
        Dim issSlipno As String
        Dim mkdummy As New MySqlCommand
        Dim mkdummy1 As New MySqlCommand
        Dim MrD As MySqlDataReader
        Dim SlipOk As Boolean = False

        Dim k1 As Integer

        k1 = 0

        Dim quality As String
        Dim size As String
        Dim color As String
        Dim paymode As String
        Dim paymode1 As String

        ' In the issue section Tqty sums the area column (subitem 6) and tpenality sums the
        ' quantity column (subitem 5); Tarea, Tamt and TpenAmt are only used after the reset in
        ' the receive section.
        Dim Tqty As Decimal = 0.0
        Dim Tarea As Decimal = 0.0
        Dim Tamt As Decimal = 0.0
        Dim TpenAmt As Decimal = 0.0
        Dim tpgs As Integer = 0
        Dim tpenality As Integer = 0

        issSlipno = ""
        Dim issorderlist As String

        ' Columns are read by position: 1 osno, 2 item text, 3 quantity, 4 tno, 5 slip used for
        ' the rate lookup, 6 unit code, 0 and 8 shown as is, 9 date.
        issorderlist = "select * from issueorder where Slipno=@slipno"
        mkdummy = New MySqlCommand(issorderlist, con)
        mkdummy.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        Dim mk As MySqlDataReader
        ' This reader stays open on con for the whole loop, and MySQL Connector/NET allows only
        ' one open reader per connection, so every nested query uses con1 instead.
        mk = mkdummy.ExecuteReader


        Try
        While mk.Read

            ' When CheckBox1 is unchecked no date filter applies; when checked a row is kept only
            ' if CheckGreaterMonth accepts both Datfrom against column 9 and column 9 against
            ' Datto. Continue runs before any item is added, so k1 stays aligned.
            If CheckBox1.Checked = False Then

            Else


                If CheckGreaterMonth(Datfrom.Text, mk.GetValue(9)) And CheckGreaterMonth(mk.GetValue(9), Datto.Text) Then
                Else
                    Continue While
                End If


            End If
            issSlipno = ""
            ListView3.Items.Add(mk.GetString(2))

            issSlipno = mk.GetString(7)
            ' Resetting stops a failed sheetdetails lookup from reusing the previous row's
            ' quality, size and slip in the rate query below.
            quality = ""
            size = ""
            slipno = ""

            ' con1 is opened per row and closed on both paths of the following Try, because the
            ' reopen further down would fail on an already open connection.
            con1.Open()
            Dim sizequality As String
            sizequality = "select * from sheetdetails where osno=@osno and tno=@tno"
            mkdummy1 = New MySqlCommand(sizequality, con1)
            mkdummy1.Parameters.AddWithValue("@osno", mk.GetString(1))
            mkdummy1.Parameters.AddWithValue("@tno", mk.GetString(4))
            Dim msq As MySqlDataReader
            msq = mkdummy1.ExecuteReader
            While msq.Read
                SlipOk = True

            End While

            ' If the sheetdetails or paymode lookup throws, the row gets dash placeholders instead
            ' of whichever of quality, size, paymode, quantity and area are still missing.
            Try
                ' Subitems 1 to 3 take sheetdetails columns 14, 2 and 4; quality and size are kept
                ' as the qlty and design parameters of the rate lookup.
                ListView3.Items(k1).SubItems.Add(msq.GetString(14))
                ListView3.Items(k1).SubItems.Add(msq.GetString(2))
                ListView3.Items(k1).SubItems.Add(msq.GetString(4))
                quality = msq.GetString(14)
                size = msq.GetString(2)
                slipno = mk.GetString(5)
                ' The sheetdetails reader must be closed before another command runs on con1.
                msq.Close()


                Dim sizequality1 As String


                ' The paymode query is scoped to the slip, osno and tno; its column 0 fills
                ' subitem 4 and is also the value passed to calculateArea.
                sizequality1 = "select distinct(paymode) from issueorder where Slipno=@slipno and  osno=@osno and tno=@tno"

                mkdummy1 = New MySqlCommand(sizequality1, con1)
                mkdummy1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                mkdummy1.Parameters.AddWithValue("@osno", mk.GetString(1))
                mkdummy1.Parameters.AddWithValue("@tno", mk.GetString(4))
                Dim ms2 As MySqlDataReader
                ms2 = mkdummy1.ExecuteReader
                While ms2.Read
                End While

                ListView3.Items(k1).SubItems.Add(ms2.GetString(0))

                ListView3.Items(k1).SubItems.Add(mk.GetString(3))
                color = mk.GetString(6)
                paymode = ms2.GetString(0)
                If mk.GetString(6) = "M" Then
                    calculateArea(ms2.GetString(0), "Meter")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * mk.GetString(3))
                ElseIf mk.GetString(6) = "F" Then
                    calculateArea(ms2.GetString(0), "Feet")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * mk.GetString(3))
                ElseIf mk.GetString(6) = "I" Then
                    calculateArea(ms2.GetString(0), "Inch")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * mk.GetString(3))
                ElseIf mk.GetString(6) = "P" Then
                    calculateArea(ms2.GetString(0), "Piece")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * mk.GetString(3))
                Else
                    calculateArea(ms2.GetString(0), "Yard")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * mk.GetString(3))
                End If
                ms2.Close()
                con1.Close()

            Catch ex As Exception
                ' Padding stops at seven entries (item text plus six subitems), so the rate values
                ' always land at indexes 7 and 8 and the totals can read indexes 5 and 6.
                While ListView3.Items(k1).SubItems.Count < 7
                    ListView3.Items(k1).SubItems.Add("-")
                End While
                msq.Close()
                con1.Close()

            End Try
            ' Both paths above closed con1, so it can be reopened here for the rate lookup.
            con1.Open()
            Dim masterrate As String

            If color = "P" Then
                masterrate = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            Else
                masterrate = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            End If

            mkdummy1 = New MySqlCommand(masterrate, con1)
            mkdummy1.Parameters.AddWithValue("@osno", mk.GetString(1))
            ' If() only replaces Nothing; after the reset these hold "" when the sheet lookup
            ' failed, and the query then matches on empty strings.
            mkdummy1.Parameters.AddWithValue("@qlty", If(quality, ""))
            mkdummy1.Parameters.AddWithValue("@design", If(size, ""))
            mkdummy1.Parameters.AddWithValue("@slipno", If(slipno, ""))
            Dim msq1 As MySqlDataReader
            msq1 = mkdummy1.ExecuteReader
            While msq1.Read
                SlipOk = True
            End While

            Try
                ' Subitems 7 and 8 take isumasterrate columns 3 and 5, or "0" each when reading
                ' them throws.
                ListView3.Items(k1).SubItems.Add(msq1.GetString(3))

                ListView3.Items(k1).SubItems.Add(msq1.GetString(5))

                msq1.Close()

            Catch ex As Exception
                ListView3.Items(k1).SubItems.Add("0")

                ListView3.Items(k1).SubItems.Add("0")

                msq1.Close()

            End Try

            ' Subitems 9 to 13 take issueorder columns 1, 5, 9, 0 and 8. Nothing catches here, so
            ' an exception leaves the method through Finally with the partial row still in the
            ' list.
            ListView3.Items(k1).SubItems.Add(mk.GetString(1))
            ListView3.Items(k1).SubItems.Add(mk.GetString(5))

            ListView3.Items(k1).SubItems.Add(mk.GetString(9))
            ListView3.Items(k1).SubItems.Add(mk.GetString(0))
            ListView3.Items(k1).SubItems.Add(mk.GetString(8))


            con1.Close()

            ' tpgs counts every kept row. The empty Catches skip "-" placeholders. tpenality is an
            ' Integer, so each Double sum is rounded back, and 0 + 2.5 stores 2.
            tpgs = tpgs + 1
            Try
                Tqty = Tqty + CDbl(ListView3.Items(k1).SubItems(6).Text)

            Catch ex As Exception

            End Try
            Try
                tpenality = tpenality + CDbl(ListView3.Items(k1).SubItems(5).Text)

            Catch ex As Exception

            End Try
            k1 = k1 + 1

        End While
        Finally
            ' Closing mk in Finally frees con for the recieved query later, even after an
            ' exception. Closing con1 here covers an exception thrown while it was open.
            mk.Close()
            con1.Close()
        End Try



        ' Totals row: subitem 1 counts rows, 5 holds tpenality and 6 holds Tqty, with dashes
        ' filling the remaining positions.
        ListView3.Items.Add("Total.")
        ListView3.Items(k1).BackColor = System.Drawing.Color.LightSkyBlue
        ListView3.Items(k1).SubItems.Add(tpgs & "  Items")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add(tpenality)
        ListView3.Items(k1).SubItems.Add(Tqty)
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")

        k1 = k1 + 1

        ' A separator row is followed by a heading row whose item text and 13 subitems label the
        ' receive columns filled below in the same order.
        ListView3.Items.Add("REC.DETAIL")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")

        k1 = k1 + 1
        ListView3.Items.Add("Rec.Date")
        ListView3.Items(k1).BackColor = System.Drawing.Color.LightPink
        ListView3.Items(k1).SubItems.Add("Quality")
        ListView3.Items(k1).SubItems.Add("Color")
        ListView3.Items(k1).SubItems.Add("Size")
        ListView3.Items(k1).SubItems.Add("Pcs.")
        ListView3.Items(k1).SubItems.Add("Area")
        ListView3.Items(k1).SubItems.Add("Weight")
        ListView3.Items(k1).SubItems.Add("Rate")
        ListView3.Items(k1).SubItems.Add("Wev.Amt.")
        ListView3.Items(k1).SubItems.Add("Penality")
        ListView3.Items(k1).SubItems.Add("Tot.Amt.")
        ListView3.Items(k1).SubItems.Add("Ch.No")
        ListView3.Items(k1).SubItems.Add("Carpet.No.")
        ListView3.Items(k1).SubItems.Add("Slip No.")

        k1 = k1 + 1


        ' In the receive section Tqty totals Wev.Amt., Tarea Area, Tamt Tot.Amt., TpenAmt
        ' Penality, PenAmt Weight and tpgs Pcs; k counts the kept rows.
        Tqty = 0.0
        Tarea = 0.0
        Tamt = 0.0
        TpenAmt = 0.0
        tpgs = 0

        Dim PenAmt As Decimal = 0.0
        Dim k As Integer = 0
        Dim itempgs As Integer = 0

        tpgs = 0

        Dim recslp As String
        ' Column positions used: 1 osno, 2 slip, 3 carpet number, 4 tno, 5 date, 6 Ch.No, 7
        ' pieces, 8 penalty, 10 weight, 11 size value for calculateArea, 12 receive date, 13 unit
        ' code.
        recslp = "select * from recieved where Slipno=@slipno"
        mkdummy = New MySqlCommand(recslp, con)
        mkdummy.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        MrD = mkdummy.ExecuteReader
        Try
        While MrD.Read

            ' With RadioButton1, column 5 must lie between Datfrom and Datto, and column 12
            ' between Datfrom and column 5. With RadioButton2, column 5 must be in range and
            ' IsDateGreater(column 5, column 12) must return False. With neither checked, no
            ' filter applies.
            If RadioButton1.Checked = True Then
                If CheckGreaterMonth(Datfrom.Text, MrD.GetValue(5)) And CheckGreaterMonth(MrD.GetValue(5), Datto.Text) Then
                    If CheckGreaterMonth(Datfrom.Text, MrD.GetValue(12)) And CheckGreaterMonth(MrD.GetValue(12), MrD.GetValue(5)) Then
                    Else
                        Continue While
                    End If
                Else
                    Continue While
                End If

            ElseIf RadioButton2.Checked = True Then
                If CheckGreaterMonth(Datfrom.Text, MrD.GetValue(5)) And CheckGreaterMonth(MrD.GetValue(5), Datto.Text) Then
                    If IsDateGreater(MrD.GetValue(5), MrD.GetValue(12)) = False Then
                    Else
                        Continue While
                    End If
                Else
                    Continue While
                End If

            End If

            itempgs = 0
            ' Empty subitems 1, 2, 7, 8 and 10 reserve indexes that the lookups below fill by
            ' position, so the order of these adds fixes every later index.
            ListView3.Items.Add(MrD.GetString(12))
            ListView3.Items(k1).SubItems.Add("")
            ListView3.Items(k1).SubItems.Add("")
            ListView3.Items(k1).SubItems.Add(MrD.GetString(11))
            ListView3.Items(k1).SubItems.Add(MrD.GetString(7))

            color = MrD.GetString(13)
            paymode = MrD.GetString(11)

            ' The unit mapping matches the issue side; the Catch writes "-", which IsNumeric later
            ' keeps out of Tarea.
            Try

                If MrD.GetString(13) = "M" Then
                    calculateArea(MrD.GetString(11), "Meter")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * MrD.GetString(7))
                ElseIf MrD.GetString(13) = "F" Then
                    calculateArea(MrD.GetString(11), "Feet")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * MrD.GetString(7))

                ElseIf MrD.GetString(13) = "P" Then
                    calculateArea(MrD.GetString(11), "Piece")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * MrD.GetString(7))

                ElseIf MrD.GetString(13) = "I" Then
                    calculateArea(MrD.GetString(11), "Inch")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * MrD.GetString(7))

                Else
                    calculateArea(MrD.GetString(11), "Yard")
                    ListView3.Items(k1).SubItems.Add(Format(cAREA, "0.00") * MrD.GetString(7))

                End If
            Catch ex As Exception
                ListView3.Items(k1).SubItems.Add("-")

            End Try

            ListView3.Items(k1).SubItems.Add(MrD.GetString(10))
            ListView3.Items(k1).SubItems.Add("")
            ListView3.Items(k1).SubItems.Add("")
            ' itempgs stays 0 when pieces are not numeric, which makes the computed amount 0.
            If IsNumeric(MrD.GetString(7)) Then itempgs = CInt(MrD.GetString(7))
            ListView3.Items(k1).SubItems.Add(MrD.GetString(8))

            ListView3.Items(k1).SubItems.Add("")

            con1.Open()
            quality = ""
            size = ""
            slipno = ""
            paymode1 = ""

            Dim sizequality As String
            sizequality = "select * from sheetdetails where osno=@osno and tno=@tno"

            mkdummy1 = New MySqlCommand(sizequality, con1)
            mkdummy1.Parameters.AddWithValue("@osno", MrD.GetString(1))
            mkdummy1.Parameters.AddWithValue("@tno", MrD.GetString(4))
            Dim msq As MySqlDataReader
            msq = mkdummy1.ExecuteReader
            ' When several sheetdetails rows match, the last one wins; when none match, the values
            ' stay "". Column 4 fills the Color column at subitem 2.
            While msq.Read
                quality = msq.GetString(14)
                size = msq.GetString(2)
                paymode1 = msq.GetString(4)
            End While
            slipno = MrD.GetString(2)
            msq.Close()
            ListView3.Items(k1).SubItems(1).Text = quality

            ListView3.Items(k1).SubItems(2).Text = paymode1

            Dim masterrate As String

            If color = "P" Then
                masterrate = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            Else
                masterrate = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            End If

            mkdummy1 = New MySqlCommand(masterrate, con1)
            mkdummy1.Parameters.AddWithValue("@osno", MrD.GetString(1))
            mkdummy1.Parameters.AddWithValue("@qlty", quality)
            mkdummy1.Parameters.AddWithValue("@design", size)
            mkdummy1.Parameters.AddWithValue("@slipno", slipno)
            Dim msq1 As MySqlDataReader
            msq1 = mkdummy1.ExecuteReader
            While msq1.Read
                slipno = msq1.GetString(5)
            End While


            Try
                ' Ch.No is added in the Try, or in the Catch when the Try failed before adding it,
                ' so index 11 always exists before Carpet.No. and Slip No. follow.
                ListView3.Items(k1).SubItems.Add(MrD.GetString(6))
                ' This uses the unrounded cAREA left by this row's calculateArea call, so nothing
                ' in between may call it again. For cAREA 2.456, rate "40" and 3 pieces, subitem 8
                ' is 294.72. With penalty "20", subitem 10 is 274.72, since Val gives 0 for
                ' non-numeric text. The Area column meanwhile shows 7.38.
                ListView3.Items(k1).SubItems(8).Text = (cAREA * msq1.GetString(3) * itempgs)
                ListView3.Items(k1).SubItems(10).Text = (cAREA * msq1.GetString(3) * itempgs) - Val(MrD.GetString(8))

                ListView3.Items(k1).SubItems(7).Text = msq1.GetString(3)
                msq1.Close()
                con1.Close()
            Catch ex As Exception
                If ListView3.Items(k1).SubItems.Count < 12 Then
                    ListView3.Items(k1).SubItems.Add("0")
                End If
                ListView3.Items(k1).SubItems(8).Text = "0"
                ListView3.Items(k1).SubItems(10).Text = "0"
                ListView3.Items(k1).SubItems(7).Text = "0"
                msq1.Close()
                con1.Close()
            End Try

            ' Carpet number and slip are appended at indexes 12 and 13, after Ch.No at 11.
            ListView3.Items(k1).SubItems.Add(MrD.GetString(3))
            ListView3.Items(k1).SubItems.Add(MrD.GetString(2))


            ' Subitems 10 and 8 are converted without a check because the Try or Catch above
            ' always leaves a number or "0" in them. The other columns hold raw column text or "-"
            ' and are checked with IsNumeric.
            If IsNumeric(ListView3.Items(k1).SubItems(5).Text) Then
                Tarea = Tarea + CDbl(ListView3.Items(k1).SubItems(5).Text)
            End If
            Tamt = Tamt + CDbl(ListView3.Items(k1).SubItems(10).Text)
            If IsNumeric(ListView3.Items(k1).SubItems(9).Text) Then TpenAmt = TpenAmt + CDbl(ListView3.Items(k1).SubItems(9).Text)
            If IsNumeric(ListView3.Items(k1).SubItems(6).Text) Then PenAmt = PenAmt + CDbl(ListView3.Items(k1).SubItems(6).Text)
            If IsNumeric(ListView3.Items(k1).SubItems(4).Text) Then tpgs = tpgs + CDbl(ListView3.Items(k1).SubItems(4).Text)
            Tqty = Tqty + CDbl(ListView3.Items(k1).SubItems(8).Text)

            k1 = k1 + 1
            k = k + 1
        End While
        Finally
            ' The receive reader is released on con and con1 is closed even when a row throws.
            MrD.Close()
            con1.Close()
        End Try

        ' Totals row: Pcs sum at 4, Area at 5, Weight at 6, Wev.Amt. at 8, Penality at 9 and
        ' Tot.Amt. at 10, with k as the row count.
        ListView3.Items.Add("Total.")
        ListView3.Items(k1).BackColor = System.Drawing.Color.LightSkyBlue
        ListView3.Items(k1).SubItems.Add(k & "  Items")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add(tpgs)
        ListView3.Items(k1).SubItems.Add(Tarea)
        ListView3.Items(k1).SubItems.Add(PenAmt)
        ListView3.Items(k1).SubItems.Add("-")
        ListView3.Items(k1).SubItems.Add(Tqty)
        ListView3.Items(k1).SubItems.Add(TpenAmt)
        ListView3.Items(k1).SubItems.Add(Tamt)
        ListView3.Items(k1).SubItems.Add("-")

    End Function
#End Region
End Class
