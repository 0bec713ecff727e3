' Builds and shows a printable issue-order report for the contractor in cmbid and the slip in
' cmbchallan. It reads the slip's received rows over the shared connection con. For each received
' row it looks up the issue order, contractor street, sheet details, weaving rate and material
' settings over con1 and con2, because con's reader stays open throughout; each sheet-details row
' becomes one repVendorOrderSheet. When CheckBox12 is checked it groups those rows, turns group
' areas into material requirements, and prices them against issued and credited material. Both
' lists are bound to frmVendorOrdersheetIssueOrder's report viewer. The code uses con without
' opening it, so con must be open on entry.
Imports MySql.Data.MySqlClient

Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' result is never assigned after its declaration, so the function returns False whenever it
    ''' returns; an exception raised outside the inner Try blocks ends the print and reaches the
    ''' caller.
    ''' </summary>
    Public Function printIssueOrderRDLC2() As Boolean
        Dim recDate As String = Nothing
        Dim dueDate As String = Nothing
        Dim returnDate As String
        Dim pileHeight As String = Nothing
        Dim result As Boolean = False
        Dim warp As String = Nothing
        Dim contractorAddress As String = Nothing
        Dim addressReader As MySqlDataReader = Nothing
        Dim baleCode As String = Nothing
        Dim rateReader As MySqlDataReader = Nothing
        Dim qtyReader As MySqlDataReader = Nothing
        Dim materialRateReader As MySqlDataReader = Nothing
        Dim sizeUnit As String
        Dim areas As List(Of Decimal)
        Dim sizes As List(Of String)
        Dim sheetCount As Integer
        Dim cmd As MySqlCommand
        Dim designs As List(Of String)
        Dim isWeaving As String
        Dim unitCode As String
        Dim materials As List(Of String)
        Dim materialRow As repMaterialRequirement
        Dim materialRows As List(Of repMaterialRequirement)
        Dim qualities As List(Of String)
        Dim materialQuantities As List(Of Decimal)
        Dim sql As String
        Dim reader As MySqlDataReader
        Dim orderRow As repVendorOrderSheet
        Dim serialNo As Integer
        Dim subMaterials As List(Of String)
        Dim totalArea As Double
        Dim orderRows As New List(Of repVendorOrderSheet)
        Dim weavingName As String
        Dim sheetCmd As MySqlCommand
        Dim sheetSql As String
        Dim sheetReader As MySqlDataReader
        Dim mapCmd As MySqlCommand
        Dim mapSql As String
        Dim mapReader As MySqlDataReader
        Dim addressCmd As MySqlCommand
        Dim addressSql As String
        Dim baleNo As String
        Dim baleParts() As String
        Dim rateCmd As MySqlCommand
        Dim rateSql As String
        Dim weavingRate As Decimal
        Dim sizeCmd As MySqlCommand
        Dim sizeSql As String
        Dim sizeReader As MySqlDataReader
        Dim settingCmd As MySqlCommand
        Dim settingSql As String
        Dim settingReader As MySqlDataReader
        Dim groupDesigns As List(Of String)
        Dim groupQualities As List(Of String)
        Dim groupSizes As List(Of String)
        Dim groupMaterials As List(Of String)
        Dim groupSubMaterials As List(Of String)
        Dim groupTotals As List(Of Decimal)
        Dim areaSum As Decimal
        Dim qtySum As Decimal
        Dim found As Boolean
        Dim i As Integer
        Dim k As Integer
        Dim row As Integer
        Dim requirementCmd As MySqlCommand
        Dim requirementSql As String
        Dim requirementReader As MySqlDataReader
        Dim extraPercent As Integer
        Dim materialRate As Decimal
        Dim requiredQty As Decimal
        Dim issuedQty As Decimal
        Dim creditQty As Decimal
        Dim materialRateCmd As MySqlCommand
        Dim materialRateSql As String
        Dim qtyCmd As MySqlCommand
        Dim issuedSql As String
        Dim creditSql As String

        materialRows = New List(Of repMaterialRequirement)
        qualities = New List(Of String)
        designs = New List(Of String)
        sizes = New List(Of String)
        areas = New List(Of Decimal)
        ' sizeUnit is replaced only when a unit code matches, so a row with an unknown code
        ' carries the previous row's label, or "0" for the first row.
        sizeUnit = "0"
        sql = "select recdate,ddat from recieved where slipno=@slipno"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        ' If several received rows share the slip, the last row's dates win; with none, recDate
        ' and returnDate stay Nothing and every order row gets empty dates.
        reader = cmd.ExecuteReader()
        While reader.Read()
            recDate = reader.GetString(0)
            dueDate = reader.GetString(1)
        End While
        returnDate = dueDate
        reader.Close()
        ' This reader drives the whole report, and its columns 0 to 8 are read by position below,
        ' so reordering the select list breaks every GetString and GetValue call on it.
        sql = "select osno,tno,quantity,len,baleno,challan,recievedsiz,penalty,weight from recieved where id=@id and slipno=@slipno order by slipno"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        reader = cmd.ExecuteReader()
        materials = New List(Of String)
        subMaterials = New List(Of String)
        materialQuantities = New List(Of Decimal)
        sheetCount = 0
        totalArea = 0
        weavingName = "Weaving"
        ' isWeaving is kept as the text of a Boolean and turned back with CBool only when the
        ' material Ply is computed.
        isWeaving = CStr(False)
        While reader.Read()
            unitCode = ""
            ' con1 is opened here, closed inside the Try, then reopened for the sheet-details
            ' query; a MySqlConnection carries only one open reader at a time, which is why these
            ' lookups cannot run on con.
            TORVAVIK.components.con1.Open()
            Try
                isWeaving = CStr(False)
                warp = Nothing
                mapSql = "select mapshad from issueorder where osno=@osno and tno=@tno and slipno=@slipno"
                mapCmd = New MySqlCommand(mapSql, TORVAVIK.components.con1)
                mapCmd.Parameters.AddWithValue("@osno", reader.GetValue(0))
                mapCmd.Parameters.AddWithValue("@tno", reader.GetValue(1))
                mapCmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                mapReader = mapCmd.ExecuteReader()
                If mapReader.Read() Then
                    ' warp is reset for every received row, so a row with no issueorder match
                    ' has no warp and is not weaving.
                    warp = mapReader.GetString(0)
                End If
                ' Only an exact match of the text "Weaving" marks the row as weaving.
                If warp = weavingName Then isWeaving = CStr(True)
                mapReader.Close()
                TORVAVIK.components.con1.Close()
            Catch ex As Exception
                TORVAVIK.components.con3.Close()
                TORVAVIK.components.con1.Close()
            End Try
            Try
                TORVAVIK.components.con2.Open()
                ' When the contractor has several distinct streets, the last one read is kept; a
                ' failed read leaves the address empty.
                contractorAddress = ""
                addressSql = "select distinct(street) from contractor where cid=@cid"
                addressCmd = New MySqlCommand(addressSql, TORVAVIK.components.con2)
                addressCmd.Parameters.AddWithValue("@cid", cmbid.Text)
                addressReader = addressCmd.ExecuteReader()
                Try
                    While addressReader.Read()
                        contractorAddress = CStr(addressReader.GetValue(0))
                    End While
                Catch ex As Exception
                    contractorAddress = ""
                End Try
                addressReader.Close()
                TORVAVIK.components.con2.Close()
            Catch ex As Exception
                addressReader.Close()
                TORVAVIK.components.con2.Close()
            End Try
            TORVAVIK.components.con1.Open()
            sheetSql = "select quality, design, color, siz,avgwt from sheetdetails where osno=@osno and tno=@tno"
            sheetCmd = New MySqlCommand(sheetSql, TORVAVIK.components.con1)
            ' Each sheet-details row of this order and piece yields one report row, so a received
            ' row with no sheet details adds nothing to the report.
            sheetCmd.Parameters.AddWithValue("@osno", reader.GetString(0))
            sheetCmd.Parameters.AddWithValue("@tno", reader.GetString(1))
            sheetReader = sheetCmd.ExecuteReader()
            Try
                While sheetReader.Read()
                    ' unitCode comes from the received row's len column and decides below whether
                    ' the weaving-rate lookup also filters by size.
                    unitCode = CStr(reader.GetValue(3))
                    orderRow = New repVendorOrderSheet()
                    ' serialNo starts at 0 and is never reset, so report rows are numbered 1, 2, 3
                    ' across all received rows, not per received row.
                    serialNo = serialNo + 1
                    orderRow.SerialNo = serialNo
                    orderRow.CompanyName = TORVAVIK.components.CompanyNam
                    orderRow.CompanyAddress = TORVAVIK.components.CompanyAddress1
                    orderRow.IssueQuality = sheetReader.GetString(0)
                    orderRow.Design = sheetReader.GetString(1)
                    baleCode = Nothing
                    Try
                        ' baleCode is the text before the first "-" of the bale number: "B12-3"
                        ' gives "B12". If reading the bale number fails, baleCode stays
                        ' Nothing.
                        baleNo = reader.GetString(4)
                        baleParts = baleNo.Split("-"c)
                        Try
                            baleCode = baleParts(0)
                        Catch ex As Exception
                        End Try
                    Catch ex As Exception
                    End Try
                    ' With bale number "B12-3" and challan "C7" this gives "B12 / C7"; if baleCode
                    ' stayed Nothing the text starts with " / ".
                    orderRow.Color = baleCode & " / " & reader.GetString(5)
                    orderRow.PersonName = cmbid.Text
                    orderRow.ReturnDate = returnDate
                    orderRow.OrderDate = recDate
                    orderRow.PONO = CStr(reader.GetValue(0))
                    ' Gross is filled from the penalty column and net from the weight column. Val
                    ' reads a leading number and ignores what follows, so "12.346kg" becomes
                    ' 12.35; text without a leading number gives 0.
                    orderRow.GrossWeight = CDec(Format(Val(reader.GetValue(7)), "0.00"))
                    orderRow.NetWeight = CDec(Format(Val(reader.GetValue(8)), "0.000"))
                    orderRow.PersonAddress = contractorAddress
                    orderRow.Warp = warp
                    orderRow.PileHeight = pileHeight
                    orderRow.ReportType = " Weavers Carpet and Yarn account details "
                    orderRow.SlipNo = "Purja No.: " & cmbchallan.Text
                    weavingRate = 0
                    Try
                        TORVAVIK.components.con2.Open()
                        ' Piece-counted rows (code "P") also filter the rate by the received size;
                        ' other codes take one rate per quality, design, contractor and slip. If
                        ' several distinct rates match, the last one read is used.
                        If unitCode = "P" Then
                            rateSql = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and siz=@siz and  id=@id and slipno=@slipno"
                        Else
                            rateSql = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and design=@design and  id=@id and slipno=@slipno"
                        End If
                        rateCmd = New MySqlCommand(rateSql, TORVAVIK.components.con2)
                        rateCmd.Parameters.AddWithValue("@qlty", sheetReader.GetString(0))
                        rateCmd.Parameters.AddWithValue("@design", sheetReader.GetString(1))
                        If unitCode = "P" Then
                            rateCmd.Parameters.AddWithValue("@siz", reader.GetString(6))
                        End If
                        rateCmd.Parameters.AddWithValue("@id", cmbid.Text)
                        rateCmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        rateReader = rateCmd.ExecuteReader()
                        While rateReader.Read()
                            weavingRate = CDec(rateReader.GetString(0))
                        End While
                        rateReader.Close()
                        TORVAVIK.components.con2.Close()
                        orderRow.Rate = weavingRate
                    Catch ex As Exception
                        ' Reaching here leaves weavingRate at 0 and Rate unassigned, so this row's
                        ' commission comes out 0.
                        rateReader.Close()
                        TORVAVIK.components.con2.Close()
                    End Try
                    If reader.GetValue(3) = "M" Then
                        TORVAVIK.components.calculateArea(reader.GetString(6), "Meter")
                        sizeUnit = "Sq.Mtr."
                    ElseIf reader.GetValue(3) = "F" Then
                        TORVAVIK.components.calculateArea(reader.GetString(6), "Feet")
                        sizeUnit = "Sq.Ft."
                    ElseIf reader.GetValue(3) = "Y" Then
                        TORVAVIK.components.calculateArea(reader.GetString(6), "Yard")
                        sizeUnit = "Sq.Yd"
                    ElseIf reader.GetValue(3) = "I" Then
                        TORVAVIK.components.calculateArea(reader.GetString(6), "Inch")
                        sizeUnit = "Sq.Inch."
                    ElseIf reader.GetValue(3) = "P" Then
                        TORVAVIK.components.calculateArea(reader.GetString(6), "Piece")
                        sizeUnit = "Pcs."
                    End If
                    ' IssueArea is received quantity times cAREA: quantity 3 with cAREA 24 gives
                    ' 72. Unit is fixed text whatever the unit code, and the code-specific label
                    ' goes to SizeUnit.
                    orderRow.IssueArea = CDec(CDbl(reader.GetString(2)) * CDbl(TORVAVIK.components.cAREA))
                    orderRow.Unit = " Sq.Feet."
                    orderRow.IssueSize = reader.GetString(6)
                    orderRow.SizeUnit = sizeUnit
                    ' CInt rounds a fractional quantity to the nearest whole number, with halves
                    ' going to the even one, so "2.5" gives 2.
                    orderRow.IssueQuantity = CInt(reader.GetString(2))
                    ' Commission is rate times issue area: rate 15, quantity 2 and cAREA 24 give
                    ' 15 * 48 = 720.
                    orderRow.Comission = CDec(CDbl(weavingRate) * (CDbl(reader.GetString(2)) * CDbl(TORVAVIK.components.cAREA)))
                    totalArea += CDbl(TORVAVIK.components.cAREA) * reader.GetDouble(2)
                    ' con2 serves two readers in turn, each closed before the next opens, and is
                    ' closed once the row is added.
                    TORVAVIK.components.con2.Open()
                    sizeSql = "select * from sheetdetails where quality=@quality and design=@design and siz=@siz"
                    sizeCmd = New MySqlCommand(sizeSql, TORVAVIK.components.con2)
                    sizeCmd.Parameters.AddWithValue("@quality", sheetReader.GetString(0))
                    sizeCmd.Parameters.AddWithValue("@design", sheetReader.GetString(1))
                    sizeCmd.Parameters.AddWithValue("@siz", sheetReader.GetString(3))
                    sizeReader = sizeCmd.ExecuteReader()
                    While sizeReader.Read()
                        sheetCount = sheetCount + 1
                    End While
                    sizeReader.Close()
                    settingSql = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    settingCmd = New MySqlCommand(settingSql, TORVAVIK.components.con2)
                    settingCmd.Parameters.AddWithValue("@quality", sheetReader.GetString(0))
                    settingCmd.Parameters.AddWithValue("@design", sheetReader.GetString(1))
                    settingReader = settingCmd.ExecuteReader()
                    ' Wastage ends as the last setting row's value. The materials and submaterials
                    ' added here are cleared before the grouping below refills the lists.
                    While settingReader.Read()
                        materials.Add(settingReader.GetString(1))
                        subMaterials.Add(settingReader.GetString(2))
                        orderRow.Wastage = CDec(settingReader.GetValue(3))
                    End While
                    settingReader.Close()
                    orderRows.Add(orderRow)
                    TORVAVIK.components.con2.Close()
                    ' These four lists stay parallel, one entry per report row, and feed the
                    ' grouping by quality, design and size.
                    qualities.Add(sheetReader.GetString(0))
                    designs.Add(sheetReader.GetString(1))
                    sizes.Add(sheetReader.GetString(3))
                    areas.Add(CDec(CDbl(reader.GetString(2)) * CDbl(TORVAVIK.components.cAREA)))
                End While
                sheetReader.Close()
                TORVAVIK.components.con1.Close()
            Catch ex As Exception
                TORVAVIK.components.con2.Close()
                TORVAVIK.components.con1.Close()
            End Try
        End While
        reader.Close()
        ' Materials are computed only when CheckBox12 is checked; otherwise materialRows stays
        ' empty and the report gets only order rows.
        If CheckBox12.Checked Then
            groupDesigns = New List(Of String)
            groupQualities = New List(Of String)
            groupSizes = New List(Of String)
            groupTotals = New List(Of Decimal)
            areaSum = 0
            found = False
            ' Builds one group per distinct design, size and quality, in order of first
            ' appearance, with the summed area. Areas A/5x8/Q1 10, B/5x8/Q1 6 and A/5x8/Q1 4 give
            ' groups A 14 and B 6. found and areaSum are reset after every index.
            For i = 0 To designs.Count - 1
                If i = 0 Then
                    groupDesigns.Add(designs(i))
                    groupQualities.Add(qualities(i))
                    groupSizes.Add(sizes(i))
                    For k = 0 To areas.Count - 1
                        If designs(i) = designs(k) And sizes(i) = sizes(k) And qualities(i) = qualities(k) Then areaSum = areaSum + areas(k)
                    Next
                    groupTotals.Add(areaSum)
                Else
                    For k = 0 To groupDesigns.Count - 1
                        If groupDesigns(k) = designs(i) And groupSizes(k) = sizes(i) And groupQualities(k) = qualities(i) Then found = True
                    Next
                    If Not found Then
                        For k = 0 To areas.Count - 1
                            If designs(i) = designs(k) And sizes(i) = sizes(k) And qualities(i) = qualities(k) Then areaSum = areaSum + areas(k)
                        Next
                        groupDesigns.Add(designs(i))
                        groupQualities.Add(qualities(i))
                        groupSizes.Add(sizes(i))
                        groupTotals.Add(areaSum)
                    End If
                End If
                found = False
                areaSum = 0
            Next
            groupMaterials = New List(Of String)
            groupSubMaterials = New List(Of String)
            materials.Clear()
            subMaterials.Clear()
            materialQuantities.Clear()
            ' Each group's requirement is the setting quantity times the group area: 0.5 per unit
            ' over an area of 14 gives 7. A group with no setting rows adds nothing.
            For k = 0 To groupDesigns.Count - 1
                TORVAVIK.components.con3.Open()
                Try
                requirementSql = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"
                requirementCmd = New MySqlCommand(requirementSql, TORVAVIK.components.con3)
                requirementCmd.Parameters.AddWithValue("@quality", groupQualities(k))
                requirementCmd.Parameters.AddWithValue("@design", groupDesigns(k))
                requirementReader = requirementCmd.ExecuteReader()
                While requirementReader.Read()
                    materials.Add(requirementReader.GetString(1))
                    subMaterials.Add(requirementReader.GetString(2))
                    materialQuantities.Add(CDec(CDbl(requirementReader.GetString(0)) * CDbl(groupTotals(k))))
                End While
                requirementReader.Close()
                Finally
                ' Finally closes con3 even when the query fails, but the exception still leaves
                ' the method.
                TORVAVIK.components.con3.Close()
                End Try
            Next
            ' groupTotals is reused for material totals, so from here its entries line up with
            ' groupMaterials, not with the design groups.
            groupTotals.Clear()
            ' Merges requirements by material and submaterial the same way: Wool/Red entries of 7
            ' and 3 become one of 10, kept at the position where Wool/Red first appeared.
            For i = 0 To materials.Count - 1
                qtySum = 0
                found = False
                If i = 0 Then
                    groupMaterials.Add(materials(i))
                    groupSubMaterials.Add(subMaterials(i))
                    For k = 0 To materials.Count - 1
                        If materials(i) = materials(k) And subMaterials(i) = subMaterials(k) Then qtySum = qtySum + materialQuantities(k)
                    Next
                    groupTotals.Add(qtySum)
                    qtySum = 0
                Else
                    qtySum = 0
                    For k = 0 To groupMaterials.Count - 1
                        If groupMaterials(k) = materials(i) And groupSubMaterials(k) = subMaterials(i) Then found = True
                    Next
                    If Not found Then
                        For k = 0 To materials.Count - 1
                            If materials(i) = materials(k) And subMaterials(i) = subMaterials(k) Then qtySum = qtySum + materialQuantities(k)
                        Next
                        groupMaterials.Add(materials(i))
                        groupSubMaterials.Add(subMaterials(i))
                        groupTotals.Add(qtySum)
                    End If
                End If
                qtySum = 0
                found = False
            Next
            For row = 0 To groupMaterials.Count - 1
                materialRow = New repMaterialRequirement()
                materialRow.Material = groupMaterials(row)
                materialRow.SubMaterial = groupSubMaterials(row)
                materialRate = 0
                ' A blank extra percent counts as 0. A non-numeric one throws here. This line is
                ' outside every Try, so the error ends the whole print.
                If txtexp.Text.Trim() = "" Then
                    extraPercent = 0
                Else
                    extraPercent = CInt(txtexp.Text)
                End If
                Try
                    TORVAVIK.components.con2.Open()
                    materialRate = 0
                    ' Among the distinct rates issued for this material on the slip, the last one
                    ' read wins; with no issue row the rate stays 0.
                    materialRateSql = "select distinct(rat) from issuedmaterial where material=@material and submaterial=@submaterial and  id=@id and slipno=@slipno"
                    materialRateCmd = New MySqlCommand(materialRateSql, TORVAVIK.components.con2)
                    materialRateCmd.Parameters.AddWithValue("@material", groupMaterials(row))
                    materialRateCmd.Parameters.AddWithValue("@submaterial", groupSubMaterials(row))
                    materialRateCmd.Parameters.AddWithValue("@id", cmbid.Text)
                    materialRateCmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                    materialRateReader = materialRateCmd.ExecuteReader()
                    Try
                        While materialRateReader.Read()
                            materialRate = CDec(materialRateReader.GetValue(0))
                        End While
                    Catch ex As Exception
                        materialRate = 0
                    End Try
                    materialRateReader.Close()
                    TORVAVIK.components.con2.Close()
                Catch ex As Exception
                    materialRateReader.Close()
                    TORVAVIK.components.con2.Close()
                End Try
                ' Raises the rate by the extra percent: rate 200 with 5 gives 200 + 200 * 5 / 100
                ' = 210.
                materialRate = materialRate + materialRate * extraPercent * 1 / 100
                materialRow.MaterialRate = materialRate
                ' Format rounds the required quantity to three places before it is stored and used
                ' in Ply: 8.4567 becomes 8.457.
                requiredQty = CDec(Format(groupTotals(row), "0.000"))
                materialRow.RequirementQuantity = requiredQty
                issuedQty = 0
                creditQty = 0
                Try
                    issuedQty = 0
                    Try
                        TORVAVIK.components.con2.Open()
                        ' Every matching row is summed, so equal quantities on separate rows all
                        ' count: rows of 5, 5 and 3 give 13.
                        issuedSql = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and  id=@id and slipno=@slipno"
                        qtyCmd = New MySqlCommand(issuedSql, TORVAVIK.components.con2)
                        qtyCmd.Parameters.AddWithValue("@material", groupMaterials(row))
                        qtyCmd.Parameters.AddWithValue("@submaterial", groupSubMaterials(row))
                        qtyCmd.Parameters.AddWithValue("@id", cmbid.Text)
                        qtyCmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                        qtyReader = qtyCmd.ExecuteReader()
                        While qtyReader.Read()
                            issuedQty = CDec(CDbl(issuedQty) + CDbl(qtyReader.GetString(0)))
                        End While
                        qtyReader.Close()
                        TORVAVIK.components.con2.Close()
                    Catch ex As Exception
                        qtyReader.Close()
                        TORVAVIK.components.con2.Close()
                    End Try
                    creditQty = 0
                    Try
                        TORVAVIK.components.con2.Open()
                        ' Credits match the slip number against the challan column, while issues
                        ' match it against slipno.
                        creditSql = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and  id=@id and challan=@challan"
                        qtyCmd = New MySqlCommand(creditSql, TORVAVIK.components.con2)
                        qtyCmd.Parameters.AddWithValue("@material", groupMaterials(row))
                        qtyCmd.Parameters.AddWithValue("@submaterial", groupSubMaterials(row))
                        qtyCmd.Parameters.AddWithValue("@id", cmbid.Text)
                        qtyCmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
                        qtyReader = qtyCmd.ExecuteReader()
                        While qtyReader.Read()
                            creditQty = CDec(CDbl(creditQty) + CDbl(qtyReader.GetString(0)))
                        End While
                        qtyReader.Close()
                        TORVAVIK.components.con2.Close()
                    Catch ex As Exception
                        qtyReader.Close()
                        TORVAVIK.components.con2.Close()
                    End Try
                Catch ex As Exception
                    qtyReader.Close()
                    TORVAVIK.components.con2.Close()
                End Try
                ' BalanceQuantity carries the issued total and Wastage the credited total, the
                ' same values the Ply formula below uses.
                materialRow.BalanceQuantity = issuedQty
                materialRow.Wastage = creditQty
                ' isWeaving holds the text "True" or "False" and is reset for every received row,
                ' so the last received row decides this formula for every material. For weaving,
                ' Ply is (issued - required - credited) * rate: issued 10, required 8.5, credited
                ' 1 and rate 210 give 0.5 * 210 = 105. Otherwise it is (issued - credited) * rate:
                ' (10 - 1) * 210 = 1890.
                If CBool(isWeaving) Then
                    materialRow.Ply = (issuedQty - requiredQty * 1 - creditQty * 1) * materialRate
                Else
                    materialRow.Ply = (issuedQty * 1 - creditQty * 1) * materialRate
                End If
                materialRows.Add(materialRow)
            Next
        End If
        ' My.Forms gives the default form instance, so each print replaces its data sources and
        ' refreshes the same viewer rather than creating another form.
        My.Forms.frmVendorOrdersheetIssueOrder.repVendorOrderSheetBindingSource.DataSource = orderRows
        My.Forms.frmVendorOrdersheetIssueOrder.repMaterialRequirementBindingSource.DataSource = materialRows
        My.Forms.frmVendorOrdersheetIssueOrder.ReportViewer1.RefreshReport()
        If My.Forms.frmVendorOrdersheetIssueOrder.Visible Then
            My.Forms.frmVendorOrdersheetIssueOrder.Focus()
        Else
            My.Forms.frmVendorOrdersheetIssueOrder.Show()
        End If
        ' Closing and reopening con leaves the shared connection open for the code that uses it
        ' after this print.
        TORVAVIK.components.con.Close()
        TORVAVIK.components.con.Open()
        Return result
    End Function

End Class
