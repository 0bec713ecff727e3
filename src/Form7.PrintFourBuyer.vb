' Fills the order-number and buyer-code pickers from the database, and on each print button sends
' the user to a report routine chosen by which of the two boxes is filled. The buyer routine shown
' builds an Excel balance report from a template. A first pass writes one row per bale from
' sheetdetails, ordersheet and orderoptions, starting at row 5. Three later passes restart at row
' 5 and walk the same bales in the same order to fill the on-loom, ready and packing columns. All
' passes share the row counter, the per-order bale lists and the connections con, con1, con2 and
' con3; con must already be open, while the others are opened and closed around each query.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Imports System.Text
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Windows Form Designer tarafından gerektirilir

    '-----------------------------LOAD----------------------
    Public Function load_odr_byer()
        ' Items are cleared so each call replaces both drop-down lists instead of appending to
        ' them.
        txtodrno.Items.Clear()
        byercode.Items.Clear()

        Dim cmd As New MySqlCommand
        Dim reader As MySqlDataReader

        Try
            Dim query As String

            ' Order numbers come from sheetdetails but buyer codes come from ordersheet. The
            ' shared connection con is used without being opened here, so it must already be open.
            query = "select distinct(osno) from  sheetdetails order by osno asc"
            cmd = New MySqlCommand(query, con)

            reader = cmd.ExecuteReader
            While reader.Read
                txtodrno.Items.Add(reader.GetString(0))
                txtodrno.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()

            query = "select distinct(buyercode) from  ordersheet"
            cmd = New MySqlCommand(query, con)

            reader = cmd.ExecuteReader
            While reader.Read
                byercode.Items.Add(reader.GetString(0))
                byercode.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()

        Catch ex As Exception
            ' The reader is still Nothing if the first ExecuteReader failed, hence the check
            ' before closing it.
            If reader IsNot Nothing Then reader.Close()
            MsgBox(ex.Message)

        End Try

    End Function
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date-range controls are hidden and the checkbox cleared on load; nothing in this
        ' routine reads them.
        Label46.Visible = False
        Label47.Visible = False
        Datfrom.Visible = False
        Datto.Visible = False
        CheckBox1.Checked = False

        load_odr_byer()
    End Sub

    '--------------------------------PRINT------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' And binds tighter than Or, so the second test reduces to "buyer code is filled". A buyer
        ' code with or without an order number goes to the buyer routine; an order number alone
        ' falls to the Else branch.
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        ElseIf (txtodrno.Text = "" And byercode.Text <> "" Or byercode.Text <> "" And txtodrno.Text <> "") Then
            printII_buyercode()
        Else
            odrno_data_PrintII()
        End If
    End Sub

    ''' <summary>
    ''' Same three-way dispatch as Button2, for the third report.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        ElseIf (txtodrno.Text = "" And byercode.Text <> "" Or byercode.Text <> "" And txtodrno.Text <> "") Then
            printIII_byrcode()
        Else
            odrno_data_PrintIII()
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch again; an order number alone goes to check().
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If txtodrno.Text = "" And byercode.Text = "" Then
            MsgBox("Enetr Order No Or Buyer Code")
        ElseIf (txtodrno.Text = "" And byercode.Text <> "" Or byercode.Text <> "" And txtodrno.Text <> "") Then
            printIV_byrcode()
        Else
            check()
        End If
    End Sub

    Public Function printIV_byrcode()
        Dim sta_bale As New List(Of Integer)
        Dim order_bales As New List(Of List(Of Integer))

        Dim cmd1 As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim rea1 As MySqlDataReader
        Dim rea2 As MySqlDataReader
        Dim rea3 As MySqlDataReader

        Dim chek As Boolean
        Dim result_Query As String
        Dim slip_no As String

        'load excel start

        Dim oExcel As Excel.Application = New Excel.Application()
        ' The template is opened from the application's startup folder and filled in place; it is
        ' only written to disk under a new name at the end.
        Dim oBook As Excel.Workbook = oExcel.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Dim oSheet As Excel.Worksheet = oBook.Worksheets("sheet1")
        ' Any error in the four passes reaches the Catch at the end, which closes Excel and
        ' rethrows, so no file is saved.
        Try

        'headings
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = CompanyAddress1
        Dim row As Integer = 5

        oSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON" + "   " + Format(Date.Today(), "dd.MM.yyyy")


        cmd1 = New MySqlCommand
        cmd2 = New MySqlCommand
        cmd3 = New MySqlCommand
        ' chek is Boolean, so the 0 and 1 assigned throughout convert to False and True.
        chek = 0

        Dim rbf As Integer
        Dim Order_No_array As New List(Of String)

        ' With both boxes filled, the list narrows to that one order of the buyer. @osno is always
        ' added but only the first query uses it.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            result_Query = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            result_Query = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If


        cmd1 = New MySqlCommand(result_Query, con)
        cmd1.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)

        ' All order numbers are collected before any detail is read, so that rea1 can be reused on
        ' con for the detail rows.
        rea1 = cmd1.ExecuteReader
        While rea1.Read
            Order_No_array.Add(rea1.GetString(0))
        End While
        rea1.Close()

        ' order_bales(j) lines up with Order_No_array(j); every later pass reads both lists by the
        ' same j.
        For j As Integer = 0 To Order_No_array.Count - 1
            order_bales.Add(New List(Of Integer))

            'For main data get start

            result_Query = "select * from  sheetdetails where osno=@osno"

            cmd1 = New MySqlCommand(result_Query, con)
            cmd1.Parameters.AddWithValue("@osno", Order_No_array(j))

            rea1 = cmd1.ExecuteReader
            While rea1.Read
                Dim sb As Integer
                Dim eb As Integer

                ' Columns 9 and 10 hold the start and end bale as text and are converted to
                ' Integer. For example, 10 and 12 give bales 10, 11 and 12, each on its own row;
                ' if the end is below the start, no rows are written.
                sb = rea1.GetString(9)
                eb = rea1.GetString(10)
                For k As Integer = sb To eb
                    sta_bale.Add(k)
                    order_bales(j).Add(k)
                    chek = 0
                    Try
                    ' rea1 is still open on con, and a MySQL connection serves one open reader at
                    ' a time, so nested queries use con1 and con2. Both are opened per bale and
                    ' closed in Finally, because reopening an open connection on the next bale
                    ' would throw.
                    con1.Open()
                    result_Query = "select * from  ordersheet where osno=@osno"
                    cmd2 = New MySqlCommand(result_Query, con1)
                    cmd2.Parameters.AddWithValue("@osno", Order_No_array(j))

                    rea2 = cmd2.ExecuteReader
                    While rea2.Read
                    End While


                    ' Columns 1 to 4 are the bale number, ordersheet column 1, the order number
                    ' and sheetdetails column 3.
                    oSheet.Cells(row, 1) = k
                    oSheet.Cells(row, 2) = rea2.GetString(1)
                    oSheet.Cells(row, 3) = Order_No_array(j)
                    oSheet.Cells(row, 4) = rea1.GetString(3)
                    Dim airno As String = ""
                    con2.Open()
                    result_Query = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    cmd3 = New MySqlCommand(result_Query, con2)
                    cmd3.Parameters.AddWithValue("@osno", Order_No_array(j))
                    ' The tno value comes from sheetdetails column 8. Only the first airno found
                    ' is kept, and the cell stays empty when there is none.
                    cmd3.Parameters.AddWithValue("@tno", rea1.GetString(8))

                    rea3 = cmd3.ExecuteReader
                    While rea3.Read
                        airno = rea3.GetString(0)
                        Exit While
                    End While
                    rea3.Close()

                    oSheet.Cells(row, 5) = airno
                    oSheet.Cells(row, 6) = " " + rea1.GetString(14)
                    oSheet.Cells(row, 7) = rea1.GetString(2)
                    oSheet.Cells(row, 8) = rea1.GetString(1)
                    ' Every bale row carries a quantity of 1. Columns 11 to 16 get "----"
                    ' placeholders, which the later passes overwrite only where they find data.
                    oSheet.Cells(row, 9) = 1
                    oSheet.Cells(row, 10) = rea2.GetString(9)
                    oSheet.Cells(row, 11) = "----"
                    oSheet.Cells(row, 12) = "----"
                    oSheet.Cells(row, 13) = "----"
                    oSheet.Cells(row, 14) = "----"
                    oSheet.Cells(row, 15) = "----"
                    oSheet.Cells(row, 16) = "----"
                    row = row + 1

                    Finally
                    If rea2 IsNot Nothing Then rea2.Close()
                    If rea3 IsNot Nothing Then rea3.Close()
                    con1.Close()
                    con2.Close()
                    End Try
                Next
            End While
            rea1.Close()

        Next


        'on loom

        rbf = 0

        ' The row is reset so this pass writes into the rows made by the first pass. To keep the
        ' columns aligned, each pass must advance row exactly once for every bale it consumes.
        row = 5


        For j As Integer = 0 To Order_No_array.Count - 1
            Try
                ' The bale range runs from the first to the last bale collected for this order.
                ' If no bales were collected for it, this index throws and the outer Catch skips
                ' this order without a message.
                Dim fstbale As Integer = order_bales(j)(0)
                Dim lstbale As Integer = order_bales(j)(order_bales(j).Count - 1)

                For k As Integer = fstbale To lstbale
                    ' The loop covers first to last bale, so numbers in gaps between ranges are
                    ' skipped without using a row. For example, ranges 1-3 and 7-8 skip 4, 5 and
                    ' 6.
                    If Not order_bales(j).Contains(k) Then Continue For
                    chek = 0
                    slip_no = ""
                    rbf = 0
                    Try
                        con2.Open()
                        ' An issue record is matched by its start bale; its quantity column says
                        ' how many consecutive bales it covers.
                        result_Query = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd3 = New MySqlCommand(result_Query, con2)
                        cmd3.Parameters.AddWithValue("@osno", Order_No_array(j))
                        cmd3.Parameters.AddWithValue("@startbale", CStr(k))

                        rea3 = cmd3.ExecuteReader
                        While rea3.Read
                            rbf = rea3.GetString(4)
                            chek = 1
                            Exit While
                        End While


                        If chek Then
                            ' k is changed inside its own For loop. For an issue starting at 10
                            ' with quantity 3, the rows are labelled ON LOOM10, ON LOOM11 and ON
                            ' LOOM12, k is left at 12, and the outer Next moves on to 13.
                            For b As Integer = 1 To rbf
                                slip_no = rea3.GetString(2)

                                oSheet.Cells(row, 11) = "ON LOOM" & k
                                oSheet.Cells(row, 12) = rea3.GetString(1)
                                oSheet.Cells(row, 13) = rea3.GetString(3)

                                row = row + 1

                                If rbf = 1 Or b = rbf Then

                                Else
                                    k = k + 1
                                End If

                            Next
                        Else
                            ' With no issue starting at this bale, the row is passed over and
                            ' keeps its "----" placeholders.
                            row = row + 1
                        End If

                        rea3.Close()
                        con2.Close()

                    Catch ex As Exception
                        ' The reader and connection are closed here too, so the next bale can open
                        ' con2 again.
                        rea3.Close()
                        con2.Close()
                    End Try

                Next

            Catch ex As Exception

            End Try
        Next

        ' Reset again so the ready columns land on the same bale rows.
        row = 5

        'ready

        chek = 0

        For j As Integer = 0 To Order_No_array.Count - 1
            Try
                Dim fstbale As Integer = order_bales(j)(0)
                Dim lstbale As Integer = order_bales(j)(order_bales(j).Count - 1)

                For k As Integer = fstbale To lstbale
                    If Not order_bales(j).Contains(k) Then Continue For
                    Dim stbale As Integer
                    Dim endbale As Integer

                    chek = 0
                    stbale = 0
                    endbale = 0
                    rbf = 0

                    Try
                        con2.Open()
                        result_Query = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd3 = New MySqlCommand(result_Query, con2)
                        cmd3.Parameters.AddWithValue("@osno", Order_No_array(j))
                        cmd3.Parameters.AddWithValue("@startbale", CStr(k))

                        rea3 = cmd3.ExecuteReader
                        While rea3.Read
                            stbale = rea3.GetString(0)
                            endbale = rea3.GetString(1)
                            Exit While
                        End While
                        rea3.Close()
                        con2.Close()


                    Catch ex As Exception
                        rea3.Close()
                        con2.Close()
                    End Try

                    ' Both bales are non-zero only when an issue record was found. The receipt is
                    ' then looked up by the text "start-end", for example "10-12".
                    If stbale <> 0 And endbale <> 0 Then

                        con2.Open()
                        result_Query = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"
                        cmd3 = New MySqlCommand(result_Query, con2)
                        cmd3.Parameters.AddWithValue("@osno", Order_No_array(j))
                        cmd3.Parameters.AddWithValue("@baleno", stbale & "-" & endbale)

                        rea3 = cmd3.ExecuteReader
                        While rea3.Read
                            rbf = rea3.GetString(1)
                            chek = 1
                            Exit While
                        End While


                        If chek Then
                            ' This advances k and row the same way as the on-loom pass, labelling
                            ' READY10, READY11 and so on, with the receipt date in column 14.
                            For b As Integer = 1 To rbf
                                oSheet.Cells(row, 11) = "READY" & k
                                oSheet.Cells(row, 14) = rea3.GetString(0)

                                If rbf = 1 Or b = rbf Then

                                Else
                                    k = k + 1
                                End If

                                row = row + 1
                            Next
                        Else
                            row = row + 1
                        End If

                    Else
                        row = row + 1
                    End If

                    rea3.Close()
                    con2.Close()

                Next

            Catch ex As Exception
                ' This Catch wraps the whole bale loop for the order, so an error skips the rest
                ' of that order's bales in this pass.
                rea3.Close()
                con2.Close()
            End Try
        Next

        'pd

        row = 5


        For j As Integer = 0 To Order_No_array.Count - 1
            Try
                Dim fstbale As Integer = order_bales(j)(0)
                Dim lstbale As Integer = order_bales(j)(order_bales(j).Count - 1)

                For k As Integer = fstbale To lstbale
                    If Not order_bales(j).Contains(k) Then Continue For

                    Dim stbale As Integer
                    Dim endbale As Integer
                    Dim quantity As Integer

                    stbale = 0
                    endbale = 0
                    chek = 0
                    slip_no = ""
                    rbf = 0

                    Try
                        con2.Open()
                        result_Query = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd3 = New MySqlCommand(result_Query, con2)
                        cmd3.Parameters.AddWithValue("@osno", Order_No_array(j))
                        cmd3.Parameters.AddWithValue("@startbale", CStr(k))

                        rea3 = cmd3.ExecuteReader
                        While rea3.Read
                            stbale = rea3.GetString(1)
                            endbale = rea3.GetString(2)
                            quantity = rea3.GetString(0)
                            chek = 1
                            Exit While
                        End While
                        rea3.Close()
                        con2.Close()

                        If chek Then
                            ' Each bale of the issue is looked up separately as "bale-endbale".
                            ' Start 10, end 12 and quantity 3 give "10-12", "11-12" and "12-12".
                            For st As Integer = stbale To stbale + quantity - 1
                                chek = 0

                                Try

                                    con3.Open()
                                    result_Query = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                                    cmd3 = New MySqlCommand(result_Query, con3)
                                    cmd3.Parameters.AddWithValue("@orderno", Order_No_array(j))
                                    cmd3.Parameters.AddWithValue("@carpetno", st & "-" & endbale)

                                    rea3 = cmd3.ExecuteReader
                                    While rea3.Read
                                        chek = 1
                                        Exit While
                                    End While

                                    If chek Then
                                        oSheet.Cells(row, 15) = rea3.GetString(0)
                                        ' A packed bale gets its packing list number in column 15
                                        ' and 0 in column 16.
                                        oSheet.Cells(row, 16) = 0

                                        row = row + 1
                                        ' k is advanced for every bale except the issue's last, as
                                        ' in the earlier passes, so the outer Next resumes after
                                        ' the issue.
                                        If quantity = 1 Or st = stbale + quantity - 1 Then

                                        Else
                                            k = k + 1
                                        End If

                                    Else
                                        row = row + 1
                                        ' A bale not yet packed still uses a row and advances k,
                                        ' so the rest of the issue's bales stay on their own rows.
                                        If Not (quantity = 1 Or st = stbale + quantity - 1) Then k = k + 1
                                    End If

                                    rea3.Close()
                                    con3.Close()

                                Catch ex As Exception
                                    rea3.Close()
                                    con3.Close()
                                End Try

                            Next
                        Else
                            row = row + 1
                        End If


                    Catch ex As Exception
                        rea3.Close()
                        con2.Close()
                    End Try


                Next

            Catch ex As Exception

            End Try
        Next



        Catch
            ' rea1 may still be open if the failure happened mid-read. quitExcel shuts the
            ' workbook, and the exception goes on to the caller.
            If rea1 IsNot Nothing Then rea1.Close()
            quitExcel(oExcel, oBook, oSheet)
            Throw
        End Try

        'excel end
        oExcel.Application.Visible = True

        '---------EXCEL START--------
        Try
            ' The timestamp suffix in d_M_yyyy_H_m_s form gives each run its own file, and Excel
            ' stays visible to the user. The COM objects are released whether or not the save
            ' succeeds.
            oBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(oExcel)
            releaseObject(oBook)
            releaseObject(oSheet)

        Catch ex As Exception
            MsgBox(ex.Message)
            releaseObject(oExcel)
            releaseObject(oBook)
            releaseObject(oSheet)
        End Try
        '---------EXCEL END----------



    End Function

End Class
