' Builds a material movement report in ListView3 from the issuedmaterial, creditmaterial and
' purchasematerial tables. Rows are filtered by the Datfrom–Datto range and by whichever of
' ComboBox5, cmbodrno and ComboBox1 the user filled in. Button30_Click picks one builder method
' from that combination. Each builder clears the list, appends data rows and closes each section
' with a light-blue "Total." row, keeping its own running row index. The three combo boxes are
' filled once on Load from distinct issuedmaterial values, and print copies the finished list into
' an Excel template. Queries run on the connection con, which must already be open; by_osno also
' opens and closes con1 around its nested queries.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Each report method keeps its state in local variables and in ListView3 itself, so every run
''' starts again from an empty list rather than adding to an earlier one.
''' </summary>
Public Class Material_report

    ''' <summary>
    ''' Chooses the report from which combo boxes hold text. All three filled goes to
    ''' by_id_ordr_slpno. Only ComboBox5 goes to by_id, and only ComboBox1 goes to by_slpno.
    ''' cmbodrno filled with ComboBox1 empty goes to by_osno, whether or not ComboBox5 is filled.
    ''' Every other mix falls to by_date, which ignores the combos. For example, material and slip
    ''' filled with id empty, or id and slip filled with material empty, both end in by_date.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        If cmbodrno.Text <> "" And ComboBox5.Text <> "" And ComboBox1.Text <> "" Then
            by_id_ordr_slpno()
        ElseIf ComboBox5.Text <> "" And ComboBox1.Text = "" And cmbodrno.Text = "" Then
            by_id()
        ElseIf ComboBox5.Text = "" And ComboBox1.Text <> "" And cmbodrno.Text = "" Then
            by_slpno()
        ElseIf ComboBox1.Text = "" And cmbodrno.Text <> "" Then
            by_osno()
        Else
            by_date()
        End If
    End Sub

    ''' <summary>
    ''' Lists three sections in turn: issued, credit, then purchased. Each section reads the
    ''' distinct dat values of one table, keeps those inside the range and orders them with a bubble
    ''' sort driven by CheckGreaterMonth. It then queries that table once per date in sorted order,
    ''' so rows come out grouped by date rather than in table order. k must always equal the index
    ''' of the item just added, because sub-items are attached through ListView3.Items.Item(k).
    ''' </summary>
    Function by_date()
        ' Clearing first is what lets k start at 0 and line up with the first item added below.
        ListView3.Items.Clear()

        Dim dr1, dr2 As MySqlDataReader
        Dim da1, da2 As MySqlCommand

        Dim quer As String
        Dim itm_ar As New List(Of String)
        Dim k As Integer
        Dim j As Integer
        Dim ii As Integer
        Dim m As String
        Dim ch As Boolean

        ' The date list is built first so the row queries below can run one date at a time in the
        ' sorted order.
        quer = "select distinct(dat) from issuedmaterial"
        da1 = New MySqlCommand(quer, con)
        dr1 = da1.ExecuteReader
        While dr1.Read
            ' A date is kept only when CheckGreaterMonth(Datfrom.Text, date) and
            ' CheckGreaterMonth(date, Datto.Text) both return True. Because "= True" binds tighter
            ' than And, the line is just the conjunction of the two calls.
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) = True Then
                itm_ar.Add(dr1.GetString(0))
            End If
        End While
        ' MySqlClient allows one open reader per connection, so this reader must be closed before
        ' the next command on con runs.
        dr1.Close()

        ' Bubble sort over the kept dates. After pass k the last k entries are in their final
        ' places, which is why the inner bound is Count - k. A pair is left alone when
        ' CheckGreaterMonth(earlier, later) is True and swapped otherwise. With three dates, pass
        ' 1 compares positions 0–1 and 1–2, and pass 2 compares only 0–1. With zero or one date
        ' neither loop body runs.
        For k = 1 To itm_ar.Count - 1
            For j = 1 To itm_ar.Count - k

                If CheckGreaterMonth(itm_ar(j - 1), itm_ar(j)) = True Then
                Else
                    m = itm_ar(j)
                    itm_ar(j) = itm_ar(j - 1)
                    itm_ar(j - 1) = m
                End If

            Next
        Next

        ' count and tot are reset after each section's total row. qty and item_qty are used only
        ' by the purchase section.
        Dim qty As Decimal
        Dim count As Integer = 0
        Dim tot As Decimal = 0
        Dim item_qty As Decimal = 0
        k = 0
        j = 0

        For j = 0 To itm_ar.Count - 1
            ' One query per sorted date. Each reader is closed before the next date's command is
            ' run on con.
            quer = "select * from issuedmaterial where dat=@dat"
            da1 = New MySqlCommand(quer, con)
            da1.Parameters.AddWithValue("@dat", itm_ar(j))
            dr1 = da1.ExecuteReader
            While dr1.Read
                ' The date list is already range-filtered; this repeats the same two-sided test on
                ' column 4 of each returned row.
                If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(4)) And CheckGreaterMonth(dr1.GetValue(4), Datto.Text) = True Then

                    ' Issued row layout across nine columns: column 3 as the item text, then
                    ' columns 4 to 7. A "0.00" placeholder fills sub-item 5, the credit quantity
                    ' slot, followed by columns 1, 0 and 2. Column 7 lands in sub-item 4 and is
                    ' the value summed into tot.
                    ListView3.Items.Add(dr1.GetString(3))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(4))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(5))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(6))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(7))
                    ListView3.Items.Item(k).SubItems.Add("0.00")
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(1))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(0))
                    ListView3.Items.Item(k).SubItems.Add(dr1.GetString(2))

                    count = count + 1
                    ' CDbl parses the column 7 text using the current culture; text that is not a
                    ' number raises an exception that this method does not catch. Example:
                    ' quantities "2.5" and "1.25" give tot 3.75, which the total row shows as
                    ' "3.75".
                    tot = tot + CDbl(dr1.GetString(7))
                    k = k + 1

                End If

            End While
            dr1.Close()

        Next

        ' The issued total puts the row count in sub-item 1, the section label in sub-item 2 and
        ' the sum in sub-item 4, directly under the issued quantities.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("Issued Materials")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ' k moves past the total row so the first credit row gets the next index. The date list is
        ' cleared so credit dates do not mix with issued ones.
        k = k + 1
        count = 0
        tot = 0
        itm_ar.Clear()
        ' The credit section repeats the pattern; creditmaterial rows are range-tested on column 2
        ' instead of column 4.
        quer = "select distinct(dat) from creditmaterial"
        da1 = New MySqlCommand(quer, con)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) = True Then
                itm_ar.Add(dr1.GetString(0))

            End If
        End While
        dr1.Close()

        For ii = 1 To itm_ar.Count - 1
            For j = 1 To itm_ar.Count - ii

                If CheckGreaterMonth(itm_ar(j - 1), itm_ar(j)) = True Then
                Else
                    m = itm_ar(j)
                    itm_ar(j) = itm_ar(j - 1)
                    itm_ar(j - 1) = m
                End If

            Next
        Next


        ' This loop uses its own command and reader variables, but they still run on con one at a
        ' time, each reader closed before the next date.
        For j = 0 To itm_ar.Count - 1
            m = "select * from creditmaterial where dat=@dat"
            da2 = New MySqlCommand(m, con)
            da2.Parameters.AddWithValue("@dat", itm_ar(j))
            dr2 = da2.ExecuteReader

            While dr2.Read
                If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(2)) And CheckGreaterMonth(dr2.GetValue(2), Datto.Text) = True Then

                    ' Credit row layout: column 8 as the text, then columns 2, 3 and 4. "0.00"
                    ' goes in sub-item 4, where issued quantities sit, and column 5 goes in
                    ' sub-item 5 and is summed. "-" fills sub-item 6, followed by columns 0 and 1.
                    ListView3.Items.Add(dr2.GetString(8))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(3))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
                    ListView3.Items.Item(k).SubItems.Add("0.00")
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
                    ListView3.Items.Item(k).SubItems.Add("-")
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(1))

                    count = count + 1
                    tot = tot + CDbl(dr2.GetString(5))
                    k = k + 1

                End If

            End While
            dr2.Close()
        Next

        ' The credit sum goes in sub-item 5, under the credit quantities. k is not advanced here;
        ' that happens just before the purchase rows, after their dates are sorted.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("Credit Materials")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        count = 0
        tot = 0
        itm_ar.Clear()
        ' The purchased section reads purchasematerial; its rows are range-tested on column 0.
        quer = "select distinct(dat) from purchasematerial"
        da1 = New MySqlCommand(quer, con)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) = True Then
                itm_ar.Add(dr1.GetString(0))
            End If
        End While
        dr1.Close()

        For ii = 1 To itm_ar.Count - 1
            For j = 1 To itm_ar.Count - ii

                If CheckGreaterMonth(itm_ar(j - 1), itm_ar(j)) = True Then
                Else
                    m = itm_ar(j)
                    itm_ar(j) = itm_ar(j - 1)
                    itm_ar(j - 1) = m
                End If

            Next
        Next

        ' Moves k past the credit total row. It must run before the purchase loop adds its first
        ' row.
        k = k + 1

        For j = 0 To itm_ar.Count - 1
            m = "select * from purchasematerial where dat=@dat"
            da2 = New MySqlCommand(m, con)
            da2.Parameters.AddWithValue("@dat", itm_ar(j))
            dr2 = da2.ExecuteReader

            ' qty only ever holds the current row's quantity; the running purchase sum is
            ' item_qty.
            qty = 0
            While dr2.Read
                If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) And CheckGreaterMonth(dr2.GetValue(0), Datto.Text) = True Then

                    ' Purchase row layout: column 1 as the text, then columns 0, 4 and 5, and
                    ' "0.00" in sub-item 4. The quantity from column 6 goes in sub-item 5,
                    ' followed by columns 13, 2 and 9.
                    ListView3.Items.Add(dr2.GetString(1))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
                    ListView3.Items.Item(k).SubItems.Add("0.00")

                    ' The column text is converted implicitly to Decimal. The sub-item below shows
                    ' that Decimal's default string rather than a Format pattern, and non-numeric
                    ' text raises an exception here.
                    qty = dr2.GetString(6)

                    ListView3.Items.Item(k).SubItems.Add(qty)
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(13))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
                    ListView3.Items.Item(k).SubItems.Add(dr2.GetString(9))

                    count = count + 1
                    ' item_qty accumulates across all purchase dates; the purchase total row shows
                    ' it in sub-item 5.
                    item_qty = item_qty + qty
                    k = k + 1

                End If

            End While
            dr2.Close()
        Next

        ' Last row of the report, so k is not advanced afterwards.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("Purchased Materials")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((item_qty), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")


    End Function
    ''' <summary>
    ''' Fills ComboBox5 with distinct ids, cmbodrno with distinct materials and ComboBox1 with
    ''' distinct slip numbers, both as dropdown items and as autocomplete suggestions. All values
    ''' come from issuedmaterial only, so a value present only in creditmaterial is not offered.
    ''' Items are appended without clearing, so each call after the first would list every value
    ''' again.
    ''' </summary>
    Function lod_id_odr_slp()

        Dim ch As String
        ch = "select distinct(id) from issuedmaterial "
        Dim da As MySqlCommand = New MySqlCommand(ch, con)
        Dim dr As MySqlDataReader
        dr = da.ExecuteReader
        While dr.Read
            ComboBox5.Items.Add(dr.GetString(0))
            ComboBox5.AutoCompleteCustomSource.Add(dr.GetString(0))
        End While
        ' Each reader is closed before the next command runs on the same connection.
        dr.Close()

        ch = "select distinct(material) from issuedmaterial "
        Dim da1 As MySqlCommand = New MySqlCommand(ch, con)
        Dim dr1 As MySqlDataReader
        dr1 = da1.ExecuteReader
        While dr1.Read
            cmbodrno.Items.Add(dr1.GetString(0))
            cmbodrno.AutoCompleteCustomSource.Add(dr1.GetString(0))
        End While
        dr1.Close()

        ch = "select distinct(slipno) from issuedmaterial "
        Dim da2 As MySqlCommand = New MySqlCommand(ch, con)
        Dim dr2 As MySqlDataReader
        dr2 = da2.ExecuteReader
        While dr2.Read
            ComboBox1.Items.Add(dr2.GetString(0))
            ComboBox1.AutoCompleteCustomSource.Add(dr2.GetString(0))
        End While
        dr2.Close()
    End Function

    ''' <summary>
    ''' Lists issued rows whose slipno equals ComboBox1 and that fall in the date range, then
    ''' creditmaterial rows whose challan equals the same text. The credit block applies no date
    ''' test, so every matching credit row is listed whatever Datfrom and Datto say. Each block ends
    ''' with its own total row; unlike by_date, these totals carry no section label.
    ''' </summary>
    Function by_slpno()
        ListView3.Items.Clear()
        Dim da1 As MySqlCommand
        Dim dr1, dr2 As MySqlDataReader
        Dim count As Integer = 0
        Dim tot As Decimal = 0
        Dim k As Integer = 0
        Dim da2 As MySqlCommand
        ' The slip number is passed as a parameter, so its text is sent as a value rather than
        ' spliced into the SQL.
        Dim quer As String = "select * from issuedmaterial where slipno=@slipno"
        da1 = New MySqlCommand(quer, con)
        da1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(4)) And CheckGreaterMonth(dr1.GetValue(4), Datto.Text) = True Then
                ListView3.Items.Add(dr1.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(4))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(5))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(6))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(7))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(1))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(2))

                count = count + 1
                tot = tot + CDbl(dr1.GetString(7))
                k = k + 1

            End If

        End While
        dr1.Close()

        ' The issued sum sits in sub-item 4, matching the column where issued rows carry their
        ' quantity.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ' k moves past the issued total so the first credit row is indexed correctly.
        k = k + 1
        count = 0
        tot = 0
        quer = "select * from creditmaterial where challan=@challan"
        da2 = New MySqlCommand(quer, con)
        da2.Parameters.AddWithValue("@challan", ComboBox1.Text)
        dr2 = da2.ExecuteReader
        ' No range check in this loop; every row with the matching challan is shown.
        While dr2.Read
            ListView3.Items.Add(dr2.GetString(8))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(3))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
            ListView3.Items.Item(k).SubItems.Add("0.00")
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
            ListView3.Items.Item(k).SubItems.Add("-")
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(1))
            count = count + 1
            tot = tot + CDbl(dr2.GetString(5))
            k = k + 1
        End While
        dr2.Close()

        ' The credit sum sits in sub-item 5, the credit quantity column.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
    End Function

    ''' <summary>
    ''' Same two-block layout as by_slpno, filtered on id equal to ComboBox5. Here both blocks apply
    ''' the date range: issued rows on column 4, credit rows on column 2.
    ''' </summary>
    Function by_id()
        ListView3.Items.Clear()
        Dim da1 As MySqlCommand
        Dim dr1, dr2 As MySqlDataReader
        Dim count As Integer = 0
        Dim tot As Decimal = 0
        Dim k As Integer = 0

        Dim da2 As MySqlCommand
        ' An id that matches nothing still produces both total rows, each showing "0  Items" and
        ' "0.00".
        Dim quer As String = "select * from issuedmaterial where id=@id "
        da1 = New MySqlCommand(quer, con)
        da1.Parameters.AddWithValue("@id", ComboBox5.Text)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(4)) And CheckGreaterMonth(dr1.GetValue(4), Datto.Text) = True Then
                ListView3.Items.Add(dr1.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(4))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(5))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(6))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(7))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(1))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(2))

                count = count + 1
                tot = tot + CDbl(dr1.GetString(7))
                k = k + 1

            End If

        End While
        dr1.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        k = k + 1
        count = 0
        tot = 0

        ' Credit rows are matched on the same id text as the issued rows above.
        quer = "select * from creditmaterial where id=@id"
        da2 = New MySqlCommand(quer, con)
        da2.Parameters.AddWithValue("@id", ComboBox5.Text)
        dr2 = da2.ExecuteReader
        While dr2.Read
            If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(2)) And CheckGreaterMonth(dr2.GetValue(2), Datto.Text) = True Then
                ListView3.Items.Add(dr2.GetString(8))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
                ListView3.Items.Item(k).SubItems.Add("-")
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(1))
                count = count + 1
                tot = tot + CDbl(dr2.GetString(5))
                k = k + 1
            End If
        End While
        dr2.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")

    End Function
    ''' <summary>
    ''' Filters both tables on id and material together, and applies the date range to both blocks.
    ''' The row layouts and totals match by_id.
    ''' </summary>
    Function by_id_ordr()
        ListView3.Items.Clear()
        Dim da1 As MySqlCommand
        Dim dr1, dr2 As MySqlDataReader
        Dim count As Integer = 0
        Dim tot As Decimal = 0
        Dim k As Integer = 0

        Dim da2 As MySqlCommand
        ' Both conditions must hold, so an id with no rows for the chosen material lists nothing
        ' but the total rows.
        Dim quer As String = "select * from issuedmaterial where id=@id and material=@material"
        da1 = New MySqlCommand(quer, con)
        da1.Parameters.AddWithValue("@id", ComboBox5.Text)
        da1.Parameters.AddWithValue("@material", cmbodrno.Text)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(4)) And CheckGreaterMonth(dr1.GetValue(4), Datto.Text) = True Then
                ListView3.Items.Add(dr1.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(4))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(5))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(6))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(7))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(1))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(2))

                count = count + 1
                tot = tot + CDbl(dr1.GetString(7))
                k = k + 1

            End If

        End While
        dr1.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        k = k + 1
        count = 0
        tot = 0
        quer = "select * from creditmaterial where id=@id and material=@material"
        da2 = New MySqlCommand(quer, con)
        da2.Parameters.AddWithValue("@id", ComboBox5.Text)
        da2.Parameters.AddWithValue("@material", cmbodrno.Text)
        dr2 = da2.ExecuteReader
        While dr2.Read
            If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(2)) And CheckGreaterMonth(dr2.GetValue(2), Datto.Text) = True Then
                ListView3.Items.Add(dr2.GetString(8))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
                ListView3.Items.Item(k).SubItems.Add("-")
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr2.GetString(1))
                count = count + 1
                tot = tot + CDbl(dr2.GetString(5))
                k = k + 1
            End If
        End While
        dr2.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Material-centred report with two modes chosen by chkDatail. In summary mode (unchecked), it
    ''' builds one merged, sorted date list from both tables. For each date it shows one row per
    ''' distinct challan with that challan's quantities summed, issued challans before credit ones,
    ''' and ends with one combined total row. In detail mode (checked), it lists matching rows
    ''' individually in two blocks, each with its own total. ComboBox5 narrows both modes to one id
    ''' when it has text.
    ''' </summary>
    Function by_osno()

        If chkDatail.Checked = False Then

            ' Summary mode. The rows shown here aggregate several table rows into one line per
            ' challan and date.
            ListView3.Items.Clear()
            Dim da As MySqlCommand
            Dim da1 As MySqlCommand
            Dim quer As String
            Dim dr, dr1, dr2 As MySqlDataReader
            Dim item_ar As New List(Of String)
            Dim ct, j As Integer
            Dim m As String

            ' The SQL order by is only a starting order; the CheckGreaterMonth sort further down
            ' sets the final order of the list.
            quer = "select distinct(dat) from issuedmaterial where material=@material order by dat"
            da = New MySqlCommand(quer, con)
            da.Parameters.AddWithValue("@material", cmbodrno.Text)
            dr = da.ExecuteReader
            While dr.Read
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                    item_ar.Add(dr.GetString(0))
                End If
            End While
            dr.Close()

            ' Credit dates are merged into the same list so each date is visited once for both
            ' tables.
            quer = "select distinct(dat) from creditmaterial where material=@material order by dat"
            da = New MySqlCommand(quer, con)
            da.Parameters.AddWithValue("@material", cmbodrno.Text)
            dr = da.ExecuteReader
            While dr.Read

                ' Skips a credit date already in the list by jumping to end2. Example: issued
                ' dates D1 and D2 plus credit dates D2 and D3 give the list D1, D2, D3.
                For j = 0 To item_ar.Count - 1
                    If dr.GetString(0) = item_ar(j) Then GoTo end2
                Next
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                    item_ar.Add(dr.GetString(0))
                End If
end2:

            End While
            dr.Close()

            ' Same CheckGreaterMonth bubble sort as in by_date, applied to the merged list.
            For ct = 1 To item_ar.Count - 1
                For j = 1 To item_ar.Count - ct

                    If CheckGreaterMonth(item_ar(j - 1), item_ar(j)) = True Then
                    Else
                        m = item_ar(j)
                        item_ar(j) = item_ar(j - 1)
                        item_ar(j - 1) = m
                    End If

                Next
            Next

            ' issqty counts displayed rows from both tables. iss_qty and credit_qty hold the
            ' separate quantity sums, and ch is the running row index that plays the role k has
            ' elsewhere.
            Dim stock_qty As Decimal = 0
            Dim issqty As Integer = 0
            Dim iss_qty As Decimal = 0
            Dim counts As Integer = 0
            Dim array As Integer
            Dim item_qty As Decimal = 0
            Dim credit_qty As Decimal = 0
            Dim qty As Decimal = 0
            Dim rono As Integer = 0
            Dim ch As Integer = 0

            For array = 0 To item_ar.Count - 1
                ' Without an id only date and material narrow the challans; with an id, the id
                ' must match as well.
                If ComboBox5.Text = "" Then
                    quer = "select distinct(challan) from issuedmaterial where dat=@dat and  material=@material"
                Else
                    quer = "select distinct(challan) from issuedmaterial where dat=@dat and  material=@material and  id=@id"
                End If
                da = New MySqlCommand(quer, con)
                da.Parameters.AddWithValue("@dat", item_ar(array))
                da.Parameters.AddWithValue("@material", cmbodrno.Text)
                ' @id is bound in both branches; only the query text with the id condition refers
                ' to it.
                da.Parameters.AddWithValue("@id", ComboBox5.Text)
                dr = da.ExecuteReader
                ' dr keeps con busy while it walks the challans, so the per-challan queries run on
                ' the second connection con1.
                While dr.Read
                    ' con1 must be closed at this point; every path below closes it again before
                    ' the next challan is read.
                    con1.Open()
                    ' stock_qty restarts at zero for each challan so sums never carry over between
                    ' challans.
                    stock_qty = 0
                    If ComboBox5.Text = "" Then
                        quer = "select quantity from issuedmaterial where dat=@dat and material=@material and challan=@challan"
                    Else
                        quer = "select quantity from issuedmaterial where dat=@dat and material=@material and challan=@challan and  id=@id"
                    End If
                    da1 = New MySqlCommand(quer, con1)
                    da1.Parameters.AddWithValue("@dat", item_ar(array))
                    da1.Parameters.AddWithValue("@material", cmbodrno.Text)
                    da1.Parameters.AddWithValue("@challan", dr.GetString(0))
                    da1.Parameters.AddWithValue("@id", ComboBox5.Text)
                    dr1 = da1.ExecuteReader
                    Try
                        ' Adds every quantity row of the challan. Example: rows with 2 and 3 give
                        ' 5, shown as "5.000". A value that cannot be added shows a message naming
                        ' the challan, and the loop continues without it.
                        While dr1.Read
                            Try
                                stock_qty = stock_qty + dr1.GetValue(0)
                            Catch ex As Exception
                                MsgBox("Quantity for challan " & dr.GetString(0) & " could not be read: " & ex.Message)
                            End Try
                        End While
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try

                    ' Second pass over the same challan to fetch the full columns for display;
                    ' only the first row is used.
                    Try
                        con1.Open()
                        If ComboBox5.Text = "" Then
                            quer = "select * from issuedmaterial where dat=@dat and material=@material and challan=@challan"
                        Else
                            quer = "select * from issuedmaterial where dat=@dat and material=@material and challan=@challan and id=@id"
                        End If
                        da1 = New MySqlCommand(quer, con1)
                        da1.Parameters.AddWithValue("@dat", item_ar(array))
                        da1.Parameters.AddWithValue("@material", cmbodrno.Text)
                        da1.Parameters.AddWithValue("@challan", dr.GetString(0))
                        da1.Parameters.AddWithValue("@id", ComboBox5.Text)
                        dr1 = da1.ExecuteReader
                        While dr1.Read
                            ' Summary issued row: column 3 as the text, columns 4 and 5, and
                            ' "N/A". The challan's summed quantity goes in sub-item 4 with three
                            ' decimals and "0.000" in the credit slot, followed by columns 1, 0
                            ' and 2 of the first matching row.
                            ListView3.Items.Add(dr1.GetString(3))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(4))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(5))
                            ListView3.Items.Item(ch).SubItems.Add("N/A")
                            ListView3.Items.Item(ch).SubItems.Add(Format((stock_qty), "0.000"))
                            ListView3.Items.Item(ch).SubItems.Add("0.000")
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(1))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(0))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(2))

                            issqty = issqty + 1
                            iss_qty = iss_qty + stock_qty
                            ch = ch + 1
                            ' Exit While limits output to one row per challan however many rows it
                            ' has. Those other rows count only through stock_qty.
                            Exit While
                        End While
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try

                End While
                ' Closing dr frees con for the credit challan query that follows on the same date.
                dr.Close()

                ' Credit challans for the same date are handled the same way, so within a date,
                ' issued rows come before credit rows.
                If ComboBox5.Text = "" Then
                    quer = "select distinct(challan) from creditmaterial where dat=@dat and  material=@material"
                Else
                    quer = "select distinct(challan) from creditmaterial where dat=@dat and  material=@material and id=@id"
                End If
                da = New MySqlCommand(quer, con)
                da.Parameters.AddWithValue("@dat", item_ar(array))
                da.Parameters.AddWithValue("@material", cmbodrno.Text)
                da.Parameters.AddWithValue("@id", ComboBox5.Text)
                dr = da.ExecuteReader
                While dr.Read
                    con1.Open()
                    stock_qty = 0

                    If ComboBox5.Text = "" Then
                        quer = "select quantity from creditmaterial where dat=@dat and material=@material and challan=@challan"
                    Else
                        quer = "select quantity from creditmaterial where dat=@dat and material=@material and challan=@challan and id=@id"
                    End If
                    da1 = New MySqlCommand(quer, con1)
                    da1.Parameters.AddWithValue("@dat", item_ar(array))
                    da1.Parameters.AddWithValue("@material", cmbodrno.Text)
                    da1.Parameters.AddWithValue("@challan", dr.GetString(0))
                    da1.Parameters.AddWithValue("@id", ComboBox5.Text)
                    dr1 = da1.ExecuteReader
                    Try
                        While dr1.Read
                            Try
                                ' Same per-row addition as the issued side; a value that cannot be
                                ' added is reported and skipped.
                                stock_qty = stock_qty + dr1.GetValue(0)
                            Catch ex As Exception
                                MsgBox("Quantity for challan " & dr.GetString(0) & " could not be read: " & ex.Message)
                            End Try
                        End While
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try

                    Try
                        con1.Open()
                        If ComboBox5.Text = "" Then
                            quer = "select * from creditmaterial where dat=@dat and material=@material and challan=@challan"
                        Else
                            quer = "select * from creditmaterial where dat=@dat and material=@material and challan=@challan and id=@id"
                        End If
                        da1 = New MySqlCommand(quer, con1)
                        da1.Parameters.AddWithValue("@dat", item_ar(array))
                        da1.Parameters.AddWithValue("@material", cmbodrno.Text)
                        da1.Parameters.AddWithValue("@challan", dr.GetString(0))
                        da1.Parameters.AddWithValue("@id", ComboBox5.Text)
                        dr1 = da1.ExecuteReader
                        While dr1.Read
                            ' Summary credit row: column 8 as the text and columns 2, 3 and 4.
                            ' "0.000" goes in the issued slot and the summed quantity in sub-item
                            ' 5, followed by "-" and columns 0 and 1.
                            ListView3.Items.Add(dr1.GetString(8))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(2))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(3))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(4))
                            ListView3.Items.Item(ch).SubItems.Add("0.000")
                            ListView3.Items.Item(ch).SubItems.Add(Format((stock_qty), "0.000"))
                            ListView3.Items.Item(ch).SubItems.Add("-")
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(0))
                            ListView3.Items.Item(ch).SubItems.Add(dr1.GetString(1))
                            ' Credit rows also increase issqty, so the single total row counts
                            ' rows from both tables.
                            issqty = issqty + 1
                            credit_qty = credit_qty + stock_qty
                            ch = ch + 1
                            Exit While
                        End While
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con1.Close()
                    End Try

                End While
                dr.Close()
            Next

            ' One total row for the whole summary: combined row count, the issued sum in sub-item
            ' 4 and the credit sum in sub-item 5, both to three decimals.
            ListView3.Items.Add("Total.")
            ListView3.Items(ch).BackColor = Color.LightSkyBlue
            ListView3.Items.Item(ch).SubItems.Add(issqty.ToString + "  Items")
            ListView3.Items.Item(ch).SubItems.Add("")
            ListView3.Items.Item(ch).SubItems.Add("")
            ListView3.Items.Item(ch).SubItems.Add(Format((iss_qty), "0.000"))
            ListView3.Items.Item(ch).SubItems.Add(Format((credit_qty), "0.000"))
            ListView3.Items.Item(ch).SubItems.Add("")
            ListView3.Items.Item(ch).SubItems.Add("")
            ListView3.Items.Item(ch).SubItems.Add("")
        Else

            ' Detail mode lists table rows one by one and closes each of its two blocks with its
            ' own total row.
            ListView3.Items.Clear()
            Dim da As MySqlCommand
            Dim cr_dr As MySqlDataReader
            Dim set_quer As String
            If (ComboBox5.Text = "") Then
                ' DISTINCT applies to the whole selected row, not only material, so rows identical
                ' in all seven columns collapse into one. The fixed column order is material, id,
                ' osno, challan, dat, quantity and slipno, at indexes 0 to 6 below.
                set_quer = "select distinct (material),id,osno,challan,dat,quantity,slipno from issuedmaterial where material=@material"
            Else
                set_quer = "select distinct (material),id,osno,challan,dat,quantity,slipno from issuedmaterial where material=@material and id=@id"
            End If
            da = New MySqlCommand(set_quer, con)
            da.Parameters.AddWithValue("@material", cmbodrno.Text)
            da.Parameters.AddWithValue("@id", ComboBox5.Text)
            cr_dr = da.ExecuteReader()
            Dim cout As Integer = 0
            Dim qty As Decimal = 0
            Dim list_cons_qty As Decimal = 0
            Dim k As Integer = 0

            While cr_dr.Read
                ' The range test uses dat, index 4 of the column list above.
                If CheckGreaterMonth(Datfrom.Text, cr_dr.GetValue(4)) And CheckGreaterMonth(cr_dr.GetValue(4), Datto.Text) = True Then
                    ' Detail issued row: challan as the text, then dat, material, "N/A" and
                    ' quantity in sub-item 4. "0.000" fills the credit slot, followed by osno, id
                    ' and slipno.
                    ListView3.Items.Add(cr_dr.GetString(3))
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(4))
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(0))
                    ListView3.Items.Item(k).SubItems.Add("N/A")
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(5))
                    ListView3.Items.Item(k).SubItems.Add("0.000")
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(2))
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(1))
                    ListView3.Items.Item(k).SubItems.Add(cr_dr.GetString(6))

                    cout = cout + 1
                    ' CDbl parses the quantity text by the current culture; the total shows it
                    ' with three decimals.
                    qty = qty + CDbl(cr_dr.GetString(5))
                    k = k + 1

                End If

            End While
            cr_dr.Close()

            ListView3.Items.Add("Total.")
            ListView3.Items(k).BackColor = Color.LightSkyBlue
            ListView3.Items.Item(k).SubItems.Add(cout.ToString + "  Items")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add(Format((qty), "0.000"))
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            k = k + 1

            cout = 0
            qty = 0
            ' Credit rows are read with select *, so their layout and the column 2 date test match
            ' the credit blocks of the other reports.
            Dim credit_query As String
            If (ComboBox5.Text = "") Then
                credit_query = "select * from creditmaterial where material=@material"
            Else
                credit_query = "select * from creditmaterial where material=@material and id=@id"
            End If
            Dim cr_cmd As MySqlCommand
            Dim cr2_dr As MySqlDataReader
            cr_cmd = New MySqlCommand(credit_query, con)
            cr_cmd.Parameters.AddWithValue("@material", cmbodrno.Text)
            cr_cmd.Parameters.AddWithValue("@id", ComboBox5.Text)
            cr2_dr = cr_cmd.ExecuteReader()
            While cr2_dr.Read
                If CheckGreaterMonth(Datfrom.Text, cr2_dr.GetValue(2)) And CheckGreaterMonth(cr2_dr.GetValue(2), Datto.Text) = True Then
                    ListView3.Items.Add(cr2_dr.GetString(8))
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(2))
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(3))
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(4))
                    ListView3.Items.Item(k).SubItems.Add("0.000")
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(5))
                    ListView3.Items.Item(k).SubItems.Add("-")
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(0))
                    ListView3.Items.Item(k).SubItems.Add(cr2_dr.GetString(1))
                    cout = cout + 1
                    qty = qty + CDbl(cr2_dr.GetString(5))
                    k = k + 1
                End If
            End While
            cr2_dr.Close()

            ListView3.Items.Add("Total.")
            ListView3.Items(k).BackColor = Color.LightSkyBlue
            ListView3.Items.Item(k).SubItems.Add(cout.ToString + "  Items")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add(Format((qty), "0.000"))
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
            ListView3.Items.Item(k).SubItems.Add("")
        End If

    End Function

    ''' <summary>
    ''' Narrowest report. Issued rows must match id, material and slipno and fall in the date range.
    ''' Credit rows must match id, material and challan equal to ComboBox1, and are listed without
    ''' any date test.
    ''' </summary>
    Function by_id_ordr_slpno()
        ListView3.Items.Clear()
        Dim da1 As MySqlCommand
        Dim dr1, dr2 As MySqlDataReader
        Dim count As Integer = 0
        Dim tot As Decimal = 0
        Dim k As Integer = 0

        Dim da2 As MySqlCommand
        ' All three combo texts must match the same row, so a slip number from another id or
        ' material lists only the total rows.
        Dim quer As String = "select * from issuedmaterial where id=@id and material=@material and slipno=@slipno"
        da1 = New MySqlCommand(quer, con)
        da1.Parameters.AddWithValue("@id", ComboBox5.Text)
        da1.Parameters.AddWithValue("@material", cmbodrno.Text)
        da1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        dr1 = da1.ExecuteReader
        While dr1.Read
            If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(4)) And CheckGreaterMonth(dr1.GetValue(4), Datto.Text) = True Then
                ListView3.Items.Add(dr1.GetString(3))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(4))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(5))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(6))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(7))
                ListView3.Items.Item(k).SubItems.Add("0.00")
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(1))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(0))
                ListView3.Items.Item(k).SubItems.Add(dr1.GetString(2))

                count = count + 1
                tot = tot + CDbl(dr1.GetString(7))
                k = k + 1

            End If

        End While
        dr1.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        k = k + 1
        count = 0
        tot = 0

        quer = "select * from creditmaterial where id=@id and challan=@challan and material=@material"
        da2 = New MySqlCommand(quer, con)
        da2.Parameters.AddWithValue("@id", ComboBox5.Text)
        da2.Parameters.AddWithValue("@challan", ComboBox1.Text)
        da2.Parameters.AddWithValue("@material", cmbodrno.Text)
        dr2 = da2.ExecuteReader
        ' No range check here; every credit row matching all three values is listed.
        While dr2.Read
            ListView3.Items.Add(dr2.GetString(8))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(2))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(3))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(4))
            ListView3.Items.Item(k).SubItems.Add("0.00")
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(5))
            ListView3.Items.Item(k).SubItems.Add("-")
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(0))
            ListView3.Items.Item(k).SubItems.Add(dr2.GetString(1))
            count = count + 1
            tot = tot + CDbl(dr2.GetString(5))
            k = k + 1
        End While
        dr2.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(k).SubItems.Add(count.ToString + "  Items")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add(Format((tot), "0.00"))
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
        ListView3.Items.Item(k).SubItems.Add("")
    End Function

    ''' <summary>
    ''' Runs before any report, so the combos are filled once. con must already be open, because
    ''' lod_id_odr_slp runs commands on it without opening it.
    ''' </summary>
    Private Sub Material_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lod_id_odr_slp()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the material_consumption form closes, so the Focus call runs only
    ''' after that form is gone.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim Form As New material_consumption
        Form.ShowDialog()
        Form.Focus()
    End Sub

    ''' <summary>
    ''' The True or False returned by print is not used; failures have already been shown to the
    ''' user inside print.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        print()
    End Sub

    ''' <summary>
    ''' Opens the Mat_Report.xls template, writes the title and filter labels, and copies ListView3
    ''' into the sheet. It then saves a copy under Common Files\XL_Report. Any exception, including
    ''' a missing template or sheet, is caught and its message shown to the user.
    ''' </summary>
    Function print() As Boolean

        ' The outer Try covers starting Excel, opening the template and finding the sheet; the
        ' inner one covers saving.
        Try


            Dim xlApp As Excel.Application
            Dim xlWorkBook As Excel.Workbook
            Dim xlWorkSheet As Excel.Worksheet
            Dim Count, IncCount As Integer

            ' Each print call starts a new Excel instance rather than reusing a running one.
            xlApp = New Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_Report.xls")

            ' Looks the worksheet up by the name "sheet1"; a template whose sheet has another name
            ' raises an exception, reported by the outer Catch.
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")

            ' Excel is made visible before the cells are written, so the user watches the sheet
            ' fill.
            xlApp.Application.Visible = True
            ' Data rows start at row 10; rows 4, 6 and 7 hold the title and filter labels written
            ' below.
            Dim r As Integer = 10
            Dim cell As Integer = 0
            Dim index As Integer
            Dim qty_iss As Double = 0


            '****************************************** WRITE DATA HERE
            xlWorkSheet.Cells(4, 1) = "Material Issue Report"

            ' A filter label is written only for a combo with text: material at (6,1), slip number
            ' at (6,5) and weaver id at (7,1).
            If cmbodrno.Text <> "" Then
                xlWorkSheet.Cells(6, 1) = "Material : " + cmbodrno.Text
            End If
            If ComboBox1.Text <> "" Then
                xlWorkSheet.Cells(6, 5) = "Slip No : " + ComboBox1.Text
            End If
            If ComboBox5.Text <> "" Then
                xlWorkSheet.Cells(7, 1) = "Weaver Id : " + ComboBox5.Text
            End If

            ' Each ListView item becomes one sheet row, with the item text and SubItems 1 to 8 in
            ' columns 1 to 9. Every row the report methods add, totals included, carries exactly
            ' eight sub-items, so SubItems(8) exists. Example: five items fill rows 10 to 14.
            For index = 0 To ListView3.Items.Count - 1
                xlWorkSheet.Cells(r, 1) = ListView3.Items.Item(index).Text
                xlWorkSheet.Cells(r, 2) = ListView3.Items.Item(index).SubItems(1).Text
                xlWorkSheet.Cells(r, 3) = ListView3.Items.Item(index).SubItems(2).Text
                xlWorkSheet.Cells(r, 4) = ListView3.Items.Item(index).SubItems(3).Text
                xlWorkSheet.Cells(r, 5) = ListView3.Items.Item(index).SubItems(4).Text
                xlWorkSheet.Cells(r, 6) = ListView3.Items.Item(index).SubItems(5).Text
                xlWorkSheet.Cells(r, 7) = ListView3.Items.Item(index).SubItems(6).Text
                xlWorkSheet.Cells(r, 8) = ListView3.Items.Item(index).SubItems(7).Text
                xlWorkSheet.Cells(r, 9) = ListView3.Items.Item(index).SubItems(8).Text
                r = r + 1
            Next

            ' The timestamp has no leading zeros, so 9:05 gives "9_5". Two saves in the same
            ' minute produce the same file name.
            Try
                ' The file name starts with a space. The timestamp stops at minutes, on the 24-hour
                ' clock.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" + " Mat_Report_" & Format(Date.Now, "d_M_yyyy H_m"))
                ' References are released only after a successful save. Excel is not told to quit,
                ' so the visible workbook stays open for the user.
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
                Return True
            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ReleaseComObject lowers the reference count of the runtime wrapper around the Excel object.
    ''' Because obj is passed ByVal, setting it to Nothing clears only this parameter, not the
    ''' caller's variable. GC.Collect in Finally runs whether or not the release threw.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged

    End Sub


End Class
