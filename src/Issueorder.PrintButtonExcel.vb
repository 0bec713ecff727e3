' Fills an issue-order account sheet in Excel, and wires the print button that chooses between the
' card report and the account-sheet routine. The button handler checks the form, copies the
' selected id and slip number into txtid2 and txtSlipNo2, then calls printIssueOrderRDLC or
' printfinIssueOrder2. printfinIssueOrder opens a workbook template and writes header cells from
' issueorder and contractor. It writes one sheet row per detail record, starting at row 16, from
' sheetdetails or isudetails. It then groups item areas by design, quality and colour and turns
' them into material totals through materialsetting2. It relies on the shared MySQL connections
' con through con4 and on form controls, and saves a timestamped copy while leaving Excel visible.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler stops before any lookup when both radio buttons are unchecked or cmbchallan is
    ''' empty. When Setid returns False it returns early, leaving txtid2, txtSlipNo2 and panelprint
    ''' unchanged.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If RadioButton6.Checked = False And RadioButton8.Checked = False Then
            MsgBox("Please Select Card Print or Weaver a/c Details Print")
            Exit Sub
        End If
        If cmbchallan.Text = "" Then
            MsgBox("Card No Fields are Empty")
            Exit Sub
        End If

        ' RadioButton6 selects the card report. Reaching the Else means RadioButton8 is checked,
        ' because the guard above rejects having neither.
        If RadioButton6.Checked = True Then
            If Setid() = False Then Return
            txtid2.Text = cmbid.Text
            txtSlipNo2.Text = cmbchallan.Text
            printIssueOrderRDLC()
            panelprint.Visible = False
        Else
            ' Any exception on the account-sheet path is shown in a message, and panelprint
            ' then stays visible.
            Try
                If Setid() = False Then Return
                txtid2.Text = cmbid.Text
                txtSlipNo2.Text = cmbchallan.Text
                printfinIssueOrder2()
                panelprint.Visible = False
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Reads the slip's data with cmbid and cmbchallan as keys. Several readers stay open at once,
    ''' so each nested query runs on its own connection, since a MySQL connection carries one open
    ''' reader at a time.
    ''' </summary>
    Function printfinIssueOrder() As Boolean

        Dim qua As List(Of String) = New List(Of String)
        Dim design As List(Of String) = New List(Of String)
        Dim color As List(Of String) = New List(Of String)
        Dim area As List(Of Decimal) = New List(Of Decimal)
        Dim issueid As String = 0
        Dim l As Integer
        Dim paymode As String
        Dim cno, ccon, ccity As String
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook
        ' Opens the template from the Common Files folder beside the executable. The workbook must
        ' contain a sheet named sheet1 for the next line.
        workbook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\IO2.xls.")
        Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet
        worksheet = workbook.Worksheets("sheet1")
        worksheet.Cells(4, 1) = TORVAVIK.components.CompanyNam
        worksheet.Cells(5, 1) = TORVAVIK.components.CompanyAddress1
        worksheet.Cells(8, 2) = " " & cmbid.Text
        worksheet.Cells(2, 3) = " " & cmbchallan.Text

        Dim conn As MySqlCommand
        Dim i1, d1 As String
        Dim dddd As String
        Dim datareader As MySqlDataReader

        Dim lenadd As Integer

        ' con is used without Open, so it must already be open. If several issueorder rows match,
        ' the loop keeps the last row's dat and dd. If none match, i1 and d1 stay Nothing and both
        ' cells are written empty.
        conn = New MySqlCommand("select dat,dd from issueorder where id=@id and slipno=@slipno", con)
        conn.Parameters.AddWithValue("@id", cmbid.Text)
        conn.Parameters.AddWithValue("@slipno", cmbchallan.Text)


        datareader = conn.ExecuteReader()

        While (datareader.Read())
            i1 = datareader.GetString(0)
            d1 = datareader.GetString(1)
        End While
        worksheet.Cells(7, 2) = i1
        worksheet.Cells(7, 8) = d1
        datareader.Close()
        Dim bnag = "select street,mobile,city from contractor where Cid=@cid"
        Dim con20 As New MySqlCommand(bnag, con)
        con20.Parameters.AddWithValue("@cid", cmbid.Text)
        Dim dr5 As MySqlDataReader = con20.ExecuteReader()

        ' A read error, such as a NULL column that GetString rejects, closes the reader early. The
        ' cells below then get whatever values were read before the failure.
        Try

            While (dr5.Read())
                cno = dr5.GetString(0)
                ccon = dr5.GetString(1)
                ccity = dr5.GetString(2)

            End While
        Catch ex As Exception
            dr5.Close()
        End Try

        worksheet.Cells(9, 2) = " " & cno
        worksheet.Cells(9, 6) = " " & ccon
        worksheet.Cells(8, 6) = " " & ccity
        dr5.Close()
        ' This is a second pass over the same slip, with one issueorder row per item: quantity in
        ' column 2, the unit code len in column 3 and paymode in column 6.
        conn = New MySqlCommand("select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno", con)
        conn.Parameters.AddWithValue("@id", cmbid.Text)
        conn.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        datareader = conn.ExecuteReader()

        ' Item rows start at sheet row 16, and lenadd moves down one row per detail record
        ' written.
        lenadd = 16
        Dim todisplay8 As List(Of String) = New List(Of String)
        Dim startbale As List(Of String) = New List(Of String)

        Dim area11 As List(Of Decimal) = New List(Of Decimal)
        Dim k = 0
        Dim bbb = 0
        Dim aa As Double = 0

        ' The Finally closes the outer reader and con1 even when a nested query throws, so a later
        ' call can open con1 again. The exception itself still reaches the caller.
        Try
        While datareader.Read()
            ' tno is read as a string and converted implicitly to Integer for the isudetails wf
            ' filter, so a non-numeric tno throws here.
            Dim tno55 As Integer = datareader.GetString(1)
            osno = datareader.GetString(0)
            con1.Open()


            ' The detail source follows the radio choice: sheetdetails keyed by osno and tno, or
            ' isudetails keyed by osno, wf and slip number. All four parameters are added in both
            ' cases.
            If (RadioButton6.Checked = True) Then
                dddd = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else
                dddd = "select quality, ph, wp,wp, knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
            End If
            Dim conn3 As MySqlCommand = New MySqlCommand(dddd, con1)
            conn3.Parameters.AddWithValue("@osno", osno)
            conn3.Parameters.AddWithValue("@tno", datareader.GetString(1))
            conn3.Parameters.AddWithValue("@wf", tno55)
            conn3.Parameters.AddWithValue("@slipno", cmbchallan.Text)


            Dim datareader4 As MySqlDataReader
            datareader4 = conn3.ExecuteReader()
            ' Each item overwrites this cell, so the sheet shows the last item's P.O. number.
            worksheet.Cells(3, 1) = "P.O.No " & osno
            While datareader4.Read()


                ' The apostrophe prefix makes Excel store quality and the second detail column as
                ' text, so codes with leading zeros keep them.
                worksheet.Cells(lenadd, 1) = datareader.GetString(2)
                worksheet.Cells(lenadd, 2) = "'" & datareader4.GetString(0)
                worksheet.Cells(lenadd, 4) = "'" & datareader4.GetString(1)
                worksheet.Cells(lenadd, 6) = datareader4.GetString(3)
                worksheet.Cells(lenadd, 8) = datareader4.GetString(2)

                If datareader.GetValue(3) = "M" Then
                    calculateArea(datareader.GetString(6), "Meter")
                    issueid = "Sq.Meter"
                ElseIf datareader.GetValue(3) = "F" Then
                    calculateArea(datareader.GetString(6), "Feet")
                    issueid = "Sq.Feet"
                ElseIf datareader.GetValue(3) = "Y" Then
                    calculateArea(datareader.GetString(6), "Yard")
                    issueid = "Sq.Yard"
                ElseIf datareader.GetValue(3) = "I" Then
                    calculateArea(datareader.GetString(6), "Inch")
                    issueid = "Sq.Feet"
                ElseIf datareader.GetValue(3) = "P" Then
                    calculateArea(datareader.GetString(6), "Piece")
                End If
                ' aa totals area times quantity over all detail rows; for example, cAREA 6 with
                ' quantity 2 adds 12.
                aa = aa + (cAREA * datareader.GetDouble(2))

                con4.Open()

                ' Only the last knots value read remains in cell (36,3). con4 is closed on both
                ' paths so the next detail row can open it again.
                Dim conn4 As MySqlCommand = New MySqlCommand("select knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno", con4)
                conn4.Parameters.AddWithValue("@osno", osno)
                conn4.Parameters.AddWithValue("@wf", tno55)
                conn4.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                Dim datareader7 As MySqlDataReader

                datareader7 = conn4.ExecuteReader()
                Try
                    While datareader7.Read()
                        worksheet.Cells(36, 3) = datareader7.GetString(0)

                    End While
                    con4.Close()
                Catch ex As Exception
                    con4.Close()
                End Try

                con2.Open()
                ' k counts sheetdetails rows with the same quality, design and colour, and keeps
                ' accumulating across all detail rows.
                Dim con18 As MySqlCommand = New MySqlCommand("select * from sheetdetails where quality=@quality and design=@design and color=@color", con2)
                con18.Parameters.AddWithValue("@quality", datareader4.GetString(0))
                con18.Parameters.AddWithValue("@design", datareader4.GetString(1))
                con18.Parameters.AddWithValue("@color", datareader4.GetString(2))


                Dim datareader6 As MySqlDataReader = con18.ExecuteReader()
                While datareader6.Read()

                    k = k + 1

                End While
                datareader6.Close()

                ' Material and submaterial are collected here, but both lists are cleared before
                ' the grouping stage reads them again per group.
                Dim con88 As MySqlCommand = New MySqlCommand("select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color", con2)
                con88.Parameters.AddWithValue("@quality", datareader4.GetString(0))
                con88.Parameters.AddWithValue("@design", datareader4.GetString(1))
                con88.Parameters.AddWithValue("@color", datareader4.GetString(2))


                Dim dr14 As MySqlDataReader = con88.ExecuteReader()
                While dr14.Read()

                    todisplay8.Add(dr14.GetString(1))
                    startbale.Add(dr14.GetString(2))

                End While
                dr14.Close()

                con2.Close()
                ' A failure in the orderoptions lookup is swallowed after con2 is closed, and
                ' cells (22..24,5) then keep their earlier values.
                Try
                    con2.Open()
                    Dim con137 As MySqlCommand = New MySqlCommand("select * from orderoptions where osno=@osno and tno=@tno", con2)
                    con137.Parameters.AddWithValue("@osno", datareader.GetString(0))
                    con137.Parameters.AddWithValue("@tno", datareader.GetString(1))

                    Dim dr16 As MySqlDataReader = con137.ExecuteReader()
                    ' Only the first orderoptions row is used. Exit While stops after its third to
                    ' fifth columns are written.
                    While dr16.Read()

                        worksheet.Cells(22, 5) = " " & dr16.GetString(2)
                        worksheet.Cells(23, 5) = " " & dr16.GetString(3)
                        worksheet.Cells(24, 5) = dr16.GetString(4)
                        Exit While

                    End While
                    dr16.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                End Try

                lenadd = lenadd + 1

                ' These four lists stay index-aligned, with one entry per detail row, and feed the
                ' grouping below. area is quantity times cAREA; for example, 3 × 4.5 gives 13.5.
                qua.Add(datareader4.GetString(0))
                design.Add(datareader4.GetString(1))
                color.Add(datareader4.GetString(2))
                area.Add(datareader.GetString(2) * cAREA)


            End While
            datareader4.Close()
            con1.Close()

        End While
        Finally
            datareader.Close()
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try
        Dim value11 As New List(Of String)

        datareader.Close()
        Dim f11 As New List(Of String)
        Dim f12 As New List(Of String)
        Dim f13 As New List(Of String)
        Dim f14 As New List(Of Decimal)
        Dim f15 As Decimal = 0
        Dim f16 As Boolean
        f16 = False
        Dim f17 As Integer
        ' Collapses detail rows into distinct (design, quality, colour) groups in f11, f12 and
        ' f13, with f14 holding each group's summed area. For example, (A,Q1,Red,10), (A,Q1,Red,5)
        ' and (B,Q1,Red,3) give A/Q1/Red = 15 and B/Q1/Red = 3. Later rows are added only if no
        ' existing group matches.
        For l = 0 To design.Count - 1
            If l = 0 Then
                f11.Add(design(l))
                f12.Add(qua(l))
                f13.Add(color(l))
                For c = 0 To area.Count - 1
                    If design(l) = design(c) And (color(l) = color(c)) And (qua(l) = qua(c)) Then
                        f15 = f15 + area(c)
                    End If
                Next
                f14.Add(f15)
            Else

                For y = 0 To f11.Count - 1
                    If (f11(y) = design(l)) And (f13(y) = color(l)) And (f12(y) = qua(l)) Then
                        f16 = True
                    End If
                Next
                If f16 = False Then
                    For c = 0 To area.Count - 1
                        If design(l) = design(c) And (color(l) = color(c)) And (qua(l) = qua(c)) Then
                            f15 = f15 + area(c)
                        End If
                    Next
                    f11.Add(design(l))
                    f12.Add(qua(l))
                    f13.Add(color(l))
                    f14.Add(f15)
                End If


            End If
            ' Both flags are reset for the next row, because each group's sum must start from
            ' zero.
            f16 = False
            f15 = 0
        Next


        Dim vl11 As Boolean = False
        Dim v16 As New List(Of String)
        Dim v17 As New List(Of String)
        Dim v18 As New List(Of String)
        Dim v19 As New List(Of Decimal)


        todisplay8.Clear()
        startbale.Clear()
        Dim value15 As New List(Of String)


        area11.Clear()
        ' For each group, every materialsetting2 line yields one aligned entry in todisplay8
        ' (material), startbale (submaterial), value15 (make_color) and area11. area11 is the
        ' per-unit quantity times the group area; for example, 0.5 × 15 = 7.5.
        For i = 0 To f11.Count - 1

            con3.Open()

            Dim v20 As Decimal = 0
            Dim con000 As MySqlCommand = New MySqlCommand("select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color", con3)
            con000.Parameters.AddWithValue("@quality", f12(i))
            con000.Parameters.AddWithValue("@design", f11(i))
            con000.Parameters.AddWithValue("@color", f13(i))


            Dim dr14 As MySqlDataReader = con000.ExecuteReader()
            While dr14.Read()

                todisplay8.Add(dr14.GetString(1))
                startbale.Add(dr14.GetString(2))
                ' A NULL make_color is added to value15 as an empty string. When
                ' CheckBox7 is ticked, value15 must have one entry per todisplay8 row for the
                ' indices to line up.
                Try
                    value15.Add(If(dr14.IsDBNull(3), "", dr14.GetString(3)))
                Catch ex As Exception
                End Try


                ' GetString(0) is converted implicitly to a number for the multiplication, so a
                ' non-numeric quantity throws.
                area11.Add(dr14.GetString(0) * f14(i))

            End While
            dr14.Close()

            con3.Close()
        Next

        ' From here on, f14 is reused to hold one material total per distinct key in v16, v17 and
        ' v18.
        f14.Clear()
        Dim v21 As Decimal = 0
        Dim a, b, c1, c2 As String
        ' Sums area11 per distinct material and submaterial, and also per make_color when
        ' CheckBox7 is ticked. For example, (Wool,Red,7.5) and (Wool,Red,2.5) give one key
        ' totalling 10. Each total enters f14 in the same order its key enters v16.
        For i = 0 To todisplay8.Count - 1
            Dim v22 As Decimal = 0
            v22 = 0
            f16 = False
            If i = 0 Then
                v16.Add(todisplay8(i))
                v17.Add(startbale(i))
                Try
                    v18.Add(value15(i))
                Catch ex As Exception

                End Try

                For c = 0 To todisplay8.Count - 1
                    a = todisplay8(c)
                    b = startbale(c)
                    c1 = todisplay8(i)
                    c2 = startbale(i)
                    v21 = area11(c)
                    If CheckBox7.Checked = False Then
                        If (todisplay8(i) = todisplay8(c)) And (startbale(i) = startbale(c)) Then
                            v22 = v22 + area11(c)
                        End If
                    Else
                        If (todisplay8(i) = todisplay8(c)) And (startbale(i) = startbale(c)) And (value15(i) = value15(c)) Then
                            v22 = v22 + area11(c)
                        End If
                    End If

                Next

                f14.Add(v22)
                v22 = 0
            Else
                v22 = 0
                For y = 0 To v16.Count - 1
                    If CheckBox7.Checked = False Then
                        If (v16(y) = todisplay8(i)) And (v17(y) = startbale(i)) Then
                            f16 = True
                        End If
                    Else
                        If (v16(y) = todisplay8(i)) And (v17(y) = startbale(i)) And (v18(y) = value15(i)) Then
                            f16 = True
                        End If
                    End If

                Next
                If f16 = False Then
                    For c = 0 To todisplay8.Count - 1
                        a = todisplay8(c)
                        b = startbale(c)
                        c1 = todisplay8(i)
                        c2 = startbale(i)
                        v21 = area11(c)
                        If CheckBox7.Checked = False Then
                            If (todisplay8(i) = todisplay8(c)) And (startbale(i) = startbale(c)) Then
                                v22 = v22 + area11(c)
                            End If
                        Else
                            If (todisplay8(i) = todisplay8(c)) And (startbale(i) = startbale(c)) And (value15(i) = value15(c)) Then
                                v22 = v22 + area11(c)
                            End If
                        End If

                    Next

                    v16.Add(todisplay8(i))
                    v17.Add(startbale(i))
                    Try
                        v18.Add(value15(i))
                    Catch ex As Exception

                    End Try

                    f14.Add(v22)
                End If
            End If
            vl11 = False
            v22 = 0
            f16 = False
        Next

        ' as20 ends up one row below the last item row. For example, with items in rows 16 to 19,
        ' lenadd is 20 and as20 is 21.
        Dim as20 As Integer
        as20 = lenadd + 3
        as20 = as20 - 2

        Dim bv5 As New List(Of String)
        Dim bv6 As New List(Of String)
        f16 = False
        ' bv5 and bv6 hold distinct (quality, design) pairs from the groups, ignoring colour. Exit
        ' For stops the search at the first match.
        For i = 0 To f12.Count - 1
            If i = 0 Then
                bv5.Add(f12(i))
                bv6.Add(f11(i))
            Else
                For c = 0 To bv5.Count - 1
                    If bv6(c) = f11(i) And (bv5(c) = f12(i)) Then
                        f16 = True
                        Exit For
                    End If
                Next
                If f16 = False Then
                    bv5.Add(f12(i))
                    bv6.Add(f11(i))
                End If
            End If
            f16 = False
        Next

        Dim rowcount As Integer = 0
        Dim count As Integer = as20
        Dim qry117 = "select distinct(material) from materialsetting2 order by material"
        Dim conn8 As MySqlCommand = New MySqlCommand(qry117, con)
        Dim dr15 As MySqlDataReader = conn8.ExecuteReader()


        ' For each distinct material, every quality/design pair is checked, and rowcount counts
        ' the materials that match at least one pair. as20 is reset to count on each pass, so it
        ' leaves the loop still one row below the items.
        While dr15.Read()
            Dim forcounter As Integer = 0
            as20 = count
            Dim checker As Boolean = False
            For i = 0 To bv5.Count - 1
                Dim totalqty As Decimal = 0
                Dim bl10 As Boolean = False
                con1.Open()
                Dim con9 As MySqlCommand = New MySqlCommand("select quantity from materialsetting2 where quality=@quality and design=@design and material=@material", con1)
                con9.Parameters.AddWithValue("@quality", bv5(i))
                con9.Parameters.AddWithValue("@design", bv6(i))
                con9.Parameters.AddWithValue("@material", dr15.GetString(0))
                Dim reader9 As MySqlDataReader = con9.ExecuteReader()
                ' Errors while reading the quantity are swallowed. The Finally closes con1 and the
                ' reader for each pair, so con1 can be opened again on the next pass.
                Try

                    While reader9.Read()
                        checker = True
                        bl10 = True

                    End While

                    totalqty = reader9.GetValue(0)
                Catch ex As Exception
                Finally
                    con1.Close()
                    reader9.Close()
                End Try

            Next


            If checker = True Then
                rowcount = rowcount + 1
            End If

        End While

        dr15.Close()
        ' With as20 equal to lenadd + 1, this moves lenadd one row down; for example, 20 becomes
        ' 21.
        If as20 > lenadd Then
            lenadd = as20
        End If

        ' Excel is made visible before saving, so the filled sheet stays open on screen after the
        ' references are released.
        excel.Application.Visible = True


        Try
            ' The file name ends with the current day_month_year hour_minute, written without
            ' leading zeros.
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ " & "Issuorder_report-_" & (Format(Date.Now, "d_M_yyyy H_m")))

            ' releaseObject is called for the application, workbook and worksheet on both the
            ' success and the failure path.
            releaseObject(excel)
            releaseObject(workbook)
            releaseObject(worksheet)
        Catch ex As Exception

            releaseObject(excel)
            releaseObject(workbook)
            releaseObject(worksheet)
        End Try
    End Function

End Class
