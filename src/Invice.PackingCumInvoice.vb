' Builds a packing-cum-invoice Excel workbook from MySQL packing tables for the packing list
' picked in ListView2, and can also record the invoice totals. Invice_Load fills the list, and a
' selection sets the shared Pac_No, Inv_No, buyer_code and odrno_dat. Button4_Click checks the
' amount boxes and calls one of four generators, pac_cum_inv among them. pac_cum_inv reads from
' con, which it never opens, so con must already be open. It runs nested queries on con1, opening
' and closing it around each use, because con is still held by an open reader while they run.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim txtExporter As String
    Dim txtBuyerIfOther As String
    Dim txtConsignee As String
    Dim txtExporterRef As String
    Dim txtNotifyAddress As String
    Dim txtPreCarriageBy As String
    Dim txtPlaceOfReceipt As String
    Dim txtCountryOfOrgin As String
    Dim txtCountryOfFinal As String
    Dim txtvesselfilghtno As String
    Dim txtportofloading As String
    Dim txtportofdischarge As String
    Dim txtfinaldestination As String
    Dim txtTermOfPayment As String
    Dim txtMarksNo As String
    Dim txtKindsOfPackage As String
    Dim txtDescriptionOfGoods As String

    ''' <summary>
    ''' Snapshot of ListView2's selected positions, refreshed on every selection change.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection

    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Expects Pac_No, Inv_No and odrno_dat to be set by a ListView2 selection. The sheet is filled
    ''' in a fixed order: header cells, then bale and piece rows from row 24 down, then the footer
    ''' below the last body row. Finally the book is saved and Excel is left open for the user.
    ''' </summary>
    Function pac_cum_inv()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim R As MySqlDataReader
        Dim R1 As MySqlDataReader
        Dim R2 As MySqlDataReader
        'Start Excel and get Application object.
        Dim oExcel As New Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet

        Dim consignee1, BankNameAndAddress, Description As String
        Dim bayan As String
        Me.Cursor = Cursors.WaitCursor
        ' The template must exist under the application's startup folder; Open throws otherwise,
        ' before any database work starts.
        oBook = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\invoicemc.xls")

        oSheet = oBook.Worksheets("sheet1")
        Dim strQuery As String
        ' The result of Read is not checked, so a missing packing list makes GetString throw. The
        ' outer catch then closes the readers, quits Excel and rethrows to Button4_Click.
        strQuery = "select * from packinggeneral where packingListNo=@pac"
        cmd = New MySqlCommand(strQuery, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        R = cmd.ExecuteReader
        Try
        R.Read()
        ' Columns 6 and 7 are optional: any failure reading them, such as a null value, leaves H23
        ' and I23 empty and carries on.
        Try
            oSheet.Cells(23, 8) = R.GetString(6)
            oSheet.Cells(23, 9) = R.GetString(7)
        Catch ex As Exception

        End Try
        ' F3 gets column 4 here but is overwritten with Inv_No further down.
        oSheet.Cells(3, 6) = R.GetString(4)
        Description = R.GetString(5)
        R.Close()
        'packinginfo
        strQuery = "select * from packinginfo where packingListNo=@pac"
        cmd = New MySqlCommand(strQuery, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        R1 = cmd.ExecuteReader
        R1.Read()
        consignee1 = R1.GetString(4)
        bayan = R1.GetString(5)
        Dim print6 As String
        print6 = R1.GetString(15)

        ' A multiline TextBox is used only to split stored text on its line breaks; each line goes
        ' one row lower in the same column. For example, "A", "B" and "C" on three lines land in
        ' B8, B9 and B10.
        Dim OText As New TextBox
        OText.Multiline = True
        OText.Text = consignee1
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(8 + i, 2) = OText.Lines(i).ToString
        Next

        OText.Text = R1.GetString(2)
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(3 + i, 2) = OText.Lines(i).ToString
        Next
        ' Inv_No, the invoice number from the selected list row, replaces the value written to F3
        ' from packinggeneral.
        oSheet.Cells(3, 6) = Inv_No


        ' con1 is needed because R1 still holds con open. If several dates are returned, each
        ' overwrites G3, so the last one read stays. Errors here are ignored, and con1 is closed
        ' again in Finally.
        con1.Open()
        strQuery = "select distinct(PackingDate) from packinggeneral where packinglistno=@pac "
        cmd1 = New MySqlCommand(strQuery, con1)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        R2 = cmd1.ExecuteReader
        Try
            While R2.Read
                oSheet.Cells(3, 7) = R2.GetString(0)
            End While
        Catch ex As Exception

        Finally
            R2.Close()
            con1.Close()
        End Try


        ' odrno_dat is the list's fourth column: order sheet number and order date joined by a
        ' hyphen.
        oSheet.Cells(5, 6) = odrno_dat
        OText.Text = R1.GetString(3)
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(8 + i, 6) = OText.Lines(i).ToString
        Next
        oSheet.Cells(13, 6) = R1.GetString(9)
        oSheet.Cells(13, 8) = R1.GetString(10)


        oSheet.Cells(15, 6) = R1.GetString(15)

        oSheet.Cells(13, 2) = R1.GetString(7)
        oSheet.Cells(13, 4) = R1.GetString(8)
        oSheet.Cells(15, 2) = R1.GetString(11)
        oSheet.Cells(15, 4) = R1.GetString(12)
        oSheet.Cells(17, 2) = R1.GetString(13)
        oSheet.Cells(17, 4) = R1.GetString(14)

        ' Columns 16, 17 and 18 are multiline; each is spread downward from row 19, in columns B,
        ' C and E.
        OText.Text = R1.GetString(16)
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(19 + i, 2) = OText.Lines(i).ToString
        Next

        OText.Text = R1.GetString(17)
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(19 + i, 3) = OText.Lines(i).ToString
        Next

        OText.Text = R1.GetString(18)
        For i As Integer = 0 To OText.Lines.Length - 1
            oSheet.Cells(19 + i, 5) = OText.Lines(i).ToString
        Next
        R1.Close()
        Catch ex As Exception
            R.Close()
            If R1 IsNot Nothing Then R1.Close()
            Me.Cursor = Cursors.Default
            quitExcel(oExcel, oBook, oSheet)
            Throw
        End Try
        'for product detail loading

        Dim I2 As Integer = 0
        Dim I1 As Integer = 0
        Dim HI As Integer = 0
        Dim totpcs As Decimal = 0
        Dim bale_count As Integer = 0
        Dim pCS_count As Integer = 0
        Dim tot_AREA As Decimal
        Dim tot_AMT As Decimal = 0
        Dim ttot_area As Decimal = 0

        ' Bales are listed in ascending order on con. Each bale's pieces are then read on con1,
        ' which is opened per bale and closed in the inner Finally so the next bale can open it
        ' again.
        strQuery = "select distinct(BaleNo) from packingdetail where packingListNo=@pac order by BaleNo Asc"
        cmd1 = New MySqlCommand(strQuery, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        R = cmd1.ExecuteReader
        Try
            While R.Read
                bale_count = bale_count + 1
                Dim cAREATOTAL As Decimal = 0
                Dim pcs As Integer = 0
                I1 = 0
                con1.Open()
                Dim J As String
                J = "select * from packingdetail where packinglistno=@pac and baleNo=@bale"
                cmd = New MySqlCommand(J, con1)
                cmd.Parameters.AddWithValue("@pac", Pac_No)
                cmd.Parameters.AddWithValue("@bale", R.GetString(0))
                R1 = cmd.ExecuteReader
                Try
                    While R1.Read
                        ' Column 4 holds the size text and column 6 a unit letter. M, F, Y and P
                        ' map to Meter, Feet, Yard and Peice; any other letter is treated as Inch.
                        Dim LLL As String = R1.GetString(4)
                        Description = R1.GetString(6)
                        If Description = "M" Then
                            Description = "Meter"
                        ElseIf Description = "F" Then
                            Description = "Feet"
                        ElseIf Description = "Y" Then
                            Description = "Yard"
                        ElseIf Description = "P" Then
                            Description = "Peice"
                        Else
                            Description = "Inch"
                        End If


                        ' calculateArea leaves its result in the cAREA field, which is read right
                        ' after the call for the row, the bale subtotal and the grand total.
                        calculateArea(LLL, Description)
                        pCS_count = pCS_count + 1
                        pcs = pcs + 1
                        cAREATOTAL += cAREA
                        ttot_area += cAREA
                        ' I1 is reset for each bale, so the bale number is written only on that
                        ' bale's first piece row.
                        If I1 = 0 Then
                            oSheet.Cells(24 + HI, 2) = R.GetString(0)
                            I1 = I1 + 1
                        End If

                        oSheet.Cells(24 + HI, 3) = R1.GetString(5)
                        oSheet.Cells(24 + HI, 4) = " " & R1.GetString(2)
                        oSheet.Cells(24 + HI, 5) = " " & R1.GetString(1)
                        oSheet.Cells(24 + HI, 6) = LLL
                        oSheet.Cells(24 + HI, 7) = cAREA
                        oSheet.Cells(24 + HI, 8) = R1.GetString(12)
                        ' The rate is stored as text and converted here; a rate that isn't numeric
                        ' throws, and the catch below drops the rest of this bale, its total row
                        ' included, and tells the user.
                        oSheet.Cells(24 + HI, 9) = (R1.GetString(12) * cAREA)

                        ' The grand total adds each line amount rounded to two decimals through
                        ' Format, while column 9 shows the unrounded product. For example, rate
                        ' 12.5 times area 3.333 shows 41.6625 but adds 41.66.
                        tot_AMT += Format(R1.GetString(12) * cAREA, "0.00")
                        HI = HI + 1

                    End While


                    ' A bale's subtotal row sits right under its pieces, and HI moves past it. For
                    ' example, a first bale of three pieces fills rows 24 to 26, its total goes in
                    ' row 27, and the next bale starts at row 28.
                    oSheet.Cells(24 + HI, 2) = "TOTAL :"
                    oSheet.Cells(24 + HI, 3) = pcs & " Pcs."
                    oSheet.Cells(24 + HI, 7) = cAREATOTAL & " Sq.Mtr"


                    tot_AMT = tot_AMT
                    HI = HI + 1
                Catch ex As Exception
                    MsgBox("Invoice lines of bale " & R.GetString(0) & " are incomplete: " & ex.Message)
                Finally
                    ' Closing R1 and con1 here, on success or failure, lets the next bale reopen
                    ' con1.
                    R1.Close()

                    con1.Close()
                End Try

            End While
            ' One blank row separates the last bale total from the grand total row.
            HI = HI + 1
            oSheet.Cells(24 + HI, 2) = "TOTAL BALES: " & bale_count
            oSheet.Cells(24 + HI, 4) = "TOTAL PCS : " & pCS_count
            oSheet.Cells(24 + HI, 6) = "TOT.SQ. MTR:" & ttot_area
            oSheet.Cells(24 + HI, 8) = "TOT.AMT:"
            oSheet.Cells(24 + HI, 9) = tot_AMT
            HI = HI + 1
        Catch ex As Exception

        Finally
            R.Close()
        End Try

        ' The footer starts four rows below the last used body offset. For example, with HI at 10
        ' it begins at row 38.
        I2 = HI + 24 + 4
        Dim vv As String
        vv = tot_AMT

        Try
            ' Any failure while recording, including the insert, is reported, and the workbook is
            ' still filled and shown.
            con1.Open()
            ' When CheckBox5 is ticked, a row is inserted only if no invoice row with this number
            ' exists yet. The check and the bale count read on con, while the insert runs on con1.
            If CheckBox5.Checked = True Then
                Dim bale_count1 As Integer = 0
                Dim bale_found As Boolean = False
                Try
                    strQuery = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd = New MySqlCommand(strQuery, con)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    R = cmd.ExecuteReader
                    While R.Read
                        bale_found = True
                        Exit While
                    End While
                    R.Close()
                Catch ex As Exception
                    R.Close()
                    Throw
                End Try

                If bale_found = False Then

                    Try
                        ' bale_count1 counts the distinct bales again from the table, independent
                        ' of how many bales were written to the sheet.
                        strQuery = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd = New MySqlCommand(strQuery, con)
                        cmd.Parameters.AddWithValue("@pac", Pac_No)
                        R = cmd.ExecuteReader
                        While R.Read
                            bale_count1 = bale_count1 + 1
                        End While
                        R.Close()
                    Catch ex As Exception
                        R.Close()
                    End Try
                    ' All values are passed as text: the counts and totals are converted with
                    ' CStr, and the weights and charges are passed as typed in their boxes. The
                    ' thirteenth column always gets the literal '-'.
                    strQuery = "insert into invoice values(@inv,@pcs,@bales,@area,@amt,@buyer,@odr" & _
                   ",@gross,@net,@freight,@insurance,@discount,'-',@consignee) "


                    cmd = New MySqlCommand(strQuery, con1)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    cmd.Parameters.AddWithValue("@pcs", CStr(pCS_count))
                    cmd.Parameters.AddWithValue("@bales", CStr(bale_count1))
                    cmd.Parameters.AddWithValue("@area", CStr(ttot_area))
                    cmd.Parameters.AddWithValue("@amt", CStr(tot_AMT))
                    cmd.Parameters.AddWithValue("@buyer", buyer_code)
                    cmd.Parameters.AddWithValue("@odr", odrno_dat)
                    cmd.Parameters.AddWithValue("@gross", TextBox7.Text)
                    cmd.Parameters.AddWithValue("@net", TextBox8.Text)
                    cmd.Parameters.AddWithValue("@freight", TextBox2.Text)
                    cmd.Parameters.AddWithValue("@insurance", TextBox3.Text)
                    cmd.Parameters.AddWithValue("@discount", TextBox1.Text)
                    cmd.Parameters.AddWithValue("@consignee", consignee1)
                    cmd.ExecuteNonQuery()
                End If
            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show(ex.Message)
        End Try

        Dim vv1 As String

        vv1 = tot_AMT
        Dim bagAmt As String
        ' The total is passed as text to TextNumber, and the returned wording is written with "
        ' Only " appended.
        bagAmt = TextNumber(vv1)

        ' Footer rows follow in order from I2: the weights, the amount in words, a gap, the
        ' signature line, then the declaration.
        oSheet.Cells(I2, 2) = "Gross Wt."
        oSheet.Cells(I2, 3) = TextBox7.Text & " Kgs"

        I2 += 1
        oSheet.Cells(I2, 2) = "Net Wt."
        oSheet.Cells(I2, 3) = TextBox8.Text & " Kgs"

        I2 += 1
        oSheet.Cells(I2, 2) = "Amt.in Words"
        oSheet.Cells(I2, 3) = bagAmt & " Only "

        I2 += 2

        oSheet.Cells(I2, 8) = "For Example Carpet House"
        I2 += 1
        oSheet.Cells(I2, 2) = "Declaration :"
        I2 += 1
        oSheet.Cells(I2, 2) = "We declare that this invoice shows the actual price of the"
        I2 += 1
        oSheet.Cells(I2, 2) = "goods described and that all true and correct."
        oSheet.Cells(I2, 9) = "Proprietor"

        Me.Cursor = Cursors.Default
        ' The first file name is stamped to the second. If that save fails, a name built from
        ' Pac_No and the date is tried; if that also fails, the error is ignored and the unsaved
        ' book is still shown.
        Try
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(Date.Now, "HH_mm_ss_dd_MM_yyyy"))
        Catch ex As Exception
            Try
                oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try
        End Try



        ' Excel is made visible and the COM references are released, so Excel stays open for the
        ' user and is not quit here.
        oExcel.Visible = True
        releaseObject(oExcel)
        releaseObject(oBook)
        releaseObject(oSheet)

    End Function


    ''' <summary>
    ''' With CheckBox6 ticked, new_invoice runs without needing a selection or any amount checks.
    ''' Otherwise a packing list must be selected, and the checked radio button picks the layout. If
    ''' none is checked, nothing is generated, but Panel1 is still hidden. An error rethrown by
    ''' pac_cum_inv leaves the handler before Panel1 is hidden.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If CheckBox6.Checked = True Then
            new_invoice()
        Else
            If Pac_No = "" Then
                MsgBox("Please select Invoice No in the List")
            Else
                ' Insurance, freight and discount may be left empty unless ticked; a non-numeric
                ' entry is cleared and nothing is generated.
                If TextBox3.Text <> "" Or CheckBox3.Checked Then
                    If IsNumeric(TextBox3.Text) = False Then
                        MsgBox("Insurance Amount Should be in Numerics Only")
                        TextBox3.Text = ""
                        Exit Sub
                    End If
                End If
                If TextBox2.Text <> "" Or CheckBox2.Checked Then
                    If IsNumeric(TextBox2.Text) = False Then
                        MsgBox("Freight Amount Should be in Numerics Only")
                        TextBox2.Text = ""
                        Exit Sub
                    End If
                End If
                If TextBox1.Text <> "" Or CheckBox1.Checked Then
                    If IsNumeric(TextBox1.Text) = False Then
                        MsgBox("Discount Amount Should be in Numerics Only")
                        TextBox1.Text = ""
                        Exit Sub
                    End If
                End If
                If RadioButton10.Checked = True Then
                    qualty_wise()
                ElseIf RadioButton1.Checked = True Then
                    qualty_design_wise()
                ElseIf RadioButton4.Checked = True Then
                    qualty_design_Siz()
                ElseIf RadioButton2.Checked = True Then
                    pac_cum_inv()
                End If
                Panel1.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the template for buyer_code on con. If no template exists, a message is shown and the
    ''' fields keep their earlier values. Read errors are swallowed, and the reader is closed in
    ''' Finally on every path.
    ''' </summary>
    Function lod_buyer_data()
        Dim cmd As MySqlCommand
        Dim strq As String
        Dim R As MySqlDataReader

        strq = "select * from BuyerTemplates where Buyercode=@code"
        cmd = New MySqlCommand(strq, con)
        cmd.Parameters.AddWithValue("@code", buyer_code)
        R = cmd.ExecuteReader
        Try
            If R.HasRows Then
                While R.Read
                    txtExporter = R.GetString(1)
                    txtBuyerIfOther = R.GetString(2)
                    txtConsignee = R.GetString(3)
                    txtExporterRef = R.GetString(4)
                    txtNotifyAddress = R.GetString(5)
                    txtPreCarriageBy = R.GetString(6)
                    txtPlaceOfReceipt = R.GetString(7)
                    txtCountryOfOrgin = R.GetString(8)
                    txtCountryOfFinal = R.GetString(9)
                    txtvesselfilghtno = R.GetString(10)
                    txtportofloading = R.GetString(11)
                    txtportofdischarge = R.GetString(12)
                    txtfinaldestination = R.GetString(13)
                    txtTermOfPayment = R.GetString(14)
                    txtMarksNo = R.GetString(15)
                    txtKindsOfPackage = R.GetString(16)
                    txtDescriptionOfGoods = R.GetString(17)
                End While
                R.Close()
            Else
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch ex As Exception

        Finally
            R.Close()
        End Try

    End Function
    Private Sub Invice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Same rows as Invice_new.load_inf: packing list, invoice, buyer code, order no.-date.
        Dim dr As MySqlDataReader = New MySqlCommand("select g.packinglistno, g.invoiceno, ifnull((select max(i.buyercode) from packinginfo i where i.packinglistno=g.packinglistno),''), concat(g.ordersheetno,'-',g.orderdate) from packinggeneral g", con).ExecuteReader
        While dr.Read
            ListView2.Items.Add(New ListViewItem(New String() {dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3)}))
        End While
        dr.Close()
    End Sub
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Dim index As Integer = 0

        indexes = ListView2.SelectedIndices

        ' The empty loop only leaves index at the last selected position, so with several rows
        ' selected the last one wins; with none selected the packing list number is emptied, so
        ' the export asks for a selection.
        If indexes.Count = 0 Then
            Pac_No = ""
            Exit Sub
        End If
        For Each index In indexes

        Next
        ' Subitem positions follow the order in which Invice_Load adds columns: 0 packing list, 1
        ' invoice, 2 buyer code, 3 order number and date.
        buyer_code = ListView2.Items(index).SubItems(2).Text
        Pac_No = ListView2.Items(index).SubItems(0).Text
        Inv_No = ListView2.Items(index).SubItems(1).Text
        odrno_dat = ListView2.Items(index).SubItems(3).Text

    End Sub

End Class
