' Computes how much of each material one issue slip of an order needs, and leaves the totals in
' the parallel lists materials and wt. Each Calculate method reads the issueorder rows matching
' ordno, idn and slip, looks up each row's quality, design and size in sheetdetails, then every
' materials row for that color and design, and records one name and weight per match in colLIST. A
' second pass merges repeated names by summing their weights. The methods differ in how they name
' a material and choose the area unit. They need con already open, and they open and close con1,
' con2 and con3 themselves.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order number, issue recipient and slip number that select the issueorder rows each Calculate
    ''' method reads; they must be set before a call.
    ''' </summary>
    Dim slip, idn, ordno As String
    ''' <summary>
    ''' Scratch table: row 0 holds a material name and row 1 its weight, one column per matched
    ''' materials row, filled from column 0 upward.
    ''' </summary>
    Dim colLIST(,) As String
    ''' <summary>
    ''' Results: materials(n) is a distinct material name and wt(n) its summed weight as text; each
    ''' call builds both lists anew.
    ''' </summary>
    Dim materials, wt As List(Of String)

    ''' <summary>
    ''' Uses the full column 5 text of each materials row as its name and picks the area unit from
    ''' the leading number of the size.
    ''' </summary>
    Public Function CalculateReq() As Boolean
        Dim i, k, counter As Integer
        Dim weight, tempString, tempString2 As String
        Dim l, j As Decimal
        Dim comm As MySqlCommand

        Dim reader_ordersheet, reader_issueorder As MySqlDataReader
        l = 0
        j = 0
        comm = New MySqlCommand("select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno", con)
        comm.Parameters.AddWithValue("@osno", ordno)
        comm.Parameters.AddWithValue("@issueto", idn)
        comm.Parameters.AddWithValue("@slipno", slip)
        reader_issueorder = comm.ExecuteReader
        ' reader_issueorder holds con until its loop ends, so the other readers run on con1 and
        ' con2.
        con1.Open()
        con2.Open()
        comm = New MySqlCommand("select len from ordersheet where osno=@osno", con1)
        comm.Parameters.AddWithValue("@osno", ordno)
        reader_ordersheet = comm.ExecuteReader
        reader_ordersheet.Read()
        tempString = reader_ordersheet.GetValue(0)
        reader_ordersheet.Close()

        Dim reader_quality As MySqlDataReader
        Dim reader_sheetdet As MySqlDataReader
        While reader_issueorder.Read()
            tempString2 = reader_issueorder.GetValue(7)
            comm = New MySqlCommand("select quality,design,siz from sheetdetails where osno=@osno and tno=@tno", con1)
            comm.Parameters.AddWithValue("@osno", ordno)
            ' Column 5 of the issueorder row selects the sheetdetails row, and only its first row
            ' is read.
            comm.Parameters.AddWithValue("@tno", reader_issueorder.GetString(5))
            reader_quality = comm.ExecuteReader
            reader_quality.Read()

            ' The sheet's quality is matched against the material color, so one sheetdetails row
            ' can yield several materials rows.
            comm = New MySqlCommand("select * from materials where color=@color and design=@design", con2)
            comm.Parameters.AddWithValue("@color", reader_quality.GetString(0))
            comm.Parameters.AddWithValue("@design", reader_quality.GetString(1))
            reader_sheetdet = comm.ExecuteReader

            While reader_sheetdet.Read()
                colLIST(0, l) = reader_sheetdet.GetString(5)
                Dim len As String = reader_quality.GetString(2)
                Dim size As Integer
                ' Takes the text before the first '.', 'X' or 'x' as a whole number: "9.6x12"
                ' gives 9 and "30x40" gives 30.
                For i = 1 To len.Length
                    If (Mid(len, i, 1) = ".") Or (Mid(len, i, 1) = "X") Or (Mid(len, i, 1) = "x") Then
                        size = Trim(Mid(len, 1, i - 1))
                        Exit For
                    End If
                Next
                ' Sizes up to 28 are worked out in yards and larger ones in meters, so "9.6x12"
                ' goes to Yard and "30x40" to Meter.
                If size <= 28 Then
                    calculateArea(len, "Yard")
                Else
                    calculateArea(len, "Meter")
                End If


                ' Weight is materials column 6 times cAREA times issueorder column 4, with the
                ' text converted to numbers implicitly; for example 0.5, 12 and 3 give 18. cAREA
                ' is read as calculateArea left it.
                weight = reader_sheetdet.GetString(6) * 1 * (cAREA * 1) * reader_issueorder.GetString(4)
                colLIST(1, l) = weight
                l = l + 1
            End While
            reader_sheetdet.Close()
            reader_quality.Close()

        End While
        reader_issueorder.Close()
        con1.Close()
        con2.Close()

        Dim reqstQty As Decimal
        Dim tempArr(1, 500) As String
        Dim MAT As String
        counter = 0
        ' Merge pass: each entry is added to the first earlier slot with the same name, or else
        ' stored in its own slot j; when it is merged, slot j stays empty.
        For j = 0 To l - 1
            MAT = colLIST(0, j)
            reqstQty = CDec(colLIST(1, j))



            For k = 0 To j
                If tempArr(0, k) = MAT Then
                    tempArr(1, k) = tempArr(1, k) * 1 + reqstQty
                    ' counter goes up by one for every entry, merged or not, so it ends equal to
                    ' the number of entries and the next loop scans every slot used.
                    counter = counter + 1
                    GoTo skip3
                End If
            Next
            ' tempArr has 501 slots (indexes 0 to 500), which caps how many entries one call can
            ' handle.
            tempArr(0, j) = MAT
            tempArr(1, j) = reqstQty
            counter = counter + 1
skip3:
        Next

        materials = New List(Of String)
        wt = New List(Of String)
        l = 0
        For j = 0 To counter - 1
            ' Empty slots are the ones whose entry was merged into an earlier slot. Skipping them
            ' keeps the lists in first-seen order: A 2, B 1, A 3 leaves slots A 5, B 1 and an
            ' empty one, giving materials A, B and wt 5, 1.
            If tempArr(0, j) = "" Then

            Else
                materials.Add(tempArr(0, j))
                wt.Add(tempArr(1, j))
                l = l + 1
            End If

        Next
    End Function
    ''' <summary>
    ''' Same flow as CalculateReq, but it names each material by the column 5 text that comes before
    ''' the last space.
    ''' </summary>
    Public Function CalculateReq2() As Boolean
        Dim i, k, counter As Integer
        Dim weight, tempString, tempString2, itemno As String
        Dim l, j As Decimal
        Dim comm As MySqlCommand

        Dim reader_ordersheet, reader_issueorder As MySqlDataReader
        l = 0
        j = 0
        comm = New MySqlCommand("select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno", con)
        comm.Parameters.AddWithValue("@osno", ordno)
        comm.Parameters.AddWithValue("@issueto", idn)
        comm.Parameters.AddWithValue("@slipno", slip)
        reader_issueorder = comm.ExecuteReader
        con1.Open()
        con2.Open()
        comm = New MySqlCommand("select len from ordersheet where osno=@osno", con1)
        comm.Parameters.AddWithValue("@osno", ordno)
        reader_ordersheet = comm.ExecuteReader
        reader_ordersheet.Read()
        tempString = reader_ordersheet.GetValue(0)
        reader_ordersheet.Close()

        Dim reader_quality As MySqlDataReader
        Dim reader_sheetdet As MySqlDataReader
        Dim tempString3 As String
        While reader_issueorder.Read()
            tempString2 = reader_issueorder.GetValue(7)
            comm = New MySqlCommand("select quality,design,siz from sheetdetails where osno=@osno and tno=@tno", con1)
            comm.Parameters.AddWithValue("@osno", ordno)
            comm.Parameters.AddWithValue("@tno", reader_issueorder.GetString(5))
            reader_quality = comm.ExecuteReader
            reader_quality.Read()

            comm = New MySqlCommand("select * from materials where color=@color and design=@design", con2)
            comm.Parameters.AddWithValue("@color", reader_quality.GetString(0))
            comm.Parameters.AddWithValue("@design", reader_quality.GetString(1))
            reader_sheetdet = comm.ExecuteReader

            While reader_sheetdet.Read()
                tempString3 = reader_sheetdet.GetString(5)
                Dim blen As Integer
                blen = Len(reader_sheetdet.GetString(5))
                Dim y As String
                ' Each space found overwrites itemno, so the last space wins: "WOOL RED 12" gives
                ' "WOOL RED".
                For j = 1 To blen
                    y = Mid(tempString3, j, 1)
                    If y = " " Then
                        itemno = Mid(tempString3, 1, (j - 1))
                    End If
                Next j
                colLIST(0, l) = itemno

                Dim sizeText As String = reader_quality.GetString(2)
                Dim size As Integer
                For i = 1 To sizeText.Length
                    If (Mid(sizeText, i, 1) = ".") Or (Mid(sizeText, i, 1) = "X") Or (Mid(sizeText, i, 1) = "x") Then
                        size = Trim(Mid(sizeText, 1, i - 1))
                        Exit For
                    End If
                Next
                If size <= 28 Then
                    calculateArea(sizeText, "Yard")
                Else
                    calculateArea(sizeText, "Meter")
                End If


                weight = reader_sheetdet.GetString(6) * 1 * (cAREA * 1) * reader_issueorder.GetString(4)
                colLIST(1, l) = weight
                l = l + 1
            End While
            reader_sheetdet.Close()
            reader_quality.Close()

        End While
        reader_issueorder.Close()
        con1.Close()
        con2.Close()

        Dim reqstQty As Decimal
        Dim tempArr(1, 500) As String
        Dim MAT As String
        counter = 0
        For j = 0 To l - 1
            MAT = colLIST(0, j)
            reqstQty = CDec(colLIST(1, j))

            For k = 0 To j
                If tempArr(0, k) = MAT Then
                    tempArr(1, k) = tempArr(1, k) * 1 + reqstQty
                    counter = counter + 1
                    GoTo skip3
                End If
            Next
            tempArr(0, j) = MAT
            tempArr(1, j) = reqstQty
            counter = counter + 1
skip3:
        Next

        materials = New List(Of String)
        wt = New List(Of String)
        l = 0
        For j = 0 To counter - 1
            If tempArr(0, j) = "" Then

            Else
                materials.Add(tempArr(0, j))
                wt.Add(tempArr(1, j))
                l = l + 1
            End If

        Next
    End Function
    ''' <summary>
    ''' Same flow again, but it chooses the unit by comparing the order's unit with each issue row's
    ''' unit, and converts the size through sizemaster on con3 when the two differ.
    ''' </summary>
    Public Function CalculateReq1() As Boolean
        Dim i, k, l, counter As Integer
        Dim weight, tempString, tempString2 As String
        Dim comm As MySqlCommand
        Dim reader_ordersheet, reader_issueorder As MySqlDataReader
        l = 0

        comm = New MySqlCommand("select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno", con)
        comm.Parameters.AddWithValue("@osno", ordno)
        comm.Parameters.AddWithValue("@issueto", idn)
        comm.Parameters.AddWithValue("@slipno", slip)
        reader_issueorder = comm.ExecuteReader
        con1.Open()
        con2.Open()
        con3.Open()
        comm = New MySqlCommand("select len from ordersheet where osno=@osno", con1)
        comm.Parameters.AddWithValue("@osno", ordno)
        reader_ordersheet = comm.ExecuteReader
        reader_ordersheet.Read()
        ' The order's unit as stored in ordersheet.len; only the first row is read.
        tempString = reader_ordersheet.GetValue(0)
        reader_ordersheet.Close()

        Dim reader_quality As MySqlDataReader
        Dim reader_sheetdet As MySqlDataReader
        Dim tempString3 As String
        Dim reader_fractions As MySqlDataReader
        While reader_issueorder.Read()
            ' Column 7 of the issue row holds that row's unit, which is compared with the order's
            ' unit below.
            tempString2 = reader_issueorder.GetValue(7)
            comm = New MySqlCommand("select quality,design,siz from sheetdetails where osno=@osno and tno=@tno", con1)
            comm.Parameters.AddWithValue("@osno", ordno)
            comm.Parameters.AddWithValue("@tno", reader_issueorder.GetString(5))
            reader_quality = comm.ExecuteReader
            reader_quality.Read()

            comm = New MySqlCommand("select * from materials where color=@color and design=@design", con2)
            comm.Parameters.AddWithValue("@color", reader_quality.GetString(0))
            comm.Parameters.AddWithValue("@design", reader_quality.GetString(1))
            reader_sheetdet = comm.ExecuteReader

            While reader_sheetdet.Read()
                colLIST(0, l) = reader_sheetdet.GetString(5)

                ' When the units match, the size text is used as is, and "F" and "Feet" share the
                ' Yard calculation with "Y" and "Yard". Any other unit code makes no calculateArea
                ' call here.
                If tempString = tempString2 Then
                    If (tempString = "M") Or (tempString = "Meter") Then
                        calculateArea(reader_quality.GetString(2), "Meter")
                    End If
                    If (tempString = "F") Or (tempString = "Feet") Or (tempString = "Y") Or (tempString = "Yard") Then
                        calculateArea(reader_quality.GetString(2), "Yard")
                    End If
                Else

                    ' Order in meters and issue in feet or yards: the size is looked up as a cm
                    ' value and replaced by its feet value from sizemaster before the Yard area is
                    ' worked out.
                    If ((tempString = "M") Or (tempString = "Meter")) And ((tempString2 = "F") Or (tempString2 = "Feet") Or (tempString2 = "Y") Or (tempString2 = "Yard")) Then
                        tempString3 = "select feet from sizemaster where cm=@cm"
                        comm = New MySqlCommand(tempString3, con3)
                        comm.Parameters.AddWithValue("@cm", reader_quality.GetValue(2))
                        reader_fractions = comm.ExecuteReader
                        reader_fractions.Read()
                        calculateArea(reader_fractions.GetString(0), "Yard")
                        reader_fractions.Close()
                    End If
                    ' The reverse case: the size is looked up as a feet value and replaced by its
                    ' cm value before the Meter area is worked out. Only the first sizemaster row
                    ' is used.
                    If ((tempString2 = "M") Or (tempString2 = "Meter")) And ((tempString = "F") Or (tempString = "Feet") Or (tempString = "Y") Or (tempString = "Yard")) Then
                        tempString3 = "select cm from sizemaster where feet=@feet"
                        comm = New MySqlCommand(tempString3, con3)
                        comm.Parameters.AddWithValue("@feet", reader_quality.GetValue(2))
                        reader_fractions = comm.ExecuteReader
                        reader_fractions.Read()
                        calculateArea(reader_fractions.GetString(0), "Meter")
                        reader_fractions.Close()
                    End If

                End If
                weight = reader_sheetdet.GetString(6) * 1 * (cAREA * 1) * reader_issueorder.GetString(4)
                colLIST(1, l) = weight
                l = l + 1
            End While
            reader_sheetdet.Close()
            reader_quality.Close()

        End While
        reader_issueorder.Close()
        con1.Close()
        con2.Close()
        con3.Close()

        ' reqstQty is an Integer here, so each weight becomes a whole number before summing,
        ' unlike the Decimal totals in the other two methods.
        Dim reqstQty As Integer
        Dim tempArr(1, 500) As String
        Dim MAT As String
        counter = 0
        For i = 0 To l - 1
            MAT = colLIST(0, i)
            reqstQty = colLIST(1, i)

            For k = 0 To i
                If tempArr(0, k) = MAT Then
                    tempArr(1, k) = tempArr(1, k) * 1 + reqstQty
                    counter = counter + 1
                    GoTo skip3
                End If
            Next
            tempArr(0, i) = MAT
            tempArr(1, i) = reqstQty
            counter = counter + 1
skip3:
        Next

        materials = New List(Of String)
        wt = New List(Of String)
        l = 0
        For i = 0 To counter - 1
            If tempArr(0, i) = "" Then

            Else
                materials.Add(tempArr(0, i))
                wt.Add(tempArr(1, i))
                l = l + 1
            End If

        Next
    End Function
    ''' <summary>
    ''' Releases a COM reference and then forces a garbage collection, and any exception from the
    ''' release is swallowed. Setting obj to Nothing changes only this ByVal copy, not the caller's
    ''' variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
End Class
