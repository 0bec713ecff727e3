' Builds a per-document tax summary report from either the finiss table or the purchasematerial
' table, then passes the resulting list of repOrderSheet rows to frmCompleteOrderReportWise for
' display. The button handler calls OrderPrintReportWise, which works in two phases. The first
' phase collects the distinct document numbers dated between Datfrom and Datto. The second
' re-reads each number's detail rows, totals amounts and tax, looks up an hsn value, the party's
' alias and a state code on con3, and adds at most one row. Form load and the option toggles
' refill the cmbnam and cmbgst pick lists, whose values then filter the report; con must already
' be open, while con3 is opened and closed around each lookup.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports System.Convert
Imports MySql.Data.MySqlClient

''' <summary>
''' The controls choose the source table (CheckBox1 for finiss, otherwise purchasematerial), an
''' optional party in cmbnam, an optional percentage in cmbgst and the date range. For finiss only,
''' chkreg and chkunreg choose a split on the party alias.
''' </summary>
Public Class printOrderSheet2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OrderPrintReportWise()
    End Sub
    ''' <summary>
    ''' Nothing is returned explicitly, so callers get False; the work is the side effect of filling
    ''' and showing frmCompleteOrderReportWise.
    ''' </summary>
    Function OrderPrintReportWise() As Boolean
        Dim gstper As Decimal
        Dim party, state1, material As String
        ' ds receives one repOrderSheet per document number that passes every filter and becomes
        ' the report's data source at the end.
        Dim ds As New List(Of repOrderSheet)
        Dim r As New repOrderSheet
        Dim srno As Integer = 11
        Dim name As String = 0
        Dim color As Integer = 0
        ' Str holds the document keys (gpno or chno) that passed the date test, in the order the
        ' first query returned them.
        Dim Str As List(Of String) = New List(Of String)
        Dim cmd As MySqlCommand
        Dim disc As Decimal
        Dim dr As MySqlDataReader
        Dim w As Integer
        Dim str1 As String
        ' totvalue sums every emitted billamt over the whole run and is never reset between keys.
        Dim totvalue As Decimal = 0
        Dim hsn As String = ""
        Dim hsnc As String = 0
        ' iPCol is written to r.Color and rises only when a row is added, so the emitted rows are
        ' numbered 1, 2, 3 with no gaps, even when filters skip keys.
        Dim iPCol As Integer = 1
        Dim totarea As Decimal = 0
        Dim pn As String = ""
        Dim Printed As String = False
        Dim sums As Decimal = 0
        Dim iCls As Integer = 0
        Dim ysar As Decimal = 0
        Dim billamt As Decimal = 0
        Dim dat As String = ""
        Dim flag As Boolean
        Dim cnt As Integer
        Dim deduct, totamt, totgst, gstamt, rate As Decimal
        Dim cmd16 As MySqlCommand
        Dim ah, ai As String
        Dim hsnfound As String
        Dim aliasnm As String
        Dim noofpcs As Integer
        Dim tpcs, tcnt As Integer
        Dim tarea, tvol, tgross, tfine, tcon, twt As Decimal
        Dim bb, ba As String
        Dim gstpr, amt, gstfr As Decimal
        Dim pgstpr, pamt As Decimal
        Dim str2, str3, str4 As String
        Dim cmd2, cmd3, cmd4 As MySqlCommand
        Dim dr2, dr3, dr4 As MySqlDataReader

        ' For phase one, CheckBox1 picks finiss keyed by gpno, otherwise purchasematerial keyed by
        ' chno. A non-empty cmbnam limits the keys to that party (finiss.id or
        ' purchasematerial.name). DISTINCT covers the key and date together, so a key with rows on
        ' several dates comes back once per date and can enter Str more than once.
        If CheckBox1.Checked = True Then
            If cmbnam.Text <> "" Then
                str1 = "select distinct(gpno),dat from finiss where id =@id order by gpno"
            Else
                str1 = "select distinct(gpno),dat from finiss order by gpno"
            End If
        Else
            If cmbnam.Text <> "" Then
                str1 = "select distinct(chno),dat from purchasematerial where name =@id "
            Else
                str1 = "select distinct(chno),dat from purchasematerial "
            End If
        End If
        cmd = New MySqlCommand(str1, con)
        ' Both filtered queries use the placeholder @id, so one AddWithValue serves either; in the
        ' purchase query it is bound against the name column.
        If cmbnam.Text <> "" Then cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader
        ' A key is kept only when CheckGreaterMonth passes twice: from Datfrom to the row date and
        ' from the row date to Datto. If reading throws partway through, the reader is closed and
        ' the keys already collected are still processed.
        Try
            While dr.Read
                dat = dr.GetValue(0)
                If TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And TORVAVIK.components.CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then
                    Str.Add(dr.GetString(0))
                End If
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        iPCol = 1
        flag = False
        cnt = 0
        ' Phase two makes one pass per collected key. The per-key totals below are reset at the
        ' top of each pass, while totarea, totvalue, srno and iPCol carry across the whole report.
        For w = 0 To Str.Count - 1
            r = New repOrderSheet
            r.CompanyName = TORVAVIK.components.CompanyNam
            r.CompanyAddress = TORVAVIK.components.CompanyAddress1
            r.CurrentDate = Date.Today
            r.OrderSheetNo = Me.cmbnam.Text
            ' The title depends on RadioButton1 and the chkreg/chkunreg pair, not on CheckBox1,
            ' which chose the data. Every row repeats the company, date and title fields.
            If RadioButton1.Checked = True Then
                r.OrderDate = " Purchase Report From Date " & Me.Datfrom.Text & " To " & Me.Datto.Text
            ElseIf chkreg.Checked = True Then
                r.OrderDate = " Registerd Sale Report From Date " & Me.Datfrom.Text & " To " & Me.Datto.Text
            ElseIf chkunreg.Checked = True Then
                r.OrderDate = " Unregisterd Sale Report From Date " & Me.Datfrom.Text & " To " & Me.Datto.Text
            Else
                r.OrderDate = " Sale Report From Date " & Me.Datfrom.Text & " To " & Me.Datto.Text
            End If
            iPCol = iPCol

            flag = False
            deduct = 0
            cmd16 = New MySqlCommand
            tpcs = 0
            tarea = 0
            tvol = 0
            tgross = 0
            tfine = 0
            tcon = 0
            tcnt = 0
            rate = 0
            totgst = 0
            twt = 0
            totamt = 0
            hsnfound = False
            noofpcs = 0
            tpcs = 0
            aliasnm = ""

            ' In the finiss branch, every detail row of this gpno is read, limited to the cmbnam
            ' party when one is set.
            If CheckBox1.Checked = True Then

                If cmbnam.Text <> "" Then
                    str1 = "select * from finiss where gpno =@gpno and id= @id"
                Else
                    str1 = "select * from finiss where gpno =@gpno"
                End If
                cmd = New MySqlCommand(str1, con)
                cmd.Parameters.AddWithValue("@gpno", Str(w))
                If cmbnam.Text <> "" Then cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                dr = cmd.ExecuteReader

                Try
                    While dr.Read
                        ' Detail rows are date-checked again on their column 0 against the same
                        ' range, so only in-range rows of a kept key add to its totals.
                        If TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And TORVAVIK.components.CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                            noofpcs = 0
                            flag = False
                            Try
                                ' Column 9 is converted to a piece count; a null or non-numeric
                                ' value leaves noofpcs at 0 and the row continues.
                                noofpcs = noofpcs + dr.GetString(9)
                            Catch ex As Exception
                                noofpcs = noofpcs
                            End Try

                            material = ""
                            ai = ""
                            ah = ""
                            party = ""
                            gstpr = 0
                            ' material and party are overwritten on each in-range row, so the hsn
                            ' and alias lookups after the loop use the last such row's values.
                            material = dr.GetString(5)
                            party = dr.GetString(2)
                            ' Column 10 is the rate multiplied by pieces, and column 4 is the
                            ' percentage. If either read fails, both drop to zero, which gives
                            ' this row zero tax when chkrt is checked.
                            Try
                                rate = dr.GetValue(10)
                                gstpr = dr.GetValue(4)
                            Catch ex As Exception
                                rate = "0"
                                gstpr = "0"
                            End Try

                            disc = 0
                            Try
                            Catch ex As Exception
                                disc = 0
                            End Try

                            ' state1 becomes the first stat in bildtl whose bilno equals this
                            ' gpno. If the lookup fails or yields nothing or an empty value, it
                            ' falls back to "UP 09".
                            state1 = "UP 09"
                            Try
                                con3.Open()
                                str2 = "select stat from bildtl where bilno =@bilno"
                                cmd2 = New MySqlCommand(str2, con3)
                                cmd2.Parameters.AddWithValue("@bilno", Str(w))
                                dr2 = cmd2.ExecuteReader
                                While dr2.Read
                                    state1 = dr2.GetString(0)
                                    Exit While
                                End While
                                dr2.Close()
                                con3.Close()
                            Catch ex As Exception
                                con3.Close()
                                state1 = "UP 09"
                            End Try
                            If state1 = Nothing Or state1 = "" Then state1 = "UP 09"

                            ' gstper keeps this row's percentage after gstpr is zeroed below. The
                            ' cmbgst filter and Remarks read it after the loop, so with several
                            ' rows the last in-range row's percentage decides.
                            gstper = gstpr
                            amt = 0
                            gstfr = 0
                            Try
                                ' With chkrt checked, the amount is pieces × rate − disc, where
                                ' disc is always 0 in this branch; otherwise the stored amount in
                                ' column 13 is used. Example: 10 pieces at rate 50 give amt 500,
                                ' and a percentage of 12 gives gstfr 0.12, adding 60 to totgst.
                                ' gstfr is rounded to two decimals before the multiply.
                                If chkrt.Checked = True Then
                                    amt = dr.GetString(9) * (rate * 1) - disc
                                Else
                                    amt = Format(dr.GetValue(13), "0.00")
                                End If
                                totamt = totamt + Format(amt, "0.00")
                                gstfr = Format(gstpr / 100, "0.00")
                                totgst = totgst + Format(amt * gstfr, "0.000")
                                ' Tot_pcs is a shared running piece count that is set back to zero
                                ' after each key.
                                TORVAVIK.components.Tot_pcs = TORVAVIK.components.Tot_pcs + noofpcs
                                ' rate and gstpr are cleared only when the whole calculation
                                ' succeeds; if any step throws, that row adds nothing further to
                                ' the totals.
                                rate = "0"
                                gstpr = "0"
                            Catch ex As Exception

                            End Try

                            ' The first in-range row whose column 16 is a positive number supplies
                            ' the key's hsn value; once hsnfound is set, later rows are not
                            ' consulted.
                            If Not CBool(hsnfound) Then
                                hsnc = dr.GetString(16)
                                If CDbl(hsnc) > 0 Then
                                    Try
                                        hsn = hsnc
                                        hsnfound = True
                                    Catch ex As Exception
                                        hsn = 0
                                    End Try
                                End If
                            End If
                        End If
                    End While

                    ' When no row supplied a positive hsn value, the materials table is searched
                    ' using the last row's material, and the first match is copied into hsnc.
                    If CDbl(hsn) = 0 Then
                        Try
                            con3.Open()
                            str3 = "select hsn from materials where material =@material"
                            cmd3 = New MySqlCommand(str3, con3)
                            cmd3.Parameters.AddWithValue("@material", material)
                            dr3 = cmd3.ExecuteReader
                            While dr3.Read
                                hsn = dr3.GetString(0)
                                Exit While
                            End While
                            dr3.Close()
                            con3.Close()
                            hsnc = hsn
                        Catch ex As Exception
                            con3.Close()
                        End Try
                    End If

                    ' The party's alias is the first contractor.aliasname whose cid equals party.
                    ' A failed lookup leaves aliasnm as it was.
                    Try
                        con3.Open()
                        str4 = "select aliasname from contractor where cid =@cid"
                        cmd4 = New MySqlCommand(str4, con3)
                        cmd4.Parameters.AddWithValue("@cid", party)
                        dr4 = cmd4.ExecuteReader
                        While dr4.Read
                            aliasnm = dr4.GetString(0)
                            Exit While
                        End While
                        dr4.Close()
                        con3.Close()
                    Catch ex As Exception
                        con3.Close()
                    End Try

                    ' ba is the first character of the alias, and it drives the chkreg/chkunreg
                    ' split below. If the alias is empty, this throws, and the outer Catch skips
                    ' the key.
                    bb = aliasnm
                    ba = bb(0)
                    ' With chkreg checked, only aliases starting with "0" produce a row. A
                    ' non-empty cmbgst also requires gstper to equal its text; for example, "12"
                    ' matches a percentage of 12.
                    If chkreg.Checked = True Then
                        If cmbgst.Text = "" Then
                            If ba = "0" Then
                                ' billamt = totamt − deduct + totgst, and deduct stays 0 for every
                                ' key. Example: totamt 500 and totgst 60 give billamt 560, which
                                ' is also added to totvalue.
                                billamt = totamt - deduct + totgst
                                totvalue = totvalue + billamt
                                gstamt = totgst
                                r.Color = iPCol
                                r.SerialNo = hsnc
                                r.Quality = dr.GetString(0)
                                r.Design = party
                                r.Size = aliasnm
                                r.Shape = "KT- " & dr.GetString(1)
                                ' For any of these three state spellings, the tax is split evenly
                                ' into Quantity and Balance is 0; any other state puts all of it
                                ' in Balance. With totgst 60, that is Quantity 30 or Balance 60.
                                If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                                    r.Quantity = totgst / 2
                                    r.Balance = 0
                                Else
                                    r.Balance = totgst
                                    r.Quantity = 0
                                End If
                                r.Area = Format(totamt, "0.00")
                                r.Value = Format(billamt, "0.00")
                                ' Remarks carries the percentage, and Area and Value carry the
                                ' two-decimal amount before and after tax.
                                r.Remarks = gstper
                                totarea = totarea + TORVAVIK.components.cAREA
                                srno = srno + 1
                                iPCol = iPCol + 1
                                ' hsnc is cleared once the row is added, so the next key starts
                                ' with no hsn value in it.
                                hsnc = 0
                                ds.Add(r)
                            End If
                        Else
                            ' The row is built the same way, but only when the alias starts with
                            ' "0" and the percentage equals cmbgst.
                            If ba = "0" And gstper = cmbgst.Text Then
                                billamt = totamt - deduct + totgst
                                totvalue = totvalue + billamt
                                gstamt = totgst
                                r.Color = iPCol
                                r.SerialNo = hsnc
                                r.Quality = dr.GetString(0)
                                r.Design = party
                                r.Size = aliasnm
                                r.Shape = "KT- " & dr.GetString(1)
                                If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                                    r.Quantity = totgst / 2
                                    r.Balance = 0
                                Else
                                    r.Balance = totgst
                                    r.Quantity = 0
                                End If
                                r.Area = Format(totamt, "0.00")
                                r.Value = Format(billamt, "0.00")
                                r.Remarks = gstper
                                totarea = totarea + TORVAVIK.components.cAREA
                                srno = srno + 1
                                iPCol = iPCol + 1
                                hsnc = 0
                                ds.Add(r)
                            End If
                        End If
                    ElseIf chkunreg.Checked = True Then
                        If cmbgst.Text = "" Then
                            If ba <> "0" Then
                                billamt = totamt - deduct + totgst
                                totvalue = totvalue + billamt
                                gstamt = totgst
                                r.Color = iPCol
                                r.SerialNo = hsnc
                                r.Quality = dr.GetString(0)
                                r.Design = party
                                r.Size = aliasnm
                                r.Shape = "KT- " & dr.GetString(1)
                                If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                                    r.Quantity = totgst / 2
                                    r.Balance = 0
                                Else
                                    r.Balance = totgst
                                    r.Quantity = 0
                                End If
                                r.Area = Format(totamt, "0.00")
                                r.Value = Format(billamt, "0.00")
                                r.Remarks = gstper
                                totarea = totarea + TORVAVIK.components.cAREA
                                srno = srno + 1
                                iPCol = iPCol + 1
                                hsnc = 0
                                ds.Add(r)
                            End If
                        Else
                            ' The alias must not start with "0", and the percentage must equal
                            ' cmbgst.
                            If ba <> "0" And gstper = cmbgst.Text Then
                                billamt = totamt - deduct + totgst
                                totvalue = totvalue + billamt
                                gstamt = totgst
                                r.Color = iPCol
                                r.SerialNo = hsnc
                                r.Quality = dr.GetString(0)
                                r.Design = party
                                r.Size = aliasnm
                                r.Shape = "KT- " & dr.GetString(1)
                                If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                                    r.Quantity = totgst / 2
                                    r.Balance = 0
                                Else
                                    r.Balance = totgst
                                    r.Quantity = 0
                                End If
                                r.Area = Format(totamt, "0.00")
                                r.Value = Format(billamt, "0.00")
                                r.Remarks = gstper
                                totarea = totarea + TORVAVIK.components.cAREA
                                srno = srno + 1
                                iPCol = iPCol + 1
                                hsnc = 0
                                ds.Add(r)
                            End If
                        End If
                    Else
                        billamt = totamt - deduct + totgst
                        totvalue = totvalue + billamt
                        gstamt = totgst
                        r.Color = iPCol
                        r.SerialNo = hsnc
                        r.Quality = dr.GetString(0)
                        r.Design = party
                        r.Size = aliasnm
                        r.Shape = "KT- " & dr.GetString(1)
                        If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                            r.Quantity = totgst / 2
                            r.Balance = 0
                        Else
                            r.Balance = totgst
                            r.Quantity = 0
                        End If
                        r.Area = Format(totamt, "0.00")
                        r.Value = Format(billamt, "0.00")
                        r.Remarks = gstper
                        totarea = totarea + TORVAVIK.components.cAREA
                        srno = srno + 1
                        iPCol = iPCol + 1
                        hsnc = 0
                        ds.Add(r)
                    End If
                    ' Totals are cleared once the row is built, so nothing leaks into the next key
                    ' even before the reset at the top of the loop.
                    totgst = 0
                    totamt = 0
                    billamt = 0
                    dr.Close()
                Catch ex As Exception
                    con1.Close()
                    dr.Close()
                End Try
                TORVAVIK.components.Tot_pcs = 0
            Else
                ' In the purchasematerial branch, the detail rows of this chno are read, limited
                ' to the cmbnam party by the name column. Unlike finiss, disc and state come
                ' straight from the row, and there is no alias split.
                If cmbnam.Text <> "" Then
                    str1 = "select * from purchasematerial where chno =@chno and name= @name"
                Else
                    str1 = "select * from purchasematerial where chno =@chno"
                End If
                cmd = New MySqlCommand(str1, con)
                cmd.Parameters.AddWithValue("@chno", Str(w))
                If cmbnam.Text <> "" Then cmd.Parameters.AddWithValue("@name", cmbnam.Text)
                dr = cmd.ExecuteReader

                Try
                    While dr.Read
                        If TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And TORVAVIK.components.CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                            noofpcs = 0
                            flag = False
                            Try
                                ' Column 6 is converted to a piece count, and a bad value leaves
                                ' noofpcs at 0.
                                noofpcs = noofpcs + dr.GetString(6)
                            Catch ex As Exception
                                noofpcs = noofpcs
                            End Try

                            material = ""
                            ai = ""
                            ah = ""
                            party = ""
                            pgstpr = 0
                            material = dr.GetString(4)
                            party = dr.GetString(2)

                            disc = 0
                            Try
                                ' Column 13 is the discount subtracted from the recomputed amount;
                                ' a null or unreadable value makes it 0.
                                disc = dr.GetValue(13)
                            Catch ex As Exception
                                disc = 0
                            End Try

                            state1 = "UP 09"
                            Try
                                ' Column 18 supplies the state; a failed read or an empty value
                                ' falls back to "UP 09".
                                state1 = dr.GetValue(18)
                            Catch ex As Exception
                                state1 = "UP 09"
                            End Try
                            If state1 = Nothing Or state1 = "" Then state1 = "UP 09"

                            Try
                                ' Column 7 is the rate and column 11 the percentage; if either
                                ' read fails, both fall back to zero.
                                rate = dr.GetValue(7)
                                pgstpr = dr.GetValue(11)
                            Catch ex As Exception
                                rate = "0"
                                pgstpr = "0"
                            End Try

                            gstper = pgstpr
                            pamt = 0
                            Try
                                ' Example: 10 pieces at rate 50 with disc 20 give pamt 480. A
                                ' percentage of 5 then adds 480 × 5 / 100 = 24 to totgst, rounded
                                ' to three decimals. Here the product is divided by 100, with no
                                ' rounding of the percentage first.
                                If chkrt.Checked = True Then
                                    pamt = dr.GetString(6) * (rate * 1) - disc
                                Else
                                    pamt = Format(dr.GetValue(8), "0.00")
                                End If
                                totamt = totamt + Format(pamt, "0.00")
                                totgst = totgst + Format(pamt * pgstpr / 100, "0.000")
                                TORVAVIK.components.Tot_pcs = TORVAVIK.components.Tot_pcs + noofpcs
                                rate = "0"
                                pgstpr = "0"
                            Catch ex As Exception

                            End Try
                        End If
                    End While

                    Try
                        ' The hsn value is read once, after the loop, from column 17. Any failure
                        ' gives 0, which sends the code to the materials lookup with the last
                        ' in-range row's material.
                        hsnc = dr.GetString(17)
                    Catch ex As Exception
                        hsnc = 0
                    End Try

                    If CDbl(hsnc) = 0 Then
                        hsn = 0
                        Try
                            con3.Open()
                            str3 = "select hsn from materials where material =@material"
                            cmd3 = New MySqlCommand(str3, con3)
                            cmd3.Parameters.AddWithValue("@material", material)
                            dr3 = cmd3.ExecuteReader
                            While dr3.Read
                                hsn = dr3.GetString(0)
                                Exit While
                            End While
                            dr3.Close()
                            con3.Close()
                            hsnc = hsn
                        Catch ex As Exception
                            con3.Close()
                        End Try
                    End If

                    ' aliasnm is cleared first, so a failed contractor lookup leaves it empty
                    ' rather than holding the previous key's alias.
                    aliasnm = ""
                    Try
                        con3.Open()
                        str4 = "select aliasname from contractor where cid =@cid"
                        cmd4 = New MySqlCommand(str4, con3)
                        cmd4.Parameters.AddWithValue("@cid", party)
                        dr4 = cmd4.ExecuteReader
                        While dr4.Read
                            aliasnm = dr4.GetString(0)
                            Exit While
                        End While
                        dr4.Close()
                        con3.Close()
                    Catch ex As Exception
                        con3.Close()
                    End Try

                    ' With cmbgst empty, every key gets a row. Shape takes column 9 unchanged
                    ' instead of the prefixed key used in the finiss branch.
                    If cmbgst.Text = "" Then
                        billamt = totamt - deduct + totgst
                        totvalue = totvalue + billamt
                        gstamt = totgst
                        r.Color = iPCol
                        r.SerialNo = hsnc
                        r.Quality = dr.GetString(0)
                        r.Design = party
                        r.Size = aliasnm
                        r.Shape = "" & dr.GetString(9)
                        If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                            r.Quantity = totgst / 2
                            r.Balance = 0
                        Else
                            r.Balance = totgst
                            r.Quantity = 0
                        End If
                        r.Area = Format(totamt, "0.00")
                        r.Value = Format(billamt, "0.00")
                        r.Remarks = gstper
                        totarea = totarea + TORVAVIK.components.cAREA
                        srno = srno + 1
                        iPCol = iPCol + 1
                        ds.Add(r)
                    Else
                        ' Otherwise the key's percentage must equal cmbgst's text, or no row is
                        ' added.
                        If gstper = cmbgst.Text Then
                            billamt = totamt - deduct + totgst
                            totvalue = totvalue + billamt
                            gstamt = totgst
                            r.Color = iPCol
                            r.SerialNo = hsnc
                            r.Quality = dr.GetString(0)
                            r.Design = party
                            r.Size = aliasnm
                            r.Shape = "" & dr.GetString(9)
                            If state1 = "UP 09" Or state1 = "09" Or state1 = "09 U.P." Then
                                r.Quantity = totgst / 2
                                r.Balance = 0
                            Else
                                r.Balance = totgst
                                r.Quantity = 0
                            End If
                            r.Area = Format(totamt, "0.00")
                            r.Value = Format(billamt, "0.00")
                            r.Remarks = gstper
                            totarea = totarea + TORVAVIK.components.cAREA
                            srno = srno + 1
                            iPCol = iPCol + 1
                            ds.Add(r)
                        End If
                    End If
                    totgst = 0
                    totamt = 0
                    billamt = 0
                    dr.Close()
                Catch ex As Exception
                    con1.Close()
                    dr.Close()
                End Try
                TORVAVIK.components.Tot_pcs = 0
            End If
        Next

        ' The collected list becomes the binding source of frmCompleteOrderReportWise, and the
        ' viewer is refreshed. An already visible form is given focus instead of being shown
        ' again.
        frmCompleteOrderReportWise.repOrderSheetBindingSource.DataSource = ds
        frmCompleteOrderReportWise.ReportViewer1.RefreshReport()
        If frmCompleteOrderReportWise.Visible = True Then
            frmCompleteOrderReportWise.Focus()
        Else
            frmCompleteOrderReportWise.Show()
        End If
    End Function
    Public Function PLen()
    End Function
    ''' <summary>
    ''' The COM reference is released through Marshal.ReleaseComObject, and any failure is
    ''' swallowed. The Finally block forces a garbage collection on every call.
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

    ''' <summary>
    ''' Both pick lists are filled once when the form opens; their readers run on con, which must
    ''' already be open.
    ''' </summary>
    Private Sub printOrderSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadgst()
        loadPID()
    End Sub
    ''' <summary>
    ''' cmbgst is refilled with the distinct percentages of one source: purchasematerial.vat when
    ''' RadioButton1 is checked, otherwise finiss.tno. The items and the autocomplete list are both
    ''' cleared first, so switching sources does not mix their values. Errors are swallowed, which
    ''' can leave the list empty or partly filled.
    ''' </summary>
    Public Function loadgst() As Boolean
        Try
            Dim srt As String
            Dim c1j As String
            c1j = ""
            cmbgst.AutoCompleteCustomSource.Clear()
            cmbgst.Items.Clear()
            If RadioButton1.Checked = True Then
                srt = "select distinct(vat) from purchasematerial order by vat"
            Else
                srt = "select distinct(tno) from finiss order by tno"
            End If
            Dim cmdGd As New MySqlCommand(srt, con)
            Dim drGd As MySqlDataReader = cmdGd.ExecuteReader
            Try
                While drGd.Read
                    cmbgst.Items.Add(drGd.GetValue(0))
                    cmbgst.AutoCompleteCustomSource.Add(drGd.GetValue(0))
                End While
                drGd.Close()
            Catch ex As Exception
            Finally
                ' Finally closes the reader on every path, including when reading throws before
                ' the normal close.
                drGd.Close()
            End Try
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' cmbnam is refilled with the distinct party keys: purchasematerial.name when RadioButton1 is
    ''' checked, otherwise finiss.id. These are the same columns the report filters on. Errors are
    ''' swallowed, which can leave the list empty or partly filled.
    ''' </summary>
    Public Function loadPID() As Boolean
        Try
            Dim srt As String
            Dim typ11 As String
            typ11 = ""
            cmbnam.AutoCompleteCustomSource.Clear()
            cmbnam.Items.Clear()
            typ11 = "Job Worker"
            If RadioButton1.Checked = True Then
                srt = "select distinct(name) from purchasematerial order by name"
            Else
                srt = "select distinct(id) from finiss order by id"
            End If
            Dim cmdGd As New MySqlCommand(srt, con)
            Dim drGd As MySqlDataReader = cmdGd.ExecuteReader
            Try
                While drGd.Read
                    cmbnam.Items.Add(drGd.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(drGd.GetValue(0))
                End While
                drGd.Close()
            Catch ex As Exception
            Finally
                drGd.Close()
            End Try
        Catch ex As Exception

        End Try
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing the purchase option reloads both pick lists for that source and hides chkreg and
    ''' chkunreg, which only the finiss branch reads.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        loadPID()
        Me.loadgst()
        chkreg.Visible = False
        chkunreg.Visible = False
    End Sub

    ''' <summary>
    ''' Toggling CheckBox1 reloads cmbnam, whose source still depends on RadioButton1, and shows the
    ''' chkreg and chkunreg choices.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        loadPID()
        chkreg.Visible = True
        chkunreg.Visible = True
    End Sub

    ''' <summary>
    ''' Checking one option unchecks the other, while both may still be unchecked, which means no
    ''' split. Unchecking the other raises its handler, which then does nothing because that box is
    ''' unchecked.
    ''' </summary>
    Private Sub chkreg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkreg.CheckedChanged
        If chkreg.Checked = True Then chkunreg.Checked = False
    End Sub

    Private Sub chkunreg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkunreg.CheckedChanged
        If chkunreg.Checked = True Then chkreg.Checked = False
    End Sub

End Class
