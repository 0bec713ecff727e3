' Fills the carpet issue screen from MySQL and saves or splits the issue. On load it fills the
' order-sheet, contractor, street and lookup combo boxes, proposes the next slip number and shows
' the highest carpet number in txtLcno. Choosing an order sheet rebuilds the headers and rows of
' list from sheetdetails, each row carrying its collection, contract rate, incentive and size.
' Selecting rows copies their values into the edit boxes and rebuilds material totals, with
' transferMaterials and seperateMaterial sharing len, z and matArr1 and relying on
' list_SelectedIndexChanged to reset len and z first. Button2 checks the inputs, saves through
' SplitIssueOrder in a transaction or through saveData, adds a bare contractor row when the id is
' new, and opens a fresh Issueorder2.
Imports MySql.Data.MySqlClient
''' <summary>
''' The parts of the issue screen that this older copy lacks, as Issueorder has them.
''' </summary>
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ExecuteReader runs before the Try, so a failing query throws to the caller; only errors
    ''' while reading show the message. The items are cleared first, but the autocomplete source is
    ''' appended to on each call.
    ''' </summary>
    Function LoadOrders() As Boolean
        Dim sql As String = "select distinct (osno) from purchase order by osno"
        Dim smd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)
        Dim drr As MySqlDataReader = smd.ExecuteReader()
        Try
            txtordersheet.Items.Clear()
            While drr.Read()
                txtordersheet.Items.Add(drr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(drr.GetString(0))

            End While
            drr.Close()


        Catch ex As Exception
            MsgBox("Error in loading order sheets.", MsgBoxStyle.Critical, "Error")
        Finally
            drr.Close()
        End Try
    End Function

    Function SLPNO()
        Dim str As String = "select distinct(slipno) from issueorder"
        Dim cmd As New MySqlCommand(str, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            ' Values are compared as Double rather than as text, so slips "9" and "10" give 11. No
            ' rows give 1, and a slip that won't convert to Double, such as NULL, empties the box
            ' through the catch.
            Dim no As Double = 0
            Do While dr.Read
                Dim v As Double = dr.GetValue(0)
                If v > no Then no = v
            Loop
            dr.Close()
            ' Highest slip 41 puts 42 in both slip boxes.
            txtSlipNo.Text = no + 1
        Catch ex As Exception
            txtSlipNo.Text = ""
        Finally
            dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Scans every carpetno row and compares it as text with txtBaleNo, so "0101" and "101" count
    ''' as different. A match sets cno_exst to 1, warns, refocuses the box and returns False; no
    ''' match returns True. An exception, including a NULL carpetno, falls to the empty Catch and
    ''' the function returns False with no message.
    ''' </summary>
    Function CHK_CNO() As Boolean
        Try
            Dim hcno As String = txtBaleNo.Text
            cno_exst = 0
            Dim strx As String = "select carpetno from  carpetno"
            Dim cmdx As New MySqlCommand(strx, con)
            Dim drx As MySqlDataReader = cmdx.ExecuteReader
            Do While drx.Read()
                If (drx.GetString(0) = hcno) Then
                    cno_exst = 1
                    MsgBox("This carpetno already Exists!")
                    txtBaleNo.Focus()
                    drx.Close()
                    Return (False)
                End If
            Loop
            drx.Close()
            Return (True)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Builds the rows of list for the sheet typed in txtordersheet, reading sheetdetails columns
    ''' by position. Rows whose columns 5 and 7 are equal are skipped; the others get quantity
    ''' column 5 minus column 7 and a range from column 9 plus column 7 up to column 10, e.g. 10, 4,
    ''' 101 and 110 give 6 and "105-110". The helper lists are parallel: entry n of each belongs to
    ''' the same kept row, which the second loop relies on.
    ''' </summary>
    Function chk()
        list.Items.Clear()
        'sheet detail
        Dim Q0 As New List(Of String)
        Dim L0 As New List(Of String)
        Dim D0 As New List(Of String)
        Dim C0 As New List(Of String)
        Dim K0 As New List(Of String)
        sizeL.Clear()
        Dim R0 As New List(Of String)
        Dim Q1 As String
        Dim R1 As New List(Of String)
        Dim R2 As New List(Of String)

        Q1 = "select * from sheetdetails where osno=@osno"
        Dim cmd As New MySqlCommand(Q1, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim Mcontr As New List(Of String)
        Dim Mincntv As New List(Of String)
        Try
            Do While dr.Read
                Dim pending As Integer = dr.GetInt16(5)
                Dim total As Integer = dr.GetInt16(7)
                If pending = total Then
                    GoTo label
                End If
                Q0.Add(dr.GetValue(5) - dr.GetValue(7))
                D0.Add(dr.GetValue(9) + dr.GetValue(7) & "-" & dr.GetValue(10))
                K0.Add(dr.GetValue(14))
                C0.Add(dr.GetValue(2))
                L0.Add(dr.GetValue(4))
                R0.Add(dr.GetString(8))
                sizeL.Add(dr.GetValue(1))
                Dim s As String
                s = dr.GetValue(1)
                R2.Add(dr.GetValue(3))
                calculateArea(dr.GetValue(1), len)
                R1.Add(cAREA)

                ' dr still holds con open for reading, so the rate lookup uses the second
                ' connection con1, opened and closed once per row.
                con1.Open()
                Q1 = "select rate,comision from contractrate where cid=@cid and quality=@quality"
                Dim Crc As New MySqlCommand(Q1, con1)
                Crc.Parameters.AddWithValue("@cid", txtId.Text)
                Crc.Parameters.AddWithValue("@quality", dr.GetValue(14))
                Dim Drc As MySqlDataReader = Crc.ExecuteReader
                ' No contractrate row for this contractor id and the column-14 value gives "0.00"
                ' for both rate and incentive, keeping Mcontr and Mincntv aligned with the other
                ' lists.
                If (Drc.Read()) Then
                    Mcontr.Add(Drc.GetValue(0))
                    Mincntv.Add(Drc.GetValue(1))

                Else
                    Mcontr.Add("0.00")
                    Mincntv.Add("0.00")
                End If
                Drc.Close()
                con1.Close()
label:

            Loop
        Catch ex As Exception
        Finally
            ' Any error ends the read silently; rows kept so far are still listed by the loop
            ' below.
            dr.Close()
            con1.Close()
        End Try

        For i As Integer = 0 To Mincntv.Count - 1 'jo pending hai wahi khareede
            Dim colc As String

            Dim Qcs As String = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmd3 As New MySqlCommand(Qcs, con)
            cmd3.Parameters.AddWithValue("@quality", K0(i))
            cmd3.Parameters.AddWithValue("@design", C0(i))
            cmd3.Parameters.AddWithValue("@color", L0(i))
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            ' With no collection row, GetValue throws and the collection column is left empty.
            dr3.Read()
            Try
                colc = dr3.GetValue(0)
            Catch ex As Exception
                colc = ""
            End Try
            dr3.Close()

            list.Items.Add(Q0(i))
            list.Items(i).SubItems.Add(D0(i))

            list.Items(i).SubItems.Add(colc) 'collection no

            list.Items(i).SubItems.Add(K0(i))
            list.Items(i).SubItems.Add(C0(i))
            list.Items(i).SubItems.Add(L0(i))

            Dim Qs As String
            Dim drS As MySqlDataReader
            ' Without SHOW_KHAP_SIZE the stored size is shown. With it, the stored size is looked
            ' up as ms and khap is shown instead, with the area recomputed from it; a failed
            ' lookup shows the stored size and keeps the area already computed from it.
            If SHOW_KHAP_SIZE = False Then
                list.Items(i).SubItems.Add(sizeL(i))
            Else
                If RadioButton1.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"

                ElseIf RadioButton2.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton5.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton4.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf rbPcs.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                End If

                Try
                    Dim cmdS As MySqlCommand = New MySqlCommand(Qs, con)
                    cmdS.Parameters.AddWithValue("@ms", sizeL(i))
                    drS = cmdS.ExecuteReader
                    drS.Read()
                    list.Items(i).SubItems.Add(drS.GetValue(0))
                    calculateArea(drS.GetValue(0), len)

                    R1(i) = cAREA
                    drS.Close()
                Catch ex As Exception
                    list.Items(i).SubItems.Add(sizeL(i))
                Finally
                    drS.Close()
                End Try
            End If

            ' Subitem order has to match CreateListHeaders: Ref No, Area, Rate, an empty Pay Mode,
            ' Incentive, then the stored size and column 8 in the two unnamed columns;
            ' list_SelectedIndexChanged reads column 8's value as tnoVar from index 13.
            list.Items(i).SubItems.Add(R2(i))
            list.Items(i).SubItems.Add(R1(i))

            list.Items(i).SubItems.Add(Mcontr(i))
            list.Items(i).SubItems.Add("")
            list.Items(i).SubItems.Add(Mincntv(i))
            list.Items(i).SubItems.Add(sizeL(i))
            list.Items(i).SubItems.Add(R0(i))

        Next
    End Function

    ''' <summary>
    ''' list.Clear drops items as well as columns, so rows are loaded after this. Fourteen columns
    ''' are always made, Area 1 pixel wide and the last two 0 wide; Osno is added only when
    ''' CheckBox3 or CheckBox5 is checked, matching the extra subitem LoadOrderData adds in that
    ''' case.
    ''' </summary>
    Function CreateListHeaders() As Boolean
        list.Clear()
        list.Columns.Add("Quantity", 60)
        list.Columns.Add("Carpet No", 100)
        list.Columns.Add("Collection", 80)
        list.Columns.Add("Quality", 100)
        list.Columns.Add("Design", 100)
        list.Columns.Add("Color", 120)
        list.Columns.Add("Size", 100)
        list.Columns.Add("Ref No", 100)
        list.Columns.Add("Area", 1)
        list.Columns.Add("Rate", 100)
        list.Columns.Add("Pay Mode", 100)
        list.Columns.Add("Incentive", 100)
        list.Columns.Add("", 0)
        list.Columns.Add("", 0)
        If CheckBox3.Checked = True Or CheckBox5.Checked = True Then
            list.Columns.Add("Osno", 60)
        End If
    End Function

    ''' <summary>
    ''' Called once per selected row after list_SelectedIndexChanged resets len and z, so len grows
    ''' across the rows of one selection and matArr1 is resized for their total. The first query
    ''' only counts rows; the second lists them for the given color.
    ''' </summary>
    Function transferMaterials(ByVal q As String, ByVal d As String, ByVal c As String)
        Dim dr2 As MySqlDataReader

        ' The rows of this line follow those of lines listed before it in the same pass.
        i = listMaterials.Items.Count
        Dim str As String = "select material from materialsetting where quality=@quality and design=@design"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@quality", q)
        cmd.Parameters.AddWithValue("@design", d)
        Dim dr As MySqlDataReader = cmd.ExecuteReader


        Try
            While dr.Read
                ' len is a field and is not reset here, e.g. 3 rows for the first selected line
                ' and 2 for the second bring it to 5.
                len = len + 1
            End While
            dr.Close()

            ' VB array bounds are upper bounds, so this gives len+1 rows (0..len) with a name and
            ' a quantity column. The count ignores color, so there are at least as many slots as
            ' the color-filtered rows read below. ReDim drops earlier totals, so the z slots of
            ' lines listed before this one in the same pass are copied back.
            Dim kept(,) As String = matArr1
            ReDim matArr1(len, 1)
            ' Array.Copy treats both two-column arrays as flat row-major sequences, so z * 2
            ' elements are exactly the first z name and quantity pairs, e.g. z = 3 copies 6.
            If i > 0 Then Array.Copy(kept, matArr1, z * 2)

            Dim str2 As String = "select submaterial, quantity from materialsetting where quality=@quality and design=@design and color=@color"
            Dim cmd2 As New MySqlCommand(str2, con)
            cmd2.Parameters.AddWithValue("@quality", q)
            cmd2.Parameters.AddWithValue("@design", d)
            cmd2.Parameters.AddWithValue("@color", c)
            dr2 = cmd2.ExecuteReader


            While (dr2.Read())

                ' i continues from listMaterials.Items.Count, so Items(i) is the row just added,
                ' and seperateMaterial then merges its quantity into matArr1 under the name's
                ' first word.
                listMaterials.Items.Add(dr2.GetString(0))
                listMaterials.Items(i).SubItems.Add(dr2.GetFloat(1))
                seperateMaterial(dr2.GetString(0), dr2.GetFloat(1))

                i = i + 1
            End While
            dr2.Close()
        Catch ex As Exception
        Finally
            ' Errors are ignored; listMaterials keeps the rows added before the failure.
            dr.Close()
            dr2.Close()
        End Try

    End Function

    ''' <summary>
    ''' The key is the text before the first space, e.g. "Wool 2ply" gives "Wool"; with no space the
    ''' whole name is used. A name starting with a space also keeps its full text, because the copy
    ''' loop runs zero times and space stays False.
    ''' </summary>
    Function seperateMaterial(ByVal mat As String, ByVal qnty As Decimal) As Boolean
        Dim str As String
        Dim val(100) As Char
        Dim pos As Integer
        Dim x As Integer
        Dim ori As Boolean = False
        Dim space As Boolean = False
        val = mat.ToCharArray
        For pos = 0 To val.Length - 1
            If val(pos) = " " Then
                For x = 0 To pos - 1
                    str = str & val(x)
                    space = True
                Next
                Exit For
            End If
        Next
        If Not space Then
            str = mat
        End If

        ' Scans slots 0 to len for the key and adds to its quantity, e.g. "Wool 2ply" 1.5 then
        ' "Wool red" 2 leave "Wool" at 3.5, kept as text since matArr1 holds strings.
        For pos = 0 To len
            If matArr1(pos, 0) = str Then
                ori = True
                matArr1(pos, 1) += Convert.ToDouble(qnty)
                Exit For
            End If
        Next

        ' A new key takes slot z and moves z on, so z counts the slots filled since the selection
        ' began.
        If ori = False Then

            matArr1(z, 0) = str
            matArr1(z, 1) = qnty

            z = z + 1
        End If
    End Function

    Function checkOSName() As Boolean
        ' isOSName decides whether the label shows POName or OSName from components.
        If TORVAVIK.components.isOSName Then
            lblOsNo.Text = TORVAVIK.components.POName
        Else
            lblOsNo.Text = TORVAVIK.components.OSName
        End If

    End Function

    ''' <summary>
    ''' Both id boxes get the same contractor ids in cid order; their items are cleared but their
    ''' autocomplete sources are appended to.
    ''' </summary>
    Function loadId() As Boolean
        Dim dr As MySqlDataReader = Nothing
        txtId.Items.Clear()
        cmbid.Items.Clear()

        Dim sql = "select cid from contractor order by cid "
        Dim cmd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)

        Try
            dr = cmd.ExecuteReader

            While dr.Read
                txtId.Items.Add(dr.GetValue(0))

                txtId.AutoCompleteCustomSource.Add(dr.GetString(0))

                cmbid.Items.Add(dr.GetValue(0))
                cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            ' Unlike the material loaders, this failure is reported to the user rather
            ' than ignored.
            MsgBox("Error in loading contractor's id.", MsgBoxStyle.Critical, "Error")
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' If ExecuteReader itself fails, dr stays Nothing, the message appears and the guarded Close
    ''' is skipped.
    ''' </summary>
    Function loadAddress() As Boolean
        Dim str As String = "select distinct(street) from contractor order by street "
        Dim cmd As New MySqlCommand(str, con)
        Dim dr As MySqlDataReader
        Try
            dr = cmd.ExecuteReader
            ComboBox1.Items.Clear()
            Do While dr.Read()
                ComboBox1.Items.Add(dr.GetValue(0))
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()

        Catch ex As Exception
            MsgBox("Error in loading contractor's id.", MsgBoxStyle.Critical, "Error")
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills six lookup boxes, appending to their items and autocomplete sources without clearing
    ''' them. Each ExecuteReader runs before its Try, so a failing query throws out and stops the
    ''' boxes after it; errors while reading are ignored.
    ''' </summary>
    Function loadAll() As Boolean

        Dim cmd1 As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim cmd4 As MySqlCommand
        Dim cmd5 As MySqlCommand
        Dim cmd6 As MySqlCommand
        Dim sql As Object
        sql = "select distinct(bcode) from buyer"
        cmd1 = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader = cmd1.ExecuteReader
        Try
            While dr.Read
                txtbuyercode.Items.Add(dr.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try

       
        sql = "select distinct(quality) from quality order by quality "
        cmd2 = New MySqlCommand(sql, con)
        Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            While dr2.Read
                txtquality.Items.Add(dr2.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(dr2.GetString(0))
            End While
            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try

        sql = "select distinct(design) from design order by design "
        cmd3 = New MySqlCommand(sql, con)
        Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While dr3.Read
                txtdesign.Items.Add(dr3.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception
        Finally
            dr3.Close()
        End Try

        sql = "select distinct(siz) from siz order by siz "
        cmd4 = New MySqlCommand(sql, con)
        Dim dr4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While dr4.Read
                txtsize.Items.Add(dr4.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(dr4.GetString(0))
            End While
            dr4.Close()
        Catch ex As Exception
        Finally
            dr4.Close()
        End Try

        sql = "select distinct(color) from color order by color "
        cmd5 = New MySqlCommand(sql, con)
        Dim dr5 As MySqlDataReader = cmd5.ExecuteReader
        Try
            While dr5.Read
                txtcolor.Items.Add(dr5.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr5.GetString(0))

            End While

        Catch ex As Exception
        Finally
            ' dr5 is closed only here, which still frees con before cmd6 opens the next reader.
            dr5.Close()
        End Try

        sql = "select distinct(shape) from shape order by shape "
        cmd6 = New MySqlCommand(sql, con)
        Dim dr6 As MySqlDataReader = cmd6.ExecuteReader
        Try
            While dr6.Read
                txtshape.Items.Add(dr6.GetString(0))
                txtshape.AutoCompleteCustomSource.Add(dr6.GetString(0))
            End While
            dr6.Close()
        Catch ex As Exception
        Finally
            dr6.Close()
        End Try
    End Function

    ''' <summary>
    ''' Keeps, for each carpetno value, only its digits read as one number, e.g. "AB0123" gives 123
    ''' and "A1B2" gives 12, and puts the largest into txtLcno; no rows give 0. Errors other than
    ''' the per-digit overflow propagate after the reader closes.
    ''' </summary>
    Public Function auto_crptno()
        Dim LgSubStrId As Integer
        Dim subStrid As Integer
        Dim j As Integer
        Dim mychar As String
        Dim txtScareted As String = ""
        Dim num As Integer
        Dim cmd As MySqlCommand
        Dim strLgSubStr As String
        Dim sql As String = "select carpetno from carpetno"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        LgSubStrId = 0
        Try
        Do While dr.Read()
            subStrid = 0 : txtScareted = ""
            strLgSubStr = dr.GetValue(0)
            For j = 1 To strLgSubStr.Length
                mychar = Mid(strLgSubStr, j, 1)
                If mychar = Nothing Then
                ElseIf IsNumeric(mychar) Then
                    num = CInt(mychar)
                    Try
                        ' A digit that would overflow Integer raises and is skipped, leaving the
                        ' value built so far.
                        subStrid = (subStrid * 10) + num
                    Catch ex As Exception

                    End Try
                End If
                If IsNumeric(mychar) = False Then
                    If Not Mid(strLgSubStr, j, 1) = "" Then
                        txtScareted = txtScareted + mychar
                    End If
                End If
            Next
            If subStrid > LgSubStrId Then
                LgSubStrId = subStrid
            End If
        Loop
        Finally
            dr.Close()
        End Try
        ' Shows the largest carpet number found, the last one used: the quantity is added to it.
        txtLcno.Text = LgSubStrId.ToString()
    End Function

    ''' <summary>
    ''' Keeps txtSubJobOrder enabled only while cbSubJobOrder is checked; the load handler calls it
    ''' so the box starts in step with the check box.
    ''' </summary>
    Private Sub EnableDisableSubJobOrder()
        txtSubJobOrder.Enabled = cbSubJobOrder.Checked
    End Sub

    Private Sub cbSubJobOrder_CheckedChanged(sender As Object, e As EventArgs) Handles cbSubJobOrder.CheckedChanged
        EnableDisableSubJobOrder()
    End Sub

    ''' <summary>
    ''' The sheet number comes from the osno field with CheckBox3, from sheetdetails by design with
    ''' CheckBox5, and otherwise from the typed text. The labels take PO number, buyer code and date
    ''' from the first ordersheet row; with no row GetValue throws, the error is ignored and the
    ''' labels keep their old text.
    ''' </summary>
    Function loadRecord() As Boolean
        Dim s As String = "select buyercode, dat, pono from ordersheet where osno=@osno"
        Dim sheetNo As String
        If CheckBox3.Checked = True Then
            sheetNo = osno
        ElseIf CheckBox5.Checked = True Then
            Dim cmdD As New MySqlCommand("select distinct(osno) from sheetdetails where design=@key ", con)
            cmdD.Parameters.AddWithValue("@key", txtordersheet.Text)
            Dim drD As MySqlDataReader = cmdD.ExecuteReader
            sheetNo = ""
            ' With several sheets for the design the last one read wins; none leaves an empty
            ' sheet number.
            Do While drD.Read
                sheetNo = drD.GetString(0)
            Loop
            drD.Close()
        Else

            sheetNo = txtordersheet.Text
        End If

        Dim cmd As New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@osno", sheetNo)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            dr.Read()
            lblPoNo.Text = "P.O. No. : " & dr.GetValue(2)
            lblBuyerCode.Text = "Buyer Code : " & dr.GetValue(0)
            lblOrderDate.Text = "Order Date : " & dr.GetValue(1)
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Finds the sheet's unit from ordersheet.len, then lists sheetdetails rows chosen by color
    ''' (CheckBox3), design (CheckBox5) or osno, sorted by the column named in shtby with Design as
    ''' the fallback. It builds the same parallel lists and column layout as chk, plus column 0 of
    ''' each row for the Osno column when that column exists.
    ''' </summary>
    Function LoadOrderData() As Boolean
        list.Items.Clear()

        Dim Q0 As New List(Of String)
        Dim L0 As New List(Of String)
        Dim D0 As New List(Of String)
        Dim C0 As New List(Of String)
        Dim K0 As New List(Of String)
        sizeL.Clear()
        Dim R0 As New List(Of String)
        Dim Q1 As String
        Dim R1 As New List(Of String)
        Dim R2 As New List(Of String)
        Dim isLen As New List(Of String)
        isLen.Clear()
        Dim osno As String = ""
        ' This local len, the unit name, shadows the field len used by the material code, so
        ' calculateArea below receives "Meter", "Feet" and so on.
        Dim len As String
        Dim Q2 As String
        Dim sheetNo As String
        Dim sl As String
        ' In color or design mode the last osno read decides the unit, and that unit is used for
        ' every row listed.
        If CheckBox3.Checked = True Then
            sl = "select distinct(osno) from sheetdetails where color=@key "
            Dim cmdC As New MySqlCommand(sl, con)
            cmdC.Parameters.AddWithValue("@key", txtordersheet.Text)
            Dim drOsno As MySqlDataReader = cmdC.ExecuteReader
            Do While drOsno.Read
                osno = drOsno.GetString(0)
            Loop
            drOsno.Close()
            Q2 = "select len from ordersheet where osno=@osno"
            sheetNo = osno
        Else
            If CheckBox5.Checked = True Then
                sl = "select distinct(osno) from sheetdetails where design=@key "
                Dim cmdC As New MySqlCommand(sl, con)
                cmdC.Parameters.AddWithValue("@key", txtordersheet.Text)
                Dim drOsno As MySqlDataReader = cmdC.ExecuteReader
                Do While drOsno.Read
                    osno = drOsno.GetString(0)
                Loop
                drOsno.Close()
                Q2 = "select len from ordersheet where osno=@osno"
                sheetNo = osno
            Else
                Q2 = "select len from ordersheet where osno=@osno"
                sheetNo = txtordersheet.Text
            End If
        End If

        Dim cmd2 As New MySqlCommand(Q2, con)
        cmd2.Parameters.AddWithValue("@osno", sheetNo)
        Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            dr2.Read()
            ' Each one-letter code checks its unit radio button and names the unit, e.g. "F" gives
            ' Feet. Any other code leaves len unset and the radio buttons as they were; a missing
            ' row is absorbed by the empty Catch.
            If dr2.GetValue(0) = "M" Then
                RadioButton1.Checked = True
                len = "Meter"
            ElseIf dr2.GetValue(0) = "F" Then
                RadioButton2.Checked = True
                len = "Feet"
            ElseIf dr2.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
                len = "Yard"
            ElseIf dr2.GetValue(0) = "I" Then
                RadioButton4.Checked = True
                len = "Inch"
            ElseIf dr2.GetValue(0) = "P" Then
                rbPcs.Checked = True
                len = "Piece"
            End If

            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try

        ' shtby picks the ORDER BY column; every one of the nine queries binds the typed text as
        ' @key.
        If shtby.Text = "Quality" Then
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Quality "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Quality "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Quality "
            End If

        ElseIf shtby.Text = "Color" Then
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Color "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Color "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Color "
            End If

        Else
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Design "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Design "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Design "
            End If
        End If

        Dim cmd As New MySqlCommand(Q1, con)
        cmd.Parameters.AddWithValue("@key", txtordersheet.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim Mcontr As New List(Of String)
        Dim Mincntv As New List(Of String)
        Try
        Do While dr.Read
            Dim pending As Integer = dr.GetInt16(5)
            Dim total As Integer = dr.GetInt16(7)
            ' With CheckBox2 checked, rows whose columns 5 and 7 are equal, e.g. 10 and 10, are
            ' listed too with quantity 0; otherwise they are skipped.
            If (CheckBox2.Checked = False) Then
                If pending = total Then
                    GoTo label
                End If
            End If
            Q0.Add(dr.GetValue(5) - dr.GetValue(7))
            D0.Add(dr.GetValue(9) + dr.GetValue(7) & "-" & dr.GetValue(10))
            K0.Add(dr.GetValue(14))
            C0.Add(dr.GetValue(2))
            L0.Add(dr.GetValue(4))
            R0.Add(dr.GetString(8))
            sizeL.Add(dr.GetValue(1))
            isLen.Add(dr.GetString(0))
            Dim s As String
            s = dr.GetValue(1)
            R2.Add(dr.GetValue(3))

            calculateArea(dr.GetValue(1), len)
            R1.Add(cAREA)

            con1.Open()
            Q1 = "select rate,comision from contractrate where cid=@cid and quality=@quality"

            Dim Crc As New MySqlCommand(Q1, con1)
            Crc.Parameters.AddWithValue("@cid", txtId.Text)
            Crc.Parameters.AddWithValue("@quality", dr.GetValue(14))
            Dim Drc As MySqlDataReader = Crc.ExecuteReader
            If (Drc.Read()) Then
                Try
                    ' An empty or NULL rate or commission becomes "0.00"; GetString throws on NULL
                    ' and the catch supplies the default.
                    If Drc.GetString(0) = "" Then
                        Mcontr.Add("0.00")
                    Else
                        Mcontr.Add(Drc.GetValue(0))
                    End If
                Catch ex As Exception
                    Mcontr.Add("0.00")
                End Try

                Try
                    If Drc.GetString(1) = "" Then
                        Mincntv.Add("0.00")
                    Else
                        Mincntv.Add(Drc.GetValue(1))
                    End If

                Catch ex As Exception
                    Mincntv.Add("0.00")

                End Try
            Else
                Mcontr.Add("0.00")
                Mincntv.Add("0.00")

            End If
            Drc.Close()
            con1.Close()
label:

        Loop
        Finally
            ' There is no Catch, so a read error propagates after the reader and con1 are closed.
            dr.Close()
            con1.Close()
        End Try
        For i As Integer = 0 To Q0.Count - 1 'jo pending hai wahi khareede
            Dim colc As String

            Dim Qcs As String = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmd3 As New MySqlCommand(Qcs, con)
            cmd3.Parameters.AddWithValue("@quality", K0(i))
            cmd3.Parameters.AddWithValue("@design", C0(i))
            cmd3.Parameters.AddWithValue("@color", L0(i))
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            dr3.Read()
            Try
                colc = dr3.GetValue(0)
            Catch ex As Exception
                colc = ""
            End Try
            dr3.Close()

            list.Items.Add(Q0(i))
            list.Items(i).SubItems.Add(D0(i))
            list.Items(i).SubItems.Add(colc) 'collection no

            list.Items(i).SubItems.Add(K0(i))
            list.Items(i).SubItems.Add(C0(i))
            list.Items(i).SubItems.Add(L0(i))

            Dim Qs As String
            Dim drS As MySqlDataReader
            If SHOW_KHAP_SIZE = False Then
                list.Items(i).SubItems.Add(sizeL(i))
            Else
                ' Metre and feet sheets show khap for the stored size; yard, inch and piece sheets
                ' select ms back, so a found row shows the stored size unchanged and only the area
                ' is recomputed.
                If RadioButton1.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"

                ElseIf RadioButton2.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton5.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                ElseIf RadioButton4.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                ElseIf rbPcs.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                End If

                Try
                    Dim cmdS As MySqlCommand = New MySqlCommand(Qs, con)
                    cmdS.Parameters.AddWithValue("@ms", sizeL(i))
                    drS = cmdS.ExecuteReader
                    drS.Read()
                    list.Items(i).SubItems.Add(drS.GetValue(0))
                    calculateArea(drS.GetValue(0), len)
                    R1(i) = cAREA
                    drS.Close()
                Catch ex As Exception
                    list.Items(i).SubItems.Add(sizeL(i))
                Finally
                    drS.Close()
                End Try
            End If

            list.Items(i).SubItems.Add(R2(i))
            list.Items(i).SubItems.Add(R1(i))

            list.Items(i).SubItems.Add(Mcontr(i))
            list.Items(i).SubItems.Add("")
            list.Items(i).SubItems.Add(Mincntv(i))
            list.Items(i).SubItems.Add(sizeL(i))
            list.Items(i).SubItems.Add(R0(i))
            ' Column 0 of the row goes into the Osno column only when CreateListHeaders added it.
            If CheckBox3.Checked = True Or CheckBox5.Checked = True Then
                list.Items(i).SubItems.Add(isLen(i))
            End If

        Next
    End Function

    ''' <summary>
    ''' listFirstBale gets the text before the first "-", e.g. "101-105" gives 101; text without "-"
    ''' is taken whole.
    ''' </summary>
    Function seprateBale(ByVal bal As String) As Boolean
        Dim Bale As String = bal
        Dim balewords() As String = Bale.Split("-")
        listFirstBale = balewords(0)

    End Function

    ''' <summary>
    ''' Checks in order and stops at the first failure: List1 empty, no contractor id, no sub job
    ''' number. Only the all-clear case returns True; the message cases return the default False.
    ''' </summary>
    Private Function CheckInputField() As Boolean
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
        ElseIf txtId.Text = "" Then
            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")
        ElseIf txtSubJobOrder.Text = "" Then
            MsgBox("Please Enter sub job order no.", MsgBoxStyle.Exclamation, "Sub job no.")
            txtSubJobOrder.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs only after a Yes and a passing CheckInputField. Each List1 row is written under the sub
    ''' job number, and the issueorder row of the original slip for the same osno and tno is reduced
    ''' by the row's quantity. An error in a row's writes rolls back, shows the error and leaves the
    ''' screen open; success commits once after all rows and reopens the screen.
    ''' </summary>
    Private Sub SplitIssueOrder(ByVal con As MySqlConnection)
        If MsgBox("Are you sure to Split Carprts ?", MsgBoxStyle.YesNo, "Split Carpets ") = MsgBoxResult.No Then
            Exit Sub

        Else
            Dim drr As MySqlDataReader
            If Not CheckInputField() Then Exit Sub
            Dim str As String
            Dim slipno As String = txtSlipNo.Text
            Dim tran As MySqlTransaction = con.BeginTransaction()

            For i = 0 To List1.Items.Count - 1
                Dim cmdd As MySqlCommand
                Dim unit As String = ""

                unit = List1.Items(i).SubItems(16).Text

                Dim Carpets As Integer = List1.Items(i).Text

                str = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
                cmdd = New MySqlCommand(str, con)
                cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                Dim new_MasterRate As Integer

                Try
                    drr = cmdd.ExecuteReader
                    While drr.Read
                        new_MasterRate = drr.GetValue(4)
                    End While
                Catch ex As Exception

                Finally
                    drr.Close()
                End Try
                ' The unit from SubItems(16) is stored as its letter, e.g. "Feet" or "F" both give
                ' "F"; any other text is stored as it is.
                If unit = "Meter" Or unit = "M" Then
                    unit = "M"
                ElseIf unit = "Feet" Or unit = "F" Then
                    unit = "F"
                ElseIf unit = "Yard" Or unit = "Y" Then
                    unit = "Y"
                ElseIf unit = "Inch" Or unit = "I" Then
                    unit = "I"
                ElseIf unit = "Piece" Or unit = "P" Then
                    unit = "P"
                End If

                Dim abcd As String = List1.Items(i).SubItems(1).Text
                Dim words() As String = abcd.Split("-")
                Dim firstBale As Integer
                Dim new_Bale As Integer
                firstBale = words(0)
                new_Bale = firstBale

                ' The end number counts quantity - 1 steps from the first, e.g. "101-105" with
                ' quantity 3 gives startbale 101 and endbale 103; a quantity of 0 or 1 gives
                ' endbale equal to startbale.
                For j As Integer = 1 To List1.Items(i).Text - 1
                    new_Bale = new_Bale + 1
                Next
                Try
                    ' The slipno column gets txtSubJobOrder, so the split lines are filed under
                    ' the sub job number rather than txtSlipNo.
                    str = "insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@cid, @osno, @dt, @qty, @tno, @subjob, @unit, @startbale, @endbale, @ddat, @size)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@dt", dt.Text)
                    cmdd.Parameters.AddWithValue("@qty", List1.Items(i).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@unit", unit)
                    cmdd.Parameters.AddWithValue("@startbale", CStr(firstBale))
                    cmdd.Parameters.AddWithValue("@endbale", CStr(new_Bale))
                    cmdd.Parameters.AddWithValue("@ddat", ddat.Text)
                    cmdd.Parameters.AddWithValue("@size", List1.Items(i).SubItems(6).Text)
                    cmdd.ExecuteNonQuery()

                    ' Quality is stored with a space appended, and color comes from SubItems(5).
                    str = "insert into isudetails values(@cid, @osno, @subjob, @quality, @design, @color, @tno, @rate, @comission)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text & " ")
                    cmdd.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
                    cmdd.Parameters.AddWithValue("@color", List1.Items(i).SubItems(5).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
                    cmdd.Parameters.AddWithValue("@comission", List1.Items(i).SubItems(11).Text)
                    cmdd.ExecuteNonQuery()
                    firstBale = firstBale + 1

                    str = "insert into isumasterrate values(@cid, @osno, @subjob, @rate, @masterrate, @comission, @quality, @design, @size)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
                    cmdd.Parameters.AddWithValue("@masterrate", List1.Items(i).SubItems(15).Text)
                    cmdd.Parameters.AddWithValue("@comission", List1.Items(i).SubItems(11).Text)
                    cmdd.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text & " ")
                    cmdd.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
                    cmdd.Parameters.AddWithValue("@size", List1.Items(i).SubItems(6).Text)
                    cmdd.ExecuteNonQuery()

                    For k = 0 To listGuchhiHidden.Items.Count - 1
                        ' Matching compares against txtSlipNo, the original slip, while the
                        ' inserted isumatrate row carries the sub job number.
                        If List1.Items(i).SubItems(1).Text = listGuchhiHidden.Items(k).SubItems(3).Text And List1.Items(i).SubItems(14).Text = listGuchhiHidden.Items(k).SubItems(6).Text And txtSlipNo.Text = listGuchhiHidden.Items(k).SubItems(5).Text And txtId.Text = listGuchhiHidden.Items(k).SubItems(4).Text Then
                            str = "insert into isumatrate values(@cid, @osno, @subjob, @mat, @matqty, @matrate)"
                            cmdd = New MySqlCommand(str, con)
                            cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                            cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                            cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                            cmdd.Parameters.AddWithValue("@mat", listGuchhiHidden.Items(k).SubItems(0).Text)
                            cmdd.Parameters.AddWithValue("@matqty", listGuchhiHidden.Items(k).SubItems(1).Text)
                            cmdd.Parameters.AddWithValue("@matrate", listGuchhiHidden.Items(k).SubItems(2).Text)
                            cmdd.ExecuteNonQuery()
                        End If
                    Next
                    ' e.g. an original slip row with quantity 10 split by 3 carpets is left at 7.
                    ' Only rows with the original slipno change, so the new sub job rows keep
                    ' their full quantity.
                    str = "update issueorder set quantity=quantity - @carpets where osno=@osno and tno=@tno and slipno=@slipno"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@carpets", Carpets)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@slipno", slipno)
                    cmdd.ExecuteNonQuery()
                Catch ex As Exception
                    tran.Rollback()
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End Try
            Next
            tran.Commit()
            MsgBox("Successfully saved", MsgBoxStyle.Information, "Split order sheet")

            ' ShowDialog blocks until the new screen is closed; only then is this one hidden and
            ' closed.
            Dim obj As New Issueorder2
            obj.ShowDialog()
            Me.Hide()
            Me.Close()
            obj.Focus()
        End If

    End Sub

    Private Sub list_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list.KeyDown
        ' Enter in the order list moves to the quantity box.
        If e.KeyCode = Keys.Return Then
            txtquantity.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets len and z once, then handles every selected row, so the totals in matArr1 combine all
    ''' selected rows and the last one's values end up in the edit boxes and the quality, design,
    ''' color and tnoVar fields. With CheckBox4 checked the quantity box is left blank and the
    ''' carpet number goes to txtBaleNo and pre_CarpetNo; otherwise the quantity box gets the row
    ''' quantity.
    ''' </summary>
    Private Sub list_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged
        If CheckBox4.Checked Then
            listMaterials.Items.Clear()
            listGucchi.Items.Clear()
            Dim cr As MySqlDataReader
            len = 0
            z = 0

            Dim member_Index As Integer
            For Each member_Index In list.SelectedIndices
                memberIndex = member_Index
                pre_CarpetNo = list.Items(member_Index).SubItems(1).Text
                txtBaleNo.Text = list.Items(member_Index).SubItems(1).Text
                txtquantity.Text = ""
                qunt = list.Items(member_Index).Text
                txtissuesize.Text = list.Items(member_Index).SubItems(6).Text
                txtrate.Text = list.Items(member_Index).SubItems(9).Text
                txtComission.Text = list.Items(member_Index).SubItems(11).Text
                txtqltchng.Text = list.Items(member_Index).SubItems(3).Text
                txtdsgnchng.Text = list.Items(member_Index).SubItems(4).Text
                txtcolorchg.Text = list.Items(member_Index).SubItems(5).Text

                ' Rows built without the Osno column lack index 14; the exception is swallowed so
                ' selection still goes on.
                Try
                    datfrom.Text = list.Items(member_Index).SubItems(14).Text
                    datto.Text = list.Items(member_Index).SubItems(15).Text
                Catch ex As Exception

                End Try

                quality = list.Items(member_Index).SubItems(3).Text
                design = list.Items(member_Index).SubItems(4).Text
                color = list.Items(member_Index).SubItems(5).Text
                tnoVar = list.Items(member_Index).SubItems(13).Text
                transferMaterials(quality, design, list.Items(member_Index).SubItems(5).Text)
                seprateBale(list.Items(member_Index).SubItems(1).Text)

                ' With SHOW_KHAP_SIZE the size column holds khap, so the master size is looked up
                ' back as ms; a failed lookup shows the listed size.
                If Not SHOW_KHAP_SIZE Then
                    txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                Else
                    Dim command1 As MySqlCommand = New MySqlCommand("select ms from sizesetting where khap=@khap", con)
                    command1.Parameters.AddWithValue("@khap", list.Items(member_Index).SubItems(6).Text)
                    Try
                        cr = command1.ExecuteReader
                        cr.Read()
                        txtmastersize.Text = cr.GetValue(0)
                        cr.Close()
                    Catch ex As Exception
                        txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                    Finally
                        cr.Close()
                    End Try
                End If
            Next
            ' member_Index still holds the last selected index after the loop, so only that row is
            ' unchecked, e.g. selecting rows 2 and 5 unchecks row 5.
            If list.SelectedIndices.Count > 0 Then list.Items(member_Index).Checked = False
        Else
            listMaterials.Items.Clear()
            listGucchi.Items.Clear()
            Dim cr As MySqlDataReader
            len = 0
            z = 0

            Dim member_Index As Integer
            For Each member_Index In list.SelectedIndices
                memberIndex = member_Index
                txtquantity.Text = list.Items(member_Index).Text
                qunt = list.Items(member_Index).Text
                txtissuesize.Text = list.Items(member_Index).SubItems(6).Text
                txtrate.Text = list.Items(member_Index).SubItems(9).Text
                txtComission.Text = list.Items(member_Index).SubItems(11).Text
                txtqltchng.Text = list.Items(member_Index).SubItems(3).Text
                txtdsgnchng.Text = list.Items(member_Index).SubItems(4).Text
                txtcolorchg.Text = list.Items(member_Index).SubItems(5).Text

                Try
                    datfrom.Text = list.Items(member_Index).SubItems(14).Text
                    datto.Text = list.Items(member_Index).SubItems(15).Text
                Catch ex As Exception

                End Try

                quality = list.Items(member_Index).SubItems(3).Text
                design = list.Items(member_Index).SubItems(4).Text
                color = list.Items(member_Index).SubItems(5).Text
                tnoVar = list.Items(member_Index).SubItems(13).Text
                transferMaterials(quality, design, list.Items(member_Index).SubItems(5).Text)
                seprateBale(list.Items(member_Index).SubItems(1).Text)

                If Not SHOW_KHAP_SIZE Then
                    txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                Else
                    Dim command1 As MySqlCommand = New MySqlCommand("select ms from sizesetting where khap=@khap", con)
                    command1.Parameters.AddWithValue("@khap", list.Items(member_Index).SubItems(6).Text)
                    Try
                        cr = command1.ExecuteReader
                        cr.Read()
                        txtmastersize.Text = cr.GetValue(0)
                        cr.Close()
                    Catch ex As Exception
                        txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                    Finally
                        cr.Close()
                    End Try
                End If

                ' In color-search mode the listed rows may come from different sheets, so each
                ' selected row's own sheet sets the unit radio button.
                If CheckBox3.Checked = True Then
                    Dim dr As MySqlDataReader = Nothing
                    Try
                        Dim der As String = ""
                        Dim str3 As String = "select len from ordersheet where osno=@osno"
                        Dim da As New MySqlCommand(str3, con)
                        da.Parameters.AddWithValue("@osno", list.Items(member_Index).SubItems(14).Text)
                        dr = da.ExecuteReader
                        While dr.Read()
                            der = dr.GetString(0)
                        End While
                        dr.Close()
                        If der = "M" Then
                            RadioButton1.Checked = True
                            der = "Meter"
                        ElseIf der = "F" Then
                            RadioButton2.Checked = True
                            der = "Feet"
                        ElseIf der = "Y" Then
                            RadioButton5.Checked = True
                            der = "Yard"
                        ElseIf der = "I" Then
                            RadioButton4.Checked = True
                            der = "Inch"
                        ElseIf der = "P" Then
                            rbPcs.Checked = True
                            der = "Piece"
                        End If
                    Catch ex As Exception
                        If dr IsNot Nothing Then dr.Close()
                    End Try
                End If
            Next
            If list.SelectedIndices.Count > 0 Then list.Items(member_Index).Checked = False
        End If

    End Sub

    Private Sub txtordersheet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtordersheet.KeyDown
        ' Enter goes to the date box when CheckBox11 is checked, otherwise to the order list.
        If (e.KeyCode = Keys.Enter) Then
            If (CheckBox11.Checked = True) Then
                txtdate.Focus()
            Else
                list.Focus()
            End If

        End If
    End Sub

    Private Sub txtordersheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.SelectedIndexChanged
        ' Does nothing while CheckBox11 is checked. A set accSlipNo absorbs one change without
        ' reloading. Otherwise headers are rebuilt before LoadOrderData because list.Clear in
        ' CreateListHeaders also removes rows; afterwards the save button is enabled, update
        ' disabled, and the date pickers shown in place of the text boxes.
        If (CheckBox11.Checked = False) Then
            CheckBox1.Checked = False
            isSlipNo = False
            If accSlipNo Then
                accSlipNo = False
            Else
                CreateListHeaders()
                CreateAddListHeaders()
                LoadOrderData()
                loadRecord()
            End If


            Button2.Enabled = True
            btnupdate.Enabled = False
            dt.Visible = True
            ddat.Visible = True
            txtdt.Visible = False
            txtddt.Visible = False

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FadeClose(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Validates List1, contractor id and slip number in turn, then asks for confirmation.
        ' cbSubJobOrder chooses SplitIssueOrder, otherwise saveData, whose result is not checked;
        ' the contractor check below runs either way.
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
        ElseIf txtId.Text = "" Then

            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")

        ElseIf txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Slip No.")
        ElseIf MsgBox("Are you sure to Issue Carprts ?", MsgBoxStyle.YesNo, "Issue Carpets ") = MsgBoxResult.No Then
            Exit Sub
        Else
            If (cbSubJobOrder.Checked = True) Then
                SplitIssueOrder(con)
            Else
                saveData()
            End If


            If Not txtId.Text = "" Then
                Dim c As Integer = 0
                Dim xys As String = 0
                Dim abc As String = "select cid from contractor where cid=@cid"
                Dim dae As New MySqlCommand(abc, con)
                dae.Parameters.AddWithValue("@cid", txtId.Text)
                Dim dar As MySqlDataReader = dae.ExecuteReader
                While dar.Read()
                    abc = dar.GetString(0)
                End While
                xys = txtId.Text
                ' abc still holds the query text when no contractor row exists, so it can equal
                ' the id only when the row was found, e.g. id "C12" with a row sets c to 1.
                If (abc = xys) Then
                    c = 1
                End If
                dar.Close()
                ' A new id gets a contractor row with only cid bound as a parameter; errors from
                ' that insert are ignored.
                If c = 0 Then
                    Try

                        Dim abcd As String = "insert into contractor values(@cid,'""','""','""','""','""','""','""','""','""','""','""','""','""','""','""','""')"

                        Dim daee As New MySqlCommand(abcd, con)
                        daee.Parameters.AddWithValue("@cid", txtId.Text)
                        daee.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try

                End If
            End If

            ' A saved split has already opened the fresh screen and closed this one.
            If Not Me.Visible Then Exit Sub
            Dim obj As New Issueorder2
            obj.ShowDialog()
            Me.Hide()
            Me.Close()
            obj.Focus()
        End If

    End Sub

    Private Sub Issueorder2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The loads run one after another on con in this order; those that open their reader
        ' outside a Try stop the rest of the load when the query fails. EnableDisableSubJobOrder
        ' runs last so the sub job box matches its check box.
        listGuchhiHidden.Visible = False
        checkOSName()
        LoadOrders()
        loadId()
        SLPNO()
        loadAddress()
        loadAll()
        auto_crptno()
        txtSlipNo.Focus()
        EnableDisableSubJobOrder()
    End Sub
End Class
