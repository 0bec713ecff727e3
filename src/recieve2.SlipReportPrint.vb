' Builds a weaver's slip report for the contractor chosen in cmbid and the slip chosen in
' cmbchallan, then hands it to frmVendorOrdersheetIssueOrder's report viewer. printIssueOrderRDLC
' reads the slip's received rows through con. For each row it uses con1 to fetch the matching
' sheet details and con2 for the address, rate and material lookups, and it builds one
' repVendorOrderSheet per sheet row. When RadioButton7 is checked, it sums area per design, size
' and quality, turns those sums into material weights, merges them by material and submaterial,
' and prices each one into a repMaterialRequirement. con must already be open on entry, while
' con1, con2 and con3 are opened and closed around each query.
Imports MySql.Data.MySqlClient
Partial Public Class recieve2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls supply the inputs the report reads: cmbid gives the contractor id and
    ''' cmbchallan the slip number for every query, RadioButton7 turns on the material section,
    ''' txtexp holds the percent added to material rates, and Button11_Click hides panelprint.
    ''' </summary>
    Friend WithEvents panelprint As System.Windows.Forms.Panel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbchallan As System.Windows.Forms.ComboBox
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents txtexp As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Fills two lists for the report: rrLst gets one row per sheet detail of the slip, and
    ''' resultsList gets material requirements but stays empty unless RadioButton7 is checked. When
    ''' a lookup finds several rows it keeps the last one read, and when it finds none the value
    ''' stays at its default.
    ''' </summary>
    Function printIssueOrderRDLC() As Boolean

        Dim addrCommand As MySqlCommand
        Dim addrDr As MySqlDataReader
        Dim RateDr As MySqlDataReader

        Dim StrAddr As String

        Dim Arr As String

        Dim Query As String
        Dim Command As MySqlCommand
        Dim Dr, Dr1 As MySqlDataReader
        Dim count As Integer

        Dim b As String
        Dim counter As Integer
        Dim trueRpt As Boolean
        Dim resultsList As List(Of repMaterialRequirement)
        Dim rrLst As List(Of repVendorOrderSheet)

        rrLst = New List(Of repVendorOrderSheet)
        resultsList = New List(Of repMaterialRequirement)
        Dim designL As New List(Of String)
        Dim qlityL As New List(Of String)
        Dim sizeL As New List(Of String)
        Dim dsgnQty As New List(Of Decimal)
        Dim recieveDate As String
        Dim dueDate As String

        Dim DateStartString As String
        Dim DateActualString As String

        Dim avgWt As String
        Dim pileHeight As String

        b = 0

        ' The last row read for the slip sets both dates; if the slip has no row, both stay
        ' Nothing and the report shows no dates.
        Query = "select recdate,ddat from recieved where slipno=@slipno"
        Command = New MySqlCommand(Query, con)
        Command.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        Dr = Command.ExecuteReader
        While Dr.Read
            DateStartString = Dr.GetString(0)
            DateActualString = Dr.GetString(1)
        End While

        recieveDate = DateStartString
        dueDate = DateActualString
        Dr.Close()

        ' Each received row of this contractor on this slip drives the main loop. Dr stays open on
        ' con for the whole loop, and a MySqlConnection serves only one open reader at a time, so
        ' every nested lookup runs on con1, con2 or con3.
        Query = "select osno,tno,quantity,len,baleno,challan,recievedsiz,penalty,comm" _
                & " from recieved where id=@id and slipno=@slipno order by slipno"
        Command = New MySqlCommand(Query, con)
        Command.Parameters.AddWithValue("@id", cmbid.Text)
        Command.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        Dr = Command.ExecuteReader
        Dim designCount As Integer = 13
        Dim CalList = New List(Of String)
        Dim strAddress As String
        Dim resLst As New List(Of String)

        Dim rateL As New List(Of Decimal)
        count = 0
        counter = 0
        Dim comAmt As Double = 0
        ' SNo numbers report rows across the whole slip and rises once per sheet-detail row, not
        ' once per received row.
        Dim SNo As Integer = 1

        While Dr.Read
            Dim st As String
            st = ""

            strAddress = ""
            ' The street depends only on cmbid, so every report row gets the same address; the
            ' last distinct street read wins, and a read error leaves it empty.
            Try
                con2.Open()
                StrAddr = ""

                Query = "select distinct(street) from contractor where cid=@cid"

                addrCommand = New MySqlCommand(Query, con2)
                addrCommand.Parameters.AddWithValue("@cid", cmbid.Text)
                addrDr = addrCommand.ExecuteReader
                Try
                    While addrDr.Read
                        StrAddr = addrDr.GetValue(0)
                    End While
                Catch ex As Exception
                    StrAddr = ""
                End Try

                addrDr.Close()
                con2.Close()
            Catch ex As Exception
                addrDr.Close()
                con2.Close()
            End Try
            con1.Open()
            ' Sheet details are matched on the received row's osno and tno. Each match yields one
            ' report row, so a received row with no sheet detail adds nothing to the report.
            Query = "select quality, design, color, siz,avgwt from sheetdetails where osno=@osno and tno=@tno"
            Command = New MySqlCommand(Query, con1)
            Command.Parameters.AddWithValue("@osno", Dr.GetString(0))
            Command.Parameters.AddWithValue("@tno", Dr.GetString(1))
            Dr1 = Command.ExecuteReader
            Try
                While Dr1.Read
                    ' st takes the received row's len code, the same letter that picks the area
                    ' unit further down.
                    st = Dr.GetValue(3)
                    Dim rpts As New repVendorOrderSheet
                    rpts.SerialNo = SNo
                    rpts.CompanyName = CompanyNam
                    rpts.CompanyAddress = CompanyAddress1
                    rpts.IssueQuality = Dr1.GetString(0)
                    rpts.Design = Dr1.GetString(1)
                    Dim sch As String

                    ' If baleno is null, Arr is empty. A baleno without "-" goes in whole. For
                    ' example, "12-3" gives a Color of "12 / " followed by the challan.
                    Arr = ""
                    Try
                        sch = Dr.GetString(4)

                        Dim sc As String() = sch.Split("-")
                        Try
                            Arr = sc(0)
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception

                    End Try


                    rpts.Color = Arr + " / " + Dr.GetString(5)
                    rpts.PersonName = cmbid.Text
                    rpts.ReturnDate = dueDate
                    rpts.OrderDate = recieveDate
                    ' PONO carries osno, and the penalty and comm columns go into GrossWeight and
                    ' NetWeight as text with two decimals, so 12.5 becomes 12.50.
                    rpts.PONO = Dr.GetValue(0)
                    rpts.GrossWeight = Format(Dr.GetValue(7), "0.00")
                    rpts.NetWeight = Format(Dr.GetValue(8), "0.00")
                    rpts.PersonAddress = StrAddr

                    rpts.Warp = avgWt
                    rpts.PileHeight = pileHeight
                    rpts.ReportType = " Weavers Carpet and Yarn account details "
                    rpts.SlipNo = "Slip No.: " + cmbchallan.Text



                    SNo = SNo + 1

                    Dim m As Decimal
                    m = New Decimal

                    ' m becomes the weaving rate for this quality, design and received size on
                    ' this contractor's slip, and stays 0 when nothing matches. If the lookup
                    ' throws, rpts.Rate is left unset, but m still feeds Comission below.
                    Try
                        con2.Open()

                        If st = "P" Then
                            Query = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@siz and  id=@id and slipno=@slipno"
                        Else
                            Query = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@siz and  id=@id and slipno=@slipno"
                        End If

                        Dim RateCommand As New MySqlCommand(Query, con2)
                        RateCommand.Parameters.AddWithValue("@qlty", Dr1.GetString(0))
                        RateCommand.Parameters.AddWithValue("@design", Dr1.GetString(1))
                        RateCommand.Parameters.AddWithValue("@siz", Dr.GetString(6))
                        RateCommand.Parameters.AddWithValue("@id", cmbid.Text)
                        RateCommand.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        RateDr = RateCommand.ExecuteReader

                        While RateDr.Read
                            m = RateDr.GetString(0)
                        End While

                        RateDr.Close()
                        con2.Close()
                        rpts.Rate = m
                    Catch ex As Exception
                        RateDr.Close()
                        con2.Close()
                    End Try

                    ' The len code picks the unit name passed to calculateArea and the label
                    ' stored in SizeUnit; the quantity is then multiplied by cAREA.
                    If Dr.GetValue(3) = "M" Then
                        calculateArea(Dr.GetString(6), "Meter")
                        b = "Sq.Mtr."
                    ElseIf Dr.GetValue(3) = "F" Then
                        calculateArea(Dr.GetString(6), "Feet")
                        b = "Sq.Ft."

                    ElseIf Dr.GetValue(3) = "Y" Then
                        calculateArea(Dr.GetString(6), "Yard")
                        b = "Sq.Yd"

                    ElseIf Dr.GetValue(3) = "I" Then
                        calculateArea(Dr.GetString(6), "Inch")
                        b = "Sq.Inch."

                    ElseIf Dr.GetValue(3) = "P" Then
                        calculateArea(Dr.GetString(6), "Piece")
                        b = "Pcs."

                    End If


                    ' For example, quantity 4 with cAREA 6 gives IssueArea 24, and with m of 10 a
                    ' Comission of 240. Unit is always " Sq.Feet." whatever the len code; the
                    ' code-specific label goes into SizeUnit.
                    rpts.IssueArea = Dr.GetString(2) * cAREA

                    rpts.Unit = " Sq.Feet."
                    rpts.IssueSize = Dr.GetString(6)
                    rpts.SizeUnit = b
                    rpts.IssueQuantity = Dr.GetString(2)
                    rpts.Comission = m * (Dr.GetString(2) * cAREA)


                    comAmt = comAmt + (cAREA * Dr.GetDouble(2))

                    con2.Open()
                    Query = "select * from sheetdetails where quality=@quality and design=@design and siz=@siz"
                    Dim matCmd As New MySqlCommand(Query, con2)
                    matCmd.Parameters.AddWithValue("@quality", Dr1.GetString(0))
                    matCmd.Parameters.AddWithValue("@design", Dr1.GetString(1))
                    matCmd.Parameters.AddWithValue("@siz", Dr1.GetString(3))
                    Dim mtsk As MySqlDataReader
                    mtsk = matCmd.ExecuteReader
                    While mtsk.Read
                        count = count + 1
                    End While
                    mtsk.Close()

                    ' Looks up the materials for this quality and design, with the sheet's siz
                    ' value bound as color. Each material row appends to resLst and CalList, and
                    ' the wastage of the last row read lands on rpts. The RadioButton7 section
                    ' clears these lists before using them.
                    Dim ssty As Boolean
                    ssty = False
                    Query = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Dim command1 As New MySqlCommand(Query, con2)
                    command1.Parameters.AddWithValue("@quality", Dr1.GetString(0))
                    command1.Parameters.AddWithValue("@design", Dr1.GetString(1))
                    command1.Parameters.AddWithValue("@color", Dr1.GetString(3))
                    Dim Dr2 As MySqlDataReader
                    Dr2 = command1.ExecuteReader

                    While Dr2.Read
                        ssty = True
                        resLst.Add(Dr2.GetString(1))
                        CalList.Add(Dr2.GetString(2))
                        rpts.Wastage = Dr2.GetValue(3)

                    End While
                    Dr2.Close()
                    ' rpts joins rrLst only after every lookup for it succeeds. An exception
                    ' anywhere in the loop shows its message and skips the remaining sheet rows of
                    ' this received row.
                    rrLst.Add(rpts)
                    con2.Close()
                    designCount = designCount + 1

                    ' These four parallel lists record quality, design, size and area (quantity
                    ' times cAREA) for each report row, and the grouping below sums them.
                    qlityL.Add(Dr1.GetString(0))
                    designL.Add(Dr1.GetString(1))
                    sizeL.Add(Dr1.GetString(3))
                    dsgnQty.Add(Dr.GetString(2) * cAREA)
                End While
                Dr1.Close()
                con1.Close()
            Catch ex As Exception
                con1.Close()
                System.Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        End While
        Dr.Close()

        ' Step one merges report rows by design, size and quality into qltyList (designs), rats
        ' (sizes) and dant (qualities), with rateL holding each triple's total area. For example,
        ' areas 10 and 5 for (Q1, D1, S1) and 3 for (Q2, D1, S1) give two groups with totals 15
        ' and 3.
        If RadioButton7.Checked = True Then
            Dim qltyList As New List(Of String)
            Dim rats As New List(Of String)
            Dim dant As New List(Of String)
            Dim rqrl As Decimal
            rqrl = 0
            Dim comp As Boolean
            comp = False
            For x As Integer = 0 To designL.Count - 1

                ' The first row always starts a group. A later row starts one only when no earlier
                ' group has the same triple (comp stays False), and each new group sums every
                ' matching row, earlier or later.
                If x = 0 Then
                    qltyList.Add(designL(x))
                    dant.Add(qlityL(x))
                    rats.Add(sizeL(x))
                    For k3 As Integer = 0 To dsgnQty.Count - 1

                        If designL(x) = designL(k3) And sizeL(x) = sizeL(k3) And qlityL(x) = qlityL(k3) Then
                            rqrl = rqrl + dsgnQty(k3)

                        End If
                    Next
                    rateL.Add(rqrl)
                Else
                    For x1 As Integer = 0 To qltyList.Count - 1
                        If qltyList(x1) = designL(x) And rats(x1) = sizeL(x) And dant(x1) = qlityL(x) Then
                            comp = True

                        End If
                    Next

                    If comp = False Then
                        For x2 As Integer = 0 To dsgnQty.Count - 1
                            If designL(x) = designL(x2) And sizeL(x) = sizeL(x2) And qlityL(x) = qlityL(x2) Then

                                rqrl = rqrl + dsgnQty(x2)
                            End If
                        Next
                        qltyList.Add(designL(x))
                        dant.Add(qlityL(x))
                        rats.Add(sizeL(x))
                        rateL.Add(rqrl)

                    End If
                End If
                comp = False
                rqrl = 0
            Next


            Dim wListP As New List(Of Decimal)
            Dim currRat As New List(Of String)
            Dim txps As String
            Dim DesignStr As String
            Dim quan1 As Decimal
            Dim calcWt As Boolean

            'Second filteration Start-----------------------
            resLst.Clear()
            CalList.Clear()
            wListP.Clear()
            Try
                txps = dant(0)
            Catch ex As Exception
                txps = 0
            End Try
            Try
                DesignStr = qltyList(0) + "_" + rats(0)
            Catch ex As Exception
                DesignStr = 0
            End Try

            calcWt = False


            Dim yLs As New List(Of String)
            Dim ySz As New List(Of String)
            Dim ydS As New List(Of String)

            ' For each group, every material row adds its quantity times the group's total area to
            ' wListP, while yLs, ySz and ydS record the group's quality, design and size at the
            ' same index. For example, quantity 0.4 against area 15 gives 6. A group without
            ' material rows adds nothing.
            For X1 As Integer = 0 To qltyList.Count - 1

                con3.Open()
                quan1 = 0
                calcWt = False

                Query = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                Dim comand As New MySqlCommand(Query, con3)
                comand.Parameters.AddWithValue("@quality", dant(X1))
                comand.Parameters.AddWithValue("@design", qltyList(X1))
                comand.Parameters.AddWithValue("@color", rats(X1))
                Dim Dra As MySqlDataReader
                Dra = comand.ExecuteReader
                While Dra.Read
                    calcWt = True
                    resLst.Add(Dra.GetString(1))
                    CalList.Add(Dra.GetString(2))
                    wListP.Add(Dra.GetString(0) * rateL(X1))
                    yLs.Add(dant(X1))
                    ySz.Add(qltyList(X1))
                    ydS.Add(rats(X1))

                End While

                Dra.Close()
                con3.Close()
            Next

            rateL.Clear()


            Dim ratRat As Decimal
            ratRat = 0

            Dim currQlty As New List(Of String)

            Dim matAdd As New List(Of String)
            Dim presAdd As New List(Of String)

            Dim dx2 As Decimal

            Dim ar1, ar2, ar3 As String
            Dim e1 As String
            Dim qtyL As New List(Of Decimal)

            ' Step three merges the weights by material and submaterial into matAdd, presAdd and
            ' qtyL, using the same first-occurrence scheme as step one; for example, weights 6 and
            ' 1.5 for one pair give 7.5. currQlty and currRat keep the quality and design of the
            ' first row seen for each pair, and the wastage lookup uses them.
            For x As Integer = 0 To resLst.Count - 1
                dx2 = 0
                comp = False
                If x = 0 Then
                    matAdd.Add(resLst(x))
                    presAdd.Add(CalList(x))
                    currQlty.Add(yLs(x))
                    currRat.Add(ySz(x))

                    For pr3 As Integer = 0 To resLst.Count - 1

                        ar1 = resLst(pr3)
                        ar2 = CalList(pr3)
                        ar3 = resLst(x)
                        e1 = CalList(x)
                        ratRat = wListP(pr3)

                        If resLst(x) = resLst(pr3) And CalList(x) = CalList(pr3) Then
                            dx2 = dx2 + wListP(pr3)

                        End If


                    Next
                    qtyL.Add(dx2)
                    ' Assigning Nothing to a Decimal sets it to 0, ready for the next sum.
                    dx2 = Nothing
                Else
                    dx2 = Nothing
                    For p1 As Integer = 0 To matAdd.Count - 1
                        If matAdd(p1) = resLst(x) And presAdd(p1) = CalList(x) Then
                            comp = True
                        End If
                    Next

                    If comp = False Then
                        For pr3 As Integer = 0 To resLst.Count - 1
                            ar1 = resLst(pr3)
                            ar2 = CalList(pr3)
                            ar3 = resLst(x)
                            e1 = CalList(x)
                            ratRat = wListP(pr3)

                            If resLst(x) = resLst(pr3) And CalList(x) = CalList(pr3) Then
                                dx2 = dx2 + wListP(pr3)

                            End If
                        Next

                        matAdd.Add(resLst(x))
                        presAdd.Add(CalList(x))
                        currQlty.Add(yLs(x))
                        currRat.Add(ySz(x))
                        qtyL.Add(dx2)
                    End If
                End If

                comp = False
                dx2 = Nothing
                comp = False
            Next

            ' Step four builds one requirement row per material pair, priced from the rate
            ' recorded on this contractor's slip.
            For m As Integer = 0 To matAdd.Count - 1
                Dim repu As New repMaterialRequirement
                repu.Material = matAdd(m)
                repu.SubMaterial = presAdd(m)
                Dim rate As Decimal
                rate = 0

                ' CInt rounds a fractional entry to the nearest integer, and to the even one on
                ' ties, so 2.5 becomes 2 and 3.5 becomes 4.
                Dim coutNoN As Integer = 0
                ' Empty or non-numeric text leaves the percent at 0.
                If IsNumeric(txtexp.Text) Then coutNoN = CInt(txtexp.Text)
                Dim rateDR1 As MySqlDataReader
                Try
                    con2.Open()
                    rate = 0
                    Dim Query1 As String
                    ' The last distinct rate read wins; if none is found, rate stays 0.
                    Query1 = "select distinct(rat) from issuedmaterial where material=@material and submaterial=@submaterial and  id=@id and slipno=@slipno"
                    Dim rateCmd1 As New MySqlCommand(Query1, con2)
                    rateCmd1.Parameters.AddWithValue("@material", matAdd(m))
                    rateCmd1.Parameters.AddWithValue("@submaterial", presAdd(m))
                    rateCmd1.Parameters.AddWithValue("@id", cmbid.Text)
                    rateCmd1.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                    rateDR1 = rateCmd1.ExecuteReader
                    Try
                        While rateDR1.Read
                            rate = rateDR1.GetValue(0)
                        End While

                    Catch ex As Exception
                        rate = 0

                    End Try


                    rateDR1.Close()
                    con2.Close()
                Catch ex As Exception
                    rateDR1.Close()
                    con2.Close()
                End Try
                ' Raises the rate by the txtexp percent: rate 200 with 10 gives 200 + 200 × 10 /
                ' 100 = 220. MaterialRate and Ply both use the raised rate.
                rate = rate + (rate * coutNoN * 1) / 100
                repu.MaterialRate = rate
                Dim reqQty As Decimal
                ' Format rounds the summed weight to three decimals as text, which converts back
                ' to a Decimal, so 7.4567 becomes 7.457.
                reqQty = Format(qtyL(m), "0.000")
                repu.RequirementQuantity = reqQty
                Dim cmd1 As New MySqlCommand
                Dim rd1 As MySqlDataReader
                Try
                    Dim rat As Decimal = 0
                    Dim coutNo1 As Decimal = 0
                    Dim ratRq As Decimal = 0
                    con2.Open()
                    Dim ry As String
                    ' Fetches the wastage percent for this pair under the group's quality and
                    ' design. repu.Wastage becomes that percent of reqQty, rounded to two
                    ' decimals: 4 percent of 7.5 gives 0.30.
                    ry = "select distinct(wastage) from materialsetting2 where material=@material  and submaterial=@submaterial and quality=@quality and design=@design"
                    rat = 0
                    cmd1 = New MySqlCommand(ry, con2)
                    cmd1.Parameters.AddWithValue("@material", matAdd(m))
                    cmd1.Parameters.AddWithValue("@submaterial", presAdd(m))
                    cmd1.Parameters.AddWithValue("@quality", currQlty(m))
                    cmd1.Parameters.AddWithValue("@design", currRat(m))
                    rd1 = cmd1.ExecuteReader
                    While rd1.Read
                        Try
                            rat = rd1.GetString(0)
                        Catch ex As Exception

                        End Try

                    End While
                    rd1.Close()
                    con2.Close()
                    coutNo1 = rat * reqQty / 100
                    coutNo1 = Format(coutNo1, "0.00")
                    repu.Wastage = coutNo1
                    ' BalanceQuantity is the total quantity of this pair issued on this slip,
                    ' summed over all matching rows. Ply prices that total at the raised rate, so
                    ' 12 at 220 gives 2640. If the summing throws partway, both use the total
                    ' reached so far.
                    Dim remarkW1 As Decimal = 0
                    Try
                        con2.Open()
                        ry = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and  id=@id and slipno=@slipno"
                        cmd1 = New MySqlCommand(ry, con2)
                        cmd1.Parameters.AddWithValue("@material", matAdd(m))
                        cmd1.Parameters.AddWithValue("@submaterial", presAdd(m))
                        cmd1.Parameters.AddWithValue("@id", cmbid.Text)
                        cmd1.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        rd1 = cmd1.ExecuteReader
                        While rd1.Read
                            remarkW1 = remarkW1 + rd1.GetString(0)
                        End While
                        rd1.Close()
                        con2.Close()
                    Catch ex As Exception
                        rd1.Close()
                        con2.Close()
                    End Try

                    repu.BalanceQuantity = remarkW1
                    repu.Ply = remarkW1 * rate
                Catch ex As Exception
                    rd1.Close()
                    con2.Close()
                End Try


                designCount = designCount + 1
                resultsList.Add(repu)
            Next

        End If


        ' Binds both lists to the viewer form's binding sources before refreshing it, then focuses
        ' the form if it is already visible or shows it otherwise. con is closed and reopened at
        ' the end, so it is left open as it was on entry.
        frmVendorOrdersheetIssueOrder.repVendorOrderSheetBindingSource.DataSource = rrLst
        frmVendorOrdersheetIssueOrder.repMaterialRequirementBindingSource.DataSource = resultsList
        frmVendorOrdersheetIssueOrder.ReportViewer1.RefreshReport()
        If frmVendorOrdersheetIssueOrder.Visible = True Then
            frmVendorOrdersheetIssueOrder.Focus()

        Else
            frmVendorOrdersheetIssueOrder.Show()

        End If
        con.Close()
        con.Open()
        Return trueRpt

    End Function

    ''' <summary>
    ''' Choosing a slip runs Setid, and choosing a contractor runs load_SlipNo.
    ''' </summary>
    Private Sub cmbchallan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Setid()
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        load_SlipNo()

    End Sub

    ''' <summary>
    ''' Hides the print panel; its controls keep their values for the next print.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        panelprint.Visible = False

    End Sub

    Private Sub rdbtnpnlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
