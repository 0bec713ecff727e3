' Builds an Excel report of outstanding special-order bales for the order number in txtodrno, and
' routes the Button5 click to one of several balance loaders. The report method walks each
' sheetdetails row of the order and expands its bale range. For each bale it queries issueorder,
' recieved, orderoptions and packingdetail to fill one worksheet row, whose status column moves
' from "-----" to ON LOOM, READY and PACKED as later stages are found. The outer reader stays open
' on con for the whole loop, so every nested lookup runs on con1 or con2, which are opened and
' closed around each query. The sheet is then shown and saved under a timestamped name.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Ordbal_reportII template from row 5 down, with one row per bale plus repeated rows
    ''' when the issued quantity is above one. It rethrows any database or Excel error after closing
    ''' the connections and quitting Excel.
    ''' </summary>
    Function odrno_data_PrintIV()
        Dim PutBak As Boolean
        Dim ordbalqnt As Integer
        Dim xlApp As New Excel.Application
        Dim orderdet As Boolean
        Dim balenostart As Integer
        Dim packlistnostart As Integer
        Dim packlistnoend As Integer
        Dim colyrn As String
        Dim rollno As Integer
        ' The template is opened from the application folder and later saved under a new name, so
        ' the template file itself is left unchanged.
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Dim xlWorkSheet As Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        Dim i, p, j, balnos, rollno1, ChkStk As Integer
        Dim deptnm1, amc, sjk, mtrl, colr, ordno, idno, slpno, fdat, lset As String
        Dim rpno, rddt, qty As String
        ' j is the next worksheet row to write; rows 1 to 3 hold the company name, the address and
        ' the title.
        j = 5
        p = 1
        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching" & " UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")
        Dim cmd, cmd1, cmd2, cmd3 As New MySqlCommand
        PutBak = False
        Dim Sumqt As Integer = 0
        Dim Projectqt As Integer = 0
        Dim tpno As String
        tpno = ""
        orderdet = False
        lset = "select * from  sheetdetails where osno=@osno"
        cmd1 = New MySqlCommand(lset, con)
        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader stays open until the loop ends, which is why the nested queries below use
        ' con1 and con2 rather than con.
        Dim reader As MySqlDataReader = cmd1.ExecuteReader
        Dim breader, reader2 As MySqlDataReader
        Dim rowMAST As Integer
        Dim start, stp As Integer
        Try
        While reader.Read
            ' Columns 9 and 10 hold the first and last bale numbers as text. Assigning them to
            ' Integer converts them implicitly, so a non-numeric value throws and lands in the
            ' outer Catch.
            start = reader.GetString(9)
            stp = reader.GetString(10)
            ' Every bale in the inclusive range gets at least one row; for example, start 10 and
            ' stp 12 produce bale rows 10, 11 and 12.
            For balnos = start To stp
                Dim endbl As Integer
                Projectqt = 1
                ' These are reset for each bale, so an empty or failed issueorder lookup leaves
                ' both at zero and skips the received-quantity query.
                balenostart = 0
                endbl = 0
                Try
                    con2.Open()
                    ' Only the first matching issueorder row is used. The bale number is
                    ' concatenated into the SQL, while the order number is passed as a parameter.
                    Dim fselet = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale='" & balnos & "'"
                    cmd2 = New MySqlCommand(fselet, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    reader2 = cmd2.ExecuteReader
                    While reader2.Read
                        balenostart = reader2.GetString(0)
                        endbl = reader2.GetString(1)
                        Exit While
                    End While
                    reader2.Close()
                    con2.Close()
                Catch ex As Exception
                    reader2.Close()
                    con2.Close()
                End Try
                If balenostart <> 0 And endbl <> 0 Then
                    con2.Open()
                    ' recieved stores the bale as "start-end", so an issue from bale 10 to 12 is
                    ' looked up as "10-12". ordbalqnt keeps the first quantity found and is only
                    ' counted down further below.
                    Dim selet = "select distinct(quantity) from  recieved where osno=@osno and baleno='" & balenostart & "-" & endbl & "'"
                    cmd2 = New MySqlCommand(selet, con2)
                    cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    reader2 = cmd2.ExecuteReader
                    While reader2.Read
                        ordbalqnt = reader2.GetString(0)
                        Exit While
                    End While
                    reader2.Close()
                    con2.Close()
                End If

                con1.Open()

                Dim sql = "select * from  ordersheet where osno=@osno"
                cmd = New MySqlCommand(sql, con1)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                Dim mastrd As MySqlDataReader = cmd.ExecuteReader
                While mastrd.Read

                End While
                ' Columns 1 to 10 describe the bale. Columns 11 to 15 start as "-----"
                ' placeholders and column 16 as 1, and the status checks below overwrite them
                ' stage by stage.
                xlWorkSheet.Cells(j, 1) = balnos
                rowMAST = balnos
                ordno = mastrd.GetString(1)
                ChkStk = mastrd.GetString(3)
                xlWorkSheet.Cells(j, 2) = mastrd.GetString(1)
                xlWorkSheet.Cells(j, 3) = txtodrno.Text
                xlWorkSheet.Cells(j, 4) = reader.GetString(3)
                xlWorkSheet.Cells(j, 11) = "-----"
                xlWorkSheet.Cells(j, 12) = "-----"
                xlWorkSheet.Cells(j, 13) = "-----"
                xlWorkSheet.Cells(j, 14) = "-----"
                xlWorkSheet.Cells(j, 15) = "-----"
                xlWorkSheet.Cells(j, 16) = 1

                Dim airno As String
                airno = ""
                con2.Open()

                ' The air number is matched on the order and on the sheet's tno from column 8; if
                ' none is found, the cell is left blank.
                Dim afselet = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(afselet, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", reader.GetString(8))
                reader2 = cmd2.ExecuteReader
                While reader2.Read
                    airno = reader2.GetString(0)
                    Exit While
                End While
                reader2.Close()
                xlWorkSheet.Cells(j, 5) = airno
                ' amc, sjk, mtrl, idno, rollno1 and fdat keep this row's values so that the extra
                ' rows written for quantities above one can repeat them.
                amc = airno
                xlWorkSheet.Cells(j, 6) = " " & reader.GetString(14)
                sjk = " " & reader.GetString(14)
                xlWorkSheet.Cells(j, 7) = reader.GetString(4)
                mtrl = reader.GetString(4)
                xlWorkSheet.Cells(j, 8) = reader.GetString(1)
                idno = reader.GetString(1)
                xlWorkSheet.Cells(j, 9) = 1
                rollno1 = 1
                xlWorkSheet.Cells(j, 10) = mastrd.GetString(9)
                fdat = mastrd.GetString(9)

                Dim slipno As String
                slipno = ""
                ' A matching issueorder row means the bale has been issued; its date (column 1)
                ' and id (column 3) go to worksheet columns 12 and 13.
                Dim bselet = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale='" & balnos & "'"
                cmd2 = New MySqlCommand(bselet, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader2 = cmd2.ExecuteReader
                While reader2.Read
                    orderdet = True
                    Exit While
                End While

                ' Stages are checked in order, and each one overwrites column 11: an issue row
                ' gives ON LOOM, a received date gives READY and a packing-list entry gives
                ' PACKED. A bale with no issue row keeps "-----".
                If orderdet = True Then
                    slipno = reader2.GetString(2)
                    xlWorkSheet.Cells(j, 11) = "ON LOOM"
                    colyrn = "ON LOOM"

                    xlWorkSheet.Cells(j, 12) = reader2.GetString(1)
                    deptnm1 = reader2.GetString(1)
                    xlWorkSheet.Cells(j, 13) = reader2.GetString(3)
                    colr = reader2.GetString(3)
                    ' Both connections are closed here because the next lookups reopen them. The
                    ' start and end bale are then fetched again with the same query as before, for
                    ' the received and packing lookups.
                    reader2.Close()
                    con2.Close()
                    mastrd.Close()
                    con1.Close()
                    orderdet = False
                    balenostart = 0
                    endbl = 0
                    Try
                        con2.Open()
                        Dim fselet = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale='" & balnos & "'"
                        cmd2 = New MySqlCommand(fselet, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        reader2 = cmd2.ExecuteReader
                        While reader2.Read
                            balenostart = reader2.GetString(0)
                            endbl = reader2.GetString(1)
                            Exit While
                        End While
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try
                    If balenostart <> 0 And endbl <> 0 Then
                        con2.Open()
                        ' Only the existence of a received date matters, and the first one found
                        ' is written to column 14.
                        Dim selet = "select distinct(recdate) from  recieved where osno=@osno and baleno='" & balenostart + i & "-" & endbl & "'"
                        cmd2 = New MySqlCommand(selet, con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        reader2 = cmd2.ExecuteReader
                        While reader2.Read
                            orderdet = True
                            Exit While
                        End While
                        If orderdet = True Then
                            xlWorkSheet.Cells(j, 11) = "READY"
                            xlWorkSheet.Cells(j, 14) = reader2.GetString(0)
                            colyrn = "READY"
                            rpno = reader2.GetString(0)
                        End If
                        reader2.Close()
                        con2.Close()
                    End If


                    Try
                        con1.Open()
                        ' packingdetail uses the same "start-end" key in CarpetNo. A match marks
                        ' the bale PACKED, writes the packing list number and sets column 16 to 0
                        ' in place of the 1 written earlier.
                        sql = "select distinct(PackingListNo) from  packingdetail where OrderNo=@osno and CarpetNo='" & balenostart + i & "-" & endbl & "'"
                        cmd = New MySqlCommand(sql, con1)
                        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                        mastrd = cmd.ExecuteReader
                        While mastrd.Read
                            xlWorkSheet.Cells(j, 11) = "PACKED"
                            xlWorkSheet.Cells(j, 15) = mastrd.GetString(0)
                            xlWorkSheet.Cells(j, 16) = 0
                            colyrn = "PACKED"
                            packlistnostart = mastrd.GetString(0)
                            packlistnoend = 0
                            Exit While
                        End While

                        mastrd.Close()
                        con1.Close()
                    Catch ex As Exception
                        mastrd.Close()
                        con1.Close()
                    End Try
                Else

                    ' With no issue row, the readers and both connections are closed here so that
                    ' the next bale can reopen them.
                    reader2.Close()
                    con2.Close()
                    mastrd.Close()
                    con1.Close()
                End If
                p = p + 1
                ' The row pointer moves on before any extra rows for the issued quantity are
                ' written.
                j = j + 1
                slipno = ""
                orderdet = False
                Sumqt = 0

                Try
                    con1.Open()
                    ' The issued quantity decides how many rows this bale takes. Sumqt stays 0
                    ' when no issue row exists, so no extra rows are written.
                    Dim qtyselet = "select distinct(quantity) from  issueorder where osno=@osno  and startbale='" & balnos & "'"
                    cmd3 = New MySqlCommand(qtyselet, con1)
                    cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                    breader = cmd3.ExecuteReader
                    While breader.Read
                        PutBak = True
                        Sumqt = breader.GetString(0)
                        Exit While
                    End While
                    breader.Close()
                    con1.Close()
                Catch ex As Exception
                    breader.Close()
                    con1.Close()
                End Try
                ' Extra rows number on from the bale; for example, bale 10 issued with quantity 3
                ' adds rows numbered 11 and 12, each copying the descriptive columns and the last
                ' status values.
                If Sumqt > 1 Then
                    For p1 = 1 To Sumqt - 1
                        xlWorkSheet.Cells(j, 1) = rowMAST + p1
                        xlWorkSheet.Cells(j, 2) = ordno
                        xlWorkSheet.Cells(j, 3) = txtodrno.Text
                        xlWorkSheet.Cells(j, 4) = reader.GetString(3)
                        xlWorkSheet.Cells(j, 5) = amc
                        xlWorkSheet.Cells(j, 6) = sjk
                        xlWorkSheet.Cells(j, 7) = mtrl
                        xlWorkSheet.Cells(j, 8) = idno
                        xlWorkSheet.Cells(j, 9) = rollno1
                        xlWorkSheet.Cells(j, 10) = fdat
                        ' Both branches write the same status columns; ordbalqnt is only counted
                        ' down while it is above one.
                        If ordbalqnt > 1 Then
                            ordbalqnt = ordbalqnt - 1

                            xlWorkSheet.Cells(j, 11) = colyrn
                            xlWorkSheet.Cells(j, 12) = deptnm1
                            xlWorkSheet.Cells(j, 13) = colr
                            xlWorkSheet.Cells(j, 14) = rpno
                            xlWorkSheet.Cells(j, 15) = packlistnostart
                            xlWorkSheet.Cells(j, 16) = packlistnoend
                        Else
                            xlWorkSheet.Cells(j, 11) = colyrn
                            xlWorkSheet.Cells(j, 12) = deptnm1
                            xlWorkSheet.Cells(j, 13) = colr
                            xlWorkSheet.Cells(j, 14) = rpno
                            xlWorkSheet.Cells(j, 15) = packlistnostart
                            xlWorkSheet.Cells(j, 16) = packlistnoend
                        End If
                        j = j + 1
                    Next
                End If
            Next

        End While
        Catch ex As Exception
            ' On any failure the reader and both connections are closed and Excel is quit before
            ' the exception is passed to the caller.
            reader.Close()
            con1.Close()
            con2.Close()
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        End Try
        reader.Close()
        ' Excel is made visible so the user sees the report. The workbook is then saved into
        ' XL_report with the current date and time appended as day_month_year_hour_minute_second,
        ' without leading zeros.
        xlApp.Visible = True
        Try
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            ' Errors while saving or releasing the COM objects are ignored, which leaves the
            ' workbook open in Excel.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)

        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Chooses the balance loader according to which of the two text boxes are filled.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' When both boxes are empty, only a prompt is shown.
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        ElseIf txtodrno.Text = "" And byercode.Text <> "" Or byercode.Text <> "" And txtodrno.Text <> "" Then
            byercode_pobal()
        Else
            If CheckBox2.Checked = False Then
                load_pobal()
            Else
                load_pobalsz()
            End If
        End If

    End Sub

End Class
