' Fills the Excel "Job Card" template for one issue order, picked by the contractor id in txtid2
' and the slip number in txtSlipNo2, from MySQL tables, then shows Excel and saves a copy. Header
' rows come from issueorder and contractor. For each issueorder row it reads the matching
' sheetdetails rows, writes size, colour and area cells, and collects a per-item quantity. Those
' quantities are grouped by quality, design and colour or size, scaled by each issuedmaterial
' quantity, and grouped again by material. Per material it then writes required, issued, credited
' and balance figures. The shared connections and cAREA come from TORVAVIK.components; on any
' failure the readers, connections and Excel are closed and the error is rethrown.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports System.Threading.Thread
Imports SMS.SmsClass
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' con is used here without being opened, so the caller must leave it open. con1 to con4 are
    ''' opened and closed inside, because con stays busy with the outer reader while the nested
    ''' queries run.
    ''' </summary>
    Function printfinIssueOrder22() As Boolean
        Dim atot As Integer = 0
        Dim dateofIssue2, osno2, dd2 As String
        Dim componentname, mobilenoCont, areaunit, paddress, areaunitfoot As String
        Dim totmeters As Decimal = 0

        Dim id As String
        Dim sql As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim r As MySql.Data.MySqlClient.MySqlDataReader
        Dim returnVal As Boolean
        Dim tno, shade, material, submaterial, length, quantity As String
        Dim st1 As Integer
        Dim quality, design, color, area As String
        Dim len1 As String
        Dim shape As String
        Dim quality2, shape2, area2, quantiy2, design3, color3 As String
        Dim qu, area4, breadth, feet4, inch11, feet5, inch5 As String
        Dim ttinch, ttinch1, feet1, fee2 As Integer
        Dim os1, os2, os3 As New List(Of String)
        Dim qty3 As New List(Of Decimal)

        ' Assigning 0 to this String gives "0". That text stays in the area cell when every row
        ' has unit code P, since that branch sets no label.
        areaunit = 0
        ' Starts a separate Excel instance. It stays hidden until the card is filled, and it is
        ' shut down by quitExcel if anything below throws.
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim shtid As Microsoft.Office.Interop.Excel.Sheets
        Try
        ' The template must exist under the startup folder and contain a sheet named CARD.
        ' Otherwise the exception reaches the outer Catch, which quits Excel and rethrows.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel" & "\Job Card.xlsx")
        xlWorkSheet = xlWorkBook.Worksheets("CARD")


        ' Header cells: company name in A2, contractor id in B6 and slip number in B3.
        xlWorkSheet.Cells(2, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet.Cells(6, 2) = " " & txtid2.Text
        xlWorkSheet.Cells(3, 2) = " " & txtSlipNo2.Text

        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim sql1 As String

        Dim r3 As MySql.Data.MySqlClient.MySqlDataReader

        ' When several rows match, the loop keeps the last one. With none, the date and dd cells
        ' are set from Nothing. A NULL column makes GetString throw into the outer Catch.
        sql = "select dat,dd,osno from issueorder where id=@id and slipno=@slipno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@id", txtid2.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
        r = cmd.ExecuteReader

        While r.Read

            dateofIssue2 = r.GetString(0)
            dd2 = r.GetString(1)
            osno2 = r.GetString(2)

        End While
        xlWorkSheet.Cells(3, 8) = dateofIssue2
        xlWorkSheet.Cells(5, 8) = dd2
        ' The reader must be closed before the next command runs on con, because a MySQL
        ' connection allows only one open reader at a time.
        r.Close()


        ' The contractor is looked up by Cid using the same txtid2 value, so the issue order's id
        ' is treated as the contractor id; only the street is written, to C6.
        sql = "select street,mobile from contractor where Cid=@cid"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@cid", txtid2.Text)
        r = cmd.ExecuteReader

        While r.Read

            paddress = r.GetString(0)
            mobilenoCont = r.GetString(1)

        End While
        xlWorkSheet.Cells(6, 3) = paddress
        r.Close()
        sql = "select osno,tno,quantity,len,startbale,endbale,paymode,mapsiz,mapshad,pattyshad,pattaboli from issueorder where id=@id and slipno=@slipno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@id", txtid2.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
        r = cmd.ExecuteReader
        Dim row As Integer = 14
        Dim matlistC As New List(Of String)
        Dim submatlistC As New List(Of String)
        Dim qty4 As New List(Of Decimal)
        Dim df = 0
        Dim df2 = 0
        Dim diffarea As Double = 0


        ' This reader keeps con busy for the whole loop. For that reason every nested query uses
        ' con1, con2 or con4.
        While r.Read
            ' With late binding, tno is converted to Integer here, so a non-numeric tno throws
            ' into the outer Catch.
            st1 = r.GetString(1)
            osno2 = r.GetString(0)

            ' con1 is opened once per item row and closed after its sheetdetails reader is
            ' finished. If it were not closed, the next iteration's Open would fail.
            TORVAVIK.components.con1.Open()
            ' Column positions of sheetdetails used below: 0 quality, 1 design, 2 color, 3 siz.
            sql1 = "select quality, design, color, siz, shape,avgwt from sheetdetails where osno=@osno and tno=@tno"

            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(sql1, TORVAVIK.components.con1)
            cmd1.Parameters.AddWithValue("@osno", r.GetString(0))
            cmd1.Parameters.AddWithValue("@tno", r.GetString(1))
            r3 = cmd1.ExecuteReader

            While r3.Read

                ' The leading apostrophe makes Excel store quality (F8) and design (H8) as text,
                ' so values that look numeric keep their exact characters.
                xlWorkSheet.Cells(8, 6) = "'" & r3.GetString(0)
                xlWorkSheet.Cells(8, 8) = "'" & r3.GetString(1)


                ' The colour text is split on "/". The first part goes to B10 and the second to
                ' F10; for example "Red/Blue" gives "Red" and "Blue". Without a "/", GetValue(1)
                ' throws, the Catch swallows it, and F10 keeps its template value.
                area = r3.GetString(2)
                Try
                    xlWorkSheet.Cells(10, 2) = Split(area, "/").GetValue(0)
                Catch ex As Exception

                End Try


                Try
                    xlWorkSheet.Cells(10, 6) = Split(area, "/").GetValue(1)
                Catch ex As Exception

                End Try

                xlWorkSheet.Cells(8, 4) = r3.GetString(3)
                ' One Try covers all four cells, so a NULL in any column leaves the cells after it
                ' unwritten. The cells are B8 (col 7), D10 (col 10), A14 (col 8) and B14 (col 9).
                Try
                    xlWorkSheet.Cells(8, 2) = r.GetString(7)
                    xlWorkSheet.Cells(10, 4) = r.GetString(10) 'paattabholi
                    xlWorkSheet.Cells(14, 1) = r.GetString(8)
                    xlWorkSheet.Cells(14, 2) = r.GetString(9)
                Catch ex As Exception
                End Try

                ' atot is a running total across all item rows, and each quantity is converted to
                ' Integer on the way in. So a fractional quantity is rounded before it is added.
                atot = atot + r.GetString(2)
                If r.GetValue(3) = "M" Then
                    TORVAVIK.components.calculateArea(r.GetString(6), "Meter")
                    areaunit = "Sq.Meter"
                ElseIf r.GetValue(3) = "F" Then
                    TORVAVIK.components.calculateArea(r.GetString(6), "Feet")
                    areaunit = "Sq.Feet"
                ElseIf r.GetValue(3) = "Y" Then
                    TORVAVIK.components.calculateArea(r.GetString(6), "Yard")
                    areaunit = "Sq.Yard"
                ElseIf r.GetValue(3) = "I" Then
                    TORVAVIK.components.calculateArea(r.GetString(6), "Inch")
                    areaunit = "Sq.Feet"
                ElseIf r.GetValue(3) = "P" Then
                    TORVAVIK.components.calculateArea(r.GetString(6), "Piece")
                End If
                ' For meter rows, cAREA is scaled by 10.76 (square meters to square feet) and
                ' rounded to two decimals. For example 2.5 becomes 26.90, and the label becomes
                ' "Feet".
                If r.GetValue(3) = "M" Then
                    TORVAVIK.components.cAREA = TORVAVIK.components.cAREA * 10.76
                    TORVAVIK.components.cAREA = Format(TORVAVIK.components.cAREA, "0.00")
                    areaunit = "Feet"
                End If
                ' G10 shows the cumulative quantity times the current cAREA. With quantities 2 and
                ' 3 and cAREA 26.90, the second row writes 134.5 followed by the label; each later
                ' row overwrites the cell.
                xlWorkSheet.Cells(10, 7) = atot * TORVAVIK.components.cAREA & " " & areaunit


                Dim y5 As String
                Dim k5 As String
                Dim i5 As Integer
                Dim len5 As Integer
                Dim len55 As Integer
                ' The quality text is cut at its first x or X, e.g. "8x40" gives qu "8" and area4
                ' "40". Without an x, both keep their values from an earlier row, which start as
                ' Nothing.
                y5 = (r3.GetValue(0))
                i5 = 1
                len5 = y5.Length
                For i5 = 1 To len5
                    If (Mid(y5, i5, 1) = "x" Or Mid(y5, i5, 1) = "X") Then

                        Dim s3 As String = Mid(y5, 1, i5 - 1)
                        Dim s4 As String = Mid(y5, i5 + 1)
                        qu = s3
                        area4 = s4
                        Exit For
                    End If
                Next
                Dim aa As String
                Dim bb As String
                Dim i23 As Integer
                Dim len12 As Integer
                Dim len22 As Integer
                ' This second call, with "Piece", runs after G10 has been written. Any change it
                ' makes to cAREA therefore affects only the quantity added to qty3 for this item.
                TORVAVIK.components.calculateArea(r.GetString(6), "Piece")
                Try


                    ' The size text is cut at its first x or X into length and breadth. For
                    ' example "5.6x8.2" gives "5.6" and "8.2".
                    shape2 = r.GetString(6)
                    bb = r.GetString(6)


                    i23 = 1
                    len12 = bb.Length
                    For i23 = 1 To len12
                        If (Mid(bb, i23, 1) = "x" Or Mid(bb, i23, 1) = "X") Then

                            Dim s132 As String = Mid(bb, 1, i23 - 1)
                            Dim s142 As String = Mid(bb, i23 + 1)
                            length = s132
                            breadth = s142
                            Exit For
                        End If
                    Next

                    Dim nat, att As String

                    nat = length
                    att = breadth

                    ' Each side is read as feet.inches, not as a decimal. "5.6" gives 5*12+6 = 66
                    ' inches, while "5.10" gives 70 and "5.1" gives 61. A side without "." counts
                    ' as whole feet.
                    feet4 = nat
                    inch11 = "0"
                    Dim ind2 As Integer = 1
                    Dim len1112 As Integer = nat.Length
                    For ind2 = 1 To len1112
                        If (Mid(nat, ind2, 1) = ".") Then

                            Dim s132 As String = Mid(nat, 1, ind2 - 1)
                            Dim s142 As String = Mid(nat, ind2 + 1)
                            feet4 = s132
                            inch11 = s142
                            Exit For
                        End If
                    Next

                    ttinch = feet4 * 12 + inch11
                    feet5 = att
                    inch5 = "0"
                    Dim ind22 As Integer = 1
                    Dim len22s As Integer = att.Length
                    For ind22 = 1 To len22s
                        If (Mid(att, ind22, 1) = ".") Then

                            Dim s132 As String = Mid(att, 1, ind22 - 1)
                            Dim s142 As String = Mid(att, ind22 + 1)
                            feet5 = s132
                            inch5 = s142
                            Exit For
                        End If
                    Next
                    ttinch1 = feet5 * 12 + inch5
                    ' feet1 is the length in inches times qu, and fee2 is the breadth in inches
                    ' times area4. For example 66*8 = 528 and 98*40 = 3920. Any conversion failure
                    ' in this block is swallowed, so both keep their earlier values, which start
                    ' at 0.
                    If r.GetValue(3) = "F" Then
                        feet1 = ttinch * qu
                        fee2 = ttinch1 * area4
                    Else


                        feet1 = ttinch * qu
                        fee2 = ttinch1 * area4
                    End If

                Catch ex As Exception

                End Try
                ' These stay 0 when the slip has no received rows, and then zeros are written to
                ' D48, F48 and H46.
                Dim amo As Decimal = 0
                Dim id3 As Integer
                Dim fere3 As Integer

                TORVAVIK.components.con4.Open()

                ' Only this card's received rows are read, and the loop keeps the last one. The
                ' Catch still closes the reader when a column cannot be converted.
                Dim sql5S As String = "select distinct(tar),fere,weight from recieved where id=@id and slipno=@slipno"
                Dim cmdS As MySql.Data.MySqlClient.MySqlCommand
                Dim rS As MySql.Data.MySqlClient.MySqlDataReader

                cmdS = New MySql.Data.MySqlClient.MySqlCommand(sql5S, TORVAVIK.components.con4)
                cmdS.Parameters.AddWithValue("@id", txtid2.Text)
                cmdS.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)

                rS = cmdS.ExecuteReader
                Try
                    While rS.Read

                        fere3 = rS.GetValue(1)

                        id3 = rS.GetValue(0)
                        amo = rS.GetValue(2)
                    End While

                    rS.Close()
                Catch ex As Exception
                    rS.Close()
                End Try

                ' Measure block: D46 and D50 get the breadth product, F46 and F50 the length
                ' product, D48 tar, F48 fere and H46 the received weight.
                TORVAVIK.components.con4.Close()
                xlWorkSheet.Cells(46, 4) = fee2
                xlWorkSheet.Cells(46, 6) = feet1
                xlWorkSheet.Cells(48, 4) = id3
                xlWorkSheet.Cells(48, 6) = fere3
                xlWorkSheet.Cells(50, 4) = fee2
                xlWorkSheet.Cells(50, 6) = feet1


                xlWorkSheet.Cells(46, 8) = amo

                ' con2 runs three queries one after another. Each reader is closed before the next
                ' ExecuteReader, because only one reader may be open on a connection.
                TORVAVIK.components.con2.Open()
                Dim sql223 As String
                Dim cmd22 As MySql.Data.MySqlClient.MySqlCommand
                Dim r22 As MySql.Data.MySqlClient.MySqlDataReader
                ' RadioButton7 adds the colour to the match. Without it, every colour of the same
                ' quality and design counts. df2 counts matching sheetdetails rows over all items.
                If RadioButton7.Checked Then
                    sql223 = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                Else
                    sql223 = "select * from sheetdetails where quality=@quality and design=@design"
                End If

                cmd22 = New MySql.Data.MySqlClient.MySqlCommand(sql223, TORVAVIK.components.con2)
                ' Parameters come from the current sheetdetails row in r3. r3 can stay open on
                ' con1 while con2 is used.
                cmd22.Parameters.AddWithValue("@quality", r3.GetString(0))
                cmd22.Parameters.AddWithValue("@design", r3.GetString(1))
                If RadioButton7.Checked Then
                    cmd22.Parameters.AddWithValue("@color", r3.GetString(2))
                End If
                r22 = cmd22.ExecuteReader

                While r22.Read
                    df2 = df2 + 1
                End While
                r22.Close()

                Dim cmd2 As MySql.Data.MySqlClient.MySqlCommand
                Dim r2 As MySql.Data.MySqlClient.MySqlDataReader
                Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
                Dim r3S As MySql.Data.MySqlClient.MySqlDataReader
                ' df91 is a String that holds "False" until materialsetting2 returns at least one
                ' row. Only when it still holds "False" are the slip's issuedmaterial rows used
                ' instead.
                Dim df91 As String = False

                Dim sql2, sql3 As String
                If RadioButton7.Checked Then
                    sql2 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                Else
                    sql2 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"
                End If


                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sql2, TORVAVIK.components.con2)
                cmd2.Parameters.AddWithValue("@quality", r3.GetString(0))
                cmd2.Parameters.AddWithValue("@design", r3.GetString(1))
                If RadioButton7.Checked Then
                    cmd2.Parameters.AddWithValue("@color", r3.GetString(2))
                End If
                r2 = cmd2.ExecuteReader

                While r2.Read
                    matlistC.Add(r2.GetString(1))
                    submatlistC.Add(r2.GetString(2))
                    df91 = True

                End While
                r2.Close()
                If df91 = False Then
                    If RadioButton7.Checked Then
                        sql3 = "select quantity,material,submaterial from issuedmaterial where slipno=@slipno and id=@id"
                    Else
                        sql3 = "select quantity,material,submaterial from issuedmaterial where slipno=@slipno and id=@id"
                    End If

                    cmd3 = New MySql.Data.MySqlClient.MySqlCommand(sql3, TORVAVIK.components.con2)
                    cmd3.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                    cmd3.Parameters.AddWithValue("@id", txtid2.Text)
                    r3S = cmd3.ExecuteReader

                    While r3S.Read
                        matlistC.Add(r3S.GetString(1))
                        submatlistC.Add(r3S.GetString(2))


                    End While
                    r3S.Close()
                End If

                TORVAVIK.components.con2.Close()
                row = row + 1
                ' os1 gets quality, os2 design, and os3 siz when RadioButton6 is checked,
                ' otherwise colour. Together with qty3 they form one entry per sheetdetails match,
                ' with the same index in all four lists.
                os1.Add(r3.GetString(0))
                os2.Add(r3.GetString(1))
                If RadioButton6.Checked Then
                    os3.Add(r3.GetString(3))
                Else
                    os3.Add(r3.GetString(2))
                End If

                ' The item quantity is scaled by cAREA. For example 3 pieces with cAREA 26.90 give
                ' 80.7.
                qty3.Add(r.GetString(2) * TORVAVIK.components.cAREA)
            End While
            ' Closing r3 and con1 here lets the next item row reopen con1 for its own sheetdetails
            ' query.
            r3.Close()
            TORVAVIK.components.con1.Close()
        End While


        ' The outer reader is closed so con can be used again by the material queries further
        ' down.
        r.Close()
        atot = 0
        totmeters = 0

        Dim os11, os22, os33 As New List(Of String)
        Dim qty11 As New List(Of Decimal)

        Dim issuedate22, totamount As Decimal
        totamount = 0

        Dim se As Boolean = False
        Dim y24 As String
        ' Groups the entries by design, os3 value and quality, in order of first appearance, and
        ' sums qty3 for each group. For example (Q1,D1,Red,10), (Q1,D1,Red,5) and (Q1,D2,Red,4)
        ' give groups with 15 and 4. The first entry always opens a group; a later entry opens one
        ' only if no group has its key.
        For y23 = 0 To os2.Count - 1
            If y23 = 0 Then
                os22.Add(os2(y23))
                os33.Add(os1(y23))
                os11.Add(os3(y23))
                For df = 0 To qty3.Count - 1
                    If (os2(y23) = os2(df)) And (os3(y23) = os3(df)) And (os1(y23) = os1(df)) Then
                        totamount = totamount + qty3(df)
                    End If
                Next
                qty11.Add(totamount)
            Else
                For df = 0 To os22.Count - 1

                    If os22(df) = os2(y23) And os11(df) = os3(y23) And os33(df) = os1(y23) Then
                        se = True
                    End If
                Next
                If se = False Then
                    For df = 0 To qty3.Count - 1
                        If (os2(y23) = os2(df)) And (os3(y23) = os3(df)) And (os1(y23) = os1(df)) Then
                            totamount = totamount + qty3(df)
                        End If
                    Next
                    os22.Add(os2(y23))
                    os33.Add(os1(y23))
                    os11.Add(os3(y23))
                    qty11.Add(totamount)
                End If
            End If
            ' se and totamount are reset on each pass, so one entry's match or sum does not carry
            ' into the next.
            se = False
            totamount = 0
        Next


        Dim remarksC As Boolean = False


        Dim material2, submaterial2, remarks22 As New List(Of String)

        ' Materials gathered during the item loop are discarded here. The material lists are
        ' rebuilt only from issuedmaterial, once per group.
        matlistC.Clear()
        submatlistC.Clear()
        Dim remarks3 As New List(Of String)
        qty4.Clear()

        ' For each group, every issuedmaterial row of the slip is read again and its quantity is
        ' multiplied by the group total. With 2 groups and 3 material rows, matlistC ends up with
        ' 6 entries; a Wool row of 0.5 against a group of 15 gives 7.5.
        For os01 = 0 To os22.Count - 1
            Dim quantity1 As Decimal = 0

            ' con3 is opened and closed around each group's query, so a failure mid-way leaves it
            ' for the outer Catch to close.
            TORVAVIK.components.con3.Open()
            Dim sql5 As String = "select quantity,material,submaterial,remarks from issuedmaterial where id=@id and slipno=@slipno"
            Dim cmd5 As MySql.Data.MySqlClient.MySqlCommand
            Dim r5 As MySql.Data.MySqlClient.MySqlDataReader

            cmd5 = New MySql.Data.MySqlClient.MySqlCommand(sql5, TORVAVIK.components.con3)
            cmd5.Parameters.AddWithValue("@id", txtid2.Text)
            cmd5.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            r5 = cmd5.ExecuteReader

            While r5.Read
                matlistC.Add(r5.GetString(1))
                submatlistC.Add(r5.GetString(2))
                Try
                    ' A NULL remark adds an empty entry, so remarks3 keeps one entry per
                    ' matlistC entry.
                    remarks3.Add(r5.GetString(3))
                Catch ex As Exception
                    remarks3.Add("")

                End Try

                ' qty4 gains one entry for each matlistC entry, so the two lists share indexes in
                ' the grouping below.
                qty4.Add(r5.GetString(0) * qty11(os01))

            End While
            r5.Close()
            TORVAVIK.components.con3.Close()


        Next

        qty11.Clear()
        issuedate22 = 0
        Dim totmat As New Decimal
        Dim totmat3 As Decimal = 0
        ' Second grouping, by material and submaterial, and also by remarks when CheckBox7 is
        ' checked. qty11 is reused to hold one sum per new entry in material2, with the same
        ' index. For example Wool 7.5 and Wool 2 give one Wool entry of 9.5.
        For matc = 0 To matlistC.Count - 1
            Dim mat As Decimal = 0
            mat = 0
            se = False
            If matc = 0 Then
                material2.Add(matlistC(matc))
                submaterial2.Add(submatlistC(matc))
                Try
                    remarks22.Add(remarks3(matc))
                Catch ex As Exception

                End Try
                For ds = 0 To matlistC.Count - 1

                    quantiy2 = matlistC(ds)
                    area2 = submatlistC(ds)
                    quality2 = matlistC(matc)
                    design3 = submatlistC(matc)

                    issuedate22 = qty4(ds)


                    If CheckBox7.Checked = False Then
                        If (matlistC(matc) = matlistC(ds) And submatlistC(matc) = submatlistC(ds)) Then
                            mat = mat + qty4(ds)
                        End If
                    Else

                        If (matlistC(matc) = matlistC(ds) And submatlistC(matc) = submatlistC(ds) And remarks3(matc) = remarks3(ds)) Then
                            mat = mat + qty4(ds)
                        End If
                    End If

                Next
                qty11.Add(mat)
                mat = 0
            Else
                mat = 0

                ' A later entry whose key already appears in material2 sets se and is skipped, so
                ' each material is summed only once.
                For ds1 = 0 To material2.Count - 1


                    If CheckBox7.Checked = False Then
                        If material2(ds1) = matlistC(matc) And submaterial2(ds1) = submatlistC(matc) Then
                            se = True
                        End If
                    Else
                        If material2(ds1) = matlistC(matc) And submaterial2(ds1) = submatlistC(matc) And remarks22(ds1) = remarks3(matc) Then
                            se = True
                        End If
                    End If

                Next
                If se = False Then
                    For ds = 0 To matlistC.Count - 1

                        quantiy2 = matlistC(ds)
                        area2 = submatlistC(ds)
                        quality2 = matlistC(matc)
                        design3 = submatlistC(matc)

                        issuedate22 = qty4(ds)

                        If CheckBox7.Checked = False Then
                            If (matlistC(matc) = matlistC(ds) And submatlistC(matc) = submatlistC(ds)) Then
                                mat = mat + qty4(ds)
                            End If
                        Else
                            If (matlistC(matc) = matlistC(ds) And submatlistC(matc) = submatlistC(ds) And remarks3(matc) = remarks3(ds)) Then
                                mat = mat + qty4(ds)
                            End If

                        End If
                    Next

                    material2.Add(matlistC(matc))
                    submaterial2.Add(submatlistC(matc))
                    Try
                        remarks22.Add(remarks3(matc))
                    Catch ex As Exception

                    End Try

                    qty11.Add(mat)
                End If
            End If
            remarksC = False
            mat = 0
            se = False
        Next

        ' The per-material rows are written only when CheckBox7 is unchecked. With remarks-level
        ' grouping, none of rows 14 and 39 to 43 is filled.
        If CheckBox7.Checked = False Then
            For matc22ss = 0 To material2.Count - 1
                Try

                    ' Sums what was issued for this material on this slip, through con, which is
                    ' free again. The total goes to row 14 in column C for Wool, D for Tharra, E
                    ' for Lachchhi, F for Tani (in Gola) and G for Silk. Materials with other
                    ' names are summed but not written.
                    Dim sql3 As String = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id"
                    Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
                    Dim r4 As MySql.Data.MySqlClient.MySqlDataReader

                    cmd3 = New MySql.Data.MySqlClient.MySqlCommand(sql3, TORVAVIK.components.con)
                    cmd3.Parameters.AddWithValue("@material", material2(matc22ss))
                    cmd3.Parameters.AddWithValue("@submaterial", submaterial2(matc22ss))
                    cmd3.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                    cmd3.Parameters.AddWithValue("@id", txtid2.Text)
                    r4 = cmd3.ExecuteReader
                    While r4.Read

                        Try
                            ' A NULL or non-numeric quantity throws in the conversion and is
                            ' skipped, so it adds nothing to totmat.
                            totmat = totmat + r4.GetString(0)
                        Catch ex As Exception

                        End Try

                    End While

                    r4.Close()
                    If material2(matc22ss).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(14, 3) = Format(totmat, "0.00") & " Kg."

                    ElseIf material2(matc22ss).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(14, 4) = Format(totmat, "0.00") & " Kg."

                    ElseIf material2(matc22ss).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(14, 5) = Format(totmat, "0.00") & " Kg."

                    ElseIf material2(matc22ss).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(14, 6) = Format(totmat, "0.00") & " Gola"

                    ElseIf material2(matc22ss).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(14, 7) = Format(totmat, "0.00") & " Kg."
                    End If

                Catch ex As Exception

                End Try

                ' Row 39 gets the computed requirement from qty11 and row 40 the issued total, in
                ' the same column scheme as row 14.
                If material2(matc22ss).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(39, 3) = Format(qty11(matc22ss), "0.00")

                ElseIf material2(matc22ss).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(39, 4) = Format(qty11(matc22ss), "0.00")

                ElseIf material2(matc22ss).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(39, 5) = Format(qty11(matc22ss), "0.00")

                ElseIf material2(matc22ss).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(39, 6) = Format(qty11(matc22ss), "0.00")

                ElseIf material2(matc22ss).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(39, 7) = Format(qty11(matc22ss), "0.00")
                End If

                If material2(matc22ss).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(40, 3) = Format(totmat, "0.00")

                ElseIf material2(matc22ss).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(40, 4) = Format(totmat, "0.00")

                ElseIf material2(matc22ss).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(40, 5) = Format(totmat, "0.00")

                ElseIf material2(matc22ss).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(40, 6) = Format(totmat, "0.00")

                ElseIf material2(matc22ss).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) Then
                    xlWorkSheet.Cells(40, 7) = Format(totmat, "0.00")
                End If

                Try
                    ' The credit lookup matches the slip number against the creditmaterial column
                    ' named txtid2. Its total goes to row 41.
                    Dim sql3s As String = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and txtid2=@slipno and id=@id"
                    Dim cmd3s As MySql.Data.MySqlClient.MySqlCommand
                    Dim r3s As MySql.Data.MySqlClient.MySqlDataReader

                    cmd3s = New MySql.Data.MySqlClient.MySqlCommand(sql3s, TORVAVIK.components.con)
                    cmd3s.Parameters.AddWithValue("@material", material2(matc22ss))
                    cmd3s.Parameters.AddWithValue("@submaterial", submaterial2(matc22ss))
                    cmd3s.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                    cmd3s.Parameters.AddWithValue("@id", txtid2.Text)
                    r3s = cmd3s.ExecuteReader
                    While r3s.Read

                        Try
                            totmat3 = totmat3 + r3s.GetString(0)
                        Catch ex As Exception

                        End Try

                    End While
                    r3s.Close()

                    If material2(matc22ss).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(41, 3) = Format(totmat3, "0.00")

                    ElseIf material2(matc22ss).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(41, 4) = Format(totmat3, "0.00")

                    ElseIf material2(matc22ss).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(41, 5) = Format(totmat3, "0.00")

                    ElseIf material2(matc22ss).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(41, 6) = Format(totmat3, "0.00")

                    ElseIf material2(matc22ss).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(41, 7) = Format(totmat3, "0.00")
                    End If
                    ' Balance in row 43 is required minus issued plus credited, to three decimals.
                    ' For example 9.5 - 8 + 0.5 gives 2.000.
                    If material2(matc22ss).Equals("Wool", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(43, 3) = Format(qty11(matc22ss) - totmat + totmat3, "0.000")

                    ElseIf material2(matc22ss).Equals("Tharra", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(43, 4) = Format(qty11(matc22ss) - totmat + totmat3, "0.000")

                    ElseIf material2(matc22ss).Equals("Lachchhi", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(43, 5) = Format(qty11(matc22ss) - totmat + totmat3, "0.000")
                    ElseIf material2(matc22ss).Equals("Tani", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(43, 6) = Format(qty11(matc22ss) - totmat + totmat3, "0.000")
                    ElseIf material2(matc22ss).Equals("Silk", StringComparison.InvariantCultureIgnoreCase) Then
                        xlWorkSheet.Cells(43, 7) = Format(qty11(matc22ss) - totmat + totmat3, "0.000")
                    End If

                Catch ex As Exception

                End Try
                ' Both totals are reset so the next material starts from zero, not from this one's
                ' sums.
                totmat = 0
                totmat3 = 0
                row = row + 1

            Next
        End If

        Catch ex As Exception
            ' Cleanup before rethrowing. The outer reader is closed if still open, the nested
            ' connections are closed, Excel is quit, and Throw keeps the original exception and
            ' stack trace.
            If r IsNot Nothing AndAlso Not r.IsClosed Then r.Close()
            TORVAVIK.components.con1.Close()
            TORVAVIK.components.con2.Close()
            TORVAVIK.components.con3.Close()
            TORVAVIK.components.con4.Close()
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        End Try

        ' Excel is made visible only after every cell is filled, so the user sees the finished
        ' card.
        xlApp.Application.Visible = True

        Try
            ' The copy is named from the current time, on the 24-hour clock.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & " Issuorder_report-_" & Format(Date.Now, "d_M_yyyy H_m"))

            ' The COM objects are released whether SaveAs succeeds or fails. A failed save is
            ' swallowed, and the visible workbook stays open in Excel.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)

        Catch ex As Exception
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try
        Return returnVal
    End Function

End Class
