' Builds Excel balance reports for special orders by reading order, sheet, issue and receipt
' tables over MySQL and writing rows into a worksheet opened from a template workbook. Two report
' functions start from the order number box or the buyer code box, walk each sheetdetails row and
' mark it as waiting for twisting, on loom when an issueorder row matches, or ready when a
' received row matches the same slip. A third function totals ordered, stocked and issued
' quantities per order, quality and design. All three use con for the outer query and con1/con2
' for nested lookups, so con must already be open and con1/con2 closed on entry. Each one ends by
' showing Excel, saving a timestamped copy and releasing the COM objects.
Imports MySql.Data.MySqlClient
Imports Num2Alpha
Imports System.Drawing.Printing
Imports System.Data.OleDb


Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Balance Special Order after dispatching AIR-ZERO"

    ''' <summary>
    ''' Writes one block per sheetdetails row of the order in txtodrno, with status cells beside it.
    ''' Row 1 gets the title, and data starts at row 3.
    ''' </summary>
    Function odrno_data_2type()
        Dim k As Integer = 0
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkb As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open((Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls"))
        Dim xlWorks As Microsoft.Office.Interop.Excel.Worksheet
        xlWorks = xlWorkb.Worksheets("sheet1")
        Dim r As Integer = 3
        Dim k1 As Integer = 1
        xlWorks.Cells(1, 1) = "Balance Special Order after dispatching AIR-ZERO UPDATE AS ON   " & Format(DateTime.Today, "dd.MM.yyyy")
        Dim da As New MySqlCommand
        Dim da1 As New MySqlCommand
        Dim da2 As New MySqlCommand
        Dim a As Boolean = Nothing
        Dim sino As String = ""
        Dim str As String = Nothing
        Dim str1 As String = Nothing
        Dim sino1 As String = Nothing

        str = "select * from  sheetdetails where osno=@osno"
        da = New MySqlCommand(str, con)
        da.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' dr stays open on con for the whole loop. A MySqlConnection carries one open reader at a
        ' time, so the nested queries go to con1 and con2, which are opened and closed on every
        ' pass.
        Dim dr As MySqlDataReader = da.ExecuteReader
        Try
        While (dr.Read())
            a = False
            ' con1 must be closed at the start of each pass. Both branches below close it, and the
            ' Finally closes it if an exception escapes.
            con1.Open()
            str1 = "select * from  ordersheet where osno=@osno"
            da1 = New MySqlCommand(str1, con1)
            da1.Parameters.AddWithValue("@osno", txtodrno.Text)
            Dim dr1 As MySqlDataReader = da1.ExecuteReader
            While (dr1.Read())
            End While
            ' r1 keeps the first row of this block so the issue status lands beside its top line.
            Dim r1 As Integer = r
            Dim k3 As Integer = 1
            ' Column 5 of the sheetdetails row sets how many identical lines the block gets, all
            ' with the same serial k1. For example, "3" fills rows r to r+2. A non-numeric value
            ' makes CInt throw, and the Finally closes the readers before the exception
            ' propagates.
            Dim tnos As Integer = CInt(dr.GetString(5))

            k = k3
            Do While k <= tnos
                xlWorks.Cells(r, 1) = k1
                xlWorks.Cells(r, 2) = dr1.GetString(1)
                xlWorks.Cells(r, 3) = txtodrno.Text
                xlWorks.Cells(r, 4) = dr.GetString(3)
                xlWorks.Cells(r, 5) = ""
                xlWorks.Cells(r, 6) = " " & dr.GetString(2)
                xlWorks.Cells(r, 7) = dr.GetString(4)
                xlWorks.Cells(r, 8) = dr.GetString(1)
                xlWorks.Cells(r, 9) = dr.GetString(5)
                xlWorks.Cells(r, 10) = dr1.GetString(9)

                r = r + 1
                k = k + 1
            Loop

            ' r2 is the last row of the block. It is used below so the next block does not overlap
            ' this one.
            Dim r2 As Integer = r - 1
            con2.Open()
            Dim sino2 As String = ""
            str1 = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno and tno=@tno"
            da2 = New MySqlCommand(str1, con2)
            da2.Parameters.AddWithValue("@osno", txtodrno.Text)
            ' Column 8 of the sheetdetails row is the tno used by both status lookups.
            da2.Parameters.AddWithValue("@tno", dr.GetString(8))
            Dim dr2 As MySqlDataReader = da2.ExecuteReader
            ' This loop only records whether any issueorder row matched. The slip number, date and
            ' id are then read from the row the reader is left on.
            While (dr2.Read())
                a = True

            End While
            If a = True Then
                sino2 = dr2.GetString(2)
                r = r1
                xlWorks.Cells(r, 11) = "ON LOOM"
                xlWorks.Cells(r, 12) = dr2.GetString(1)
                xlWorks.Cells(r, 13) = dr2.GetString(3)
                r = r + 1
                ' dr2 and con2 are closed before con2 is reopened for the receipt query. dr1 and
                ' con1 are closed here so the next pass can open con1 again.
                dr2.Close()
                con2.Close()
                dr1.Close()
                con1.Close()
                a = False
                con2.Open()
                str1 = "select distinct(recdate) from  recieved where osno=@osno and tno=@tno and slipno=@slipno"
                da2 = New MySqlCommand(str1, con2)
                da2.Parameters.AddWithValue("@osno", txtodrno.Text)
                da2.Parameters.AddWithValue("@tno", dr.GetString(8))
                da2.Parameters.AddWithValue("@slipno", sino2)
                Dim dr3 As MySqlDataReader = da2.ExecuteReader
                ' Only the first receipt matters; its recdate goes to column 14 on the line under
                ' ON LOOM.
                While (dr3.Read())
                    a = True
                    Exit While
                End While
                If a = True Then
                    xlWorks.Cells(r, 11) = "READY"
                    xlWorks.Cells(r, 14) = dr3.GetString(0)
                End If
                ' Suppose a block fills rows 3 to 5, so r1 is 3 and r2 is 5. After ON LOOM, r is
                ' 4, Max gives 5, and the increment after the If starts the next block at 6. For a
                ' one-line block at row 3, Max gives 4, so row 4 is kept for READY and the next
                ' block starts at 5.
                r = Math.Max(r, r2)
                con2.Close()
            Else
                dr2.Close()
                con2.Close()
                dr1.Close()
                con1.Close()
                ' Here r is already one past the block, so the twisting status gets its own line.
                ' For example, with rows 3 to 5 it goes on row 6 and the next block starts at 7.
                xlWorks.Cells(r, 11) = "YARN WILL GO ON TWISTING"
                xlWorks.Cells(r, 12) = ""

            End If

            k1 = k1 + 1
            r = r + 1

            ' Per-record values are reset so nothing carries over into the next sheetdetails row.
            r1 = 0
            r2 = 0
            sino2 = ""
            a = False
        End While
        Finally
            ' Runs whether the loop ends or throws; closing an already closed MySqlConnection has
            ' no effect.
            dr.Close()
            con1.Close()
            con2.Close()
        End Try
        ' Excel is made visible before saving, so the user sees the workbook even when SaveAs
        ' fails; that failure is caught and ignored.
        xlApp.Visible = True
        Try
            ' The timestamp has no leading zeros, so a time of 14:07:09 gives the suffix 14_7_9.
            xlWorkb.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkb)
            releaseObject(xlWorks)
        Catch ex As Exception
        End Try

    End Function
#End Region

#Region "Balance Special Order after dispatching AIR-ZERO- ORDER BY BUYERCODE"

    ''' <summary>
    ''' Buyer-code variant: collects the orders of the buyer in byercode, narrowed to txtodrno when
    ''' that box is filled, and writes one line per sheetdetails row. The serial k runs across all
    ''' orders. An empty byercode leaves ar empty, so only the title is written before saving.
    ''' </summary>
    Function byercode_data()
        Dim sino As String
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkb As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open((Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls"))
        Dim xlWorks As Microsoft.Office.Interop.Excel.Worksheet
        xlWorks = xlWorkb.Worksheets("sheet1")
        Dim r As Integer = 3
        Dim k1 As Integer = 1
        xlWorks.Cells(1, 1) = "Balance Special Order after dispatching AIR-ZERO UPDATE AS ON   " & Format(DateTime.Today, "dd.MM.yyyy")
        Dim da As New MySqlCommand
        Dim da2 As New MySqlCommand
        Dim da3 As New MySqlCommand
        Dim a As Boolean = Nothing
        Dim iono As String = ""
        Dim ar As New List(Of String)
        ar.Clear()
        Dim str1 As String = Nothing
        Dim str12 As String = Nothing
        Dim str As String = Nothing
        Dim k As Integer = 1
        If byercode.Text <> "" Then

            If txtodrno.Text <> "" And byercode.Text <> "" Then
                str12 = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
            Else

                str12 = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
            End If
            da2 = New MySqlCommand(str12, con)
            da2.Parameters.AddWithValue("@buyercode", byercode.Text)
            ' @osno is added in both cases; when the chosen query has no such placeholder it is
            ' simply unused.
            da2.Parameters.AddWithValue("@osno", txtodrno.Text)
            Dim dr12 As MySqlDataReader = da2.ExecuteReader
            While (dr12.Read)
                ar.Add(dr12.GetString(0))
            End While
            dr12.Close()
        End If
        sino = ""

        ' Each order gets its own outer reader on con. That reader is closed in the Finally at the
        ' end of every pass, which frees con for the next order.
        For x As Integer = 0 To ar.Count - 1
            str1 = "select * from  sheetdetails where osno=@osno"
            da = New MySqlCommand(str1, con)
            da.Parameters.AddWithValue("@osno", ar(x))
            Dim dr As MySqlDataReader = da.ExecuteReader
            Try
            While dr.Read
                a = False
                con1.Open()
                str12 = "select * from  ordersheet where osno=@osno and buyercode=@buyercode "
                da2 = New MySqlCommand(str12, con1)
                da2.Parameters.AddWithValue("@osno", ar(x))
                da2.Parameters.AddWithValue("@buyercode", byercode.Text)
                Dim dr1r As MySqlDataReader = da2.ExecuteReader
                While dr1r.Read

                End While
                xlWorks.Cells(r, 1) = k
                xlWorks.Cells(r, 2) = dr1r.GetString(1)
                xlWorks.Cells(r, 3) = ar(x)
                xlWorks.Cells(r, 4) = dr.GetString(3)
                Dim slo As String
                slo = ""
                con2.Open()
                str12 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                da3 = New MySqlCommand(str12, con2)
                da3.Parameters.AddWithValue("@osno", ar(x))
                da3.Parameters.AddWithValue("@tno", dr.GetString(8))
                Dim dr3 As MySqlDataReader = da3.ExecuteReader
                ' Only the first airno is taken. Column 5 stays empty when there is none or the
                ' read fails.
                Do While dr3.Read()
                    Try
                        slo = dr3.GetString(0)

                    Catch ex As Exception
                    End Try
                    Exit Do
                Loop
                ' dr3 is closed so the issueorder query can run on the still-open con2.
                dr3.Close()

                xlWorks.Cells(r, 5) = slo
                xlWorks.Cells(r, 6) = " " & dr.GetString(14)
                xlWorks.Cells(r, 7) = " " & dr.GetString(4)
                xlWorks.Cells(r, 8) = " " & dr.GetString(1)
                xlWorks.Cells(r, 9) = " " & dr.GetString(5)
                xlWorks.Cells(r, 10) = " " & dr1r.GetString(9)

                Dim sino2 As String = ""

                str12 = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno and tno=@tno"
                da3 = New MySqlCommand(str12, con2)
                da3.Parameters.AddWithValue("@osno", ar(x))
                da3.Parameters.AddWithValue("@tno", dr.GetString(8))
                dr3 = da3.ExecuteReader
                While (dr3.Read())
                    a = True
                    Exit While
                End While
                ' Each record has one line here, so READY overwrites ON LOOM in column 11 of the
                ' same row, unlike the block layout of odrno_data_2type.
                If a = True Then
                    sino2 = dr3.GetString(2)
                    xlWorks.Cells(r, 11) = "ON LOOM"
                    xlWorks.Cells(r, 12) = dr3.GetString(1)
                    xlWorks.Cells(r, 13) = dr3.GetString(3)
                    dr3.Close()
                    con2.Close()
                    dr1r.Close()
                    con1.Close()

                    a = False
                    con2.Open()
                    str12 = "select distinct(recdate) from  recieved where osno=@osno and tno=@tno and slipno=@slipno"
                    da3 = New MySqlCommand(str12, con2)
                    da3.Parameters.AddWithValue("@osno", ar(x))
                    da3.Parameters.AddWithValue("@tno", dr.GetString(8))
                    da3.Parameters.AddWithValue("@slipno", sino2)
                    Dim dr2 As MySqlDataReader = da3.ExecuteReader
                    While (dr2.Read())
                        a = True
                        Exit While
                    End While
                    If a = True Then
                        xlWorks.Cells(r, 11) = "READY"
                        xlWorks.Cells(r, 14) = dr2.GetString(0)
                    End If
                    con2.Close()
                Else
                    dr3.Close()
                    con2.Close()
                    dr1r.Close()
                    con1.Close()
                    xlWorks.Cells(r, 11) = "YARN WILL GO ON TWISTING"
                    xlWorks.Cells(r, 12) = ""

                End If
                k = k + 1
                r = r + 1
                sino2 = ""
                a = False
            End While
            Finally
            dr.Close()
            con1.Close()
            con2.Close()
            End Try

        Next
        xlApp.Visible = True
        Try
            xlWorkb.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkb)
            releaseObject(xlWorks)
        Catch ex As Exception
        End Try

    End Function

#End Region

    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's hold on the Excel object. Setting obj to
    ''' Nothing only clears this ByVal copy. GC.Collect runs on every call, including when the
    ''' release throws, for example for a non-COM argument.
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
    ''' Writes one row per distinct order, quality and design of the buyer, starting at template row
    ''' 5, with the company name in cell A1. Any exception inside the main Try is passed to
    ''' quitExcel and rethrown.
    ''' </summary>
    Function byercode_pobal()

        Dim sino As String
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkb As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open((Application.StartupPath & "\Common Files\ReportToExcel\Report Open PO Balance.xls"))
        Dim xlWorks As Microsoft.Office.Interop.Excel.Worksheet
        xlWorks = xlWorkb.Worksheets("sheet1")
        Dim r As Integer = 5
        Dim ttialstock As Integer = 0
        Dim k As Integer = 1
        Dim da As New MySqlCommand
        Dim osno As New List(Of String)
        Dim ono As New List(Of String)
        Dim qual As New List(Of String)
        Dim ar As New List(Of String)
        Dim des As New List(Of String)
        Dim str As String
        Dim tnos As New List(Of String)
        Try

        xlWorks.Cells(1, 1) = CompanyNam

        If byercode.Text <> "" And txtodrno.Text <> "" Then
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If

        da = New MySqlCommand(str, con)
        da.Parameters.AddWithValue("@buyercode", byercode.Text)
        da.Parameters.AddWithValue("@osno", txtodrno.Text)
        Dim dr1 As MySqlDataReader = da.ExecuteReader
        While (dr1.Read())
            osno.Add(dr1.GetString(0))
        End While
        dr1.Close()

        ' ono and ar are filled in step: one entry for each distinct quality of each order.
        For k = 0 To osno.Count - 1
            str = "select distinct(quality) from  sheetdetails where osno=@osno"
            da = New MySqlCommand(str, con)
            da.Parameters.AddWithValue("@osno", osno(k))
            Dim dr2 As MySqlDataReader = da.ExecuteReader
            While (dr2.Read())
                ono.Add(osno(k))
                ar.Add(dr2.GetString(0))
            End While
            dr2.Close()
        Next

        ' osno is cleared and rebuilt in step with des and qual, so index k3 names one order,
        ' quality and design triple. For example, an order A with quality Q1 in designs D1 and D2
        ' and quality Q2 in D3 gives three triples.
        osno.Clear()
        For kk = 0 To ar.Count - 1
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            da = New MySqlCommand(str, con)
            da.Parameters.AddWithValue("@osno", ono(kk))
            da.Parameters.AddWithValue("@quality", ar(kk))
            Dim dr5 As MySqlDataReader = da.ExecuteReader
            While (dr5.Read())
                des.Add(dr5.GetString(0))
                qual.Add(ar(kk))
                osno.Add(ono(kk))
            End While
            dr5.Close()
        Next

        ar.Clear()
        For k3 = 0 To qual.Count - 1
            tnos.Clear()
            Dim partialstock As Integer = 0
            Dim instck As Integer = 0
            Dim recqty As Integer = 0
            str = "select quantity from  sheetdetails where osno=@osno and quality=@quality and design=@design "
            da = New MySqlCommand(str, con)
            da.Parameters.AddWithValue("@osno", osno(k3))
            da.Parameters.AddWithValue("@quality", qual(k3))
            da.Parameters.AddWithValue("@design", des(k3))
            Dim dr6 As MySqlDataReader = da.ExecuteReader
            While (dr6.Read)
                ' Sums the ordered quantity of the triple into column 6. The Double total is
                ' converted back into the Integer, so fractions are rounded.
                partialstock = partialstock + CDbl(dr6.GetString(0))
            End While
            dr6.Close()
            xlWorks.Cells(r, 1) = k3 + 1
            xlWorks.Cells(r, 2) = " " & qual(k3)
            xlWorks.Cells(r, 3) = " " & des(k3)
            xlWorks.Cells(r, 4) = " " & osno(k3)
            str = "select distinct(dat),dd from  ordersheet where osno=@osno "
            da = New MySqlCommand(str, con)
            da.Parameters.AddWithValue("@osno", osno(k3))
            Dim dr1r As MySqlDataReader = da.ExecuteReader
            ' Only the first ordersheet row is used: its first column goes to column 5 and dd to
            ' column 10. With no rows, GetString throws and the outer Catch handles it.
            While (dr1r.Read)
                Exit While
            End While
            sino = dr1r.GetString(1)
            xlWorks.Cells(r, 5) = " " & dr1r.GetString(0)
            dr1r.Close()
            xlWorks.Cells(r, 6) = partialstock
            recqty = partialstock
            partialstock = 0
            str = "select instock from  finishedstock where osno=@osno and quality=@quality and design=@design"
            da = New MySqlCommand(str, con)
            da.Parameters.AddWithValue("@osno", osno(k3))
            da.Parameters.AddWithValue("@quality", qual(k3))
            da.Parameters.AddWithValue("@design", des(k3))
            Dim dra As MySqlDataReader = da.ExecuteReader
            ' Counts matching finishedstock rows rather than adding their instock values, so each
            ' row counts as one piece in column 7.
            Do While (dra.Read)
                partialstock = partialstock + 1
            Loop
            dra.Close()
            xlWorks.Cells(r, 7) = partialstock
            instck = partialstock
            partialstock = 0
            ' If listing the tnos fails, the error is ignored and only the tnos read so far are
            ' summed.
            Try
                str = "select distinct(tno) from  sheetdetails where osno=@osno and quality=@quality and design=@design "
                da = New MySqlCommand(str, con)
                da.Parameters.AddWithValue("@osno", osno(k3))
                da.Parameters.AddWithValue("@quality", qual(k3))
                da.Parameters.AddWithValue("@design", des(k3))
                Dim dr7 As MySqlDataReader = da.ExecuteReader
                Do While (dr7.Read)
                    tnos.Add(dr7.GetString(0))
                Loop
                dr7.Close()

            Catch ex As Exception

            End Try

            ' Adds the issued quantity over every tno of the triple into column 8. Column 9 is
            ' ordered minus issued; for example, 100 ordered and 60 issued gives 40.
            For i = 0 To tnos.Count - 1
                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                da = New MySqlCommand(str, con)
                da.Parameters.AddWithValue("@osno", osno(k3))
                da.Parameters.AddWithValue("@tno", tnos(i))
                Dim dr3 As MySqlDataReader = da.ExecuteReader
                While (dr3.Read)
                    partialstock = partialstock + CDbl(dr3.GetString(0))
                End While
                dr3.Close()
            Next
            xlWorks.Cells(r, 8) = partialstock
            instck = instck + partialstock
            xlWorks.Cells(r, 9) = (recqty) - (partialstock)
            xlWorks.Cells(r, 10) = " " & sino
            r = r + 1

        Next
        Catch
            quitExcel(xlApp, xlWorkb, xlWorks)
            Throw
        End Try

        xlApp.Visible = True
        Try
            xlWorkb.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkb)
            releaseObject(xlWorks)

        Catch ex As Exception
            ' A save failure is shown to the user, and the COM objects are released either way.
            MsgBox(ex.Message)
            releaseObject(xlApp)
            releaseObject(xlWorkb)
            releaseObject(xlWorks)
        End Try

    End Function

    ''' <summary>
    ''' Shows the date range labels and pickers only while CheckBox1 is ticked; nothing in these
    ''' reports reads them.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            Label46.Visible = True
            Label47.Visible = True
            Datfrom.Visible = True
            Datto.Visible = True
        Else
            Label46.Visible = False
            Label47.Visible = False
            Datfrom.Visible = False
            Datto.Visible = False
        End If
    End Sub

End Class
