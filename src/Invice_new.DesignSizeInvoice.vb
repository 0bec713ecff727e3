' Builds an invoice spreadsheet from a packing list by filling an Excel template and saving a
' copy. Queries on con group the packing rows by quality, then design, then size. For each size, a
' second connection, con1, reads the detail rows, and one sheet line is written per size with its
' piece count, summed area, rate and amount. A running total is then adjusted by the
' checkbox-selected charges, written out in words with the weights, and the workbook is saved.
' Pac_No and Inv_No must be set, and con must already be open, before qualty_design_Siz runs.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Invice_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pac_No filters every packingdetail query here; Inv_No is written to cell D3 of the template.
    ''' </summary>
    Dim Pac_No, Inv_No As String

    Function qualty_design_Siz()
        Dim Mycmd As New MySqlCommand
        Dim mycmd1 As New MySqlCommand
        Dim JListType As List(Of String)
        Dim JListQlt As List(Of String)
        Dim JListDsn As List(Of String)
        Dim JListCnt As List(Of String)
        Dim JListSiz As List(Of String)

        Dim grandArea As Decimal = 0.0
        Dim str As String
        Dim netwt As Decimal
        Dim AreaUnit As String
        Dim MyprArea As Decimal
        Dim readerval1 As MySqlDataReader

        Dim xlapp As New Excel.Application
        ' The template is opened from a path under the startup folder and shown to the user while
        ' it is filled.
        Dim xlworkbooks As Excel.Workbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice.xls")
        Dim xlworksheets As Excel.Worksheet = xlworkbooks.Worksheets("sheet1")
        xlapp.Application.Visible = True

        xlworksheets.Cells(3, 4) = Inv_No

        Dim Qlty() As String
        Dim size() As String
        Dim Sz_str() As String

        ReDim Qlty(2000)
        ReDim size(2000)
        ReDim Sz_str(2000)

        Dim size_cnt As Integer = 0
        Dim totalAmt As Decimal = 0.0
        Dim totalPrate As Decimal = 0.0
        Dim PASize As Integer = 0
        Dim Srl As Integer = 0
        Dim i As Integer = 0
        Dim PTotArea As Decimal = 0.0

        ' This first pass collects the distinct qualities so the later queries can narrow to
        ' design and then size.
        Dim Srch1 As String = "select distinct(quality) from packingdetail where packingListNo=@pac"
        Mycmd = New MySqlCommand(Srch1, con)
        Mycmd.Parameters.AddWithValue("@pac", Pac_No)
        Dim readval As MySqlDataReader = Mycmd.ExecuteReader
        JListType = New List(Of String)
        JListQlt = New List(Of String)
        JListDsn = New List(Of String)
        JListCnt = New List(Of String)
        JListSiz = New List(Of String)
        With JListType
            While readval.Read = True
                .Add(readval.GetString(0))
            End While
        End With
        readval.Close()

        ' JListQlt and JListDsn are filled in step as parallel lists, so the same index pairs a
        ' quality with one of its designs. Example: if quality A has designs X and Y, JListQlt is
        ' A,A and JListDsn is X,Y.
        For i = 0 To JListType.Count - 1
            Mycmd = New MySqlCommand("select distinct(design) from packingdetail where packinglistno=@pac and quality=@qlt", con)
            Mycmd.Parameters.AddWithValue("@pac", Pac_No)
            Mycmd.Parameters.AddWithValue("@qlt", JListType.Item(i))
            readval = Mycmd.ExecuteReader()

            While readval.Read = True
                JListQlt.Add(JListType.Item(i))
                JListDsn.Add(readval.GetString(0))
            End While
            readval.Close()
        Next
        Dim JListArea As New List(Of String)
        Dim pcsTotal As Integer = 0
        Dim TotalPar As Integer = 0
        ' Each quality/design pair is expanded into its distinct sizes, and every size becomes one
        ' sheet row.
        For i = 0 To JListQlt.Count - 1
            Dim TotalArea As Decimal = 0.0
            Dim Pcs As Short = 0
            Dim SizeStr As String = ""
            TotalArea = 0.0
            Pcs = 0
            Mycmd = New MySqlCommand("select distinct(size) from packingdetail where packinglistno=@pac and quality=@qlt and design=@dsn", con)
            Mycmd.Parameters.AddWithValue("@pac", Pac_No)
            Mycmd.Parameters.AddWithValue("@qlt", JListQlt.Item(i))
            Mycmd.Parameters.AddWithValue("@dsn", JListDsn.Item(i))
            readval = Mycmd.ExecuteReader()
            Dim TotArea As Decimal = 0.0

            Try
            While readval.Read = True
                TotArea = 0.0
                Pcs = 0
                Try
                    ' A second connection is used because readval still holds an open reader on
                    ' con while the detail rows are read.
                    con1.Open()
                    TotArea = 0.0
                    mycmd1 = New MySqlCommand("select * from packingdetail where packinglistno=@pac and quality=@qlt and design=@dsn and size=@siz", con1)
                    mycmd1.Parameters.AddWithValue("@pac", Pac_No)
                    mycmd1.Parameters.AddWithValue("@qlt", JListQlt.Item(i))
                    mycmd1.Parameters.AddWithValue("@dsn", JListDsn.Item(i))
                    mycmd1.Parameters.AddWithValue("@siz", readval.GetString(0))

                    readerval1 = mycmd1.ExecuteReader
                    While readerval1.Read = True
                        ' Columns are read by position from select *, so reordering the
                        ' packingdetail columns changes what is read. netwt keeps the column 12
                        ' value of the last detail row and is then used as the rate per area unit.
                        netwt = readerval1.GetString(12)
                        SizeStr = readerval1.GetString(4)

                        AreaUnit = readerval1.GetString(6)
                        ' Any unit code other than M, Y, P or F is treated as Inch. cAREA is read
                        ' right after this call as the area for the row.
                        If AreaUnit = "M" Then
                            calculateArea(SizeStr, "Meter")
                        ElseIf AreaUnit = "Y" Then
                            calculateArea(SizeStr, "Yard")
                        ElseIf AreaUnit = "P" Then
                            calculateArea(SizeStr, "Piece")
                        ElseIf AreaUnit = "F" Then
                            calculateArea(SizeStr, "Feet")
                        Else
                            calculateArea(SizeStr, "Inch")
                        End If

                        Pcs = Pcs + 1
                        TotalArea = TotalArea + cAREA

                        TotArea = readerval1.GetValue(10)
                    End While
                    readerval1.Close()

                    con1.Close()
                Catch ex As Exception
                    ' The reader and con1 are closed before rethrowing, and the outer Finally then
                    ' closes readval.
                    If readerval1 IsNot Nothing Then readerval1.Close()
                    con1.Close()
                    Throw
                End Try
                JListSiz.Add(Pcs)

                ' Rows start at 29, and TotalPar counts rows across all pairs. Example: if the
                ' first pair has three sizes, the second pair's first size lands on row 32.
                xlworksheets.Cells(29 + TotalPar, 1) = JListQlt.Item(i) & " " & JListDsn.Item(i) & " " & readval.GetString(0)
                xlworksheets.Cells(29 + TotalPar, 3) = Pcs

                pcsTotal = pcsTotal + Pcs

                xlworksheets.Cells(29 + TotalPar, 4) = TotalArea
                xlworksheets.Cells(29 + TotalPar, 5) = Format(netwt, "0.00")

                ' The amount is the rate times the summed area, for example 2.50 × 12 = 30.00. It
                ' is shown to two decimals, but MyprArea accumulates the unrounded product.
                xlworksheets.Cells(29 + TotalPar, 6) = Format(netwt * TotalArea, "0.00")

                MyprArea = MyprArea + (TotalArea * netwt)

                grandArea = grandArea + TotalArea

                JListArea.Add(TotalArea)
                TotalPar = TotalPar + 1
                TotalArea = 0.0
            End While
            Finally
            readval.Close()
            End Try
        Next

        str = MyprArea
        ' Exactly one branch matches each combination of the first three checkboxes. The selected
        ' charges stack upward so the last one is always on row 45: one charge uses row 45, two
        ' use rows 44–45, and three use rows 43–45. TextBox1's amount is subtracted and TextBox2's
        ' and TextBox3's are added. The text is converted implicitly to Decimal, so non-numeric
        ' input throws here. If no box is ticked, the total is left unchanged.
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then

            xlworksheets.Cells(45, 5) = TextBox6.Text
            xlworksheets.Cells(45, 6) = TextBox1.Text
            MyprArea = MyprArea - TextBox1.Text

        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            xlworksheets.Cells(45, 5) = TextBox5.Text
            xlworksheets.Cells(45, 6) = TextBox2.Text

            MyprArea = MyprArea + TextBox2.Text

        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            xlworksheets.Cells(45, 5) = TextBox4.Text
            xlworksheets.Cells(45, 6) = TextBox3.Text
            MyprArea = MyprArea + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            xlworksheets.Cells(44, 5) = TextBox6.Text
            xlworksheets.Cells(44, 6) = TextBox1.Text
            MyprArea = MyprArea - TextBox1.Text
            xlworksheets.Cells(45, 5) = TextBox5.Text
            xlworksheets.Cells(45, 6) = TextBox2.Text

            MyprArea = MyprArea + TextBox2.Text

        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then

            xlworksheets.Cells(44, 5) = TextBox5.Text
            xlworksheets.Cells(44, 6) = TextBox2.Text
            MyprArea = MyprArea + TextBox2.Text
            xlworksheets.Cells(45, 5) = TextBox4.Text
            xlworksheets.Cells(45, 6) = TextBox3.Text
            MyprArea = MyprArea + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            xlworksheets.Cells(44, 5) = TextBox6.Text
            xlworksheets.Cells(44, 6) = TextBox1.Text
            MyprArea = MyprArea - TextBox1.Text

            xlworksheets.Cells(45, 5) = TextBox4.Text
            xlworksheets.Cells(45, 6) = TextBox3.Text
            MyprArea = MyprArea + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then

            xlworksheets.Cells(43, 5) = TextBox6.Text
            xlworksheets.Cells(43, 6) = TextBox1.Text
            MyprArea = MyprArea - TextBox1.Text
            xlworksheets.Cells(44, 5) = TextBox5.Text
            xlworksheets.Cells(44, 6) = TextBox2.Text
            MyprArea = MyprArea + TextBox2.Text
            xlworksheets.Cells(45, 5) = TextBox4.Text
            xlworksheets.Cells(45, 6) = TextBox3.Text
            MyprArea = MyprArea + TextBox3.Text

        End If

        ' Ticking CheckBox4 only adds a fixed note in A49 and does not affect the total.
        If CheckBox4.Checked = True Then
            xlworksheets.Cells(49, 1) = "Against Form H"
        End If

        str = MyprArea
        ' The adjusted total is converted to words by TextNumber using its string form.
        Dim TotlAmtword As String = TextNumber(str)
        xlworksheets.Cells(48, 1) = TotlAmtword
        xlworksheets.Cells(53, 1) = "Gross Wt. " & TextBox7.Text & " Kgs."
        xlworksheets.Cells(54, 1) = "Net Wt. " & TextBox8.Text & " Kgs."

        Try
            ' The file is first named by date alone. If that save throws, a second attempt adds
            ' the packing list number. If the second attempt also fails, the error is swallowed
            ' and the workbook stays open and unsaved in the visible Excel window.
            xlworkbooks.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                xlworkbooks.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try
        End Try


        xlapp.Application.Visible = True

        ' Excel is not quit, so the filled invoice stays open for the user after the COM
        ' references are released.
        releaseObject(xlapp)
        releaseObject(xlworkbooks)
        releaseObject(xlworksheets)

    End Function

End Class
