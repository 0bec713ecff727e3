' Builds a payment balance listing in the listDue ListView from one of three MySQL sources:
' received slips, purchase challans, or a finishing table chosen by name. It can also export that
' listing into an Excel template. Each report collects the distinct dates inside the Datfrom–Datto
' range and bubble-sorts them with CheckGreaterMonth. It expands them into parallel key lists,
' then for each id writes detail rows, a blue Total row, a Summery header, green recap rows and a
' Grand Total. Queries on con run without opening it, so con must already be open, while con1 and
' con3 are opened and closed here around nested lookups; calculateArea must run before cAREA is
' read.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Public Class Payment_Report2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

#Region "Show Report"
    ''' <summary>
    ''' Chooses the report from the radio buttons: RadioButton1 runs the received-slip report,
    ''' RadioButton3 the purchase report, and any other state the finishing report. The finishing
    ''' report needs a name in cmbId because that name decides which table is read.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If RadioButton1.Checked = True Then
            weav_data()
        ElseIf RadioButton3.Checked = True Then
            purch_data()
        Else
            If cmbId.Text = "" Then
                MsgBox("Please select Finishing Type")
                Exit Sub
            End If
            fin_data()
        End If
    End Sub
    ''' <summary>
    ''' Fills listDue for the finishing type named in cmbId. BINDING, KHATTI, THOKAI and REPAIR
    ''' group rows by len1 and use column 11 times the row count as the quantity. Every other name
    ''' groups by len2 and uses the area calculateArea leaves in cAREA. All queries go against the
    ''' table name built into ftb.
    ''' </summary>
    Public Function fin_data()
        listDue.Items.Clear()
        Dim ck1 As Boolean = False
        Dim cmd, cmd1 As MySqlCommand
        Dim rdn As MySqlDataReader
        Dim idx As Integer = 0
        ' gIds, gIdz, gIdIsu, gIdd, gIdz2, gIdd5, gIdAm5 and gIdLoss are parallel lists. Entry k
        ' of each holds one id's subtotal figures, added when that id's blue Total row is written
        ' and replayed later in the recap section.
        Dim gIds As New List(Of String)
        Dim itc As Integer = 0
        Dim gIdz As New List(Of Integer)
        Dim gIdIsu As New List(Of Integer)
        Dim gIdd As New List(Of Decimal)
        Dim gIdz2, gIdd5, gIdAm5, gIdLoss As New List(Of Decimal)
        Dim fInd As New List(Of String)
        Dim fInd1 As New List(Of String)
        Dim fInd2 As New List(Of String)
        Dim iz, iz1 As New List(Of String)
        Dim sz3 As Decimal = 0
        Dim sz4 As Decimal = 0
        Dim gmtr As Decimal
        Dim gA5, gC5 As Decimal
        Dim gL5 As Integer
        Dim fInds As New List(Of String)
        Dim fInd3 As New List(Of String)
        Dim idxl As Integer
        Dim idyyl As Integer
        Dim ftb As String = ""
        Dim swp As String
        Dim slp As String
        Dim sq As String
        ' Maps the finishing name to the suffix of its data table. If several rows match, the last
        ' one read decides ftb.
        sq = "select tablename from finishingtype where finishingname=@fn"
        cmd = New MySqlCommand(sq, con)
        cmd.Parameters.AddWithValue("@fn", cmbId.Text)
        rdn = cmd.ExecuteReader
        While rdn.Read
            ftb = "finishing" & rdn.GetString(0)
        End While
        rdn.Close()
        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        ' A table name cannot be a command parameter, so ftb is concatenated into every query
        ' below. A date is kept only when CheckGreaterMonth holds from Datfrom to the date and
        ' from the date to Datto.
        Dim sql As String = "select distinct(rdat) from " & ftb & ""
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader
        While rdn.Read
            If CheckGreaterMonth(Datfrom.Text, rdn.GetValue(0)) = True And CheckGreaterMonth(rdn.GetValue(0), Datto.Text) = True Then
                fInds.Add(rdn.GetString(0))
            End If
        End While
        rdn.Close()
        ' Bubble sort of the date strings, swapping a pair whenever CheckGreaterMonth(earlier,
        ' later) is False. With three dates, the first pass compares positions 0–1 and 1–2 and the
        ' second only 0–1. After that each adjacent pair is in the order CheckGreaterMonth
        ' accepts.
        For idxl = 1 To fInds.Count - 1
            For idyyl = 1 To fInds.Count - idxl
                If CheckGreaterMonth(fInds(idyyl - 1), fInds(idyyl)) = True Then

                Else
                    swp = fInds(idyyl)
                    fInds(idyyl) = fInds(idyyl - 1)
                    fInds(idyyl - 1) = swp
                End If
            Next
        Next
        idx = 0
        idyyl = 0
        ' Expands each sorted date into its distinct challans. fInd (challan) and fInd1 (date)
        ' grow in step, so index k in both names the same pair.
        For idxl = 0 To fInds.Count - 1
            sql = "select distinct(challan) from " & ftb & " where  rdat=@rd order by challan"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@rd", fInds(idxl))
            rdn = cmd.ExecuteReader
            While rdn.Read
                fInd.Add(rdn.GetString(0))
                fInd1.Add(fInds(idxl))
            End While
            rdn.Close()
        Next
        ' fInds is reused from here: it now receives the date of each (date, challan, size)
        ' triple, in step with iz (size) and iz1 (challan).
        fInds.Clear()
        For idxl = 0 To fInd1.Count - 1
            ' The four fixed types list their len1 values and any other name its len2 values. This
            ' matches the column the row query below filters on.
            If cmbId.Text = "BINDING" Then
                sql = "select distinct(len1) from " & ftb & " where  rdat=@rd and challan=@ch "
            ElseIf cmbId.Text = "KHATTI" Then
                sql = "select distinct(len1) from " & ftb & " where  rdat=@rd and challan=@ch "
            ElseIf cmbId.Text = "THOKAI" Then
                sql = "select distinct(len1) from " & ftb & " where  rdat=@rd and challan=@ch "
            ElseIf cmbId.Text = "REPAIR" Then
                sql = "select distinct(len1) from " & ftb & " where  rdat=@rd and challan=@ch "
            Else
                sql = "select distinct(len2) from " & ftb & " where  rdat=@rd and challan=@ch"
            End If
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@rd", fInd1(idxl))
            cmd.Parameters.AddWithValue("@ch", fInd(idxl))
            rdn = cmd.ExecuteReader

            While rdn.Read
                iz.Add(rdn.GetString(0))
                iz1.Add(fInd(idxl))
                fInds.Add(fInd1(idxl))
            End While
            rdn.Close()
        Next
        ' Every id in the table is listed, whatever its dates. An id with no row in the range adds
        ' nothing because itc stays 0 for it.
        sql = "select distinct(id) from " & ftb & " order by id"
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader
        While rdn.Read
            fInd2.Add(rdn.GetString(0))
        End While
        rdn.Close()
        fInd.Clear()
        gIds.Clear()
        fInd3.Clear()
        fInd1.Clear()
        ' Outer loop per id, inner loop over every triple, so rows come out grouped by id and,
        ' within an id, in sorted date order. Each pair costs one query, so the round trips equal
        ' ids times triples.
        For idyyl = 0 To fInd2.Count - 1
            For idxl = 0 To fInds.Count - 1
                ck1 = False
                Dim ci As Integer = 0
                If cmbId.Text = "BINDING" Then
                    sql = "select * from " & ftb & " where id=@id  and challan=@ch and len1=@ln and rdat=@rd"
                ElseIf cmbId.Text = "KHATTI" Then
                    sql = "select * from " & ftb & " where id=@id  and challan=@ch and len1=@ln and rdat=@rd"
                ElseIf cmbId.Text = "THOKAI" Then
                    sql = "select * from " & ftb & " where id=@id  and challan=@ch and len1=@ln and rdat=@rd"
                ElseIf cmbId.Text = "REPAIR" Then
                    sql = "select * from " & ftb & " where id=@id  and challan=@ch and len1=@ln and rdat=@rd"
                Else
                    sql = "select * from " & ftb & " where id=@id  and challan=@ch and len2=@ln and rdat=@rd"
                End If
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@id", fInd2(idyyl))
                cmd.Parameters.AddWithValue("@ch", iz1(idxl))
                cmd.Parameters.AddWithValue("@ln", iz(idxl))
                cmd.Parameters.AddWithValue("@rd", fInds(idxl))
                ' ci counts the rows matching this id, challan, size and date, and ck1 records
                ' that at least one matched.
                rdn = cmd.ExecuteReader
                While rdn.Read
                    ck1 = True
                    ci = ci + 1
                End While

                slp = ""
                ' The columns used below are read from rdn after the counting loop has consumed
                ' its rows, so they come from the reader as that loop left it. idx must equal the
                ' index of the item just added, because every SubItems call addresses the row
                ' through idx.
                If ck1 = True Then
                    listDue.Items.Add(rdn.GetString(14))
                    listDue.Items(idx).SubItems.Add(fInd2(idyyl))
                    listDue.Items(idx).SubItems.Add("-")
                    listDue.Items(idx).SubItems.Add(rdn.GetString(7))
                    slp = rdn.GetString(2)
                    Try
                        listDue.Items(idx).SubItems.Add(iz(idxl))
                        listDue.Items(idx).SubItems.Add(ci)
                        If cmbId.Text = "BINDING" Then
                            listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * ci)
                        ElseIf cmbId.Text = "KHATTI" Then
                            listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * ci)
                        ElseIf cmbId.Text = "THOKAI" Then
                            listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * ci)
                        ElseIf cmbId.Text = "REPAIR" Then
                            listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * ci)
                        Else
                            If rdn.GetString(4) = "M" Then
                                calculateArea(iz(idxl), "Meter")
                                listDue.Items(idx).SubItems.Add(Format(cAREA * ci, "0.00"))
                            ElseIf rdn.GetString(4) = "F" Then
                                calculateArea(iz(idxl), "Feet")
                                listDue.Items(idx).SubItems.Add(Format(cAREA * ci, "0.00"))
                            ElseIf rdn.GetString(4) = "Y" Then
                                calculateArea(iz(idxl), "Yard")
                                listDue.Items(idx).SubItems.Add(Format(cAREA * ci, "0.00"))
                            ElseIf rdn.GetString(4) = "I" Then
                                calculateArea(iz(idxl), "Inch")
                                listDue.Items(idx).SubItems.Add(Format(cAREA * ci, "0.00"))
                            ElseIf rdn.GetString(4) = "P" Then
                                calculateArea(iz(idxl), "Piece")
                                listDue.Items(idx).SubItems.Add(Format(cAREA * ci, "0.00"))
                            End If
                        End If
                    Catch ex As Exception
                        listDue.Items(idx).SubItems.Add(iz(idxl))
                        listDue.Items(idx).SubItems.Add(ci)
                        listDue.Items(idx).SubItems.Add(0)
                    End Try
                    ' Column 7 is the rate from column 12 and column 8 the amount, quantity times
                    ' rate. For example, column 11 at 2.5, rate 10 and 4 rows give 100.
                    listDue.Items(idx).SubItems.Add(rdn.GetString(12))
                    If cmbId.Text = "BINDING" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci)
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci)
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci)
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci)
                    Else
                        listDue.Items(idx).SubItems.Add(CDbl((cAREA * ci)) * CDbl(rdn.GetString(12)))
                    End If
                    ' Column 9 is always "0" in this report. Column 10 subtracts column 15 of the
                    ' row from the amount, so an amount of 100 less 30 shows 70.
                    listDue.Items(idx).SubItems.Add("0")
                    If cmbId.Text = "BINDING" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci - CDbl(rdn.GetString(15)))
                    ElseIf cmbId.Text = "KHATTI" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci - CDbl(rdn.GetString(15)))
                    ElseIf cmbId.Text = "THOKAI" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci - CDbl(rdn.GetString(15)))
                    ElseIf cmbId.Text = "REPAIR" Then
                        listDue.Items(idx).SubItems.Add(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci - CDbl(rdn.GetString(15)))
                    Else
                        listDue.Items(idx).SubItems.Add(CDbl(cAREA) * CDbl(rdn.GetString(12)) * ci - CDbl(rdn.GetString(15)))
                    End If
                    ' Column 11 is 0.0206 times the amount, formatted to two decimals and
                    ' converted back into the Decimal cl; an amount of 100 gives 2.06.
                    Dim cl As Decimal = "0"
                    If cmbId.Text = "BINDING" Then
                        cl = Format(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci * 0.0206, "0.00")
                    ElseIf cmbId.Text = "KHATTI" Then
                        cl = Format(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci * 0.0206, "0.00")
                    ElseIf cmbId.Text = "THOKAI" Then
                        cl = Format(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci * 0.0206, "0.00")
                    ElseIf cmbId.Text = "REPAIR" Then
                        cl = Format(CDbl(rdn.GetString(11)) * CDbl(rdn.GetString(12)) * ci * 0.0206, "0.00")
                    Else
                        cl = Format(((cAREA * ci) * CDbl(rdn.GetString(12))) * 0.0206, "0.00")
                    End If
                    listDue.Items(idx).SubItems.Add(cl)
                    ' sz3 adds the rounded quantity. The other running totals are read back from
                    ' the subitems just written, so they follow the text those cells hold.
                    If cmbId.Text = "BINDING" Then
                        sz3 = CDbl(sz3) + CDbl(Format(CDbl(rdn.GetString(11)) * ci, "0.00"))
                    ElseIf cmbId.Text = "KHATTI" Then
                        sz3 = CDbl(sz3) + CDbl(Format(CDbl(rdn.GetString(11)) * ci, "0.00"))
                    ElseIf cmbId.Text = "THOKAI" Then
                        sz3 = CDbl(sz3) + CDbl(Format(CDbl(rdn.GetString(11)) * ci, "0.00"))
                    ElseIf cmbId.Text = "REPAIR" Then
                        sz3 = CDbl(sz3) + CDbl(Format(CDbl(rdn.GetString(11)) * ci, "0.00"))
                    Else
                        sz3 = CDbl(sz3) + CDbl(Format(cAREA * ci, "0.00"))
                    End If
                    sz4 = CDbl(sz4) + CDbl(listDue.Items(idx).SubItems(10).Text)
                    ' Only the column 8 sum is guarded; if its text does not convert, gmtr is left
                    ' unchanged for this row.
                    Try
                        gmtr = CDbl(gmtr) + CDbl(listDue.Items(idx).SubItems(8).Text)
                    Catch ex As Exception
                    End Try
                    gC5 = CDbl(gC5) + CDbl(listDue.Items(idx).SubItems(9).Text)
                    gL5 = CInt(gL5 + CDbl(listDue.Items(idx).SubItems(5).Text))
                    gA5 = CDbl(gA5) + CDbl(listDue.Items(idx).SubItems(11).Text)
                    idx = idx + 1
                    itc = itc + 1
                End If
                rdn.Close()
            Next
            ' Writes the id's blue subtotal in the same column positions as its detail rows: count
            ' 5, quantity 6, amount 8, zero column 9, balance 10, last column 11. It stores the
            ' figures in the parallel g-lists and zeroes the accumulators for the next id.
            If itc > 0 Then
                listDue.Items.Add("Total.")
                listDue.Items(idx).BackColor = Color.LightSkyBlue
                listDue.Items(idx).SubItems.Add(itc & "  Items")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(gL5)
                listDue.Items(idx).SubItems.Add(sz3)
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(gmtr)
                listDue.Items(idx).SubItems.Add(gC5)
                listDue.Items(idx).SubItems.Add(sz4)
                listDue.Items(idx).SubItems.Add(gA5)
                gIdz.Add(itc)
                gIdIsu.Add(gL5)
                gIdd.Add(sz3)
                gIds.Add(fInd2(idyyl))
                gIdz2.Add(gmtr)
                gIdAm5.Add(sz4)
                gIdd5.Add(gC5)
                gIdLoss.Add(gA5)

                itc = 0
                sz3 = "0"
                sz4 = "0"
                gA5 = "0"
                gmtr = "0"
                gC5 = "0"
                gL5 = 0
                gmtr = 0
                idx = idx + 1
            End If
        Next
        ' The Summery row carries only nine subitems, fewer than the other rows; the export reads
        ' subitems 10 and 11 inside Try blocks for that reason.
        listDue.Items.Add("Summery")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")

        ' The accumulators are reused for the grand total with other meanings: itc sums counts and
        ' sm item numbers. sz3 sums quantities, sz4 amounts, gC5 the zero column, gA5 balances and
        ' gmtr the last column, in the order they are written below.
        idx = idx + 1
        itc = 0
        sz3 = "0"
        sz4 = "0"
        gA5 = "0"
        gmtr = "0"
        gC5 = "0"
        gL5 = 0
        gmtr = 0
        Dim sm As Decimal = 0
        ' One green recap row per id that produced rows. The id takes column 1 and the item count
        ' moves to column 2, while columns 5–11 keep the subtotal layout.
        For idyyl = 0 To gIdLoss.Count - 1
            listDue.Items.Add("Total.")
            listDue.Items(idx).BackColor = Color.LightGreen
            listDue.Items(idx).SubItems.Add(gIds(idyyl))

            listDue.Items(idx).SubItems.Add(gIdz(idyyl) & "  Items")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdIsu(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd(idyyl))
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdz2(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdAm5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdLoss(idyyl))
            idx = idx + 1
            itc = itc + gIdIsu(idyyl)
            sm = sm + gIdz(idyyl)
            sz3 = sz3 + gIdd(idyyl)
            sz4 = sz4 + gIdz2(idyyl)
            gA5 = gA5 + gIdAm5(idyyl)
            gC5 = gC5 + gIdd5(idyyl)
            gmtr = gmtr + gIdLoss(idyyl)
        Next
        ' Grand Total uses the recap column positions, so in the exported sheet its figures line
        ' up under the recap rows.
        listDue.Items.Add("Grand Total")
        listDue.Items(idx).BackColor = Color.LightSkyBlue
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(sm & "  Items")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(itc)
        listDue.Items(idx).SubItems.Add(sz3)
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(sz4)
        listDue.Items(idx).SubItems.Add(gC5)
        listDue.Items(idx).SubItems.Add(gA5)
        listDue.Items(idx).SubItems.Add(gmtr)
    End Function
    ''' <summary>
    ''' Fills listDue from the recieved table, grouped by id, then date, slip and received size.
    ''' Quantities are summed from column 7 rather than counted. The street, issue details and
    ''' master rate come from extra lookups on con1. CheckBox1 adds a date check that can turn a row
    ''' pink and lower its rate.
    ''' </summary>
    Public Function weav_data()
        listDue.Items.Clear()
        Dim ck1 As Boolean = False
        Dim ck2 As Boolean
        Dim cmd, cmd1 As MySqlCommand
        Dim rdn As MySqlDataReader
        Dim idx As Integer = 0
        Dim gIds As New List(Of String)
        Dim itc As Integer = 0
        Dim gIdz As New List(Of Integer)
        Dim gIdIsu As New List(Of Integer)
        Dim gIdd As New List(Of Decimal)
        Dim gIdz2, gIdd5, gIdAm5, gIdLoss As New List(Of Decimal)
        Dim ln As List(Of String)
        Dim fInds, fInds1, fInds2, ids As New List(Of String)
        Dim iz, iz1 As New List(Of String)
        Dim sz3 As Decimal = 0
        Dim sz4 As Decimal = 0
        Dim gmtr As Decimal = "0"
        Dim gA5, gC5 As Decimal
        Dim gL5 As Integer
        Dim idxl As Integer
        Dim idyyl As Integer
        Dim ireq As Decimal
        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        ln = New List(Of String)
        ln.Clear()
        ' Same date filter and bubble sort as the finishing report, applied to recdate.
        Dim sql As String = "select distinct(recdate) from recieved"
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader
        While rdn.Read
            If CheckGreaterMonth(Datfrom.Text, rdn.GetValue(0)) = True And CheckGreaterMonth(rdn.GetValue(0), Datto.Text) = True Then
                fInds.Add(rdn.GetString(0))
            End If
        End While
        rdn.Close()
        For idxl = 1 To fInds.Count - 1
            For idyyl = 1 To fInds.Count - idxl
                If CheckGreaterMonth(fInds(idyyl - 1), fInds(idyyl)) = True Then

                Else
                    Dim ftb As String = fInds(idyyl)
                    fInds(idyyl) = fInds(idyyl - 1)
                    fInds(idyyl - 1) = ftb
                End If
            Next
        Next
        idx = 0
        idyyl = 0
        ' fInds1 (slip) and fInds2 (date) grow in step, one entry per distinct slip on each date.
        For idxl = 0 To fInds.Count - 1
            sql = "select distinct(slipno) from recieved where  recdate=@rd"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@rd", fInds(idxl))
            rdn = cmd.ExecuteReader
            While rdn.Read
                fInds1.Add(rdn.GetString(0))
                fInds2.Add(fInds(idxl))
            End While
            rdn.Close()
        Next
        fInds.Clear()
        ' Expands each slip and date into its distinct received sizes. iz, iz1 and fInds then hold
        ' size, slip and date at the same index.
        For idxl = 0 To fInds2.Count - 1
            sql = "select distinct(recievedsiz) from recieved where  slipno=@sl and recdate=@rd order by recievedsiz"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@sl", fInds1(idxl))
            cmd.Parameters.AddWithValue("@rd", fInds2(idxl))
            rdn = cmd.ExecuteReader

            While rdn.Read
                iz.Add(rdn.GetString(0))
                iz1.Add(fInds1(idxl))
                fInds.Add(fInds2(idxl))
            End While
            rdn.Close()
        Next
        sql = "select distinct(id) from recieved order by id"
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader
        While rdn.Read
            ids.Add(rdn.GetString(0))
        End While
        rdn.Close()
        fInds1.Clear()
        gIds.Clear()
        ln.Clear()
        fInds2.Clear()
        ck2 = False
        For idyyl = 0 To ids.Count - 1
            For idxl = 0 To fInds.Count - 1
                ck1 = False
                Dim ci As Integer = 0
                sql = "select * from recieved where id=@id  and slipno=@sl and recievedsiz=@sz and recdate=@rd"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@id", ids(idyyl))
                cmd.Parameters.AddWithValue("@sl", iz1(idxl))
                cmd.Parameters.AddWithValue("@sz", iz(idxl))
                cmd.Parameters.AddWithValue("@rd", fInds(idxl))
                rdn = cmd.ExecuteReader
                Dim sz1 As String
                ' ci sums column 7 of the matching rows, converting to Integer after each
                ' addition. Fractions are therefore rounded step by step: 1.4 then 1.4 gives
                ' CInt(1.4)=1, then CInt(2.4)=2. sz1 keeps column 5 of the last row.
                While rdn.Read
                    sz1 = rdn.GetString(5)
                    ci = CInt(ci + CDbl(rdn.GetString(7)))
                    ck1 = True
                End While
                If ck1 = True Then
                    ' The item text joins the date with column 5, and column 1 is column 0 of the
                    ' received row.
                    listDue.Items.Add(fInds(idxl) & "  - " & sz1)
                    listDue.Items(idx).SubItems.Add(rdn.GetString(0))
                    Dim chk As Boolean
                    Dim zx11 As String
                    Dim cmd11 As MySqlCommand
                    Dim rd11 As MySqlDataReader
                    ' con still carries the open reader rdn, and a MySQL connection allows one
                    ' open reader at a time, so the street lookup runs on con1. Each distinct
                    ' street found is appended; when none is found or the lookup fails, a single
                    ' "--" is appended instead.
                    Try
                        con1.Open()
                        chk = False
                        zx11 = "select distinct(street) from contractor where cid=@cid"
                        cmd11 = New MySqlCommand(zx11, con1)
                        cmd11.Parameters.AddWithValue("@cid", rdn.GetString(0))
                        rd11 = cmd11.ExecuteReader
                        While rd11.Read
                            chk = True
                            listDue.Items(idx).SubItems.Add(rd11.GetString(0))
                        End While
                        rd11.Close()
                        con1.Close()
                    Catch ex As Exception
                        listDue.Items(idx).SubItems.Add("--")
                        chk = True
                        If rd11 IsNot Nothing Then rd11.Close()
                        con1.Close()
                    End Try
                    If chk = False Then listDue.Items(idx).SubItems.Add("--")
                    ' Column 3 is the slip from column 2, and column 4 is a blank placeholder
                    ' overwritten once the design is known. Column 5 is the summed quantity.
                    listDue.Items(idx).SubItems.Add(rdn.GetString(2))
                    listDue.Items(idx).SubItems.Add(" ")
                    listDue.Items(idx).SubItems.Add(ci)
                    ' Column 6 is the area for the size in column 11 and the unit letter in column
                    ' 13. It is rounded to two decimals before being multiplied by the quantity,
                    ' whereas the amounts below use cAREA unrounded. A failure writes "-".
                    Try
                        If rdn.GetString(13) = "M" Then
                            calculateArea(rdn.GetString(11), "Meter")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(13) = "F" Then
                            calculateArea(rdn.GetString(11), "Feet")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(13) = "Y" Then
                            calculateArea(rdn.GetString(11), "Yard")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(13) = "I" Then
                            calculateArea(rdn.GetString(11), "Inch")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(13) = "P" Then
                            calculateArea(rdn.GetString(11), "Piece")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        End If
                    Catch ex As Exception
                        listDue.Items(idx).SubItems.Add("-")
                    End Try
                    ' Looks up the issue details for the order in column 1, column 4 and the slip.
                    ' The loop only advances the reader, and quality and design are then read from
                    ' it as the loop left it; if that throws, both stay empty.
                    con1.Open()
                    Dim zz As String = ""
                    Dim ccc As String = ""
                    Dim hh3 As String = ""
                    zx11 = "select * from isudetails where osno=@os and wf=@wf and slipno=@sl"
                    cmd11 = New MySqlCommand(zx11, con1)
                    cmd11.Parameters.AddWithValue("@os", rdn.GetString(1))
                    cmd11.Parameters.AddWithValue("@wf", rdn.GetString(4))
                    cmd11.Parameters.AddWithValue("@sl", rdn.GetString(2))
                    rd11 = cmd11.ExecuteReader
                    Try
                        While rd11.Read

                        End While
                        zz = rd11.GetString(3)
                        ccc = rd11.GetString(4)
                        hh3 = rdn.GetString(2)
                    Catch ex As Exception

                    End Try
                    rd11.Close()
                    listDue.Items(idx).SubItems(3).Text = listDue.Items(idx).SubItems(3).Text
                    ' Column 4 becomes the size followed by the design from the issue details.
                    listDue.Items(idx).SubItems(4).Text = rdn.GetString(11) & "  " & ccc
                    Dim sz5 As Decimal = "0"
                    Dim isz As Decimal = "0"
                    Dim cmd111 As MySqlCommand
                    Dim rd111 As MySqlDataReader
                    ' Finds the master rate for the order, quality, design and slip. Column 3 is
                    ' the rate used for the amount and column 5 the rate used for column 9. When
                    ' several rows match, the last one decides both.
                    zx11 = "select * from isumasterrate where osno=@os and qlty=@ql and design=@dg and  slipno=@sl"
                    cmd111 = New MySqlCommand(zx11, con1)
                    cmd111.Parameters.AddWithValue("@os", rdn.GetString(1))
                    cmd111.Parameters.AddWithValue("@ql", zz)
                    cmd111.Parameters.AddWithValue("@dg", ccc)
                    cmd111.Parameters.AddWithValue("@sl", hh3)
                    rd111 = cmd111.ExecuteReader
                    While rd111.Read
                        Try
                            sz5 = rd111.GetString(3)
                            isz = rd111.GetString(5)
                            ' With CheckBox1 ticked, a third connection is needed because con and
                            ' con1 both hold open readers. Only the first ddat/recdate row is
                            ' examined. When CheckGreaterMonth(ddat, recdate) holds, the row turns
                            ' pink and 125 is taken off the rate, so 300 becomes 175.
                            If CheckBox1.Checked = True Then
                                ck2 = False
                                con3.Open()
                                Dim zx35 As String = "select ddat,recdate from recieved where id=@id  and slipno=@sl and recievedsiz=@sz and recdate=@rd"
                                Dim cmd35 As New MySqlCommand(zx35, con3)
                                cmd35.Parameters.AddWithValue("@id", ids(idyyl))
                                cmd35.Parameters.AddWithValue("@sl", iz1(idxl))
                                cmd35.Parameters.AddWithValue("@sz", iz(idxl))
                                cmd35.Parameters.AddWithValue("@rd", fInds(idxl))
                                Dim rd35 As MySqlDataReader = cmd35.ExecuteReader()
                                Try
                                    While rd35.Read
                                        If CheckGreaterMonth(rd35.GetValue(0), rd35.GetValue(1)) = True Then
                                            ck2 = True
                                        End If
                                        Exit While
                                    End While
                                    rd35.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    rd35.Close()
                                    con3.Close()
                                End Try
                                If ck2 = True Then
                                    listDue.Items(idx).BackColor = Color.LightPink
                                    sz5 = sz5 - 125
                                End If
                            End If
                        Catch ex As Exception
                            ' Any failure while reading a rate sets both rates to 0, so the
                            ' figures written below become 0.
                            sz5 = "0"
                            isz = "0"
                        End Try
                    End While
                    ' Columns 7–11 hold, in order: the rate; the amount (area × rate × quantity);
                    ' the second rate × area × quantity; the amount minus column 8 of the received
                    ' row; and 2.06 per hundred of the amount. With area 2, rate 50 and quantity
                    ' 10, the amount is 1000. With 200 in column 8, the balance is 800 and the
                    ' last column 20.60.
                    Try
                        listDue.Items(idx).SubItems.Add(sz5)
                        Dim vv11 As Decimal = Format(cAREA * sz5 * ci, "0.00")
                        listDue.Items(idx).SubItems.Add(vv11)
                        vv11 = Format(isz * cAREA * ci, "0.00")
                        listDue.Items(idx).SubItems.Add(vv11)
                        vv11 = Format(CDbl(cAREA * sz5 * ci) - CDbl(rdn.GetString(8)), "0.00")
                        listDue.Items(idx).SubItems.Add(vv11)
                        vv11 = Format((cAREA * sz5 * ci / 100) * 2.06, "0.00")
                        listDue.Items(idx).SubItems.Add(vv11)
                        sz5 = "0"
                        isz = "0"
                        rd111.Close()
                        con1.Close()
                    Catch ex As Exception
                        ' On failure five zeros are appended instead, and the rate reader and con1
                        ' are still closed.
                        listDue.Items(idx).SubItems.Add("0")
                        listDue.Items(idx).SubItems.Add("0")
                        listDue.Items(idx).SubItems.Add("0")
                        listDue.Items(idx).SubItems.Add("0")
                        listDue.Items(idx).SubItems.Add("0")
                        rd111.Close()
                        con1.Close()
                    End Try
                    ' Running totals read back from the row: gmtr the area, sz4 the amount, gA5
                    ' column 9, sz3 the balance, gL5 the quantity and gC5 the last column. These
                    ' slots differ from the ones the finishing report uses.
                    gmtr = CDbl(gmtr) + CDbl(listDue.Items(idx).SubItems(6).Text)
                    sz3 = CDbl(sz3) + CDbl(listDue.Items(idx).SubItems(10).Text)
                    sz4 = CDbl(sz4) + CDbl(listDue.Items(idx).SubItems(8).Text)
                    gA5 = CDbl(gA5) + CDbl(listDue.Items(idx).SubItems(9).Text)
                    gL5 = CInt(gL5 + CDbl(listDue.Items(idx).SubItems(5).Text))
                    Try
                        gC5 = CDbl(gC5) + CDbl(listDue.Items(idx).SubItems(11).Text)
                    Catch ex As Exception
                    End Try

                    idx = idx + 1
                    itc = itc + 1
                End If
                rdn.Close()

            Next
            ' Blue subtotal for the id: quantity 5, area 6, amount 8, column 9 sum 9, balance 10,
            ' last column 11. The same figures go into the g-lists for the recap.
            If itc > 0 Then
                listDue.Items.Add("Total.")
                listDue.Items(idx).BackColor = Color.LightSkyBlue
                listDue.Items(idx).SubItems.Add(itc & "  Items")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(gL5)
                listDue.Items(idx).SubItems.Add(gmtr)
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(sz4)
                listDue.Items(idx).SubItems.Add(gA5)
                listDue.Items(idx).SubItems.Add(sz3)
                listDue.Items(idx).SubItems.Add(gC5)
                gIdz.Add(itc)
                gIdIsu.Add(gL5)
                gIdd.Add(gmtr)
                gIds.Add(ids(idyyl))
                gIdz2.Add(sz4)
                gIdAm5.Add(sz3)
                gIdd5.Add(gA5)
                gIdLoss.Add(gC5)
                itc = 0
                gmtr = "0"
                sz3 = "0"
                gC5 = "0"
                sz4 = "0"
                gA5 = "0"
                gL5 = 0
                sz4 = "0"
                idx = idx + 1
            End If
        Next
        listDue.Items.Add("Summery")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        ' For the grand total, itc sums quantities and ireq item counts. gmtr sums areas, sz3
        ' amounts, gA5 column 9, gC5 balances and sz4 the last column.
        idx = idx + 1
        itc = 0
        gmtr = "0"
        sz3 = "0"
        gC5 = "0"
        sz4 = "0"
        gA5 = "0"
        gL5 = 0
        sz4 = "0"
        ireq = "0"
        For idyyl = 0 To gIdLoss.Count - 1
            listDue.Items.Add("Total.")
            listDue.Items(idx).BackColor = Color.LightGreen
            listDue.Items(idx).SubItems.Add(gIds(idyyl))

            listDue.Items(idx).SubItems.Add(gIdz(idyyl) & "  Items")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdIsu(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd(idyyl))
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdz2(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdAm5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdLoss(idyyl))
            idx = idx + 1
            itc = itc + gIdIsu(idyyl)
            ireq = ireq + gIdz(idyyl)
            gmtr = gmtr + gIdd(idyyl)
            sz3 = sz3 + gIdz2(idyyl)
            gC5 = gC5 + gIdAm5(idyyl)
            gA5 = gA5 + gIdd5(idyyl)
            sz4 = sz4 + gIdLoss(idyyl)
        Next
        listDue.Items.Add("Grand Total")
        listDue.Items(idx).BackColor = Color.LightSkyBlue
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(ireq & "  Items")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(itc)
        listDue.Items(idx).SubItems.Add(gmtr)
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(sz3)
        listDue.Items(idx).SubItems.Add(gA5)
        listDue.Items(idx).SubItems.Add(gC5)
        listDue.Items(idx).SubItems.Add(sz4)
    End Function
    ''' <summary>
    ''' Fills listDue from the purchase table, grouped by sid, then date, challan, size and rate.
    ''' The row count is the quantity, and column 11 of the group's rows is summed and taken off the
    ''' amount.
    ''' </summary>
    Public Function purch_data()
        listDue.Items.Clear()
        Dim ck1 As Boolean = False
        Dim cmd, cmd1 As New MySqlCommand
        Dim rdn As MySqlDataReader
        Dim idx As Integer = 0
        Dim gIds As New List(Of String)
        Dim iOpp As Integer = 0
        Dim gIdz As New List(Of Integer)
        Dim gIdIsu As New List(Of Integer)
        Dim gIdd As New List(Of Decimal)
        Dim gIdz2, gIdd5, gIdAm5, gIdLoss, allRate As New List(Of Decimal)
        Dim allSid As New List(Of String)
        Dim ln As List(Of String)
        Dim fInds, fInds1, fInds2, ids As New List(Of String)
        Dim iz, iz1 As New List(Of String)
        Dim sz3 As Decimal = 0
        Dim sz4 As Decimal = 0
        Dim gmtr As Decimal = "0"
        Dim gA5, gC5 As Decimal
        Dim gL5 As Integer
        Dim idxl As Integer
        Dim idyyl As Integer
        Dim ireq As Decimal
        ln = New List(Of String)
        ln.Clear()
        ' Same date filter and bubble sort as the other reports, applied to dat.
        Dim sql As String = "select distinct(dat) from purchase"
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader()
        While rdn.Read
            If CheckGreaterMonth(Datfrom.Text, rdn.GetValue(0)) = True And CheckGreaterMonth(rdn.GetValue(0), Datto.Text) = True Then
                fInds.Add(rdn.GetString(0))
            End If
        End While
        rdn.Close()
        For idxl = 1 To fInds.Count - 1
            For idyyl = 1 To fInds.Count - idxl
                If CheckGreaterMonth(fInds(idyyl - 1), fInds(idyyl)) = True Then

                Else
                    Dim ftb As String = fInds(idyyl)
                    fInds(idyyl) = fInds(idyyl - 1)
                    fInds(idyyl - 1) = ftb
                End If
            Next
        Next
        idx = 0
        idyyl = 0
        For idxl = 0 To fInds.Count - 1
            sql = "select distinct(challan) from purchase where  dat=@dt"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dt", fInds(idxl))
            rdn = cmd.ExecuteReader
            While rdn.Read
                fInds1.Add(rdn.GetString(0))
                fInds2.Add(fInds(idxl))
            End While
            rdn.Close()
        Next
        fInds.Clear()
        For idxl = 0 To fInds2.Count - 1
            sql = "select distinct(siz) from purchase where  challan=@ch and dat=@dt order by siz"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@ch", fInds1(idxl))
            cmd.Parameters.AddWithValue("@dt", fInds2(idxl))
            rdn = cmd.ExecuteReader

            While rdn.Read
                iz.Add(rdn.GetString(0))
                iz1.Add(fInds1(idxl))
                fInds.Add(fInds2(idxl))
            End While
            rdn.Close()
        Next
        sql = "select distinct(sid) from purchase order by sid"
        cmd = New MySqlCommand(sql, con)
        rdn = cmd.ExecuteReader
        While rdn.Read
            ids.Add(rdn.GetString(0))
        End While
        rdn.Close()
        fInds1.Clear()
        gIds.Clear()
        ln.Clear()
        fInds2.Clear()
        ' Splits each sid and (date, challan, size) triple by distinct rate into five parallel
        ' lists: allSid, fInds1 challan, ln size, fInds2 date and allRate. A triple with two rates
        ' yields two entries and so two report rows.
        For idyyl = 0 To ids.Count - 1
            For idxl = 0 To fInds.Count - 1
                sql = "select distinct(rate) from purchase where sid=@sid  and challan=@ch and siz=@sz and  dat=@dt"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@sid", ids(idyyl))
                cmd.Parameters.AddWithValue("@ch", iz1(idxl))
                cmd.Parameters.AddWithValue("@sz", iz(idxl))
                cmd.Parameters.AddWithValue("@dt", fInds(idxl))
                rdn = cmd.ExecuteReader
                While rdn.Read
                    allRate.Add(rdn.GetString(0))
                    allSid.Add(ids(idyyl))
                    fInds1.Add(iz1(idxl))
                    ln.Add(iz(idxl))
                    fInds2.Add(fInds(idxl))
                End While
                rdn.Close()
            Next
        Next
        ' The triple-level lists are no longer used; from here the five rate-level lists drive the
        ' rows.
        iz1.Clear()
        gIds.Clear()
        iz.Clear()
        fInds.Clear()
        For idyyl = 0 To ids.Count - 1
            For idxl = 0 To fInds2.Count - 1
                ' Only entries whose allSid matches the current sid are queried, so each sid's
                ' rows stay together above its subtotal.
                If allSid(idxl) <> ids(idyyl) Then Continue For
                ck1 = False
                Dim ci As Integer = 0
                Dim rt As Decimal = 0
                sql = "select * from purchase where sid=@sid  and challan=@ch and siz=@sz and  dat=@dt and rate=@rt"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@sid", ids(idyyl))
                cmd.Parameters.AddWithValue("@ch", fInds1(idxl))
                cmd.Parameters.AddWithValue("@sz", ln(idxl))
                cmd.Parameters.AddWithValue("@dt", fInds2(idxl))
                cmd.Parameters.AddWithValue("@rt", CStr(allRate(idxl)))
                rdn = cmd.ExecuteReader
                ' ci counts matching rows and rt sums their column 11; both start at 0 for every
                ' group.
                While rdn.Read
                    ci = ci + 1
                    ck1 = True
                    rt = rt + rdn.GetString(11)
                End While
                If ck1 = True Then
                    ' Item text is the date. Column 1 takes column 4 of the row, column 3 takes
                    ' column 2, and column 4 joins columns 7 and 6.
                    listDue.Items.Add(fInds2(idxl))
                    listDue.Items(idx).SubItems.Add(rdn.GetString(4))
                    listDue.Items(idx).SubItems.Add("-")
                    listDue.Items(idx).SubItems.Add(rdn.GetString(2))
                    listDue.Items(idx).SubItems.Add(rdn.GetString(7) & "  " & rdn.GetString(6))
                    listDue.Items(idx).SubItems.Add(ci)
                    ' Area for the size in column 7 and unit letter in column 10, rounded before
                    ' being multiplied by the row count; "-" on failure.
                    Try
                        If rdn.GetString(10) = "M" Then
                            calculateArea(rdn.GetString(7), "Meter")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(10) = "F" Then
                            calculateArea(rdn.GetString(7), "Feet")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(10) = "Y" Then
                            calculateArea(rdn.GetString(7), "Yard")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(10) = "I" Then
                            calculateArea(rdn.GetString(7), "Inch")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        ElseIf rdn.GetString(10) = "P" Then
                            calculateArea(rdn.GetString(7), "Piece")
                            listDue.Items(idx).SubItems.Add(Format(cAREA, "0.00") * ci)
                        End If
                    Catch ex As Exception
                        listDue.Items(idx).SubItems.Add("-")
                    End Try
                    Dim zz As String = ""
                    Dim ccc As String = ""
                    Dim hh3 As String = ""
                    ' Columns 7–11 hold, in order: the rate from column 9; the amount (area × rate
                    ' × count); a fixed 0; the amount minus rt; and 2.06 per hundred of that
                    ' balance rather than of the amount. With area 3, rate 40 and 2 rows, the
                    ' amount is 240. With rt 100, the balance is 140 and the last column 2.88.
                    listDue.Items(idx).SubItems.Add(rdn.GetString(9))
                    Dim vv11 As Decimal = Format(CDbl(cAREA) * CDbl(rdn.GetString(9)) * ci, "0.00")
                    listDue.Items(idx).SubItems.Add(vv11)
                    vv11 = 0
                    listDue.Items(idx).SubItems.Add(vv11)
                    vv11 = Format(CDbl(cAREA) * CDbl(rdn.GetString(9)) * ci - CDbl(rt), "0.00")
                    listDue.Items(idx).SubItems.Add(vv11)
                    vv11 = Format((CDbl(cAREA) * CDbl(rdn.GetString(9)) * ci - CDbl(rt)) / 100 * 2.06, "0.00")
                    listDue.Items(idx).SubItems.Add(vv11)
                    ' The running totals use the same slots as the received report, so the
                    ' subtotal, recap and grand-total sections below have the same layout.
                    gmtr = CDbl(gmtr) + CDbl(listDue.Items(idx).SubItems(6).Text)
                    sz3 = CDbl(sz3) + CDbl(listDue.Items(idx).SubItems(10).Text)
                    sz4 = CDbl(sz4) + CDbl(listDue.Items(idx).SubItems(8).Text)
                    gA5 = CDbl(gA5) + CDbl(listDue.Items(idx).SubItems(9).Text)
                    gL5 = CInt(gL5 + CDbl(listDue.Items(idx).SubItems(5).Text))
                    gC5 = CDbl(gC5) + CDbl(listDue.Items(idx).SubItems(11).Text)
                    idx = idx + 1
                    iOpp = iOpp + 1
                End If
                rdn.Close()
            Next
            ' Blue subtotal per sid, stored in the g-lists and then reset, exactly as in the
            ' received report.
            If iOpp > 0 Then
                listDue.Items.Add("Total.")
                listDue.Items(idx).BackColor = Color.LightSkyBlue
                listDue.Items(idx).SubItems.Add(iOpp & "  Items")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(gL5)
                listDue.Items(idx).SubItems.Add(gmtr)
                listDue.Items(idx).SubItems.Add("-")
                listDue.Items(idx).SubItems.Add(sz4)
                listDue.Items(idx).SubItems.Add(gA5)
                listDue.Items(idx).SubItems.Add(sz3)
                listDue.Items(idx).SubItems.Add(gC5)
                gIdz.Add(iOpp)
                gIdIsu.Add(gL5)
                gIdd.Add(gmtr)
                gIds.Add(ids(idyyl))
                gIdz2.Add(sz4)
                gIdAm5.Add(sz3)
                gIdd5.Add(gA5)
                gIdLoss.Add(gC5)
                iOpp = 0
                gmtr = "0"
                sz3 = "0"
                gC5 = "0"
                sz4 = "0"
                gA5 = "0"
                gL5 = 0
                sz4 = "0"
                idx = idx + 1
            End If
        Next
        ' Nine empty subitems, as in the other reports, so this row is shorter than the rest.
        listDue.Items.Add("Summery")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        listDue.Items(idx).SubItems.Add("")
        idx = idx + 1
        iOpp = 0
        gmtr = "0"
        sz3 = "0"
        gC5 = "0"
        sz4 = "0"
        gA5 = "0"
        gL5 = 0
        sz4 = "0"
        ' For the grand total, iOpp sums quantities and ireq item counts. gmtr sums areas, sz3
        ' amounts, gA5 column 9, gC5 balances and sz4 the last column.
        ireq = "0"
        For idyyl = 0 To gIdLoss.Count - 1
            listDue.Items.Add("Total.")
            listDue.Items(idx).BackColor = Color.LightGreen
            listDue.Items(idx).SubItems.Add(gIds(idyyl))

            listDue.Items(idx).SubItems.Add(gIdz(idyyl) & "  Items")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdIsu(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd(idyyl))
            listDue.Items(idx).SubItems.Add("-")
            listDue.Items(idx).SubItems.Add(gIdz2(idyyl))
            listDue.Items(idx).SubItems.Add(gIdd5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdAm5(idyyl))
            listDue.Items(idx).SubItems.Add(gIdLoss(idyyl))
            idx = idx + 1
            iOpp = iOpp + gIdIsu(idyyl)
            ireq = ireq + gIdz(idyyl)
            gmtr = gmtr + gIdd(idyyl)
            sz3 = sz3 + gIdz2(idyyl)
            gC5 = gC5 + gIdAm5(idyyl)
            gA5 = gA5 + gIdd5(idyyl)
            sz4 = sz4 + gIdLoss(idyyl)
        Next
        listDue.Items.Add("Grand Total")
        listDue.Items(idx).BackColor = Color.LightSkyBlue
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(ireq & "  Items")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(iOpp)
        listDue.Items(idx).SubItems.Add(gmtr)
        listDue.Items(idx).SubItems.Add("-")
        listDue.Items(idx).SubItems.Add(sz3)
        listDue.Items(idx).SubItems.Add(gA5)
        listDue.Items(idx).SubItems.Add(gC5)
        listDue.Items(idx).SubItems.Add(sz4)
    End Function
#End Region

#Region "Print Report"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim msg1 As Object
        msg1 = listDue.Items.Count
        ' Exporting needs at least one row; with an empty list only a message is shown.
        If msg1 = 0 Then
            MsgBox("Please add data into the list...", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        printPayment()
    End Sub
    ''' <summary>
    ''' Opens the payment balance template from the application folder and writes the company header
    ''' and the date range. It then copies every listDue row from sheet row 8 down, item text into
    ''' column 1 and subitems 1–11 into columns 2–12.
    ''' </summary>
    Public Function printPayment() As Boolean
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim i, cnt As Integer
        xlApp = New Excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\payment_bal_report.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = TORVAVIK.CompanyNam
        xlWorkSheet.Cells(2, 1) = TORVAVIK.CompanyAddress1

        xlWorkSheet.Cells(4, 1) = "Payment Balance Report"
        xlWorkSheet.Cells(5, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text
        xlWorkSheet.Cells(5, 8) = Date.Today

        cnt = listDue.Items.Count
        i = 8
        For num As Integer = 0 To cnt - 1
            xlWorkSheet.Cells(i, 1) = listDue.Items(num).Text
            xlWorkSheet.Cells(i, 2) = listDue.Items(num).SubItems(1).Text
            xlWorkSheet.Cells(i, 3) = listDue.Items(num).SubItems(2).Text
            xlWorkSheet.Cells(i, 4) = listDue.Items(num).SubItems(3).Text
            xlWorkSheet.Cells(i, 5) = listDue.Items(num).SubItems(4).Text
            ' The leading apostrophe makes Excel keep column 6 as text.
            xlWorkSheet.Cells(i, 6) = "'" & listDue.Items(num).SubItems(5).Text
            xlWorkSheet.Cells(i, 7) = listDue.Items(num).SubItems(6).Text
            xlWorkSheet.Cells(i, 8) = listDue.Items(num).SubItems(7).Text
            xlWorkSheet.Cells(i, 9) = listDue.Items(num).SubItems(8).Text
            xlWorkSheet.Cells(i, 10) = listDue.Items(num).SubItems(9).Text
            ' Subitems 10 and 11 are read inside Try blocks because the Summery row has only nine
            ' subitems; those cells are left blank.
            Try
                xlWorkSheet.Cells(i, 11) = listDue.Items(num).SubItems(10).Text
            Catch ex As Exception
            End Try
            Try
                xlWorkSheet.Cells(i, 12) = listDue.Items(num).SubItems(11).Text
            Catch ex As Exception
            End Try
            i = i + 1
        Next
        ' Excel is shown before saving. The copy goes to XL_report with the day's date in its
        ' name, so two exports on one day target the same file. A failed save is ignored.
        xlApp.Visible = True
        Try
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Payment_report_" & Format(DateTime.Now, "dd_MM_yyyy"))
        Catch ex As Exception
        End Try
        ' Releases the three COM references once writing is done; the Excel window itself stays
        ' open.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function
    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection, ignoring errors from the
    ''' release. Setting obj to Nothing only clears this ByVal parameter.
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
#End Region


    ''' <summary>
    ''' The received report needs no finishing type, so the selector is hidden and the previous
    ''' listing cleared.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.Label9.Visible = False
        cmbId.Visible = False
        listDue.Items.Clear()
    End Sub

    ''' <summary>
    ''' Shows the finishing selector, clears the previous listing and reloads the finishing names.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Me.Label9.Visible = True
        cmbId.Visible = True
        listDue.Items.Clear()
        lod_fid()
    End Sub
    ''' <summary>
    ''' Refills cmbId and its autocomplete source with the distinct finishing names. The text is
    ''' cleared first so a previous choice is not reused. A read error only closes the reader.
    ''' </summary>
    Public Function lod_fid()
        cmbId.Text = ""
        cmbId.Items.Clear()
        Dim sql As String = "select distinct(finishingname) from finishingtype"
        Dim rd As MySqlDataReader
        Try
            Dim cm As New MySqlCommand(sql, con)
            rd = cm.ExecuteReader
            While rd.Read
                cmbId.Items.Add(rd.GetString(0))
                cmbId.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
            If rd IsNot Nothing Then rd.Close()
        End Try
    End Function

    Private Sub listDue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listDue.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' The purchase report needs no finishing type either, so the selector is hidden and the
    ''' listing cleared.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        listDue.Items.Clear()
        Me.Label9.Visible = False
        cmbId.Visible = False
    End Sub


    Private Sub Payment_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
