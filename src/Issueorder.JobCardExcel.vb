' Fills a job card Excel template for one contractor id and slip number from MySQL tables, shows
' it and saves a timestamped copy. Header data comes from issueorder. Each order row is matched to
' sheetdetails for quality, design, colour, size, area, inch totals and weights, and each row's
' quantity is collected for grouping. The groups then scale the issued materials, which are
' grouped again by material to fill row 14 and the Wool lines. The form fields txtid2 and
' txtSlipNo2, the option controls, the connections con and con1 to con4, and the cAREA value read
' after each calculateArea call are shared throughout, and con must already be open when the
' function is called.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports TORVAVIK.name_convertion_string
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query uses txtid2 as the contractor or issue id and txtSlipNo2 as the slip.
    ''' RadioButton7 adds colour to the sheetdetails and materialsetting2 matches. RadioButton6
    ''' groups by size instead of colour. CheckBox7 adds remarks to the material grouping and skips
    ''' the per-material cells.
    ''' </summary>
    Function printfinIssueOrder2() As Boolean

        Dim stock As Decimal = 0
        Dim tno As Integer
        Dim quality, design, color, osno As String
        Dim bf_id As Integer = 0
        Dim total_area As Decimal = 0
        Dim totalReinCost As Decimal = 0
        ' unit starts as the text "0" and is not reset per row, so a "P" length code shows the
        ' unit left by the previous row or "0".
        Dim unit As String = 0
        Dim MyDate, DeliveryDate, ConName, Mbl As String
        Dim fer, tar As Integer
        Dim weight As Decimal
        Dim size1, size2 As String
        Dim qual1, qual2 As String
        Dim len1, wid1, lenft, lenin, widft, widin As String
        Dim leninch, widinch As Integer
        Dim totlen, totwid As Integer
        Dim pos, pos1 As Integer
        Dim i, j, mtrl As Integer
        Dim row As Integer
        Dim row_no As String
        Dim issueqty, reinCost, consumedCreditfulll As Decimal
        Dim consumedLnght As String
        Dim fndtrue, admtrl As Boolean
        Dim stockn As Decimal

        Dim wqty As New List(Of String)
        Dim smtrl As New List(Of String)
        Dim dname As New List(Of String)
        Dim qty As New List(Of Decimal)

        ''''''''''''''''''''''''''''''Excel Report Open''''''''''''''''''''''''''''''
        Dim ExcelApp As New Excel.Application
        Dim ExcelWkBk As Excel.Workbook
        Dim ExcelWkSht As Excel.Worksheet

        ' The template is only opened here; the filled copy is written under a new name by SaveAs
        ' at the end.
        ExcelWkBk = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Job Card.xlsx")
        ExcelWkSht = ExcelWkBk.Worksheets("CARD")

        ' Cells(row, column) is 1-based, so (6, 2) is B6 and (3, 2) is B3.
        ExcelWkSht.Cells(6, 2) = " " & txtid2.Text
        ExcelWkSht.Cells(3, 2) = " " & txtSlipNo2.Text

        ''Get osno detail
        Dim cmd_Order3 As MySqlCommand

        Dim reader_Order3 As MySqlDataReader


        Dim str_Find_Order3 As String = "select dat,dd,osno from issueorder where id=@id and slipno=@slipno"
        cmd_Order3 = New MySqlCommand(str_Find_Order3, con)
        cmd_Order3.Parameters.AddWithValue("@id", txtid2.Text)
        cmd_Order3.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
        reader_Order3 = cmd_Order3.ExecuteReader
        ' If several issueorder rows share the id and slip, the last row read supplies the date,
        ' delivery date and osno.
        While reader_Order3.Read
            MyDate = reader_Order3.GetString(0)
            DeliveryDate = reader_Order3.GetString(1)
            osno = reader_Order3.GetString(2)
        End While
        ExcelWkSht.Cells(3, 8) = " " & MyDate
        ExcelWkSht.Cells(5, 8) = " " & DeliveryDate
        reader_Order3.Close()

        ' contractor address
        Dim cmd_Order2 As MySqlCommand

        Dim reader_Order2 As MySqlDataReader


        Dim str_Find_Order2 As String = "select street,mobile from contractor where Cid=@id"
        cmd_Order2 = New MySqlCommand(str_Find_Order2, con)
        ' contractor.Cid is matched against the same txtid2 value that the issueorder queries use
        ' as id.
        cmd_Order2.Parameters.AddWithValue("@id", txtid2.Text)
        reader_Order2 = cmd_Order2.ExecuteReader
        While reader_Order2.Read
            ConName = reader_Order2.GetString(0)
            Mbl = reader_Order2.GetString(1)
        End While
        reader_Order2.Close()

        Dim cmd_quantity As MySqlCommand

        Dim reader_quantity As MySqlDataReader


        ' Columns read by index below: 0 osno, 1 tno, 2 quantity, 3 len (length unit code), 6
        ' paymode (passed to calculateArea and parsed as a size), 7 mapsiz, 8 mapshad, 9
        ' pattyshad.
        Dim str_Find_quantity As String = "select osno,tno,quantity,len,startbale,endbale,paymode,mapsiz,mapshad,pattyshad,pattaboli from issueorder where id=@id and slipno=@slipno"
        cmd_quantity = New MySqlCommand(str_Find_quantity, con)
        cmd_quantity.Parameters.AddWithValue("@id", txtid2.Text)
        cmd_quantity.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
        ' reader_quantity stays open on con for the whole loop, and a MySQL connection allows one
        ' open reader at a time. So each nested query runs on its own connection: con1 for
        ' sheetdetails, con4 for recieved and con2 for the counts and material settings.
        reader_quantity = cmd_quantity.ExecuteReader

        Dim drow As Integer = 14

        Dim mlst As New List(Of String)
        Dim slst As New List(Of String)
        Dim qlst As New List(Of Decimal)

        Dim count As Integer = 0
        Dim orderarea As Decimal = 0

        Dim cmd1 As MySqlCommand
        Dim reader As MySqlDataReader
        Dim str_Find1 As String

        Dim cmd10 As MySqlCommand
        Dim reader10 As MySqlDataReader
        Dim str_Find10 As String

        Dim reader3 As MySqlDataReader
        Dim cmd3 As MySqlCommand
        Dim str_Find3 As String

        Dim reader4 As MySqlDataReader
        Dim cmd4 As MySqlCommand
        Dim str_Find4 As String
        Dim clrinfo As String

        Try
        While reader_quantity.Read
            tno = reader_quantity.GetString(1)
            osno = reader_quantity.GetString(0)

            ' con1 is opened and closed once per order row, so it must be closed on entry; opening
            ' a connection that is already open throws.
            con1.Open()
            str_Find1 = "select quality, design, color, siz, shape,avgwt from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySqlCommand(str_Find1, con1)
            cmd1.Parameters.AddWithValue("@osno", reader_quantity.GetString(0))
            cmd1.Parameters.AddWithValue("@tno", reader_quantity.GetString(1))
            reader = cmd1.ExecuteReader
            While reader.Read
                quality = reader.GetString(0)
                design = reader.GetString(1)
                ' Each sheetdetails row writes the same header cells, so the last row read keeps
                ' its values.
                ExcelWkSht.Cells(8, 6) = reader.GetString(0)
                ' The leading apostrophe makes Excel store the design as text, so a
                ' numeric-looking design keeps its exact characters.
                ExcelWkSht.Cells(8, 8) = "'" & reader.GetString(1)
                color = reader.GetString(2)
                Try
                    ' Colour is split on "/": "Red/Blue" puts Red in B10 and Blue in D10. A colour
                    ' with no "/" makes GetValue(1) throw, the error is swallowed, and D10 is left
                    ' unchanged.
                    ExcelWkSht.Cells(10, 2) = Split(color, "/").GetValue(0)
                Catch ex As Exception

                End Try
                Try
                    ExcelWkSht.Cells(10, 4) = Split(color, "/").GetValue(1)
                Catch ex As Exception

                End Try
                ExcelWkSht.Cells(8, 4) = reader.GetString(3)
                ' A NULL in any of these columns makes GetString throw; the cells after it in this
                ' block are skipped.
                Try
                    ExcelWkSht.Cells(8, 2) = reader_quantity.GetString(7)
                    ExcelWkSht.Cells(2, 1) = reader_quantity.GetString(8)
                    ExcelWkSht.Cells(14, 1) = reader_quantity.GetString(9)
                Catch ex As Exception

                End Try
                ' bf_id is a running total of quantity over every row read and is not reset per
                ' order row. Quantities 2 and then 3 give 5 at the second row.
                bf_id = bf_id + reader_quantity.GetString(2)

                ' cAREA is read right after calculateArea with the column 6 value and a unit name.
                ' Code "I" also gets unit Sq.Feet, and "P" leaves unit as it was.
                If reader_quantity.GetValue(3) = "M" Then
                    calculateArea(reader_quantity.GetString(6), "Meter")
                    unit = "Sq.Meter"
                ElseIf reader_quantity.GetValue(3) = "F" Then
                    calculateArea(reader_quantity.GetString(6), "Feet")
                    unit = "Sq.Feet"
                ElseIf reader_quantity.GetValue(3) = "Y" Then
                    calculateArea(reader_quantity.GetString(6), "Yard")
                    unit = "Sq.Yard"
                ElseIf reader_quantity.GetValue(3) = "I" Then
                    calculateArea(reader_quantity.GetString(6), "Inch")
                    unit = "Sq.Feet"
                ElseIf reader_quantity.GetValue(3) = "P" Then
                    calculateArea(reader_quantity.GetString(6), "Piece")
                End If

                ' Metre areas become square feet at 10.76 per square metre and are rounded to two
                ' places, so 2.5 becomes 26.90 and unit becomes "Feet".
                If reader_quantity.GetValue(3) = "M" Then
                    cAREA = cAREA * 10.76
                    cAREA = Format(cAREA, "0.00")
                    unit = "Feet"
                End If

                ' G10 shows the running quantity times this row's area. Quantities 2 and 3 with
                ' area 4 leave 20 after the second row, and orderarea keeps the same product.
                ExcelWkSht.Cells(10, 7) = bf_id * cAREA & " " & unit
                orderarea = bf_id * cAREA

                ''split quality
                size1 = reader.GetValue(0)
                ' Quality is split at the first x or X, so "9x40" gives qual1 "9" and qual2 "40".
                ' Without an x, qual1 and qual2 keep earlier values.
                For pos = 1 To size1.Length
                    If Mid(size1, pos, 1) = "x" Or Mid(size1, pos, 1) = "X" Then
                        qual1 = Mid(size1, 1, pos - 1)
                        qual2 = Mid(size1, pos + 1)
                        Exit For
                    End If
                Next

                ' cAREA is next read by qty.Add at the end of this row, after this "Piece" call,
                ' and not after the unit call above.
                calculateArea(reader_quantity.GetString(6), "Piece")
                Try
                    size2 = reader_quantity.GetString(6)
                    ' The size is read as feet.inches on each side of "x". The part after the dot
                    ' counts as whole inches, not a decimal fraction. A side with no dot is whole feet.
                    For pos1 = 1 To size2.Length
                        If Mid(size2, pos1, 1) = "x" Or Mid(size2, pos1, 1) = "X" Then
                            len1 = Mid(size2, 1, pos1 - 1)
                            wid1 = Mid(size2, pos1 + 1)
                            Exit For
                        End If
                    Next

                    lenft = len1
                    lenin = "0"
                    For pos1 = 1 To len1.Length
                        If Mid(len1, pos1, 1) = "." Then
                            lenft = Mid(len1, 1, pos1 - 1)
                            lenin = Mid(len1, pos1 + 1)
                            Exit For
                        End If
                    Next
                    ' "5.6" gives 5 * 12 + 6 = 66 inches, "5.10" gives 70, and "8" gives 96.
                    leninch = lenft * 12 + lenin

                    widft = wid1
                    widin = "0"
                    For pos1 = 1 To wid1.Length
                        If Mid(wid1, pos1, 1) = "." Then
                            widft = Mid(wid1, 1, pos1 - 1)
                            widin = Mid(wid1, pos1 + 1)
                            Exit For
                        End If
                    Next
                    widinch = widft * 12 + widin

                    ' Each side in inches is multiplied by its quality part, so 66 inches with
                    ' qual1 "9" gives totlen 594. Any failed conversion in this block is caught,
                    ' and totlen and totwid keep their previous values.
                    If reader_quantity.GetValue(3) = "F" Then
                        totlen = leninch * qual1
                        totwid = widinch * qual2
                    Else
                        totlen = leninch * qual1
                        totwid = widinch * qual2
                    End If
                Catch ex As Exception

                End Try

                ' weight is reset for each row but tar and fer are not, so a row with no recieved
                ' record reuses the previous row's values.
                weight = 0
                con4.Open()
                str_Find10 = "select tar,fere,weight from recieved where id=@id and slipno=@slipno"
                cmd10 = New MySqlCommand(str_Find10, con4)
                cmd10.Parameters.AddWithValue("@id", txtid2.Text)
                cmd10.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                reader10 = cmd10.ExecuteReader
                Try
                    While reader10.Read
                        tar = reader10.GetValue(0)
                        fer = reader10.GetValue(1)
                        weight = reader10.GetValue(2)
                    End While
                    reader10.Close()
                Catch ex As Exception
                    reader10.Close()
                End Try
                con4.Close()


                ' Rows 46, 48 and 50 of the sheet: D48 and F48 get fer and tar and are left blank
                ' when zero. D46/F46 and D50/F50 both get width and length totals, and H46 gets
                ' the weight.
                If fer = 0 Then
                    ExcelWkSht.Cells(5 + 43, 4) = ""
                Else
                    ExcelWkSht.Cells(5 + 43, 4) = fer
                End If
                If tar = 0 Then
                    ExcelWkSht.Cells(5 + 43, 6) = ""
                Else
                    ExcelWkSht.Cells(5 + 43, 6) = tar
                End If
                ExcelWkSht.Cells(3 + 43, 4) = totwid
                ExcelWkSht.Cells(3 + 43, 6) = totlen
                ExcelWkSht.Cells(7 + 43, 4) = totwid
                ExcelWkSht.Cells(7 + 43, 6) = totlen
                ExcelWkSht.Cells(3 + 43, 8) = weight


                con2.Open()
                If RadioButton7.Checked = True Then
                    str_Find3 = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                Else
                    str_Find3 = "select * from sheetdetails where quality=@quality and design=@design"
                End If

                cmd3 = New MySqlCommand(str_Find3, con2)
                cmd3.Parameters.AddWithValue("@quality", reader.GetString(0))
                cmd3.Parameters.AddWithValue("@design", reader.GetString(1))
                If RadioButton7.Checked = True Then
                    cmd3.Parameters.AddWithValue("@color", reader.GetString(2))
                End If
                reader3 = cmd3.ExecuteReader
                While reader3.Read
                    count = count + 1
                End While
                reader3.Close()


                ''''''''''''Get Material Setting'''''''''''''''''''
                clrinfo = False

                If RadioButton7.Checked = True Then
                    str_Find4 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                Else
                    str_Find4 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"
                End If

                cmd4 = New MySqlCommand(str_Find4, con2)
                cmd4.Parameters.AddWithValue("@quality", reader.GetString(0))
                cmd4.Parameters.AddWithValue("@design", reader.GetString(1))
                If RadioButton7.Checked = True Then
                    cmd4.Parameters.AddWithValue("@color", reader.GetString(2))
                End If
                reader4 = cmd4.ExecuteReader
                While reader4.Read
                    mlst.Add(reader4.GetString(1))
                    slst.Add(reader4.GetString(2))
                    clrinfo = True
                End While
                reader4.Close()

                If clrinfo = False Then
                    If RadioButton7.Checked = True Then
                        str_Find4 = "select quantity,material,submaterial from issuedmaterial where slipno=@slipno and id=@id"
                    Else
                        str_Find4 = "select quantity,material,submaterial from issuedmaterial where slipno=@slipno and id=@id"
                    End If

                    cmd4 = New MySqlCommand(str_Find4, con2)
                    cmd4.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                    cmd4.Parameters.AddWithValue("@id", txtid2.Text)
                    reader4 = cmd4.ExecuteReader
                    While reader4.Read
                        mlst.Add(reader4.GetString(1))
                        slst.Add(reader4.GetString(2))
                    End While
                    reader4.Close()

                End If

                ' con2 is closed here on every row, so it is free to be opened again on the next
                ' sheetdetails row.
                con2.Close()
                ' wqty, smtrl, dname and qty are parallel lists, one entry per sheetdetails row.
                ' dname holds the size when RadioButton6 is checked and the colour otherwise.
                ' They must stay the same length for the grouping loop below.
                wqty.Add(reader.GetString(0))
                smtrl.Add(reader.GetString(1))
                If RadioButton6.Checked = True Then
                    dname.Add(reader.GetString(3))
                Else
                    dname.Add(reader.GetString(2))
                End If
                ' Quantity times cAREA; for example 3 pieces with cAREA 2 add 6.
                qty.Add(reader_quantity.GetString(2) * cAREA)
            End While
            reader.Close()
            con1.Close()
        End While
        Catch ex As Exception
            ' Any error in the row loop closes the workbook unsaved, quits Excel and rethrows.
            ' Finally still runs to close the readers and the per-row connections.
            ExcelWkBk.Close(False)
            ExcelApp.Quit()
            Throw
        Finally
            ' Finally also runs on success, but it leaves con open for the material queries
            ' further down.
            If reader3 IsNot Nothing Then reader3.Close()
            If reader4 IsNot Nothing Then reader4.Close()
            If reader10 IsNot Nothing Then reader10.Close()
            If reader IsNot Nothing Then reader.Close()
            con2.Close()
            con4.Close()
            con1.Close()
            reader_quantity.Close()
        End Try


        ''''************************MATERIAL Intialsing
        bf_id = 0
        total_area = 0

        Dim dmtrlst As New List(Of String)
        Dim nows As New List(Of String)
        Dim dlst As New List(Of String)
        Dim lst As New List(Of Decimal)
        stock = 0
        ' stock and fndtrue are reset at the end of each pass, so each group total starts from
        ' zero.
        fndtrue = False
        ' Groups rows by (design, colour or size, quality) and sums qty for each group. lst(k) is
        ' the total for dmtrlst(k), nows(k) and dlst(k). Example: two rows of the same group with
        ' 10 and 5 give one entry of 15.
        For i = 0 To smtrl.Count - 1

            If i = 0 Then
                dmtrlst.Add(smtrl(i))
                nows.Add(wqty(i))
                dlst.Add(dname(i))
                For j = 0 To qty.Count - 1
                    If smtrl(i) = smtrl(j) And dname(i) = dname(j) And wqty(i) = wqty(j) Then
                        stock = stock + qty(j)
                    End If
                Next
                lst.Add(stock)

            Else
                ' A later row starts a new group only when no existing group has the same design,
                ' dname and quality; otherwise its qty is already counted in that group's total.
                For j = 0 To dmtrlst.Count - 1
                    If dmtrlst(j) = smtrl(i) And dlst(j) = dname(i) And nows(j) = wqty(i) Then
                        fndtrue = True
                    End If
                Next
                If fndtrue = False Then
                    For j = 0 To qty.Count - 1
                        If smtrl(i) = smtrl(j) And dname(i) = dname(j) And wqty(i) = wqty(j) Then
                            stock = stock + qty(j)
                        End If
                    Next
                    dmtrlst.Add(smtrl(i))
                    nows.Add(wqty(i))
                    dlst.Add(dname(i))
                    lst.Add(stock)
                End If

            End If
            fndtrue = False
            stock = 0
        Next

        admtrl = False
        Dim materiald As New List(Of String)
        Dim subd As New List(Of String)
        Dim remarkd As New List(Of String)
        ' mlst, slst and qlst restart empty, so from here they hold only the issued-material rows
        ' read below, index-aligned with rlst.
        mlst.Clear()
        slst.Clear()
        Dim rlst As New List(Of String)
        qlst.Clear()

        ''get issued material of each item
        Dim cmd5 As MySqlCommand
        Dim reader5 As MySqlDataReader
        Dim str_Find5 As String
        ' For each group j, all issuedmaterial rows of the slip are read and each quantity is
        ' scaled by the group total lst(j). With 2 groups and 3 issued rows, mlst gets 6 entries,
        ' and a quantity of 0.5 with lst(j) 20 adds 10.
        For j = 0 To dmtrlst.Count - 1
            con3.Open()
            str_Find5 = "select quantity,material,submaterial,remarks from issuedmaterial where id=@id and slipno=@slipno"
            cmd5 = New MySqlCommand(str_Find5, con3)
            cmd5.Parameters.AddWithValue("@id", txtid2.Text)
            cmd5.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            reader5 = cmd5.ExecuteReader
            While reader5.Read
                mlst.Add(reader5.GetString(1))
                slst.Add(reader5.GetString(2))
                ' A NULL remarks value makes GetString throw, and then an empty remark is added,
                ' so rlst stays index-aligned with mlst.
                Try
                    rlst.Add(reader5.GetString(3))
                Catch ex As Exception
                    rlst.Add("")
                End Try
                qlst.Add(reader5.GetString(0) * lst(j))
            End While
            reader5.Close()
            con3.Close()
        Next

        ' From here lst holds per-material totals aligned with materiald, subd and remarkd.
        lst.Clear()
        row = 14
        reinCost = 0
        issueqty = 0
        consumedCreditfulll = 0

        ' Groups by material and submaterial, plus remark when CheckBox7 is checked, and sums
        ' qlst. Wool/Red entries of 10 and 6 give one entry of 16.
        For i = 0 To mlst.Count - 1
            stockn = 0
            fndtrue = False
            If i = 0 Then

                materiald.Add(mlst(i))
                subd.Add(slst(i))
                Try
                    remarkd.Add(rlst(i))
                Catch ex As Exception

                End Try
                For j = 0 To mlst.Count - 1
                    If CheckBox7.Checked = False Then
                        If mlst(i) = mlst(j) And slst(i) = slst(j) Then
                            stockn = stockn + qlst(j)
                        End If
                    Else
                        If mlst(i) = mlst(j) And slst(i) = slst(j) And rlst(i) = rlst(j) Then
                            stockn = stockn + qlst(j)
                        End If
                    End If
                Next

                lst.Add(stockn)
                stockn = 0
            Else
                stockn = 0

                For j = 0 To materiald.Count - 1
                    If CheckBox7.Checked = False Then
                        If materiald(j) = mlst(i) And subd(j) = slst(i) Then
                            fndtrue = True
                        End If
                    Else
                        If materiald(j) = mlst(i) And subd(j) = slst(i) And remarkd(j) = rlst(i) Then
                            fndtrue = True
                        End If
                    End If
                Next
                If fndtrue = False Then
                    For j = 0 To mlst.Count - 1
                        If CheckBox7.Checked = False Then
                            If mlst(i) = mlst(j) And slst(i) = slst(j) Then
                                stockn = stockn + qlst(j)
                            End If
                        Else
                            If mlst(i) = mlst(j) And slst(i) = slst(j) And rlst(i) = rlst(j) Then
                                stockn = stockn + qlst(j)
                            End If
                        End If
                    Next

                    materiald.Add(mlst(i))
                    subd.Add(slst(i))
                    Try
                        remarkd.Add(rlst(i))
                    Catch ex As Exception

                    End Try
                    lst.Add(stockn)

                End If

            End If
            admtrl = False
            stockn = 0
            fndtrue = False
        Next
        'End to make list for material, submaterial and quantity

        Dim reader11 As MySqlDataReader
        Dim cmd11 As MySqlCommand

        Dim str_Find11 As String

        totalReinCost = 0
        consumedLnght = 0
        ' The per-material cells are filled only when CheckBox7 is unchecked; the grouping above
        ' runs either way.
        If CheckBox7.Checked = False Then
            For mtrl = 0 To subd.Count - 1
                Try
                    ' issueqty sums the raw issuedmaterial quantities for this material and
                    ' submaterial, not the scaled totals in lst. Wool quantities also add to
                    ' totalReinCost for the whole slip.
                    str_Find11 = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id"

                    cmd11 = New MySqlCommand(str_Find11, con)
                    cmd11.Parameters.AddWithValue("@material", materiald(mtrl))
                    cmd11.Parameters.AddWithValue("@submaterial", subd(mtrl))
                    cmd11.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                    cmd11.Parameters.AddWithValue("@id", txtid2.Text)
                    reader11 = cmd11.ExecuteReader
                    Try
                        While reader11.Read

                            issueqty = issueqty + reader11.GetString(0)

                            If materiald(mtrl) = "Wool" Then
                                totalReinCost = totalReinCost + reader11.GetString(0)
                            End If

                        End While
                        reader11.Close()
                    Catch ex As Exception
                        reader11.Close()
                    End Try

                    '''''''''''''''''''' getting price form material consume

                    reinCost = 0
                    ' quality and design here are the values from the last sheetdetails row read
                    ' in the order loop.
                    str_Find11 = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and material=@material and submaterial=@submaterial"
                    cmd11 = New MySqlCommand(str_Find11, con)
                    cmd11.Parameters.AddWithValue("@quality", quality)
                    cmd11.Parameters.AddWithValue("@design", design)
                    cmd11.Parameters.AddWithValue("@material", materiald(mtrl))
                    cmd11.Parameters.AddWithValue("@submaterial", subd(mtrl))
                    reader11 = cmd11.ExecuteReader
                    Try
                        While reader11.Read

                            reinCost = reinCost + reader11.GetString(0)

                        End While
                        reader11.Close()
                        reinCost = reinCost * orderarea


                    Catch ex As Exception
                        reader11.Close()
                    End Try

                    ' row advances for every material whose queries succeed, Wool or not. So a
                    ' material order of Tharra, Wool, Wool puts the Wool lines in B15 and B16 and
                    ' sets row_no to 15.
                    If materiald(mtrl).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) = True Then
                        If consumedLnght = 0 Then
                            row_no = row
                        End If

                        ExcelWkSht.Cells(row, 2) = subd(mtrl) & " # " & Format(issueqty, "0.000") & "Kg."
                        consumedLnght = consumedLnght + 1

                    ElseIf materiald(mtrl).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) = True Then
                        ' Tharra, Lachhi, Taani and Silk each have one fixed cell in row 14 (D, E,
                        ' F, G), so a second submaterial of the same material overwrites it. Taani
                        ' is written as a whole number without "Kg.".
                        ExcelWkSht.Cells(14, 4) = Format(issueqty, "0.000") & " Kg."
                    ElseIf materiald(mtrl).Equals("Lachhi", StringComparison.InvariantCultureIgnoreCase) = True Or materiald(mtrl).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) = True Then
                        ExcelWkSht.Cells(14, 5) = Format(issueqty, "0.000") & " Kg."
                    ElseIf materiald(mtrl).Equals("Taani", StringComparison.InvariantCultureIgnoreCase) = True Or materiald(mtrl).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) = True Then
                        ExcelWkSht.Cells(14, 6) = Format(issueqty, "0")
                    ElseIf materiald(mtrl).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) = True Then
                        ExcelWkSht.Cells(14, 7) = Format(issueqty, "0.000") & " Kg."
                    End If

                    row = row + 1
                Catch ex As Exception

                End Try

                ''For Credit
                Try
                    Dim reader6 As MySqlDataReader
                    Dim cmd6 As MySqlCommand

                    Dim str_Find6 As String
                    str_Find6 = "select quantity from creditmaterial where material=@material and challan=@challan and id=@id"

                    cmd6 = New MySqlCommand(str_Find6, con)
                    cmd6.Parameters.AddWithValue("@material", materiald(mtrl))
                    cmd6.Parameters.AddWithValue("@challan", txtSlipNo2.Text)
                    cmd6.Parameters.AddWithValue("@id", txtid2.Text)
                    reader6 = cmd6.ExecuteReader

                    While reader6.Read
                        Try
                            consumedCreditfulll = consumedCreditfulll + reader6.GetString(0)

                        Catch ex As Exception

                        End Try

                    End While
                    reader6.Close()

                Catch ex As Exception

                End Try

                ' issueqty is reset so the next material's total starts from zero.
                issueqty = 0
                consumedCreditfulll = 0
                drow = drow + 1

            Next
        End If

        ' row_no is set only by the first Wool line, so the slip's total Wool weight goes in
        ' column C of that line. Wool quantities of 2.5 and 1.25 give "3.750 Kg.".
        If row_no <> "" Then
            row = row_no
            ExcelWkSht.Cells(row, 3) = Format(totalReinCost, "0.000") & " Kg."
        End If


        ' Excel is made visible before saving and is never quit on this path, so the filled sheet
        ' stays open for the user.
        ExcelApp.Application.Visible = True


        Try

            ''''''''Save Excel
            ExcelWkBk.SaveAs(Filename:=Application.StartupPath & "\Common Files\XL_Report\ Issuorder_report-_" & Format(Date.Now, "d_M_yyyy H_m_ss"))
            ' releaseObject is called on the application, workbook and sheet whether or not SaveAs
            ' throws, and a failed save is swallowed.
            releaseObject(ExcelApp)
            releaseObject(ExcelWkBk)
            releaseObject(ExcelWkSht)


        Catch ex As Exception
            releaseObject(ExcelApp)
            releaseObject(ExcelWkBk)
            releaseObject(ExcelWkSht)
        End Try

    End Function

End Class
