Imports MySql.Data.MySqlClient

Partial Public Class Order_Tally
    Inherits Form

    ''' <summary>
    ''' Writes the report straight into a visible Excel window, then saves a timestamped copy. The
    ''' row counter i moves down the sheet from section to section.
    ''' </summary>
    Function ShowReport() As Boolean
        ' Starts Excel through COM interop and opens the template relative to the startup folder,
        ' so the Common Files folder must sit beside the executable.
        Dim xlwb As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim xlwk As Microsoft.Office.Interop.Excel.Workbook = xlwb.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\ot.xls")
        Dim xlws As Microsoft.Office.Interop.Excel.Worksheet = xlwk.Worksheets("sheet1")
        ' Excel is shown before any data is written, so the user sees the cells fill in.
        xlwb.Application.Visible = True
        xlws.Cells(1, 1) = CompanyNam
        xlws.Cells(2, 1) = CompanyAddress1
        ' The loop keeps overwriting SLip, so only the last selected row's slip is reported. index
        ' also keeps that last row for the header cells written below.
        indexes = lv.SelectedIndices
        For Each index In indexes
            SLip = lv.Items(index).SubItems(1).Text
        Next
        Dim tpcs As Integer = 0
        Dim tap As Integer = 0
        Dim c = 0
        xlws.Cells(6, 2) = SLip
        ' A leading apostrophe makes Excel store the value as text, so it is not turned into a
        ' number or date.
        xlws.Cells(6, 8) = "'" + lv.Items(index).SubItems(2).Text
        xlws.Cells(7, 7) = "Print Date " + Format(Now(), "dd/MM/yyyy")
        xlws.Cells(7, 2) = lv.Items(index).Text
        xlws.Cells(11, 9) = "Weight"
        Dim tqty As Decimal = 0
        Dim tweight As Decimal = 0
        ' i is the current sheet row; issued rows start at row 12, below the template header that
        ' ends at row 11.
        Dim i = 12

        Dim str As String = "select * from issueorder where slipno=@slipno"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@slipno", SLip)
        ' This reader keeps con busy for the whole loop, which is why the per-row lookups inside
        ' it open con1 and con2.
        Dim ReisueorderR As MySqlDataReader = cmd.ExecuteReader
        Dim CyCot As String = ""
        Dim tareav As Decimal = 0
        Dim IsuRate As String = Nothing

        Dim rsizeunit As String
        While ReisueorderR.Read
            ' Idn and OrdNo end up holding the last issueorder row's values; Idn keys the
            ' received, issued-material and payment queries further down.
            OrdNo = ReisueorderR.GetString(1)
            IsuRate = ReisueorderR.GetString(4)
            tqty = 1
            Idn = ReisueorderR.GetString(0)
            ' If this read throws, the row gets no unit and a zero area.
            Try
                rsizeunit = ReisueorderR.GetString(6)
            Catch ex As Exception
                rsizeunit = Nothing
                cAREA = 0
            End Try
            ' con1 is opened and closed once per issued row, so it must be closed when this method
            ' starts.
            con1.Open()
            str = "select * from sheetdetails where osno=@osno and tno=@tno"

            cmd = New MySqlCommand(str, con1)
            cmd.Parameters.AddWithValue("@osno", OrdNo)
            cmd.Parameters.AddWithValue("@tno", IsuRate)
            Dim sheetdetailsR As MySqlDataReader = cmd.ExecuteReader
            ' The Read result is not checked. With no matching sheetdetails row, the first
            ' GetString throws, and the outer Catch skips the rest of this row while i still
            ' advances.
            sheetdetailsR.Read()
            Try
                CyCot = sheetdetailsR.GetString(14)
                xlws.Cells(i, 3) = "'" + sheetdetailsR.GetString(14)
                xlws.Cells(i, 4) = sheetdetailsR.GetString(2)
                xlws.Cells(i, 5) = sheetdetailsR.GetString(4)
                xlws.Cells(i, 6) = ReisueorderR.GetString(10)
                xlws.Cells(i, 7) = ReisueorderR.GetString(3)
                ' The one-letter unit picks the unit name for calculateArea. Any other value,
                ' including Nothing from a failed read, skips the call, and cAREA keeps the value
                ' from the previous call.
                If rsizeunit = "M" Then
                    calculateArea(ReisueorderR.GetString(10), "Meter")
                ElseIf rsizeunit = "F" Then
                    calculateArea(ReisueorderR.GetString(10), "Feet")
                ElseIf rsizeunit = "Y" Then
                    calculateArea(ReisueorderR.GetString(10), "Yard")
                ElseIf rsizeunit = "I" Then
                    calculateArea(ReisueorderR.GetString(10), "Inch")
                ElseIf rsizeunit = "P" Then
                    calculateArea(ReisueorderR.GetString(10), "Piece")
                End If
                ' The pieces string is converted by late binding. For example, cAREA 2.5 with
                ' pieces "4" writes 10.
                xlws.Cells(i, 8) = cAREA * ReisueorderR.GetString(3)
                tareav += cAREA * ReisueorderR.GetString(3)
                ' tpcs is an Integer, so the pieces text must convert to a whole number.
                tpcs += ReisueorderR.GetString(3)
                con2.Open()
                ' Assigning Nothing to a Decimal gives 0, so a failed lookup leaves the weight at
                ' 0.
                Dim tweight1 As Decimal = Nothing
                Try
                    Dim strmh As String
                    ' RadioButton4 picks which material table supplies the per-area quantities.
                    If RadioButton4.Checked Then
                        strmh = "select quantity from materialsetting where quality=@quality and design=@design and color=@color"
                    Else
                        strmh = "select quantity from materialsetting2 where quality=@quality and design=@design and color=@color"
                    End If

                    Dim cmdmh As New MySqlCommand(strmh, con2)
                    cmdmh.Parameters.AddWithValue("@quality", sheetdetailsR.GetString(14))
                    cmdmh.Parameters.AddWithValue("@design", sheetdetailsR.GetString(2))
                    cmdmh.Parameters.AddWithValue("@color", sheetdetailsR.GetString(1))
                    Dim matsetRmh As MySqlDataReader = cmdmh.ExecuteReader

                    ' All matching rows are summed into a per-area weight. For example, 0.5 and
                    ' 0.3 give 0.8, and with cAREA 2.5 and 4 pieces the row weight is 0.8 × 2.5 ×
                    ' 4 = 8.
                    While matsetRmh.Read
                        tweight1 += matsetRmh.GetString(0)
                    End While
                    matsetRmh.Close()
                    con2.Close()
                Catch ex As Exception
                    ' Closing con2 on failure lets the next row's con2.Open succeed.
                    con2.Close()
                End Try
                xlws.Cells(i, 9) = tweight1 * cAREA * ReisueorderR.GetString(3)
                tweight += tweight1 * cAREA * ReisueorderR.GetString(3)
            Catch ex As Exception
            End Try
            ' The reader is closed outside the Try so that con1 can be closed and reopened on the
            ' next row whether or not the row succeeded.
            sheetdetailsR.Close()
            i = i + 1
            con1.Close()
        End While
        ReisueorderR.Close()
        ' A dashed separator row comes first, and the issued totals go on the row beneath it.
        xlws.Cells(i, 7) = "--------------"
        xlws.Cells(i, 8) = "--------------"
        xlws.Cells(i, 9) = "--------------"
        i = i + 1
        xlws.Cells(i, 6) = "Total"
        xlws.Cells(i, 7) = tpcs
        xlws.Cells(i, 8) = tareav
        xlws.Cells(i, 9) = tweight

        i += 1

        ' recquality, recName, recdesign and recarea are parallel lists: each index is one
        ' distinct sheetdetails triple (columns 14, 2 and 1) among received rows, with the
        ' received area summed for it.
        Dim recName As New List(Of String)
        Dim recquality As New List(Of String)
        Dim recarea As New List(Of Decimal)

        xlws.Cells(i, 1) = "Recieved Details________________________________________________________________________________________________________"
        i += 2
        xlws.Cells(i, 1) = "Date"
        xlws.Cells(i, 2) = "Challan"
        xlws.Cells(i, 3) = "Quality"
        xlws.Cells(i, 4) = "Design"
        xlws.Cells(i, 5) = "Color"
        xlws.Cells(i, 6) = "Size"
        xlws.Cells(i, 7) = "Pcs."
        xlws.Cells(i, 8) = "Weight"
        xlws.Cells(i, 9) = "Area"
        xlws.Cells(i, 10) = "Rate"
        xlws.Cells(i, 11) = "Amount"
        xlws.Cells(i, 12) = "Penalty"

        Dim Tpen As Decimal = 0
        Dim trecweight As Decimal = 0
        Dim tAMOUNT As Decimal = 0
        Dim TOTPEN As Decimal = 0
        'recieved query
        Dim retest As Boolean = False
        ' reindex is the position of a triple already in the lists; it is meaningful only while
        ' retest is True.
        Dim reindex As Integer = 0
        Dim recdesign As New List(Of String)
        ' The received rows are keyed by Idn, the id from the last issueorder row read above.
        str = "select * from recieved where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", Idn)
        cmd.Parameters.AddWithValue("@slipno", SLip)
        Dim recR As MySqlDataReader = cmd.ExecuteReader
        Dim tareac As Decimal = 0
        ' Received data starts one row below the column headings.
        i += 1
        While recR.Read
            rsizeunit = recR.GetString(13)
            xlws.Cells(i, 1) = recR.GetString(12)
            xlws.Cells(i, 2) = recR.GetString(6)

            Dim sheetdR As MySqlDataReader
            ' con is still held by recR, so the sheetdetails and isudetails lookups for this row
            ' both go through con1.
            con1.Open()
            str = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(str, con1)
            cmd.Parameters.AddWithValue("@osno", recR.GetString(1))
            cmd.Parameters.AddWithValue("@tno", recR.GetString(4))
            sheetdR = cmd.ExecuteReader
            Try

                sheetdR.Read()
                ' retest is reset for every row, so a row whose triple is new, or whose lookup
                ' fails, does not add to an older entry's area.
                retest = False
                Try
                    ' c counts the distinct triples stored so far; the first one found is always
                    ' added.
                    If c = 0 Then
                        recquality.Add(sheetdR.GetString(14))
                        recName.Add(sheetdR.GetString(2))
                        recdesign.Add(sheetdR.GetString(1))
                        c += 1
                    Else
                        For r = 0 To recquality.Count - 1
                            ' A triple already in the lists is only marked through reindex and
                            ' retest, so each combination appears once.
                            If recquality(r) = sheetdR.GetString(14) And recName(r) = sheetdR.GetString(2) And recdesign(r) = sheetdR.GetString(1) Then
                                reindex = r
                                retest = True
                                Exit For
                            End If
                        Next
                        If retest = False Then
                            recquality.Add(sheetdR.GetString(14))
                            recName.Add(sheetdR.GetString(2))
                            recdesign.Add(sheetdR.GetString(1))
                            c += 1
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' Should the Read above find no row, these GetString calls throw and the Catch
                ' below only closes the reader, leaving the quality, design and color cells empty.
                xlws.Cells(i, 3) = "'" + sheetdR.GetString(14)
                xlws.Cells(i, 4) = "'" + sheetdR.GetString(2)
                xlws.Cells(i, 5) = "'" + sheetdR.GetString(4)
                sheetdR.Close()
            Catch ex As Exception
                sheetdR.Close()
            End Try
            ' Columns 11, 7 and 10 of recieved hold size, pieces and weight. Size and pieces feed
            ' the area, and weight adds to the received total.
            xlws.Cells(i, 6) = recR.GetString(11)
            xlws.Cells(i, 7) = recR.GetString(7)
            xlws.Cells(i, 8) = recR.GetString(10)
            trecweight += recR.GetString(10)
            ' Same unit mapping as for issued rows, with the unit letter taken from column 13.
            If rsizeunit = "M" Then
                calculateArea(recR.GetString(11), "Meter")
            ElseIf rsizeunit = "F" Then
                calculateArea(recR.GetString(11), "Feet")
            ElseIf rsizeunit = "Y" Then
                calculateArea(recR.GetString(11), "Yard")
            ElseIf rsizeunit = "I" Then
                calculateArea(recR.GetString(11), "Inch")
            ElseIf rsizeunit = "P" Then
                calculateArea(recR.GetString(11), "Piece")
            End If
            xlws.Cells(i, 9) = cAREA * recR.GetString(7)
            ' knotsvalues stays 0 when no isudetails row is found. In that case the amount is
            ' 0. With a rate of 25 the amount is area × pieces × rate, for example 4 × 3 × 25 =
            ' 300.
            Dim knotsvalues As Decimal = Nothing
            ' The earlier sheetdR has already been closed, so con1 is free to run this second
            ' command.
            str = "select knots from isudetails where osno=@osno and wf=@wf and slipno=@slipno"
            cmd = New MySqlCommand(str, con1)
            cmd.Parameters.AddWithValue("@osno", recR.GetString(1))
            cmd.Parameters.AddWithValue("@wf", recR.GetString(4))
            cmd.Parameters.AddWithValue("@slipno", SLip)
            sheetdR = cmd.ExecuteReader

            Try
                sheetdR.Read()
                xlws.Cells(i, 10) = sheetdR.GetString(0)
                ' The knots value shown in the Rate column is also the rate used for the amount.
                knotsvalues = sheetdR.GetString(0)
                sheetdR.Close()
            Catch ex As Exception
                sheetdR.Close()
            End Try
            If knotsvalues = 0 Then
                xlws.Cells(i, 11) = 0
            Else
                xlws.Cells(i, 11) = cAREA * recR.GetString(7) * knotsvalues
                tAMOUNT += cAREA * recR.GetString(7) * knotsvalues
            End If
            ' recarea stays aligned with recquality. A triple added on this row leaves recarea one
            ' short, so this row's area starts that entry; a repeat adds to entry reindex. For
            ' example, rows for A (area 12), B (6), then A (5) give [17, 6].
            If recarea.Count < recquality.Count Then
                recarea.Add(cAREA * recR.GetString(7))
            ElseIf retest Then
                recarea(reindex) += cAREA * recR.GetString(7)
            End If
            ' Converting with ToString lets a database null show as an empty cell instead of
            ' throwing.
            xlws.Cells(i, 12) = recR.GetValue(8).ToString()
            tareac += cAREA * recR.GetString(7)
            Try
                Tpen = Tpen + recR.GetString(8)
            Catch ex As Exception
                Tpen = Tpen + 0
            End Try
            ' tap sums received pieces; if it is still 0 after the loop, the no-carpets message is
            ' written.
            tap += recR.GetString(7)
            i += 1
            ' TOTPEN takes the guarded Tpen sum above and is the total used in the balance.
            TOTPEN = Tpen
            ' con1 is closed at the end of each received row so that the next row can open it
            ' again.
            con1.Close()
        End While
        If tap = 0 Then
            xlws.Cells(i, 2) = "No carpets had been received till now."
            i += 1
        End If
        recR.Close()

        xlws.Cells(i, 7) = "--------------"
        xlws.Cells(i, 8) = "--------------"
        xlws.Cells(i, 9) = "--------------"
        xlws.Cells(i, 10) = "--------------"
        xlws.Cells(i, 11) = "--------------"
        xlws.Cells(i, 12) = "--------------"
        i = i + 1
        xlws.Cells(i, 6) = "Total"
        xlws.Cells(i, 7) = tap
        xlws.Cells(i, 8) = trecweight
        xlws.Cells(i, 9) = tareac
        xlws.Cells(i, 10) = "-"
        xlws.Cells(i, 11) = tAMOUNT
        ' TOTPEN is written here as the penalty total and is used again in the payment balance.
        xlws.Cells(i, 12) = TOTPEN

        i = i + 1
        xlws.Cells(i, 1) = "Materials Issued________________________________________________________________________________________________________"
        i += 2
        ' lvisuheader remembers this heading row so the required-versus-issued table can be
        ' written in columns 7 to 12 alongside the issued list.
        Dim lvisuheader = i
        xlws.Cells(i, 1) = "Date"
        xlws.Cells(i, 2) = "slipno"
        xlws.Cells(i, 3) = "Material"
        xlws.Cells(i, 4) = "Sub Material"
        xlws.Cells(i, 5) = "Qnty (Kg)"
        i = i + 1

        Dim Issuedmaterial As Decimal = Nothing
        str = "select * from issuedmaterial where slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@slipno", SLip)
        Dim matissuedR As MySqlDataReader
        matissuedR = cmd.ExecuteReader
        While matissuedR.Read
            xlws.Cells(i, 1) = matissuedR.GetString(4)
            xlws.Cells(i, 2) = matissuedR.GetString(3)
            xlws.Cells(i, 3) = "'" + matissuedR.GetString(5)
            xlws.Cells(i, 4) = "'" + matissuedR.GetString(6)
            xlws.Cells(i, 5) = matissuedR.GetString(7)

            ' The quantity text is added to a Decimal by late binding, so each row's quantity must
            ' be numeric.
            Issuedmaterial += matissuedR.GetString(7)
            i = i + 1
        End While
        matissuedR.Close()
        Dim Totalktg As Decimal = Nothing
        ' The message appears when the summed quantity is zero, which covers both no rows and rows
        ' that add up to zero.
        If Issuedmaterial = 0 Then
            xlws.Cells(i, 2) = "No materials issued."
            i = i + 1
        End If
        xlws.Cells(i, 5) = "-----------------"
        i = i + 1
        xlws.Cells(i, 4) = "Total Kg."
        xlws.Cells(i, 5) = Format(Issuedmaterial, "0.00")
        i = i + 1

        xlws.Cells(lvisuheader, 7) = "Material"
        xlws.Cells(lvisuheader, 8) = "Sub Material"
        xlws.Cells(lvisuheader, 9) = "Req. Kg."
        xlws.Cells(lvisuheader, 10) = "Isu. Kg."
        xlws.Cells(lvisuheader, 11) = "Balance"
        xlws.Cells(lvisuheader, 12) = "Mt.Amnt."
        lvisuheader += 1
        ' IsuRate is a String, so this stores "0" before the branch below reuses it for tno
        ' values.
        IsuRate = 0


        Dim Indmtl As New List(Of String)
        Dim Indmtl1 As New List(Of String)
        Dim Indmtl2 As New List(Of String)
        Dim Indmtl3 As New List(Of Decimal)
        Dim ssToNeedMtl As New List(Of String)
        Dim ssToNeedMtl1 As New List(Of String)
        Dim ssToNeedMtl3 As New List(Of Decimal)
        Dim Indmtl10 As New List(Of String)
        Dim Indmtl11 As New List(Of String)
        Dim Indmtl13 As New List(Of Decimal)

        ' RadioButton1 bases required material on everything issued on the slip; otherwise it is
        ' based on the received area. Both paths leave unique material and submaterial pairs in
        ' Indmtl10 and Indmtl11. The matching required kg ends up in Indmtl13 or recarea at the
        ' same index.
        If RadioButton1.Checked Then

            ' Column 3 (len) supplies the unit letter and column 6 (paymode) the size passed to
            ' calculateArea; column 2 is the quantity.
            str = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno"
            Dim ReisueorderR0 As MySqlDataReader
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", Idn)
            cmd.Parameters.AddWithValue("@slipno", SLip)
            ReisueorderR0 = cmd.ExecuteReader
            Dim tempvar1 As Integer = 13
            Dim tqi2 As Integer = 0
            Dim tqi3 As Integer = 0
            Dim Tareaaa As Double = 0
            While ReisueorderR0.Read
                IsuRate = ReisueorderR0.GetString(1)
                Dim OrdOsno As String = ReisueorderR0.GetString(0)
                con1.Open()
                str = "select quality, ph, wp from isudetails where osno=@osno and wf=@wf and slipno=@slipno"
                cmd = New MySqlCommand(str, con1)
                cmd.Parameters.AddWithValue("@osno", OrdOsno)
                cmd.Parameters.AddWithValue("@wf", IsuRate)
                cmd.Parameters.AddWithValue("@slipno", SLip)
                Dim ddetailsisuR As MySqlDataReader
                ddetailsisuR = cmd.ExecuteReader
                ' Each isudetails row supplies quality, ph and wp, which are used as quality,
                ' design and color in the material lookup.
                While ddetailsisuR.Read
                    If ReisueorderR0.GetValue(3) = "M" Then
                        calculateArea(ReisueorderR0.GetString(6), "Meter")
                    ElseIf ReisueorderR0.GetValue(3) = "F" Then
                        calculateArea(ReisueorderR0.GetString(6), "Feet")
                    ElseIf ReisueorderR0.GetValue(3) = "Y" Then
                        calculateArea(ReisueorderR0.GetString(6), "Yard")
                    ElseIf ReisueorderR0.GetValue(3) = "I" Then
                        calculateArea(ReisueorderR0.GetString(6), "Inch")
                    ElseIf ReisueorderR0.GetValue(3) = "P" Then
                        calculateArea(ReisueorderR0.GetString(6), "Piece")
                    End If

                    Tareaaa = Tareaaa + (cAREA * ReisueorderR0.GetDouble(2))

                    ' The material lists filled in this lookup are cleared before the requirement
                    ' pass below rebuilds them.
                    con2.Open()
                    str = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Dim cmddd As New MySqlCommand(str, con2)
                    cmddd.Parameters.AddWithValue("@quality", ddetailsisuR.GetString(0))
                    cmddd.Parameters.AddWithValue("@design", ddetailsisuR.GetString(1))
                    cmddd.Parameters.AddWithValue("@color", ddetailsisuR.GetString(2))
                    Dim matsetR As MySqlDataReader = cmddd.ExecuteReader
                    While matsetR.Read
                        ssToNeedMtl.Add(matsetR.GetString(1))
                        ssToNeedMtl1.Add(matsetR.GetString(2))
                    End While
                    matsetR.Close()
                    con2.Close()


                    Indmtl1.Add(ddetailsisuR.GetString(0))
                    Indmtl.Add(ddetailsisuR.GetString(1))
                    Indmtl2.Add(ddetailsisuR.GetString(2))
                    ' Indmtl3 holds quantity × area for this row. For example, quantity "3" with
                    ' cAREA 4 gives 12.
                    Indmtl3.Add(ReisueorderR0.GetString(2) * cAREA)

                End While

                ddetailsisuR.Close()
                con1.Close()
            End While

            ReisueorderR0.Close()
            Dim recName4 As New List(Of String)
            Dim recquality4 As New List(Of String)
            Dim recdesign4 As New List(Of String)
            Dim tweightdec As Decimal = 0
            Dim checknotherethen As Boolean = False
            ' Collapses the (Indmtl, Indmtl1, Indmtl2) triples into distinct entries in recName4,
            ' recquality4 and recdesign4, with the summed area in Indmtl13. For example, areas A
            ' 12, B 6, A 5 become A 17 and B 6.
            For i17 As Integer = 0 To Indmtl.Count - 1
                If i17 = 0 Then
                    recName4.Add(Indmtl.Item(i17))
                    recquality4.Add(Indmtl1.Item(i17))
                    recdesign4.Add(Indmtl2.Item(i17))

                    For i71 As Integer = 0 To Indmtl3.Count - 1

                        If Indmtl.Item(i17) = Indmtl.Item(i71) And Indmtl2.Item(i17) = Indmtl2.Item(i71) And Indmtl1.Item(i17) = Indmtl1.Item(i71) Then
                            tweightdec = tweightdec + Indmtl3.Item(i71)
                        End If
                    Next
                    Indmtl13.Add(tweightdec)
                Else

                    ' A later index whose triple is already stored is skipped, because its area
                    ' was counted when that triple was first seen.
                    For i99 As Integer = 0 To recName4.Count - 1
                        If recName4.Item(i99) = Indmtl.Item(i17) And recdesign4.Item(i99) = Indmtl2.Item(i17) And recquality4.Item(i99) = Indmtl1.Item(i17) Then
                            checknotherethen = True
                        End If
                    Next
                    If checknotherethen = False Then
                        For i71 As Integer = 0 To Indmtl3.Count - 1
                            If Indmtl.Item(i17) = Indmtl.Item(i71) And Indmtl2.Item(i17) = Indmtl2.Item(i71) And Indmtl1.Item(i17) = Indmtl1.Item(i71) Then
                                tweightdec = tweightdec + Indmtl3.Item(i71)
                            End If
                        Next
                        recName4.Add(Indmtl.Item(i17))
                        recquality4.Add(Indmtl1.Item(i17))
                        recdesign4.Add(Indmtl2.Item(i17))
                        Indmtl13.Add(tweightdec)
                    End If
                End If
                ' Both the flag and the running sum are reset before the next index.
                checknotherethen = False
                tweightdec = 0
            Next
            Dim checknotherethen1 As Boolean = False
            Dim NEEDINDMATER2 As New List(Of Decimal)
            ' Clearing these lists drops the entries collected during the issue loop, so the
            ' requirement is built only from the distinct triples.
            ssToNeedMtl.Clear()
            ssToNeedMtl1.Clear()
            ssToNeedMtl3.Clear()
            Indmtl10.Clear()
            Indmtl11.Clear()
            NEEDINDMATER2.Clear()
            ssToNeedMtl.Clear()
            ssToNeedMtl1.Clear()
            ssToNeedMtl3.Clear()
            ' For each distinct triple, every material row in materialsetting2 contributes
            ' per-area quantity × the triple's total area.
            For ii As Integer = 0 To recName4.Count - 1

                con3.Open()

                Dim Decimalx1 As Decimal = 0
                str = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                Dim cmddd1 As New MySqlCommand(str, con3)
                cmddd1.Parameters.AddWithValue("@quality", recquality4(ii))
                cmddd1.Parameters.AddWithValue("@design", recName4(ii))
                cmddd1.Parameters.AddWithValue("@color", recdesign4(ii))
                Dim matsetR1 As MySqlDataReader = cmddd1.ExecuteReader
                While matsetR1.Read
                    ssToNeedMtl.Add(matsetR1.GetString(1))
                    ssToNeedMtl1.Add(matsetR1.GetString(2))
                    ' For example, a quantity of 0.8 with a triple area of 17 needs 13.6 kg.
                    ssToNeedMtl3.Add(matsetR1.GetString(0) * Indmtl13(ii))

                End While
                matsetR1.Close()
                con3.Close()

            Next
            ' Indmtl13 is emptied and reused to hold per-material totals, aligned with Indmtl10
            ' and Indmtl11.
            Indmtl13.Clear()
            Dim ssToNeedMtl000 As Decimal = 0
            Dim ssName, ssdesign, ffirstPart, ssecondPart As String


            ' Merges repeated material and submaterial pairs. For example, (Wool, X) 13.6,
            ' (Cotton, Y) 2 and (Wool, X) 4 become Wool X 17.6 and Cotton Y 2.
            For sc = 0 To ssToNeedMtl.Count - 1

                Dim ssToNeedMtl001 As Decimal = Nothing
                checknotherethen = False
                If sc = 0 Then

                    Indmtl10.Add(ssToNeedMtl(sc))
                    Indmtl11.Add(ssToNeedMtl1(sc))
                    For s2 As Integer = 0 To ssToNeedMtl.Count - 1
                        ssName = ssToNeedMtl(s2)
                        ssdesign = ssToNeedMtl1(s2)
                        ffirstPart = ssToNeedMtl(sc)
                        ssecondPart = ssToNeedMtl1(sc)
                        ssToNeedMtl000 = ssToNeedMtl3(s2)
                        If ssToNeedMtl(sc) = ssToNeedMtl(s2) And ssToNeedMtl1(sc) = ssToNeedMtl1(s2) Then
                            ssToNeedMtl001 += ssToNeedMtl3(s2)

                        End If

                    Next
                    Indmtl13.Add(ssToNeedMtl001)
                    ssToNeedMtl001 = 0

                Else
                    ssToNeedMtl001 = 0

                    ' A pair already in Indmtl10 and Indmtl11 is skipped, since its total was
                    ' summed when the pair first appeared.
                    For ss As Integer = 0 To Indmtl10.Count - 1
                        If Indmtl10.Item(ss) = ssToNeedMtl.Item(sc) And Indmtl11.Item(ss) = ssToNeedMtl1.Item(sc) Then
                            checknotherethen = True
                        End If

                    Next
                    If checknotherethen = False Then
                        For s2 As Integer = 0 To ssToNeedMtl.Count - 1

                            ssName = ssToNeedMtl(s2)
                            ssdesign = ssToNeedMtl1(s2)
                            ffirstPart = ssToNeedMtl(sc)
                            ssecondPart = ssToNeedMtl1(sc)
                            ssToNeedMtl000 = ssToNeedMtl3(s2)
                            If ssToNeedMtl(sc) = ssToNeedMtl(s2) And ssToNeedMtl1(sc) = ssToNeedMtl1(s2) Then
                                ssToNeedMtl001 += ssToNeedMtl3(s2)

                            End If
                        Next
                        Indmtl10.Add(ssToNeedMtl(sc))
                        Indmtl11.Add(ssToNeedMtl1(sc))
                        Indmtl13.Add(ssToNeedMtl001)
                    End If

                End If
                checknotherethen1 = False
                ssToNeedMtl001 = 0
                checknotherethen = False
            Next

        Else
            ' Uses the received triples and their summed areas from recarea; the index i16 keeps
            ' the four parallel lists in step.
            For i16 As Integer = 0 To recName.Count - 1

                con3.Open()

                Dim Decimalx1 As Decimal = 0
                str = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                Dim cmddd1 As New MySqlCommand(str, con3)
                cmddd1.Parameters.AddWithValue("@quality", recquality(i16))
                cmddd1.Parameters.AddWithValue("@design", recName(i16))
                cmddd1.Parameters.AddWithValue("@color", recdesign(i16))
                Dim matsetR1 As MySqlDataReader = cmddd1.ExecuteReader
                While matsetR1.Read
                    ssToNeedMtl.Add(matsetR1.GetString(1))
                    ssToNeedMtl1.Add(matsetR1.GetString(2))
                    ssToNeedMtl3.Add(matsetR1.GetString(0) * recarea(i16))
                End While
                matsetR1.Close()
                con3.Close()

            Next
            ' recarea is emptied and reused for per-material totals, aligned with Indmtl10 and
            ' Indmtl11 after the merge below.
            recarea.Clear()
            Dim ssToNeedMtl000 As Decimal = 0
            Dim zeroballll As Boolean = False
            Dim ssName, ssdesign, ffirstPart, ssecondPart As String

            ' Same pair merge as in the other branch, with totals stored in recarea.
            For sc = 0 To ssToNeedMtl.Count - 1

                Dim ssToNeedMtl001 As Decimal = Nothing
                zeroballll = False
                If sc = 0 Then

                    Indmtl10.Add(ssToNeedMtl(sc))
                    Indmtl11.Add(ssToNeedMtl1(sc))
                    For s2 As Integer = 0 To ssToNeedMtl.Count - 1
                        ssName = ssToNeedMtl(s2)
                        ssdesign = ssToNeedMtl1(s2)
                        ffirstPart = ssToNeedMtl(sc)
                        ssecondPart = ssToNeedMtl1(sc)
                        ssToNeedMtl000 = ssToNeedMtl3(s2)
                        If ssToNeedMtl(sc) = ssToNeedMtl(s2) And ssToNeedMtl1(sc) = ssToNeedMtl1(s2) Then
                            ssToNeedMtl001 += ssToNeedMtl3(s2)

                        End If

                    Next
                    recarea.Add(ssToNeedMtl001)
                    ssToNeedMtl001 = 0

                Else
                    ssToNeedMtl001 = 0

                    For ss As Integer = 0 To Indmtl10.Count - 1
                        If Indmtl10.Item(ss) = ssToNeedMtl(sc) And Indmtl11.Item(ss) = ssToNeedMtl1(sc) Then
                            zeroballll = True
                        End If

                    Next
                    If zeroballll = False Then
                        For s2 As Integer = 0 To ssToNeedMtl.Count - 1

                            ssName = ssToNeedMtl(s2)
                            ssdesign = ssToNeedMtl1(s2)
                            ffirstPart = ssToNeedMtl(sc)
                            ssecondPart = ssToNeedMtl1(sc)
                            ssToNeedMtl000 = ssToNeedMtl3(s2)
                            If ssToNeedMtl(sc) = ssToNeedMtl(s2) And ssToNeedMtl1(sc) = ssToNeedMtl1(s2) Then
                                ssToNeedMtl001 += ssToNeedMtl3(s2)
                            End If
                        Next
                        Indmtl10.Add(ssToNeedMtl(sc))
                        Indmtl11.Add(ssToNeedMtl1(sc))
                        recarea.Add(ssToNeedMtl001)
                    End If

                End If
                ssToNeedMtl001 = 0
                zeroballll = False
            Next
        End If


        ' Writes one balance row per material pair next to the issued list, starting just below
        ' the header row kept in lvisuheader.
        For i12 As Integer = 0 To Indmtl10.Count - 1
            xlws.Cells(lvisuheader, 7) = " " + Indmtl10.Item(i12)
            xlws.Cells(lvisuheader, 8) = " " + Indmtl11.Item(i12)
            If RadioButton1.Checked Then
                xlws.Cells(lvisuheader, 9) = Format(Indmtl13(i12), "0.00")
            Else
                xlws.Cells(lvisuheader, 9) = Format(recarea(i12), "0.00")
            End If
            Dim ktgIsu As Decimal = 0

            Dim cmdktgiss As MySqlCommand
            Try
                Dim matissuedR1 As MySqlDataReader
                ' Sums what was actually issued for this pair on the same id and slip.
                str = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and id=@id and slipno=@slipno"
                cmdktgiss = New MySqlCommand(str, con)
                cmdktgiss.Parameters.AddWithValue("@material", Indmtl10(i12))
                cmdktgiss.Parameters.AddWithValue("@submaterial", Indmtl11(i12))
                cmdktgiss.Parameters.AddWithValue("@id", Idn)
                cmdktgiss.Parameters.AddWithValue("@slipno", SLip)
                matissuedR1 = cmdktgiss.ExecuteReader
                While matissuedR1.Read
                    Try
                        ' A quantity that does not convert is skipped rather than ending the row.
                        ktgIsu += matissuedR1.GetString(0)
                    Catch ex As Exception

                    End Try
                End While
                matissuedR1.Close()
                xlws.Cells(lvisuheader, 10) = Format(ktgIsu, "0.000")
                If RadioButton1.Checked Then
                    ' Balance is required minus issued. For example, 17.6 − 15 writes 2.600.
                    xlws.Cells(lvisuheader, 11) = Format(Indmtl13(i12) - ktgIsu, "0.000")
                Else
                    xlws.Cells(lvisuheader, 11) = Format(recarea(i12) - ktgIsu, "0.000")
                End If

                ' The material amount column is always written as 0.
                xlws.Cells(lvisuheader, 12) = 0
            Catch ex As Exception
            End Try
            lvisuheader += 1
        Next

        ' Whichever of the two side-by-side tables reaches lower sets where the next section
        ' begins.
        If lvisuheader > i Then
            i = lvisuheader
        End If

        xlws.Cells(i, 1) = "Materials Returned______________________________________________________________________________________________________"
        i += 2
        xlws.Cells(i, 1) = "Date"
        xlws.Cells(i, 2) = "slipno"
        xlws.Cells(i, 3) = "Material"
        xlws.Cells(i, 4) = "Sub Material"
        xlws.Cells(i, 5) = "Qnty (Kg)"
        i = i + 1


        Dim mbool As Boolean = False
        Dim creditmaterial As Decimal = Nothing
        ' Returned material is matched by challan against the slip number.
        str = "select * from creditmaterial where challan=@challan"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@challan", SLip)
        Dim matcreditR As MySqlDataReader
        matcreditR = cmd.ExecuteReader
        While matcreditR.Read
            mbool = True
            xlws.Cells(i, 1) = matcreditR.GetValue(2)
            xlws.Cells(i, 2) = matcreditR.GetValue(8)
            xlws.Cells(i, 3) = matcreditR.GetValue(3)
            xlws.Cells(i, 4) = matcreditR.GetValue(4)
            xlws.Cells(i, 5) = matcreditR.GetValue(5)
            ' GetValue returns an Object, so the addition relies on late-bound numeric conversion.
            creditmaterial += matcreditR.GetValue(5)
            i = i + 1
        End While
        ' mbool turns True once any returned row is read, which decides between the message and
        ' the total.
        If mbool = False Then
            xlws.Cells(i, 2) = "No Materials Returned!"
        Else
            xlws.Cells(i, 4) = "Total Kg"
            xlws.Cells(i, 5) = creditmaterial
        End If
        matcreditR.Close()

        i = i + 1

        xlws.Cells(i, 1) = "Payment Details________________________________________________________________________________________________________"

        i += 2
        ' totalLENGTH keeps this heading row so that penalty, paid and balance can be filled in
        ' columns 5 to 7 after the payments are read.
        Dim totalLENGTH As Integer = i
        xlws.Cells(i, 2) = "Area"
        xlws.Cells(i, 3) = "Rate"
        xlws.Cells(i, 4) = "Amount"
        i += 1
        xlws.Cells(i, 2) = tareac
        ' Average rate is amount divided by area, guarded against division by zero. For example,
        ' 300 / 12 writes 25.00.
        If tAMOUNT = 0 Or tareac = 0 Then
            xlws.Cells(i, 3) = 0
        Else
            xlws.Cells(i, 3) = Format(tAMOUNT / tareac, "0.00")
        End If
        xlws.Cells(i, 4) = tAMOUNT
        i += 2
        str = "select * from payments where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", Idn)
        cmd.Parameters.AddWithValue("@slipno", SLip)
        Dim pymntsR As MySqlDataReader = cmd.ExecuteReader
        xlws.Cells(i, 3) = "Date"
        xlws.Cells(i, 4) = "Chq/Vch No."
        xlws.Cells(i, 6) = "Amount (Rs.)"
        i = i + 1
        xlws.Cells(i, 3) = "_________________"
        xlws.Cells(i, 4) = "______________________________"
        xlws.Cells(i, 6) = "_________________"
        i += 1
        Dim pttl As Decimal = Nothing

        While pymntsR.Read
            xlws.Cells(i, 3) = pymntsR.GetString(0)
            ' The Chq/Vch cell joins columns 1 and 2 of the payment row with a hyphen.
            xlws.Cells(i, 4) = pymntsR.GetString(1) + "-" + pymntsR.GetString(2)
            xlws.Cells(i, 6) = pymntsR.GetString(3)
            pttl += pymntsR.GetString(3)
            i = i + 1
        End While

        pymntsR.Close()
        ' A zero total shows the message even when payment rows exist but cancel out.
        If pttl = 0 Then
            xlws.Cells(i, 3) = "No Payments."
        Else
            xlws.Cells(i, 4) = "Total "
            xlws.Cells(i, 6) = pttl
        End If
        xlws.Cells(totalLENGTH, 5) = "Penalty"
        xlws.Cells(totalLENGTH, 6) = "Paid"
        xlws.Cells(totalLENGTH, 7) = "Balance"
        totalLENGTH = totalLENGTH + 1
        xlws.Cells(totalLENGTH, 5) = TOTPEN
        xlws.Cells(totalLENGTH, 6) = pttl
        ' Balance is amount minus penalty and payments. For example, 300 − (20 + 200) = 80.
        xlws.Cells(totalLENGTH, 7) = tAMOUNT - (TOTPEN + pttl)
        xlwb.Application.Visible = True
        Try
            ' The timestamp format uses underscores so that the file name has no slashes or
            ' colons. A failed save is ignored, and the open workbook remains on screen.
            xlwk.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ " + "ordertally-" + SLip + "_" + Format(DateTime.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
        End Try
        'releasing process
        releaseObject(xlwb)
        ' The workbook and sheet are passed to releaseObject after the application; the Excel
        ' window itself is left open for the user.
        releaseObject(xlwk)
        releaseObject(xlws)
    End Function
End Class
