' Builds the data for a weaver's card report and shows it in frmVendorOrdersheetIssueOrder, using
' the card number in cmbchallan and the contractor id in cmbid. The method printIssueOrderRDLC
' reads the card's received rows on the shared connection con. For each row it uses con1 and con2
' to look up the issueorder mapshad, the contractor street, the payment total, sheetdetails and
' the weaving rate, and adds one repVendorOrderSheet per matching sheetdetails row. When
' CheckBox12 is checked, a second pass groups issued and credited materials into
' repMaterialRequirement rows, carrying a running balance from one material to the next. The
' method needs con to be open already, since its first readers run on it unopened; at the end it
' closes and reopens con.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The report is built in two stages: first the per-sheet rows in repList, then (only with
    ''' CheckBox12 checked) the material rows in repMaterialList. Both lists are then bound to the
    ''' report form together.
    ''' </summary>
    Public Function printIssueOrderRDLC() As Boolean

        Dim unit As String
        Dim slip As Integer
        Dim sno As Integer
        Dim area As Double

        Dim issuedate, returndate, unirccp, sermu, mars, rrrt As String
        Dim siz As String
        Dim finalrec As Decimal
        Dim bge As Decimal
        Dim o As Integer
        Dim k As Integer

        ' repList gets one entry for each sheetdetails row that matches a received row's osno and
        ' tno. repMaterialList stays empty unless CheckBox12 is checked.
        Dim repList As New List(Of repVendorOrderSheet)
        Dim repMaterialList As New List(Of repMaterialRequirement)

        Dim typs, typeofpay As String
        Dim amount As Integer
        Dim q As Integer
        Dim asrd As String
        Dim i, j As Integer
        Dim rat As Decimal
        ' qualitylist, designlist and vendorlist are filled together and read by index as triples.
        ' designlist receives the sheetdetails siz column, and vendorlist receives the received
        ' quantity column.
        Dim qualitylist As List(Of String)
        Dim vendorlist As List(Of String)
        Dim designlist As List(Of String)
        Dim Slipvar As List(Of Decimal)
        Dim materiallist As List(Of String)
        Dim submateriallist As List(Of String)
        Dim materialquantity As List(Of Decimal)
        Dim vendorstreet As String
        Dim tra As String
        Dim iinc As String
        Dim SoftType As String
        Dim yarnQuantity As Decimal
        Dim curmat, cursub, basemat, basesub As String
        Dim cmdgla As MySqlCommand
        Dim ccmm2 As MySqlCommand
        Dim ALEXT As MySqlDataReader
        Dim rep As MySqlDataReader
        Dim REPDET As MySqlDataReader
        Dim REPDET1 As MySqlDataReader
        Dim REPDETr As MySqlDataReader

        qualitylist = New List(Of String)
        vendorlist = New List(Of String)
        designlist = New List(Of String)
        Slipvar = New List(Of Decimal)
        unit = 0
        amount = 0
        ' If several received rows match, only the last row's recdate and ddat are kept. If none
        ' match, issuedate and rrrt stay Nothing, and so do the dates shown on every report row.
        sermu = "select recdate,ddat from recieved where slipno=@slipno"
        cmdgla = New MySqlCommand(sermu, con)
        cmdgla.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        ALEXT = cmdgla.ExecuteReader
        While ALEXT.Read
            issuedate = ALEXT.GetString(0)
            rrrt = ALEXT.GetString(1)
        End While
        returndate = rrrt
        unirccp = issuedate
        ALEXT.Close()
        finalrec = 0
        ' Each received row of this contractor and card drives one pass of the main loop below.
        ' Columns are read by position: 0 osno, 1 tno, 2 quantity, 3 unit code, 4 baleno, 5
        ' challan, 6 received size, 7 penalty, 8 weight.
        sermu = "select osno,tno,quantity,len,baleno,challan,recievedsiz,penalty,weight from recieved where id=@id and slipno=@slipno order by slipno"
        cmdgla = New MySqlCommand(sermu, con)
        cmdgla.Parameters.AddWithValue("@id", cmbid.Text)
        cmdgla.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        ALEXT = cmdgla.ExecuteReader
        k = 13
        materiallist = New List(Of String)
        submateriallist = New List(Of String)
        materialquantity = New List(Of Decimal)
        slip = 0
        sno = 1
        q = 0
        area = 0
        ' typeofpay is compared with the issueorder mapshad value. On a match, the material
        ' section uses the Ply formula that subtracts the carried balance.
        typeofpay = "Weaving"
        typs = False
        Dim hell As String

        ' The inner lookups run on con1 and con2 while ALEXT is still open on con. A
        ' MySqlConnection allows only one open data reader at a time, so each lookup needs its own
        ' connection.
        While ALEXT.Read
            hell = ""
            iinc = ""

            ' Column 8 is weight, a blank one counting as 0. The sum over all received rows is
            ' the starting balance for the material section.
            finalrec = finalrec + Val(ALEXT.GetValue(8))
            ' con1 is opened for the mapshad lookup and closed again before the sheetdetails query
            ' reopens it. If the lookup fails, the catch closes con1 so that the later Open
            ' succeeds.
            con1.Open()

            Try
                ' typs is a String, so True and False are stored as the text "True" and
                ' "False", and If typs converts that text back. Only the first mapshad row
                ' counts. When no row matches, tra is Nothing for this received row.
                typs = False
                tra = Nothing
                mars = "select mapshad from issueorder where osno=@osno and tno=@tno and slipno=@slipno"
                Dim mapcmd As New MySqlCommand(mars, con1)
                mapcmd.Parameters.AddWithValue("@osno", ALEXT.GetValue(0).ToString())
                mapcmd.Parameters.AddWithValue("@tno", ALEXT.GetValue(1).ToString())
                mapcmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                Dim mapreader As MySqlDataReader = mapcmd.ExecuteReader
                While mapreader.Read
                    tra = mapreader.GetString(0)
                    Exit While
                End While
                If tra = typeofpay Then
                    typs = True
                End If
                mapreader.Close()

                con1.Close()

            Catch ex As Exception
                con3.Close()
                con1.Close()

            End Try
            'Get Vendor Address
            Try
                ' vendorstreet is reset for every received row, and the last distinct street found
                ' for the contractor wins. An error while reading leaves it as an empty string.
                con2.Open()
                vendorstreet = ""
                Dim ll As String = "select distinct(street) from contractor where cid=@cid"
                Dim tcmd As New MySqlCommand(ll, con2)
                tcmd.Parameters.AddWithValue("@cid", cmbid.Text)
                rep = tcmd.ExecuteReader
                Try
                    While rep.Read
                        vendorstreet = rep.GetValue(0)
                    End While
                Catch ex As Exception
                    vendorstreet = ""

                End Try
                rep.Close()
                con2.Close()
            Catch ex2 As Exception
                rep.Close()
                con2.Close()

            End Try
            Try
                con2.Open()
                ' amount is reset for every received row, so NetWeight shows the payment
                ' total for this card.
                amount = 0
                ' Every payment row of this contractor and card is summed. For example, payments
                ' of 500 and 250 give an amount of 750, which is shown as 750.00.
                Dim aa As String = "select amount from payments where id=@id and slipno=@slipno"
                Dim tcmd As New MySqlCommand(aa, con2)
                tcmd.Parameters.AddWithValue("@id", cmbid.Text)
                tcmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                rep = tcmd.ExecuteReader
                Try
                    While rep.Read
                        amount = amount + rep.GetValue(0)
                    End While
                    rep.Close()
                    con2.Close()
                Catch ex As Exception
                    rep.Close()
                    con2.Close()

                End Try
            Catch ex2 As Exception
                rep.Close()
                con2.Close()
            End Try
            ' lp stays open on con1 for the whole inner loop, so the rate, sheetdetails-count and
            ' materialsetting2 queries inside it all go through con2, which is opened and closed
            ' each time.
            con1.Open()
            Dim cb As String = "select quality, design, color, siz,avgwt from sheetdetails where osno=@osno and tno=@tno"
            Dim cmdgla1 As New MySqlCommand(cb, con1)
            cmdgla1.Parameters.AddWithValue("@osno", ALEXT.GetString(0))
            cmdgla1.Parameters.AddWithValue("@tno", ALEXT.GetString(1))
            Dim lp As MySqlDataReader = cmdgla1.ExecuteReader
            Try
                While lp.Read
                    ' The unit code of the received row decides two things: whether the rate
                    ' lookup also matches on size, and which area unit calculateArea is given.
                    hell = ALEXT.GetValue(3)
                    Dim qs1 As New repVendorOrderSheet

                    qs1.SerialNo = sno
                    qs1.IssueQuality = lp.GetString(0)
                    qs1.Design = lp.GetString(1)

                    asrd = Nothing
                    Try
                        Dim baleno As String = ALEXT.GetString(4)
                        Dim ssss() As String
                        ' Only the part of baleno before the first "-" is shown. If baleno is
                        ' null, the exception is swallowed and asrd stays Nothing.
                        ssss = baleno.Split("-"c)
                        Try
                            asrd = ssss(0)
                        Catch ex As Exception

                        End Try

                    Catch ex As Exception

                    End Try

                    ' Color shows the baleno prefix and the challan, separated by " / ". For a
                    ' null baleno the prefix is empty.
                    qs1.Color = asrd & " / " & ALEXT.GetString(5)
                    qs1.PersonName = cmbid.Text
                    qs1.ReturnDate = returndate

                    qs1.OrderDate = issuedate
                    ' PONO carries the osno, Warp the mapshad value found above (or Nothing), and
                    ' NetWeight the card's payment total.
                    qs1.PONO = ALEXT.GetValue(0)
                    qs1.NetWeight = Format(amount, "0.00")
                    qs1.PersonAddress = vendorstreet
                    qs1.Warp = tra
                    qs1.PileHeight = siz
                    qs1.ReportType = " Weavers Carpet and Yarn account details "
                    qs1.SlipNo = "Card No.: " & cmbchallan.Text
                    ' sno counts report rows across every received row, so serial numbers keep
                    ' rising instead of restarting per received row.
                    sno = sno + 1
                    rat = 0
                    Try
                        con2.Open()
                        Dim gin As String
                        ' For piece ("P") rows, the rate must also match the received size. Other
                        ' units match only quality, design, contractor and card. If several rates
                        ' come back, the last one read is used. If none come back, rat stays 0.
                        If hell = "P" Then
                            gin = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@siz and  id=@id and slipno=@slipno"
                        Else
                            gin = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and  id=@id and slipno=@slipno"
                        End If
                        Dim ccmm As New MySqlCommand(gin, con2)
                        ccmm.Parameters.AddWithValue("@qlty", lp.GetString(0))
                        ccmm.Parameters.AddWithValue("@design", lp.GetString(1))
                        If hell = "P" Then
                            ccmm.Parameters.AddWithValue("@siz", ALEXT.GetString(6))
                        End If
                        ccmm.Parameters.AddWithValue("@id", cmbid.Text)
                        ccmm.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        REPDET = ccmm.ExecuteReader
                        While REPDET.Read
                            rat = REPDET.GetString(0)
                        End While

                        REPDET.Close()
                        con2.Close()

                        ' Rate is assigned only after the query succeeds. If the query throws, the
                        ' catch skips this line and qs1.Rate keeps its default, while rat stays 0
                        ' for the commission below.
                        qs1.Rate = rat
                    Catch ex As Exception
                        REPDET.Close()
                        con2.Close()

                    End Try

                    If ALEXT.GetValue(3) = "M" Then
                        calculateArea(ALEXT.GetString(6), "Meter")
                        unit = "Sq.Mtr."
                    ElseIf ALEXT.GetValue(3) = "F" Then
                        calculateArea(ALEXT.GetString(6), "Feet")
                        unit = "Sq.Ft."
                    ElseIf ALEXT.GetValue(3) = "Y" Then
                        calculateArea(ALEXT.GetString(6), "Yard")
                        unit = "Sq.Yd"
                    ElseIf ALEXT.GetValue(3) = "I" Then
                        calculateArea(ALEXT.GetString(6), "Inch")
                        unit = "Sq.Inch."
                    ElseIf ALEXT.GetValue(3) = "P" Then
                        calculateArea(ALEXT.GetString(6), "Piece")
                        unit = "Pcs."
                    End If
                    ' IssueArea is quantity times cAREA, and Comission is rate times that area.
                    ' For example, quantity 2 with cAREA 6 gives 12, and a rate of 50 then gives
                    ' 600.
                    qs1.IssueArea = ALEXT.GetString(2) * cAREA
                    qs1.Unit = unit
                    qs1.IssueSize = ALEXT.GetString(6)
                    qs1.SizeUnit = unit
                    qs1.IssueQuantity = ALEXT.GetString(2)
                    qs1.Comission = (rat) * (ALEXT.GetString(2) * cAREA)

                    ' Each row's GrossWeight is its penalty multiplied by its own area.
                    area = cAREA * ALEXT.GetDouble(2)

                    ' The penalty is rounded to two places before multiplying. For example, a
                    ' penalty of 1.5 and an area of 12 give a GrossWeight of 18.
                    qs1.GrossWeight = (Format(Val(ALEXT.GetValue(7)), "0.00")) * area

                    con2.Open()
                    ' q counts the sheetdetails rows with this quality, design and size. It is
                    ' never reset, so it keeps growing across all received rows.
                    Dim ggef As String = "select * from sheetdetails where quality=@quality and design=@design and siz=@siz"
                    Dim gra As New MySqlCommand(ggef, con2)
                    gra.Parameters.AddWithValue("@quality", lp.GetString(0))
                    gra.Parameters.AddWithValue("@design", lp.GetString(1))
                    gra.Parameters.AddWithValue("@siz", lp.GetString(3))
                    Dim rea As MySqlDataReader = gra.ExecuteReader
                    While rea.Read
                        q = q + 1
                    End While

                    rea.Close()
                    Dim bfgf As Boolean = False
                    ' A materialsetting2 row for the quality and design sets Wastage to "0".
                    ' Without such a row, Wastage is left unset on this report row.
                    Dim ga As String = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    Dim tcmd1 As New MySqlCommand(ga, con2)
                    tcmd1.Parameters.AddWithValue("@quality", lp.GetString(0))
                    tcmd1.Parameters.AddWithValue("@design", lp.GetString(1))
                    Dim rep1 As MySqlDataReader = tcmd1.ExecuteReader
                    While rep1.Read
                        bfgf = True
                        materialquantity.Add(rep1.GetDouble(0))
                        materiallist.Add(rep1.GetString(1))
                        submateriallist.Add(rep1.GetString(2))
                        qs1.Wastage = "0"
                    End While
                    rep1.Close()
                    ' The row is added only after the materialsetting2 reader closes. If any step
                    ' before this throws, the catch below drops this row and the rest of this
                    ' received row's sheets.
                    repList.Add(qs1)
                    con2.Close()
                    k = k + 1


                    ' These three adds keep the parallel lists the same length, one entry per
                    ' report row. The CheckBox12 grouping depends on that.
                    qualitylist.Add(lp.GetString(0))
                    designlist.Add(lp.GetString(3))
                    vendorlist.Add(ALEXT.GetString(2))
                End While
                lp.Close()
                con1.Close()
            Catch ex As Exception
                con1.Close()

            End Try

        End While
        ALEXT.Close()


        'For completed quantity to be deducted
        Dim quality2 As String

        ' With CheckBox12 checked, the grouping keeps the first occurrence of each (vendor,
        ' design, quality) triple, in order. Its quantity is the sum of Slipvar entries at the
        ' indices where the triple repeats. For example, the triples A, B, A give the grouped list
        ' A, B.
        If CheckBox12.Checked Then
            Dim vendorlist2 As List(Of String) = New List(Of String)
            Dim qualitylist2 As List(Of String) = New List(Of String)
            Dim designlist2 As List(Of String) = New List(Of String)
            Dim col As List(Of String) = New List(Of String)
            Dim quantitylist2 As List(Of Decimal) = New List(Of Decimal)
            Dim qua0 As Decimal
            qua0 = 0
            Dim value0 As Boolean = False
            For i = 0 To vendorlist.Count - 1
                If i = 0 Then
                    vendorlist2.Add(vendorlist.Item(i))
                    qualitylist2.Add(qualitylist.Item(i))
                    designlist2.Add(designlist.Item(i))
                    ' This sum walks the indices of Slipvar and compares the triple at each index.
                    ' So the only entries that count are those within Slipvar's length and at
                    ' positions where the parallel lists hold the same triple.
                    For j = 0 To Slipvar.Count - 1
                        If vendorlist.Item(i) = vendorlist.Item(j) And designlist.Item(i) = designlist.Item(j) And qualitylist.Item(i) = qualitylist.Item(j) Then
                            qua0 = qua0 + Slipvar.Item(j)
                        End If
                    Next
                    quantitylist2.Add(qua0)
                Else
                    ' value0 marks a triple that is already grouped. It is reset after each index,
                    ' so an already seen triple adds nothing.
                    For j = 0 To vendorlist2.Count - 1
                        If vendorlist2.Item(j) = vendorlist.Item(i) And designlist2.Item(j) = designlist.Item(i) And qualitylist2.Item(j) = qualitylist.Item(i) Then
                            value0 = True
                        End If
                    Next
                    If value0 = False Then
                        For j = 0 To Slipvar.Count - 1
                            If vendorlist.Item(i) = vendorlist.Item(j) And designlist.Item(i) = designlist.Item(j) And qualitylist.Item(i) = qualitylist.Item(j) Then
                                qua0 = qua0 + Slipvar.Item(j)
                            End If
                        Next
                        vendorlist2.Add(vendorlist.Item(i))
                        qualitylist2.Add(qualitylist.Item(i))
                        designlist2.Add(designlist.Item(i))
                        quantitylist2.Add(qua0)

                    End If

                End If
                value0 = False
                qua0 = 0
            Next

            'get material requirement 
            Dim design1 As List(Of String) = New List(Of String)
            Dim value1 As Boolean = False
            Dim materiallist0 As List(Of String) = New List(Of String)
            Dim submateriallist0 As List(Of String) = New List(Of String)
            Dim qualitylist0 As List(Of String) = New List(Of String)
            Dim vendorlist0 As List(Of String) = New List(Of String)
            Dim colo As List(Of String) = New List(Of String)
            Dim quant2 As List(Of Decimal) = New List(Of Decimal)
            ' The material lists filled from materialsetting2 are cleared here and refilled from
            ' issuedmaterial. Only issuedmaterial rows reach the material section.
            materiallist.Clear()
            submateriallist.Clear()
            materialquantity.Clear()

            ' To Check With Quality And Design
            Try
                ' With no grouped rows, Item(0) throws, and quality2 becomes the text "0". vendor0
                ' below does the same.
                quality2 = qualitylist2.Item(0)
            Catch ex As Exception
                quality2 = 0
            End Try

            ' To Check with Vendor And Design
            Dim vendor0 As String
            Try
                vendor0 = vendorlist2.Item(0) & "_" & designlist2.Item(0)
            Catch ex As Exception
                vendor0 = 0
            End Try

            Dim vendor1 As Boolean = False
            Dim qualitylist1 As List(Of String) = New List(Of String)
            Dim vendorlist1 As List(Of String) = New List(Of String)
            Dim designlist1 As List(Of String) = New List(Of String)
            ' The same issuedmaterial query runs once for each grouped triple, and each issued
            ' row's quantity is scaled by that triple's quantity. For example, 2 triples and 3
            ' issued rows add 6 entries. qualitylist1, vendorlist1 and designlist1 stay
            ' index-aligned with materiallist.
            For j = 0 To vendorlist2.Count - 1
                con3.Open()

                Dim qnty As Decimal = 0
                vendor1 = False

                Dim ver As String = "select quantity,material,submaterial from issuedmaterial where id=@id and slipno=@slipno"
                Dim cElement As New MySqlCommand(ver, con3)
                cElement.Parameters.AddWithValue("@id", cmbid.Text)
                cElement.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                Dim reader As MySqlDataReader = cElement.ExecuteReader
                While reader.Read
                    vendor1 = True
                    materiallist.Add(reader.GetString(1))
                    submateriallist.Add(reader.GetString(2))
                    materialquantity.Add(reader.GetString(0) * quantitylist2.Item(j))
                    qualitylist1.Add(qualitylist2.Item(j))
                    vendorlist1.Add(vendorlist2.Item(j))
                    designlist1.Add(designlist2.Item(j))
                End While
                reader.Close()
                con3.Close()
            Next

            quantitylist2.Clear()

            Dim secondval As Decimal
            secondval = 0
            Dim sixvalue As List(Of String) = New List(Of String)
            ' Entries are merged by material name only. The first submaterial, quality and vendor
            ' seen for a name are kept. For example, Cloth 10, Wool 4, Cloth 6 becomes Cloth 16
            ' and Wool 4, with the totals held in the cleared quantitylist2.
            For i = 0 To materiallist.Count - 1
                Dim quant1 As Decimal = 0
                quant1 = 0
                value0 = False
                If i = 0 Then
                    materiallist0.Add(materiallist.Item(i))
                    submateriallist0.Add(submateriallist.Item(i))
                    qualitylist0.Add(qualitylist1.Item(i))
                    vendorlist0.Add(vendorlist1.Item(i))
                    For j = 0 To materiallist.Count - 1
                        curmat = materiallist.Item(j)
                        cursub = submateriallist.Item(j)
                        basemat = materiallist.Item(i)
                        basesub = submateriallist.Item(i)
                        secondval = materialquantity.Item(j)
                        If materiallist.Item(i) = materiallist.Item(j) Then
                            quant1 = quant1 + materialquantity.Item(j)
                        End If
                    Next
                    quantitylist2.Add(quant1)
                    quant1 = 0
                Else
                    quant1 = 0
                    For j = 0 To materiallist0.Count - 1
                        If materiallist0.Item(j) = materiallist.Item(i) Then
                            value0 = True
                        End If
                    Next
                    If value0 = False Then
                        For j = 0 To materiallist.Count - 1
                            curmat = materiallist.Item(j)
                            cursub = submateriallist.Item(j)
                            basemat = materiallist.Item(i)
                            basesub = submateriallist.Item(i)
                            secondval = materialquantity.Item(j)
                            If materiallist.Item(i) = materiallist.Item(j) Then
                                quant1 = quant1 + materialquantity.Item(j)
                            End If
                        Next
                        materiallist0.Add(materiallist.Item(i))
                        submateriallist0.Add(submateriallist.Item(i))
                        qualitylist0.Add(qualitylist1.Item(i))
                        vendorlist0.Add(vendorlist1.Item(i))
                        quantitylist2.Add(quant1)
                    End If
                End If
                value1 = False
                quant1 = 0
                value0 = False
            Next

            o = 0
            ' One repMaterialRequirement is built for each distinct material, in the order the
            ' materials were first seen. finalrec and bge carry over from one material to the
            ' next.
            For idx As Integer = 0 To materiallist0.Count - 1

                Dim engsta As New repMaterialRequirement
                engsta.Material = materiallist0.Item(idx)
                engsta.SubMaterial = submateriallist0.Item(idx)
                Dim xy As Decimal = 0
                Dim exp As Decimal
                exp = 0
                ' Text in txtexp that is not a number counts as 0.
                Decimal.TryParse(txtexp.Text, exp)
                Try
                    con2.Open()
                    xy = 0
                    ' The rate lookup matches both material and submaterial, and the last distinct
                    ' rat read wins. With no row, or on an error, the rate stays 0, and so does
                    ' Ply.
                    Dim hjk As String = "select distinct(rat) from issuedmaterial where material=@material and submaterial=@submaterial and  id=@id and slipno=@slipno"
                    Dim ccmm1 As New MySqlCommand(hjk, con2)
                    ccmm1.Parameters.AddWithValue("@material", materiallist0.Item(idx))
                    ccmm1.Parameters.AddWithValue("@submaterial", submateriallist0.Item(idx))
                    ccmm1.Parameters.AddWithValue("@id", cmbid.Text)
                    ccmm1.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                    REPDET1 = ccmm1.ExecuteReader
                    Try
                        While REPDET1.Read
                            xy = REPDET1.GetValue(0)
                        End While
                    Catch ex As Exception
                        xy = 0
                    End Try
                    REPDET1.Close()
                    con2.Close()
                Catch ex As Exception
                    REPDET1.Close()
                    con2.Close()
                End Try

                xy = xy + (xy * exp * 1) / 100
                engsta.MaterialRate = xy
                ccmm2 = New MySqlCommand
                Dim qtyy As Decimal = 0
                Dim wast As Decimal = 0
                Try
                    ' Only the material named "Cloth" sets yarnQuantity. It is reset to 0 for each
                    ' material, so for any other material it stays 0.
                    SoftType = "Cloth"
                    yarnQuantity = 0
                    qtyy = 0
                    Try
                        con2.Open()

                        ' Every matching row is summed, so two issues of 5 of the same material
                        ' add up to 10. The creditmaterial query below behaves the same way.
                        Dim qry As String = "select quantity from issuedmaterial where material=@material and  id=@id and slipno=@slipno"
                        ccmm2 = New MySqlCommand(qry, con2)
                        ccmm2.Parameters.AddWithValue("@material", materiallist0.Item(idx))
                        ccmm2.Parameters.AddWithValue("@id", cmbid.Text)
                        ccmm2.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        REPDETr = ccmm2.ExecuteReader

                        While REPDETr.Read
                            qtyy = qtyy + REPDETr.GetString(0)
                            If materiallist0.Item(idx) = SoftType Then
                                yarnQuantity = qtyy
                            End If
                        End While
                        REPDETr.Close()
                        con2.Close()
                    Catch ex As Exception
                        REPDETr.Close()
                        con2.Close()
                    End Try
                    wast = 0
                    Try
                        con2.Open()

                        ' Credited quantities are matched by challan rather than slipno, with the
                        ' card number as the value. The sum becomes the row's Wastage.
                        Dim qry1 As String = "select quantity from creditmaterial where material=@material and  id=@id and challan=@challan"
                        ccmm2 = New MySqlCommand(qry1, con2)
                        ccmm2.Parameters.AddWithValue("@material", materiallist0.Item(idx))
                        ccmm2.Parameters.AddWithValue("@id", cmbid.Text)
                        ccmm2.Parameters.AddWithValue("@challan", cmbchallan.Text)
                        REPDETr = ccmm2.ExecuteReader

                        While REPDETr.Read

                            wast = wast + REPDETr.GetString(0)
                            If materiallist0.Item(idx) = SoftType Then
                                ' For Cloth, yarnQuantity becomes issued minus credited. For
                                ' example, 16 issued and 3 credited give 13.
                                yarnQuantity = qtyy - wast

                            End If
                        End While

                        REPDETr.Close()
                        con2.Close()
                    Catch ex As Exception
                        REPDETr.Close()
                        con2.Close()
                    End Try

                Catch ex As Exception
                    REPDETr.Close()
                    con2.Close()

                End Try
                o = o
                engsta.BalanceQuantity = qtyy
                engsta.Wastage = wast
                ' bge holds the previous material's rounded RequirementQuantity, or 0 on the
                ' first row. For Weaving cards the value is (issued - bge - returned) x rate;
                ' otherwise it is (issued - returned) x rate.
                If typs Then
                    engsta.Ply = (((qtyy - (bge * 1)) - (wast * 1)) * xy)
                Else
                    engsta.Ply = (((qtyy * 1) - (wast * 1)) * xy)
                End If
                ' A Cloth row replaces finalrec with its own net quantity. Any other row subtracts
                ' yarnQuantity, which is 0 there, so finalrec is unchanged. For example, with
                ' weights summing to 20.5 and the materials Wool, Cloth (16 issued, 3 credited)
                ' and Jute, the RequirementQuantity values are 20.500, 13.000 and 13.000.
                If materiallist0.Item(idx) = SoftType Then
                    finalrec = yarnQuantity
                Else
                    finalrec = finalrec - yarnQuantity
                End If
                ' Format rounds finalrec to three decimals as text, and assigning it to bge turns
                ' it back into a Decimal. That value becomes this row's RequirementQuantity and
                ' the bge used by the next material's Ply.
                bge = Format(finalrec, "0.000")
                engsta.RequirementQuantity = bge
                o = o + 1
                k = k + 1
                repMaterialList.Add(engsta)
            Next
        End If


        ' Both binding sources are set before RefreshReport so the viewer renders the new lists. An
        ' already visible window is only focused.
        frmVendorOrdersheetIssueOrder.repVendorOrderSheetBindingSource.DataSource = repList
        frmVendorOrdersheetIssueOrder.repMaterialRequirementBindingSource.DataSource = repMaterialList

        frmVendorOrdersheetIssueOrder.ReportViewer1.RefreshReport()

        If frmVendorOrdersheetIssueOrder.Visible Then
            frmVendorOrdersheetIssueOrder.Focus()
        Else
            frmVendorOrdersheetIssueOrder.Show()
        End If
        ' con is closed and reopened so that it is open again for the next call, which starts its
        ' readers on con without opening it.
        con.Close()
        con.Open()
    End Function
End Class
