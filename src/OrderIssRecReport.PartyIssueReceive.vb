' Builds a two-part report in ListView3 for the id chosen in ComboBox5. The first part has one row
' per issue order and the second has one row per received entry, and each part ends in a totals
' row. Both parts read their main table through con. A second connection, con1, runs the per-row
' lookups in sheetdetails, issueorder and isumasterrate, and it is opened and closed for each row.
' Area comes from calculateArea, and the code reads cAREA right after each call, so it relies on
' that call to leave its result there.
Imports MySql.Data.MySqlClient
Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function by_ord()
        ' Clearing first lets j start at 0 and still equal the index of each newly added item. Any
        ' item left over would shift every Items(j) below.
        ListView3.Items.Clear()
        Dim cmd As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim str As String
        Dim slipno As String
        Dim exist As Boolean = False
        Dim size As String

        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        Dim chkid As String
        Dim digit As String
        Dim j As Integer = 0
        Dim PT As String
        Dim strQ As String
        Dim strD As String
        Dim strS As String
        Dim PQlty As String
        Dim PAL As Integer
        Dim OKT As Integer
        Dim areaTot As Decimal
        Dim Tamt As Decimal
        Dim ToTamt As Decimal
        Dim Tpcs As Decimal
        Dim amtper As Decimal
        Dim AMTw As Decimal
        Dim itm As Integer = 0
        areaTot = 0.0
        Tamt = 0.0
        ToTamt = 0.0
        Tpcs = 0.0
        amtper = 0.0
        OKT = 0
        Dim Cust As String = ""
        str = "select * from issueorder where id=@id"
        ' con is used here without being opened, so it must already be open. Its reader dr stays
        ' open for the whole loop, which is why the nested lookups run on con1: a MySQL connection
        ' serves only one open reader at a time.
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", ComboBox5.Text)
        dr = cmd.ExecuteReader()
        Try
        Do While dr.Read
            ' The date filter checks column 2 of issueorder by default and column 9 when CheckBox1
            ' is ticked. Rows outside Datfrom..Datto jump to label 1 without adding an item, so j
            ' does not advance for them.
            If CheckBox1.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(2)) And CheckGreaterMonth(dr.GetValue(2), Datto.Text) Then
                Else
                    GoTo 1
                End If
            Else
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(9)) And CheckGreaterMonth(dr.GetValue(9), Datto.Text) Then
                Else
                    GoTo 1
                End If
            End If
            chkid = ""
            strQ = ""
            strD = ""
            strS = ""
            ' Issue rows are built by position: date, quality, design, sheetdetails column 4,
            ' paymode, pieces, area, rate, isumasterrate column 5, osno, slipno, then columns 9, 0
            ' and 8. The totals read subitems 5 and 6 by position, so this order must hold.
            ListView3.Items.Add(dr.GetString(2))
            chkid = dr.GetString(7)
            con1.Open()
            str = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
            dr1 = cmd1.ExecuteReader
            ' This loop only sets exist. The fields used below are read after it, from wherever
            ' the reader was left.
            Do While dr1.Read
                exist = True
            Loop
            Try
                ListView3.Items(j).SubItems.Add(dr1.GetString(14))
                ListView3.Items(j).SubItems.Add(dr1.GetString(2))
                ListView3.Items(j).SubItems.Add(dr1.GetString(4))
                strQ = dr1.GetString(14)
                strD = dr1.GetString(2)
                strS = dr.GetString(5)
                dr1.Close()
                ' paymode is looked up with the full key of this issue row, and its value is
                ' passed to calculateArea as the size string.
                str = "select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno"
                cmd1 = New MySqlCommand(str, con1)
                cmd1.Parameters.AddWithValue("@id", ComboBox5.Text)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                cmd1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                dr1 = cmd1.ExecuteReader()
                Do While dr1.Read
                Loop
                ListView3.Items(j).SubItems.Add(dr1.GetString(0))
                ListView3.Items(j).SubItems.Add(dr.GetString(3))
                PT = dr1.GetString(0)
                PQlty = dr.GetString(6)
                If dr.GetString(6) = "M" Then
                    calculateArea(dr1.GetString(0), "Meter")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(3)))
                ElseIf dr.GetString(6) = "F" Then
                    calculateArea(dr1.GetString(0), "Feet")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(3)))
                ElseIf dr.GetString(6) = "P" Then
                    calculateArea(dr1.GetString(0), "Piece")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(3)))
                ElseIf dr.GetString(6) = "I" Then
                    calculateArea(dr1.GetString(0), "Inch")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(3)))
                Else
                    calculateArea(dr1.GetString(0), "Yard")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(3)))
                End If
                dr1.Close()
                con1.Close()
            Catch ex As Exception
                ' If any read in the Try fails, the row is padded with "-" up to seven subitems,
                ' so subitems 5 and 6 exist for the totals. A "-" in subitem 6 is what makes the
                ' area total skip the row.
                Do While ListView3.Items(j).SubItems.Count < 7
                    ListView3.Items(j).SubItems.Add("-")
                Loop
                dr1.Close()
                con1.Close()
            End Try

            con1.Open()
            ' Both branches build the same rate query. Its key is the quality and design just read
            ' from sheetdetails, plus this row's slipno from column 5.
            If PQlty = "P" Then
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
            Else
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
            End If
            cmd1 = New MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@qlty", strQ)
            cmd1.Parameters.AddWithValue("@design", strD)
            cmd1.Parameters.AddWithValue("@slipno", strS)
            dr1 = cmd1.ExecuteReader()
            Do While dr1.Read
                exist = True
            Loop
            Try
                ListView3.Items(j).SubItems.Add(dr1.GetString(3))
                ListView3.Items(j).SubItems.Add(dr1.GetString(5))
                dr1.Close()
            Catch ex As Exception
                ' Missing rate data shows as "0" in both columns, so the later subitem positions
                ' stay fixed.
                ListView3.Items(j).SubItems.Add("0")
                ListView3.Items(j).SubItems.Add("0")
                dr1.Close()
            End Try
            ListView3.Items(j).SubItems.Add(dr.GetString(1))
            ListView3.Items(j).SubItems.Add(dr.GetString(5))
            ListView3.Items(j).SubItems.Add(dr.GetString(9))
            Try
                ' Columns 0 and 8 can fail to read as strings, for instance when they are NULL.
                ' The blanks keep the column count.
                ListView3.Items(j).SubItems.Add(dr.GetString(0))
                ListView3.Items(j).SubItems.Add(dr.GetString(8))
            Catch ex As Exception
                ListView3.Items(j).SubItems.Add("")
                ListView3.Items(j).SubItems.Add("")
            End Try
            con1.Close()
            itm = itm + 1
            ' areaTot adds subitem 6 only when it is not the "-" placeholder. Pieces in subitem 5
            ' go into OKT, and a value that cannot convert is skipped silently.
            If ListView3.Items(j).SubItems(6).Text <> "-" Then areaTot = areaTot + ListView3.Items(j).SubItems(6).Text
            Try
                OKT = OKT + ListView3.Items(j).SubItems(5).Text
            Catch ex As Exception

            End Try
            ' j advances only for rows actually added, so it stays the index of the next item.
            j = j + 1
1:
        Loop
        Finally
            ' These closes also run when a lookup throws, so dr is closed before con is reused for
            ' the received query, and con1 is not left open.
            dr.Close()
            con1.Close()
        End Try
        ' Issue totals: the item count goes in subitem 1, pieces in subitem 5 and area in subitem
        ' 6, matching the issue row layout.
        ListView3.Items.Add("Total.")
        ListView3.Items(j).BackColor = Color.LightSkyBlue
        ListView3.Items(j).SubItems.Add(CStr(itm) & "  Items")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add(OKT)
        ListView3.Items(j).SubItems.Add(areaTot)
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")

        ListView3.Items(j).SubItems.Add("")
        j = j + 1
        ' A spacer row comes first, then a header row naming the received columns. Received rows
        ' fill these same positions.
        ListView3.Items.Add("REC.DETAIL")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        j = j + 1
        ListView3.Items.Add("Rec.Date")
        ListView3.Items(j).BackColor = Color.LightPink
        ListView3.Items(j).SubItems.Add("Quality")
        ListView3.Items(j).SubItems.Add("Color")
        ListView3.Items(j).SubItems.Add("Size")
        ListView3.Items(j).SubItems.Add("Pcs.")
        ListView3.Items(j).SubItems.Add("Area")
        ListView3.Items(j).SubItems.Add("Weight")
        ListView3.Items(j).SubItems.Add("Rate")
        ListView3.Items(j).SubItems.Add("Wev.Amt.")
        ListView3.Items(j).SubItems.Add("Penality")
        ListView3.Items(j).SubItems.Add("Tot.Amt.")
        ListView3.Items(j).SubItems.Add("Ch.No")
        ListView3.Items(j).SubItems.Add("Carpet.No")
        ListView3.Items(j).SubItems.Add("Slip No")
        j = j + 1
        ' All running totals are reset so the received totals do not include issue figures.
        areaTot = 0.0
        Tamt = 0.0
        ToTamt = 0.0
        Tpcs = 0.0
        amtper = 0.0
        OKT = 0
        AMTw = 0.0
        PAL = 0
        digit = ""
        slipno = ""
        Dim sizeP, sizeF As String
        itm = 0
        str = "select * from recieved where id=@id"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", ComboBox5.Text)
        dr = cmd.ExecuteReader()
        Try
        Do While dr.Read
            ' With no radio button set, column 12 must lie in the range. With RadioButton1, column
            ' 5 must be in range and column 12 must fall between Datfrom and column 5. With
            ' RadioButton2, column 5 must be in range and IsDateGreater(column 5, column 12) must
            ' be False. Any other row jumps to label 4.
            If RadioButton1.Checked = False And RadioButton2.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) And CheckGreaterMonth(dr.GetValue(12), Datto.Text) Then
                Else
                    GoTo 4
                End If
            Else
                If RadioButton1.Checked = True Then
                    sizeP = dr.GetString(5)
                    sizeF = dr.GetString(12)
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) And CheckGreaterMonth(dr.GetValue(5), Datto.Text) Then
                        If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) And CheckGreaterMonth(dr.GetValue(12), dr.GetValue(5)) Then
                        Else
                            GoTo 4
                        End If
                    Else
                        GoTo 4
                    End If
                ElseIf RadioButton2.Checked = True Then
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) And CheckGreaterMonth(dr.GetValue(5), Datto.Text) Then
                        If IsDateGreater(dr.GetValue(5), dr.GetValue(12)) = False Then
                        Else
                            GoTo 4
                        End If
                    Else
                        GoTo 4
                    End If
                End If
            End If
            PAL = 0
            slipno = ""
            ' Subitems 1 and 2 are placeholders filled after the sheetdetails lookup. Subitems 7,
            ' 8 and 10 start as "-" and are later overwritten with the rate, the weaving amount
            ' and the total amount.
            ListView3.Items.Add(dr.GetString(12))
            ListView3.Items(j).SubItems.Add("")
            ListView3.Items(j).SubItems.Add("")
            ListView3.Items(j).SubItems.Add(dr.GetString(11))
            ListView3.Items(j).SubItems.Add(dr.GetString(7))

            Try
                PQlty = dr.GetString(13)
                PT = dr.GetString(11)
                If dr.GetString(13) = "M" Then
                    calculateArea(dr.GetString(11), "Meter")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(7)))
                ElseIf dr.GetString(13) = "F" Then
                    calculateArea(dr.GetString(11), "Feet")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(7)))
                ElseIf dr.GetString(13) = "P" Then
                    calculateArea(dr.GetString(11), "Piece")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(7)))
                ElseIf dr.GetString(13) = "I" Then
                    calculateArea(dr.GetString(11), "Inch")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(7)))
                Else
                    calculateArea(dr.GetString(11), "Yard")
                    ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00") * CDbl(dr.GetString(7)))
                End If
            Catch ex As Exception
                ' A failed area calculation shows "-", which the area total below skips.
                ListView3.Items(j).SubItems.Add("-")
            End Try
            ListView3.Items(j).SubItems.Add(dr.GetString(10))
            ListView3.Items(j).SubItems.Add("-")
            ListView3.Items(j).SubItems.Add("-")
            ' PAL is an Integer and is used as the multiplier in the amount; pieces that are not
            ' numeric leave it at 0.
            If IsNumeric(dr.GetString(7)) Then PAL = dr.GetString(7)
            ListView3.Items(j).SubItems.Add(dr.GetString(8))
            ListView3.Items(j).SubItems.Add("-")
            con1.Open()
            strQ = ""
            strD = ""
            strS = ""
            str = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
            dr1 = cmd1.ExecuteReader()
            ' If several sheetdetails rows match, the last one's quality, design and column 4 win.
            ' If none match, they stay empty and the rate lookup then finds nothing.
            Do While dr1.Read
                slipno = dr1.GetString(4)
                strQ = dr1.GetString(14)
                strD = dr1.GetString(2)
            Loop
            ' The rate lookup uses this received row's column 2 as its slipno.
            strS = dr.GetString(2)
            dr1.Close()

            ListView3.Items(j).SubItems(1).Text = strQ
            ListView3.Items(j).SubItems(2).Text = slipno

            If PQlty = "P" Then
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
            Else
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
            End If
            cmd1 = New MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@qlty", strQ)
            cmd1.Parameters.AddWithValue("@design", strD)
            cmd1.Parameters.AddWithValue("@slipno", strS)
            dr1 = cmd1.ExecuteReader()
            strS = ""
            Do While dr1.Read
                strS = dr1.GetString(5)

            Loop
            Try
                ListView3.Items(j).SubItems.Add(dr.GetString(6))
                ' The weaving amount is cAREA, not rounded here, times the rate times PAL. The
                ' total amount subtracts the penalty in column 8. For example, cAREA 1.5, rate 100
                ' and 4 pieces give 600, and a penalty of 50 leaves 550.
                ListView3.Items(j).SubItems(8).Text = CDbl(cAREA * dr1.GetString(3) * PAL)
                ListView3.Items(j).SubItems(10).Text = CDbl(cAREA * dr1.GetString(3) * PAL) - Val(dr.GetString(8))
                ListView3.Items(j).SubItems(7).Text() = dr1.GetString(3)

                dr1.Close()
                con1.Close()
            Catch ex As Exception
                ' If the Add on the first Try line already ran, the row has 12 subitems and no
                ' extra "0" is added, so the next two Adds still land at positions 12 and 13.
                If ListView3.Items(j).SubItems.Count < 12 Then ListView3.Items(j).SubItems.Add("0")
                ListView3.Items(j).SubItems(8).Text = "0"
                ListView3.Items(j).SubItems(10).Text = "0"
                ListView3.Items(j).SubItems(7).Text = "0"

                dr1.Close()
                con1.Close()
            End Try
            ListView3.Items(j).SubItems.Add(dr.GetString(3))
            ListView3.Items(j).SubItems.Add(dr.GetString(2))

            If ListView3.Items(j).SubItems(5).Text <> "-" Then areaTot = areaTot + ListView3.Items(j).SubItems(5).Text
            ' Subitem 10 is converted without a numeric check because both the Try and the Catch
            ' above set it to a number or "0".
            Tamt = Tamt + ListView3.Items(j).SubItems(10).Text
            If IsNumeric(ListView3.Items(j).SubItems(9).Text) Then ToTamt = ToTamt + ListView3.Items(j).SubItems(9).Text
            If IsNumeric(ListView3.Items(j).SubItems(6).Text) Then amtper = amtper + ListView3.Items(j).SubItems(6).Text
            If IsNumeric(ListView3.Items(j).SubItems(4).Text) Then OKT = OKT + ListView3.Items(j).SubItems(4).Text
            AMTw = AMTw + ListView3.Items(j).SubItems(8).Text

            j = j + 1
            itm = itm + 1
4:
        Loop
        Finally
            dr.Close()
            ' dr1 is Nothing when no row in either section reached a lookup, hence the check.
            If dr1 IsNot Nothing Then dr1.Close()
            con1.Close()
        End Try
        ' Received totals line up with the header: pieces, area and weight, then the weaving
        ' amount, penalty and total amount in subitems 8 to 10.
        ListView3.Items.Add("Total.")
        ListView3.Items(j).BackColor = Color.LightSkyBlue
        ListView3.Items(j).SubItems.Add(CStr(itm) & "  Items")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add("")
        ListView3.Items(j).SubItems.Add(OKT)
        ListView3.Items(j).SubItems.Add(areaTot)
        ListView3.Items(j).SubItems.Add(amtper)
        ListView3.Items(j).SubItems.Add("")

        ListView3.Items(j).SubItems.Add(AMTw)
        ListView3.Items(j).SubItems.Add(ToTamt)
        ListView3.Items(j).SubItems.Add(Tamt)
        ListView3.Items(j).SubItems.Add("-")

    End Function

End Class
