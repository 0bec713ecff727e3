' Fills an Excel issue-order slip for the id in cmbid and the slip in cmbchallan, then saves a
' timestamped copy and leaves Excel open on screen. Header fields come from issueorder and
' contractor. Each item row is built from sheetdetails or isudetails, with its area and its summed
' quantity from materialsetting2. The items are then rolled up into distinct groups and multiplied
' out into required yarn per material. Issued and returned quantities from issuedmaterial and
' creditmaterial give each material's balance.
Imports MySql.Data.MySqlClient

Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The readers on con, con1 and con2 are open at the same moment, so each needs its own
    ''' connection. con is never opened here and must already be open. con1, con2 and con3 are
    ''' opened here, so they must be closed on entry, because opening an already open connection
    ''' throws.
    ''' </summary>
    Public Function printfinIssueOrder() As Boolean
        Dim sno, add1, add5, mob As String
        Dim al As Boolean
        Dim a As Integer = 0
        Dim ftot As Decimal = 0.0
        Dim unit2 As String = 0

        Dim j As Integer
        Dim design As New List(Of String)
        Dim oscheck As String
        Dim qry2, qry3 As String
        Dim cmd2, cmd3 As MySqlCommand
        Dim dr2, dr3 As MySqlDataReader
        Dim t As Decimal
        Dim cnt As Integer = 0
        Dim i As Integer
        Dim lervel As New List(Of String)
        Dim qvel As New List(Of Decimal)
        Dim act, act1, rem1, rem2 As String
        '///////////////////////////Issue Order for sheet details ///////////////////
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim book As Microsoft.Office.Interop.Excel.Workbook
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet

        ' CheckBox9 picks which of the two templates is filled. Both are written through the same
        ' cell addresses below, so they must share one layout.
        If CheckBox9.Checked = True Then
            book = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issurder2.xls.")
        Else
            book = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issurder.xls.")
        End If

        ' The template's sheet must be named sheet1. If it is not, the lookup fails before any
        ' cell is written.
        sheet = book.Worksheets("sheet1")

        sheet.Cells(1, 1) = CompanyNam
        sheet.Cells(2, 1) = CompanyAddress1

        sheet.Cells(7, 2) = " " + cmbid.Text
        sheet.Cells(6, 2) = " " + cmbchallan.Text

        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Dim sql As String

        ' If several issueorder rows match, the loop keeps the values of the last one read. If
        ' none match, sno, add1 and oscheck stay Nothing, and the cells below get empty values.
        sql = "select dat,dd,osno from issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            sno = dr.GetString(0)
            add1 = dr.GetString(1)
            oscheck = dr.GetString(2)
        End While

        ' The fixed header cells (rows 6 to 8, columns 2, 4 and 8) assume the template layout. If
        ' rows are inserted in the template, these addresses shift.
        sheet.Cells(6, 8) = sno
        sheet.Cells(6, 4) = "Order No: " + oscheck
        sheet.Cells(7, 8) = add1

        ' The reader must be closed before con runs another command, because a connection carries
        ' only one open reader at a time.
        dr.Close()

        Dim acmd As MySqlCommand
        Dim adr As MySqlDataReader
        Dim asql As String

        ' cmbid.Text is used as the contractor's Cid here and as issueorder.id above. Both lookups
        ' therefore assume the same id space. Only the street goes on the sheet; mob is read but
        ' not written.
        asql = "select street,mobile from contractor where Cid=@cid"
        acmd = New MySqlCommand(asql, con)
        acmd.Parameters.AddWithValue("@cid", cmbid.Text)
        adr = acmd.ExecuteReader
        While adr.Read
            add5 = adr.GetString(0)
            mob = adr.GetString(1)
        End While

        sheet.Cells(8, 2) = add5

        adr.Close()

        ' Item rows start at row 13, the first row below the template's header block. j1 advances
        ' by one per item and afterwards gives the position of everything below.
        Dim j1 As Integer = 13
        '///////////////////////////Issue Order for Material details ///////////////////

        Dim arealist As New List(Of String)
        Dim qh As New List(Of String)
        Dim areq As New List(Of Decimal)
        Dim qervl As New List(Of String)
        Dim qervl1 As New List(Of String)
        Dim qty22 As Integer
        Dim fval As Double = 0.0
        ' Each issueorder row for the slip drives one inner lookup. While this reader stays open
        ' on con, the inner readers run on con1 and con2.
        sql = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        dr = cmd.ExecuteReader
        ' On any failure inside the item loop, the catch closes every reader and connection and
        ' quits Excel before rethrowing. No half-filled workbook is left running.
        Try
        While dr.Read
            ' tno is converted to Integer. In the isudetails branch it is passed as @wf, so a
            ' non-numeric tno throws here and ends up in the catch below.
            qty22 = dr.GetString(1)
            oscheck = dr.GetString(0)
            ' con1 is opened and closed once per outer row. It must be closed again at the end of
            ' the row, or the next Open throws.
            con1.Open()
            ' RadioButton6 selects the item source. sheetdetails is matched by tno and returns
            ' five columns, with the value used as size/color at index 3. isudetails is matched by
            ' wf and slipno and returns three columns, with that value at index 2. The same index
            ' switch recurs below.
            If RadioButton6.Checked = True Then
                qry2 = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else
                qry2 = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
            End If

            cmd2 = New MySqlCommand(qry2, con1)
            cmd2.Parameters.AddWithValue("@osno", oscheck)
            If RadioButton6.Checked = True Then
                cmd2.Parameters.AddWithValue("@tno", dr.GetString(1))
            Else
                cmd2.Parameters.AddWithValue("@wf", qty22)
                cmd2.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            End If
            dr2 = cmd2.ExecuteReader
            While dr2.Read
                ' The leading apostrophe makes Excel store quality and design as text. Codes such
                ' as 007 keep their zeros and are not turned into numbers.
                sheet.Cells(j1, 1) = "'" + dr2.GetString(0)
                sheet.Cells(j1, 2) = "'" + dr2.GetString(1)
                sheet.Cells(j1, 3) = dr2.GetString(2)
                ' Columns 4 and 5 come from the outer issueorder row (paymode and quantity), not
                ' from the inner row. Several inner matches therefore repeat the same issueorder
                ' values.
                sheet.Cells(j1, 4) = dr.GetString(6)
                sheet.Cells(j1, 5) = dr.GetString(2)

                ' a adds up quantity through implicit string-to-Integer conversion. It becomes the
                ' quantity total under the item table.
                a = a + dr.GetString(2)

                If dr.GetValue(3) = "M" Then
                    calculateArea(dr.GetString(6), "Meter")
                    unit2 = "Sq.Meter"
                ElseIf dr.GetValue(3) = "F" Then
                    calculateArea(dr.GetString(6), "Feet")
                    unit2 = "Sq.Feet"
                ElseIf dr.GetValue(3) = "Y" Then
                    calculateArea(dr.GetString(6), "Yard")
                    unit2 = "Sq.Yard"
                ElseIf dr.GetValue(3) = "I" Then
                    calculateArea(dr.GetString(6), "Inch")
                    unit2 = "Sq.Feet"
                ElseIf dr.GetValue(3) = "P" Then
                    calculateArea(dr.GetString(6), "Piece")
                End If
                ' Column 6 holds quantity times cAREA with the unit text. For example, 4 pieces
                ' with cAREA 6 give "24 Sq.Feet". ftot and areq keep the same product as a number.
                sheet.Cells(j1, 6) = (dr.GetString(2) * cAREA) & " " & unit2
                ftot = ftot + (dr.GetString(2) * Convert.ToDouble(cAREA))
                fval = fval + (cAREA * dr.GetDouble(2))

                ' con2 is opened and closed twice per item: once around the count and material
                ' queries, and once around the sum query.
                con2.Open()
                qry3 = "select * from sheetdetails where quality=@quality and design=@design and siz =@siz"
                cmd3 = New MySqlCommand(qry3, con2)
                cmd3.Parameters.AddWithValue("@quality", dr2.GetString(0))
                cmd3.Parameters.AddWithValue("@design", dr2.GetString(1))
                If RadioButton6.Checked = True Then
                    cmd3.Parameters.AddWithValue("@siz", dr2.GetString(3))
                Else
                    cmd3.Parameters.AddWithValue("@siz", dr2.GetString(2))
                End If
                dr3 = cmd3.ExecuteReader
                While dr3.Read
                    cnt = cnt + 1
                End While
                dr3.Close()

                ' The quality, design and color combination found for the item is looked up in
                ' materialsetting2 here. The material names collected are cleared before the
                ' roll-up further down.
                qry3 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                cmd3 = New MySqlCommand(qry3, con2)
                cmd3.Parameters.AddWithValue("@quality", dr2.GetString(0))
                cmd3.Parameters.AddWithValue("@design", dr2.GetString(1))
                If RadioButton6.Checked = True Then
                    cmd3.Parameters.AddWithValue("@color", dr2.GetString(3))
                Else
                    cmd3.Parameters.AddWithValue("@color", dr2.GetString(2))
                End If
                dr3 = cmd3.ExecuteReader
                While dr3.Read
                    qervl.Add(dr3.GetString(1))
                    qervl1.Add(dr3.GetString(2))
                End While
                dr3.Close()
                con2.Close()

                ' Column 7 shows the start and end bale as one text value, for example '12-18.
                sheet.Cells(j1, 7) = "'" & dr.GetString(4) & "-" & dr.GetString(5)

                con2.Open()
                ' The item's total quantity from materialsetting2 goes in column 8, formatted to
                ' three decimals. When no setting row exists, the sum is NULL. GetString then
                ' throws, the inner Catch swallows it, and the cell stays blank.
                qry3 = "select sum(quantity) from materialsetting2 where quality=@quality and design=@design and color=@color "
                cmd3 = New MySqlCommand(qry3, con2)
                cmd3.Parameters.AddWithValue("@quality", dr2.GetString(0))
                cmd3.Parameters.AddWithValue("@design", dr2.GetString(1))
                If RadioButton6.Checked = True Then
                    cmd3.Parameters.AddWithValue("@color", dr2.GetString(3))
                Else
                    cmd3.Parameters.AddWithValue("@color", dr2.GetString(2))
                End If
                dr3 = cmd3.ExecuteReader
                Try
                    If dr3.Read Then
                        Try

                            t = dr3.GetString(0)
                            sheet.Cells(j1, 8) = Format(t, "0.000")
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                Finally
                    ' The Finally closes dr3 and con2 even when reading the sum fails, so the next
                    ' item's con2.Open does not throw.
                    dr3.Close()
                    con2.Close()
                End Try
                ' Row advance and the four parallel lists are updated once per inner match. Index
                ' k in qh, arealist, design and areq always describes the same item.
                j1 = j1 + 1
                qh.Add(dr2.GetString(0))
                arealist.Add(dr2.GetString(1))
                If RadioButton6.Checked = True Then
                    design.Add(dr2.GetString(3))
                Else
                    design.Add(dr2.GetString(2))
                End If
                ' areq holds each item's area: quantity times cAREA. This is the weight later used
                ' to scale the per-unit material quantities.
                areq.Add(dr.GetString(2) * Convert.ToDouble(cAREA))

            End While
            dr2.Close()
            con1.Close()

        End While
        Catch ex As Exception
            ' dr3 or dr2 may already be closed or never assigned, hence the Nothing checks.
            ' Closing a closed reader does nothing.
            If dr3 IsNot Nothing Then dr3.Close()
            If dr2 IsNot Nothing Then dr2.Close()
            dr.Close()
            con2.Close()
            con1.Close()
            quitExcel(app, book, sheet)
            Throw
        End Try
        ' After the loop, j1 is the first row under the last item, so the totals are written
        ' there.
        dr.Close()

        sheet.Cells(j1, 4) = "Total"
        sheet.Cells(j1, 5) = a
        sheet.Cells(j1, 6) = ftot
        a = 0
        ftot = 0.0
        Dim leng1 As Integer
        Dim mstatus1 As Boolean
        Dim rmtno As New List(Of String)
        Dim aval As New List(Of String)
        Dim bval As New List(Of String)
        Dim atv As New List(Of Decimal)
        Dim reqtot As Decimal = 0.0
        Dim mstatus As Boolean = False

        ' This loop merges items that share arealist, design and qh. Each distinct triple gets one
        ' entry in rmtno, aval and bval, and atv holds the sum of areq over that triple. Example:
        ' item areas 10, 5 and 10, where the first and third share a triple, give atv = [20, 5].
        For i = 0 To arealist.Count - 1
            If i = 0 Then
                rmtno.Add(arealist.Item(i))
                aval.Add(qh.Item(i))
                bval.Add(design.Item(i))
                For leng1 = 0 To areq.Count - 1
                    ' The first item always starts a new group. Its total scans every item,
                    ' including itself.
                    If arealist.Item(i) = arealist.Item(leng1) And design.Item(i) = design.Item(leng1) And qh.Item(i) = qh.Item(leng1) Then
                        reqtot = reqtot + areq.Item(leng1)
                    End If
                Next
                atv.Add(reqtot)
            Else
                ' A later item only starts a group if no earlier group has the same triple.
                ' mstatus records a match.
                For leng1 = 0 To rmtno.Count - 1
                    If rmtno.Item(leng1) = arealist.Item(i) And bval.Item(leng1) = design.Item(i) And aval.Item(leng1) = qh.Item(i) Then
                        mstatus = True
                    End If
                Next

                If mstatus = False Then
                    For leng1 = 0 To areq.Count - 1
                        If arealist.Item(i) = arealist.Item(leng1) And design.Item(i) = design.Item(leng1) And qh.Item(i) = qh.Item(leng1) Then
                            reqtot = reqtot + areq.Item(leng1)
                        End If
                    Next
                    rmtno.Add(arealist.Item(i))
                    aval.Add(qh.Item(i))
                    bval.Add(design.Item(i))
                    atv.Add(reqtot)

                End If

            End If
            ' Both flags are reset on every pass. The next item is then tested from scratch and
            ' its total starts at zero.
            mstatus = False
            reqtot = 0

        Next

        mstatus1 = False
        ' The yarn section starts one row below the totals. Its headers go two rows lower, at j1 +
        ' 3.
        sheet.Cells(j1 + 1, 1) = "Required Yarn / Raw Materials ->"
        Dim lervel1, lervel2, subtyp As New List(Of String)

        ' The lists are cleared here, so the yarn pass below starts empty. qervl, qervl1, qvel and
        ' subtyp then stay index-aligned, one entry per materialsetting2 row.
        qervl.Clear()
        qervl1.Clear()
        qvel.Clear()
        ' For each group, every material row's per-unit quantity is multiplied by the group's
        ' area. For example, 0.5 per unit times an area of 20 gives 10 in qvel.
        For i = 0 To rmtno.Count - 1

            con3.Open()
            reqtot = 0
            qry3 = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
            cmd3 = New MySqlCommand(qry3, con3)
            cmd3.Parameters.AddWithValue("@quality", aval.Item(i))
            cmd3.Parameters.AddWithValue("@design", rmtno.Item(i))
            cmd3.Parameters.AddWithValue("@color", bval.Item(i))
            dr3 = cmd3.ExecuteReader
            While dr3.Read
                qervl.Add(dr3.GetString(1))
                qervl1.Add(dr3.GetString(2))
                ' When make_color is NULL, GetString throws and an empty subtyp entry is added for
                ' that row.
                Try
                    subtyp.Add(dr3.GetString(3))
                Catch ex As Exception
                    subtyp.Add(String.Empty)
                End Try

                ' The implicit string-to-number conversion of quantity throws on non-numeric text.
                ' That exception is not caught inside this loop.
                qvel.Add(dr3.GetString(0) * atv.Item(i))

            End While
            dr3.Close()
            con3.Close()

        Next
        ' atv is reused. From here on it holds one required total per distinct material, aligned
        ' with lervel1, lervel2 and lervel.
        atv.Clear()
        Dim tot As Decimal = 0.0
        Dim t2 As Decimal = 0.0
        Dim b1 As Decimal = 0.0

        ' The same first-seen grouping as above, now keyed by material and submaterial. When
        ' CheckBox7 is ticked, make_color (subtyp) is also part of the key. Example: rows (Wool,
        ' A, 10) and (Wool, A, 4) become one line with 14.
        For i = 0 To qervl.Count - 1
            Dim tot22 As Decimal = 0.0
            tot22 = 0.0
            mstatus = False
            If i = 0 Then
                lervel1.Add(qervl.Item(i))
                lervel2.Add(qervl1.Item(i))
                Try
                    lervel.Add(subtyp.Item(i))
                Catch ex As Exception
                End Try

                For j = 0 To qervl.Count - 1
                    act = qervl.Item(j)
                    act1 = qervl1.Item(j)
                    rem1 = qervl.Item(i)
                    rem2 = qervl1.Item(i)
                    tot = qvel.Item(j)

                    If CheckBox7.Checked = False Then
                        If qervl.Item(i) = qervl.Item(j) And qervl1.Item(i) = qervl1.Item(j) Then
                            tot22 = tot22 + qvel.Item(j)
                        End If
                    Else
                        If qervl.Item(i) = qervl.Item(j) And qervl1.Item(i) = qervl1.Item(j) And subtyp.Item(i) = subtyp.Item(j) Then
                            tot22 = tot22 + qvel.Item(j)
                        End If
                    End If

                Next
                atv.Add(tot22)
                tot22 = 0.0
            Else
                tot22 = 0
                ' A later row is skipped when an existing group already matches its key. Its
                ' quantity was already added when that group was first summed over all rows.
                For j = 0 To lervel1.Count - 1
                    If CheckBox7.Checked = False Then
                        If lervel1.Item(j) = qervl.Item(i) And lervel2.Item(j) = qervl1.Item(i) Then
                            mstatus = True
                        End If
                    Else
                        If lervel1.Item(j) = qervl.Item(i) And lervel2.Item(j) = qervl1.Item(i) And lervel.Item(j) = subtyp.Item(i) Then
                            mstatus = True
                        End If
                    End If

                Next
                If mstatus = False Then
                    For j = 0 To qervl.Count - 1
                        act = qervl.Item(j)
                        act1 = qervl1.Item(j)
                        rem1 = qervl.Item(i)
                        rem2 = qervl1.Item(i)
                        tot = qvel.Item(j)
                        If CheckBox7.Checked = False Then
                            If qervl.Item(i) = qervl.Item(j) And qervl1.Item(i) = qervl1.Item(j) Then
                                tot22 = tot22 + qvel.Item(j)
                            End If
                        Else
                            If qervl.Item(i) = qervl.Item(j) And qervl1.Item(i) = qervl1.Item(j) And subtyp.Item(i) = subtyp.Item(j) Then
                                tot22 = tot22 + qvel.Item(j)
                            End If
                        End If
                    Next
                    lervel1.Add(qervl.Item(i))
                    lervel2.Add(qervl1.Item(i))
                    Try
                        lervel.Add(subtyp.Item(i))
                    Catch ex As Exception
                    End Try
                    atv.Add(tot22)
                End If
            End If

            mstatus1 = False
            tot22 = 0.0
            mstatus = False
        Next

        Dim strq, stry, strx As String
        Dim cmd11, cmdx As MySqlCommand
        Dim dr11, drx As MySqlDataReader
        ' Without CheckBox7 the table has six columns. With it, a Color column is inserted and the
        ' issued, returned and balance columns shift one place right.
        If CheckBox7.Checked = False Then
            sheet.Cells(j1 + 3, 1) = "Item"
            sheet.Cells(j1 + 3, 2) = "SubItem"
            sheet.Cells(j1 + 3, 3) = "Req.Qty"
            sheet.Cells(j1 + 3, 4) = "Iss.Qty"
            sheet.Cells(j1 + 3, 5) = "Ret.Qty"
            sheet.Cells(j1 + 3, 6) = "Bal.Qty"
            ' Incrementing j1 right after the header means each material line lands at j1 + 3, one
            ' row under the headers.
            j1 = j1 + 1

            For i = 0 To lervel1.Count - 1
                sheet.Cells(j1 + 3, 1) = " " + lervel1.Item(i)
                sheet.Cells(j1 + 3, 2) = " " + lervel2.Item(i)
                sheet.Cells(j1 + 3, 3) = Format(atv.Item(i), "0.00")
                ' ftot adds the required quantity as rounded to two decimals, so the Total matches
                ' the displayed figures. For example, 12.346 counts as 12.35.
                ftot = ftot + Format(atv.Item(i), "0.00")
                Try
                    ' Issued quantities are summed over every issuedmaterial row for this
                    ' material, slip and id. Rows whose quantity cannot be read are skipped by the
                    ' inner Catch.
                    strq = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id"
                    cmd11 = New MySqlCommand(strq, con)
                    cmd11.Parameters.AddWithValue("@material", lervel1.Item(i))
                    cmd11.Parameters.AddWithValue("@submaterial", lervel2.Item(i))
                    cmd11.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                    cmd11.Parameters.AddWithValue("@id", cmbid.Text)
                    dr11 = cmd11.ExecuteReader
                    While dr11.Read
                        Try
                            t2 = t2 + dr11.GetString(0)
                        Catch ex As Exception
                        End Try
                    End While
                    dr11.Close()
                    sheet.Cells(j1 + 3, 4) = Format(t2, "0.000")
                Catch ex As Exception
                End Try
                Try
                    ' Returned quantities come from creditmaterial, where the slip is stored as
                    ' challan.
                    stry = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan and id=@id"
                    cmd11 = New MySqlCommand(stry, con)
                    cmd11.Parameters.AddWithValue("@material", lervel1.Item(i))
                    cmd11.Parameters.AddWithValue("@submaterial", lervel2.Item(i))
                    cmd11.Parameters.AddWithValue("@challan", cmbchallan.Text)
                    cmd11.Parameters.AddWithValue("@id", cmbid.Text)
                    dr11 = cmd11.ExecuteReader
                    While dr11.Read
                        Try
                            b1 = b1 + dr11.GetString(0)
                        Catch ex As Exception
                        End Try
                    End While
                    dr11.Close()
                    sheet.Cells(j1 + 3, 5) = Format(b1, "0.000")
                    ' The balance is required minus issued plus returned. For example, 12
                    ' required, 10 issued and 1 returned give 3.000. If the credit query fails,
                    ' both the returned and balance cells stay blank.
                    sheet.Cells(j1 + 3, 6) = Format(atv.Item(i) - t2 + b1, "0.000")
                Catch ex As Exception
                End Try
                ' t2 and b1 are reset per material. Otherwise each line would include the previous
                ' materials' quantities.
                t2 = 0
                b1 = 0
                j1 = j1 + 1
            Next
        Else
            sheet.Cells(j1 + 3, 1) = "Item"
            sheet.Cells(j1 + 3, 2) = "SubItem"
            sheet.Cells(j1 + 3, 3) = "Color"
            sheet.Cells(j1 + 3, 4) = "Req.Qnty"
            sheet.Cells(j1 + 3, 5) = "Iss.Qnty"
            sheet.Cells(j1 + 3, 6) = "Ret.Qty"
            sheet.Cells(j1 + 3, 7) = "Bal.Qty"
            j1 = j1 + 1

            For i = 0 To lervel1.Count - 1
                sheet.Cells(j1 + 3, 1) = " " + lervel1.Item(i)
                sheet.Cells(j1 + 3, 2) = " " + lervel2.Item(i)
                sheet.Cells(j1 + 3, 3) = " " + lervel.Item(i)
                sheet.Cells(j1 + 3, 4) = Format(atv.Item(i), "0.00")
                ftot = ftot + Format(atv.Item(i), "0.00")
                Try
                    ' In the color layout, issued and returned rows must also match remarks to the
                    ' make_color value. Color is stored in the remarks column of both tables.
                    strx = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id and remarks=@remarks"
                    cmdx = New MySqlCommand(strx, con)
                    cmdx.Parameters.AddWithValue("@material", lervel1.Item(i))
                    cmdx.Parameters.AddWithValue("@submaterial", lervel2.Item(i))
                    cmdx.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                    cmdx.Parameters.AddWithValue("@id", cmbid.Text)
                    cmdx.Parameters.AddWithValue("@remarks", lervel.Item(i))
                    drx = cmdx.ExecuteReader
                    While drx.Read
                        Try
                            t2 = t2 + drx.GetString(0)
                        Catch ex As Exception
                        End Try
                    End While
                    drx.Close()
                    sheet.Cells(j1 + 3, 5) = Format(t2, "0.000")
                Catch ex As Exception
                End Try
                Try
                    stry = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan and id=@id and remarks=@remarks"
                    cmd11 = New MySqlCommand(stry, con)
                    cmd11.Parameters.AddWithValue("@material", lervel1.Item(i))
                    cmd11.Parameters.AddWithValue("@submaterial", lervel2.Item(i))
                    cmd11.Parameters.AddWithValue("@challan", cmbchallan.Text)
                    cmd11.Parameters.AddWithValue("@id", cmbid.Text)
                    cmd11.Parameters.AddWithValue("@remarks", lervel.Item(i))
                    dr11 = cmd11.ExecuteReader
                    While dr11.Read
                        Try
                            b1 = b1 + dr11.GetString(0)
                        Catch ex As Exception
                        End Try
                    End While
                    dr11.Close()
                    sheet.Cells(j1 + 3, 6) = Format(b1, "0.000")
                    sheet.Cells(j1 + 3, 7) = Format(atv.Item(i) - t2 + b1, "0.000")
                Catch ex As Exception
                End Try
                t2 = 0
                b1 = 0
                j1 = j1 + 1

            Next
        End If

        ' The Total label sits one column left of the required-quantity column, which moves with
        ' the layout.
        If CheckBox7.Checked = False Then
            sheet.Cells(j1 + 3, 2) = "Total"
            sheet.Cells(j1 + 3, 3) = ftot
        Else
            sheet.Cells(j1 + 3, 3) = "Total"
            sheet.Cells(j1 + 3, 4) = ftot
        End If

        ' The footer starts one row below the material total and adds fixed warning, remark and
        ' signature lines at set gaps.
        j1 = j1 + 4
        sheet.Cells(j1, 1) = "Important Warning :"
        j1 = j1 + 1
        sheet.Cells(j1, 1) = "-> Use of child labour is strictly prohibited."
        j1 = j1 + 1
        sheet.Cells(j1, 1) = "-> Loom owner must pay minimum wages to the work man."
        j1 = j1 + 1
        sheet.Cells(j1, 1) = "-> Carpet should be strictly as per the design & directions provided."
        j1 = j1 + 2
        sheet.Cells(j1, 1) = "Remarks : IF ORDER WILL BE DELAYED BY 10 DAYS, RS 20/SQ.Feet WILL BE DEDUCTED"
        j1 = j1 + 1
        sheet.Cells(j1, 1) = "Yarn will be issued within 3 days."
        j1 = j1 + 3
        sheet.Cells(j1, 1) = "Signature Of Supplier & Date"
        sheet.Cells(j1, 3) = "Signature of App. Authorety"
        sheet.Cells(j1, 7) = "For " + CompanyNam
        ' Excel is made visible before saving, so the user sees the filled sheet. The workbook is
        ' not closed afterwards.
        app.Application.Visible = True

        Try
            ' The file name carries day, month, year, hour and minute, so saves in different
            ' minutes do not overwrite each other. The COM objects are released whether or not
            ' SaveAs fails.
            book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Issuorder_report-_" & Format(Date.Now, "d_M_yyyy H_m"))
            releaseObject(app)
            releaseObject(book)
            releaseObject(sheet)
        Catch ex As Exception
            releaseObject(app)
            releaseObject(book)
            releaseObject(sheet)
        End Try

        ' al is never assigned in this method, so the call always returns False.
        Return al
    End Function


End Class
