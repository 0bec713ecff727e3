' Fills shipping-instruction Excel templates and saves a timestamped copy that is then shown to
' the user. The data comes from the packinginfo row for the current packing list and buyer, plus
' matching buyer and invoice rows. Each function starts its own Excel instance on its own template
' and reads packinginfo through the shared connection con. Multi-line fields go one line per row:
' the text is loaded into a never-shown multiline TextBox and its Lines array is walked. Pac_No,
' buyer_code and Inv_No must be set, and con must be open with no other reader active on it.
' Reading errors quit Excel and rethrow, and save errors fall back to a fixed file name.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the "shipng inst.xls" template. The buyer lookup runs on con1 inside the packinginfo
    ''' loop because con still holds the open packinginfo reader, and a MySQL connection allows only
    ''' one open reader at a time.
    ''' </summary>
    Function prnt_shipng()
        Dim readpkg As New MySqlCommand
        Dim CMDpkg As New MySqlCommand
        Dim rangess_Shpinst As Excel.Range
        Dim i As Integer
        ' Only used to split a field on its line breaks so that each line can go to its own
        ' worksheet row.
        Dim TFshpins_Print As New TextBox
        Dim icdnsgn As String
        Dim dnSgn As String
        Dim dnSgnitmd As MySqlDataReader
        Dim readICD As String
        Dim addICD As MySqlDataReader

        TFshpins_Print.Multiline = True

        Dim appEXl_Shpins As New Excel.Application
        ' The worksheet name and every cell position below depend on the layout of this template
        ' file.
        Dim wbEXCL_Shpins As Excel.Workbook = appEXl_Shpins.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst.xls")
        Dim wsSHEETS_Shpinst As Excel.Worksheet = wbEXCL_Shpins.Worksheets("sheet1")
        readICD = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        readpkg = New MySqlCommand(readICD, con)
        readpkg.Parameters.AddWithValue("@PackingListNo", Pac_No)
        readpkg.Parameters.AddWithValue("@BuyerCode", buyer_code)
        ' Each row returned rewrites the same cells, so with several matching rows the last one
        ' decides the sheet. With no rows, the template is saved with only its own contents.
        addICD = readpkg.ExecuteReader

        Try
        While addICD.Read
            icdnsgn = addICD.GetString(4)
            TFshpins_Print.Text = icdnsgn
            ' Lines go down column A from row 36, so a three-line field lands in A36, A37 and A38.
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(36 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i

            TFshpins_Print.Text = addICD.GetString(2)

            For i = 0 To TFshpins_Print.Lines.Length - 1

            Next i

            Try
                ' con1 is opened and closed again on every pass of the outer loop.
                con1.Open()
                dnSgn = "select * from buyer where bcode=@bcode"
                CMDpkg = New MySqlCommand(dnSgn, con1)
                CMDpkg.Parameters.AddWithValue("@bcode", buyer_code)
                dnSgnitmd = CMDpkg.ExecuteReader
                While dnSgnitmd.Read
                    wsSHEETS_Shpinst.Cells(12, 1) = dnSgnitmd.GetString(3)
                    TFshpins_Print.Text = dnSgnitmd.GetString(4)
                    For i = 0 To TFshpins_Print.Lines.Length - 1
                        wsSHEETS_Shpinst.Cells(4 + i, 6) = TFshpins_Print.Lines(i).ToString
                    Next i

                End While
                ' Closing the reader before con1.Close leaves con1 ready to be opened on the next
                ' pass.
                dnSgnitmd.Close()
                con1.Close()

            Catch ex As Exception
                ' Buyer lookup errors are swallowed, so the remaining packinginfo fields are still
                ' written. The Nothing check covers a failure in Open before any reader exists.
                con1.Close()
                If dnSgnitmd IsNot Nothing Then dnSgnitmd.Close()
            End Try

            ' GetString throws on a NULL column, which sends control to the outer Catch and ends
            ' the export before anything is saved.
            TFshpins_Print.Text = addICD.GetString(18)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(21 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i
            ' A24 is also the fourth row of the block starting at A21; this write comes later, so
            ' the invoice number is what stays there.
            wsSHEETS_Shpinst.Cells(24, 1) = Inv_No
            TFshpins_Print.Text = addICD.GetString(16)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(24 + i, 9) = TFshpins_Print.Lines(i).ToString
            Next i


            TFshpins_Print.Text = addICD.GetString(15)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(28 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i

            TFshpins_Print.Text = addICD.GetString(14)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(32 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i
            TFshpins_Print.Text = addICD.GetString(14)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(32 + i, 4) = TFshpins_Print.Lines(i).ToString
            Next i

            TFshpins_Print.Text = addICD.GetString(6)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(36 + i, 6) = TFshpins_Print.Lines(i).ToString
            Next i
        End While
        Catch ex As Exception
            ' Quits the Excel instance so no hidden copy stays running, then rethrows. The Finally
            ' still closes the reader before the exception reaches the caller, which leaves con
            ' free for further commands.
            quitExcel(appEXl_Shpins, wbEXCL_Shpins, wsSHEETS_Shpinst)
            Throw
        Finally
            addICD.Close()
        End Try


        Try

            ' The name uses an unpadded day and month, a four-digit year and a 24-hour hour and
            ' minute, so two runs in the same minute produce the same name.
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            ' Used only when the timestamped save throws; a failure here is not caught and
            ' propagates to the caller.
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst_B")
        End Try

        ' Leaves Excel running and visible for the user. The releases below only drop this code's
        ' COM references and do not quit the application.
        appEXl_Shpins.Application.Visible = True
        releaseObject(appEXl_Shpins)
        releaseObject(wbEXCL_Shpins)
        releaseObject(wsSHEETS_Shpinst)
    End Function

    ''' <summary>
    ''' Fills the "shipping_inst_print.xls" template from packinginfo, then the buyer city and
    ''' invoice fields. Every query here uses con, so each reader is closed before the next command
    ''' runs.
    ''' </summary>
    Function shipping()
        Dim readpkg As New MySqlCommand
        Dim CMDpkg As New MySqlCommand
        Dim rangess_Shpinst As Excel.Range
        Dim commands As String
        Dim i As Integer
        Dim TFshpins_Print As New TextBox
        Dim icdnsgn As String
        Dim shipngsgn As String
        Dim readICD As String
        Dim addICD As MySqlDataReader
        Dim DATE_IC As String
        Dim DATE_PK As MySqlDataReader
        Dim upval As Decimal

        TFshpins_Print.Multiline = True

        Try
            ' Only the first packing date found is kept. If the query fails or returns nothing,
            ' DATE_IC stays Nothing, and that is what later goes to A27.
            commands = "select distinct(PackingDate) from packinggeneral where invoiceno=@invoiceno"

            CMDpkg = New MySqlCommand(commands, con)
            CMDpkg.Parameters.AddWithValue("@invoiceno", Inv_No)
            DATE_PK = CMDpkg.ExecuteReader
            While DATE_PK.Read
                DATE_IC = DATE_PK.GetString(0)
                Exit While
            End While
            DATE_PK.Close()

        Catch ex As Exception
            If DATE_PK IsNot Nothing Then DATE_PK.Close()

        End Try

        ' Excel is started only after the date reader is closed, so the packinginfo reader below
        ' is the only one open on con.
        Dim appEXl_Shpins As New Excel.Application
        Dim wbEXCL_Shpins As Excel.Workbook = appEXl_Shpins.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipping_inst_print.xls")
        Dim wsSHEETS_Shpinst As Excel.Worksheet = wbEXCL_Shpins.Worksheets("sheet1")
        readICD = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        readpkg = New MySqlCommand(readICD, con)
        readpkg.Parameters.AddWithValue("@PackingListNo", Pac_No)
        readpkg.Parameters.AddWithValue("@BuyerCode", buyer_code)
        addICD = readpkg.ExecuteReader

        ' Same failure rule as in prnt_shipng: a NULL field quits Excel and rethrows, and the
        ' Finally frees con.
        Try
        While addICD.Read
            icdnsgn = addICD.GetString(4)
            shipngsgn = addICD.GetString(2)
            TFshpins_Print.Text = shipngsgn
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(9 + i, 6) = TFshpins_Print.Lines(i).ToString

            Next i
            shipngsgn = addICD.GetString(5)
            TFshpins_Print.Text = shipngsgn
            For i = 0 To TFshpins_Print.Lines.Length - 1

                wsSHEETS_Shpinst.Cells(10 + i, 1) = TFshpins_Print.Lines(i).ToString

            Next
            TFshpins_Print.Text = addICD.GetString(3)
            For i = 0 To TFshpins_Print.Lines.Length - 1

                wsSHEETS_Shpinst.Cells(12 + i, 6) = TFshpins_Print.Lines(i).ToString


            Next

            TFshpins_Print.Text = addICD.GetString(18)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(23 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i
            wsSHEETS_Shpinst.Cells(26, 1) = Inv_No
            TFshpins_Print.Text = addICD.GetString(15)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(26 + i, 6) = TFshpins_Print.Lines(i).ToString
            Next i
            TFshpins_Print.Text = addICD.GetString(11)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(26 + i, 8) = TFshpins_Print.Lines(i).ToString
            Next i

            ' The packing date read before the loop; it is the same for every packinginfo row.
            wsSHEETS_Shpinst.Cells(27, 1) = DATE_IC

            TFshpins_Print.Text = addICD.GetString(16)
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(30 + i, 6) = TFshpins_Print.Lines(i).ToString
            Next i

            ' These fields are written straight into single cells, without splitting on line
            ' breaks.
            wsSHEETS_Shpinst.Cells(33, 1) = addICD.GetString(14)
            wsSHEETS_Shpinst.Cells(33, 3) = addICD.GetString(10)
            wsSHEETS_Shpinst.Cells(33, 8) = odrno_dat

            TFshpins_Print.Text = addICD.GetString(4)

            For i = 0 To TFshpins_Print.Lines.Length - 1

                wsSHEETS_Shpinst.Cells(44 + i, 6) = TFshpins_Print.Lines(i).ToString
            Next i
            TFshpins_Print.Text = addICD.GetString(6)

            For i = 0 To TFshpins_Print.Lines.Length - 1

                wsSHEETS_Shpinst.Cells(44 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i

        End While
        Catch ex As Exception
            quitExcel(appEXl_Shpins, wbEXCL_Shpins, wsSHEETS_Shpinst)
            Throw
        Finally
            addICD.Close()
        End Try

        Try

            ' Runs after the packinginfo reader is closed in the Finally above, which is required
            ' because both commands use con.
            commands = "select distinct(city) from buyer where bcode=@bcode"
            CMDpkg = New MySqlCommand(commands, con)
            CMDpkg.Parameters.AddWithValue("@bcode", buyer_code)
            DATE_PK = CMDpkg.ExecuteReader
            While DATE_PK.Read
                wsSHEETS_Shpinst.Cells(18, 1) = DATE_PK.GetString(0)
                Exit While
            End While
            DATE_PK.Close()


        Catch ex As Exception
            If DATE_PK IsNot Nothing Then DATE_PK.Close()

        End Try
        ' upval stays 0 when the invoice query returns no row, so C26 then shows 0.
        upval = 0

        Try

            commands = "select * from invoice where invoiceno=@invoiceno"
            CMDpkg = New MySqlCommand(commands, con)
            CMDpkg.Parameters.AddWithValue("@invoiceno", Inv_No)
            DATE_PK = CMDpkg.ExecuteReader
            While DATE_PK.Read
                ' The text is converted to Decimal on assignment. A non-numeric value throws,
                ' which the Catch reports, and C26 is then left unwritten.
                upval = DATE_PK.GetString(4)
                wsSHEETS_Shpinst.Cells(30, 1) = DATE_PK.GetString(2)
                wsSHEETS_Shpinst.Cells(30, 3) = DATE_PK.GetString(1)
                wsSHEETS_Shpinst.Cells(30, 4) = DATE_PK.GetString(3)

                wsSHEETS_Shpinst.Cells(36, 1) = DATE_PK.GetString(7)
                wsSHEETS_Shpinst.Cells(36, 3) = DATE_PK.GetString(8)
                Exit While

            End While
            DATE_PK.Close()
            ' Written after the reader is closed, from the value kept in upval.
            wsSHEETS_Shpinst.Cells(26, 3) = upval

        Catch ex As Exception
            If DATE_PK IsNot Nothing Then DATE_PK.Close()
            ' Unlike the other lookups, invoice errors are shown to the user, but the export still
            ' goes on to the save.
            MessageBox.Show(ex.Message)

        End Try
        Try


            ' The same timestamp naming as prnt_shipng, with its own prefix, so these copies are
            ' kept apart from the other exports.
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstrprint_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstprint_B")
        End Try
        appEXl_Shpins.Application.Visible = True
        releaseObject(appEXl_Shpins)
        releaseObject(wbEXCL_Shpins)
        releaseObject(wsSHEETS_Shpinst)
    End Function

    ''' <summary>
    ''' Fills the shorter "shipng inst2.xls" template with packinginfo fields only: the field at
    ''' index 4 from A9, the invoice number in F3 and the field at index 16 from A14.
    ''' </summary>
    Function prnt_shipng2()
        Dim readpkg As New MySqlCommand
        Dim CMDpkg As New MySqlCommand
        Dim readitems As MySqlDataReader
        Dim rangess_Shpinst As Excel.Range
        Dim commands As String
        Dim i As Integer
        Dim TFshpins_Print As New TextBox
        Dim icdnsgn As String
        Dim readICD As String
        Dim addICD As MySqlDataReader

        TFshpins_Print.Multiline = True

        Dim appEXl_Shpins As New Excel.Application
        ' This template needs no buyer or invoice queries, so con carries only the one packinginfo
        ' reader.
        Dim wbEXCL_Shpins As Excel.Workbook = appEXl_Shpins.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst2.xls")
        Dim wsSHEETS_Shpinst As Excel.Worksheet = wbEXCL_Shpins.Worksheets("sheet1")
        readICD = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        readpkg = New MySqlCommand(readICD, con)
        readpkg.Parameters.AddWithValue("@PackingListNo", Pac_No)
        readpkg.Parameters.AddWithValue("@BuyerCode", buyer_code)
        addICD = readpkg.ExecuteReader

        Try
        While addICD.Read
            icdnsgn = addICD.GetString(4)
            TFshpins_Print.Text = icdnsgn
            For i = 0 To TFshpins_Print.Lines.Length - 1
                wsSHEETS_Shpinst.Cells(9 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i

            TFshpins_Print.Text = addICD.GetString(2)

            For i = 0 To TFshpins_Print.Lines.Length - 1

            Next i
            TFshpins_Print.Text = addICD.GetString(18)
            For i = 0 To TFshpins_Print.Lines.Length - 1

            Next i

            wsSHEETS_Shpinst.Cells(3, 6) = Inv_No


            TFshpins_Print.Text = addICD.GetString(16)
            For i = 0 To TFshpins_Print.Lines.Length - 1

                ' A field at index 4 with more than five lines would reach A14; these later writes
                ' replace those cells.
                wsSHEETS_Shpinst.Cells(14 + i, 1) = TFshpins_Print.Lines(i).ToString
            Next i
        End While
        Catch ex As Exception
            quitExcel(appEXl_Shpins, wbEXCL_Shpins, wsSHEETS_Shpinst)
            Throw
        Finally
            addICD.Close()
        End Try

        Try

            ' If the timestamped save throws, the fixed "shpinst2_B" name below is used instead.
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr2_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            wbEXCL_Shpins.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst2_B")
        End Try
        appEXl_Shpins.Application.Visible = True
        releaseObject(appEXl_Shpins)
        releaseObject(wbEXCL_Shpins)
        releaseObject(wsSHEETS_Shpinst)

    End Function

End Class
