' Windows Forms screen for placing a material order against an order sheet and storing it in MySQL
' through con. Order lines are entered in the top fields, checked by found_duplicate and add_List,
' and kept as listview1 rows whose column positions save_Data relies on when it inserts each row
' into placematorder and then one header row into osdates. Choosing an order number in cmbbach
' runs LoadSlipData, which builds ListView4 from sheetdetails, and then Calculate, which turns it
' into per-material needs in ListView3 and totals in ListView2. Clicking a total copies it back
' into the entry fields. Load fills the pick lists and the next slip number, and the Enter key
' walks focus through the fields in entry order.
Imports MySql.Data.MySqlClient

Public Class material_ordr_agnst_req

    ''' <summary>
    ''' Index the next listview1 row will have. add_List writes sub-items through Items(q), so q
    ''' must equal the row count before each add, and btnremove_Click lowers it after a removal to
    ''' keep the two in step.
    ''' </summary>
    Private q As Integer = 0

    Private id As String
    Private osno As String
    Private dat As String
    Private ilen As String

    ''' <summary>
    ''' Filled by LoadSlipData with the distinct tno values of the chosen order sheet; its index is
    ''' the key that lines up the lists below.
    ''' </summary>
    Private tno_list As New List(Of String)

    ''' <summary>
    ''' isu_qnty, quality_list, design_list, color_list, size_list and area_list are parallel to
    ''' tno_list: entry k of each belongs to tno_list(k), so they are cleared together and filled in
    ''' the same tno order.
    ''' </summary>
    Private isu_qnty As New List(Of String)
    Private quality_list As New List(Of String)
    Private design_list As New List(Of String)
    Private color_list As New List(Of String)
    Private size_list As New List(Of String)
    Private calc_siz_list As New List(Of String)
    Private area_list As New List(Of String)


    ''' <summary>
    ''' Used by btnremove_Click; after its For Each loop, indx holds the last selected index.
    ''' </summary>
    Private indexs As ListView.SelectedIndexCollection
    Private indx As Integer


    ''' <summary>
    ''' A row is added only when found_duplicate returns False, meaning there was no match or the
    ''' user chose to go on; focus then returns to cmbmaterial for the next line.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If found_duplicate() = True Then

        Else
            add_List()
            cmbmaterial.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Compares the material and submaterial text against columns 0 and 1 of every listview1 row.
    ''' Each match asks the user: No returns True at once and blocks the add, while Yes keeps
    ''' scanning, so two matching rows ask twice. False means no match, or every prompt was answered
    ''' Yes.
    ''' </summary>
    Public Function found_duplicate() As Boolean
        For i = 0 To listview1.Items.Count - 1

            If cmbmaterial.Text = listview1.Items(i).Text And cmbsubmat.Text = listview1.Items(i).SubItems(1).Text Then
                If MsgBox("This Material and SubMaterial already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return True
                End If

            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns True after a message when txtid or txtordno is blank. Otherwise the function ends
    ''' without Return and yields the Boolean default, False, so btnsave_Click goes on to save.
    ''' </summary>
    Public Function check() As Boolean

        If txtid.Text = "" Then
            MsgBox("Name Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True
        ElseIf txtordno.Text = "" Then
            MsgBox("Challan Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True
        End If
    End Function
    ''' <summary>
    ''' A blank material, quantity or type, or a quantity or rate of exactly "0", stops the add; a
    ''' blank rate still passes. Columns are 0 material, 1 submaterial, 2 quantity, 3 cmbremrk, 4
    ''' cmbbach, 5 type, 6 remarks, 7 cmbbach again, 8 rate, 9 GST and 10 lot number. save_Data and
    ''' savematerial read them by these positions.
    ''' </summary>
    Public Function add_List() As Boolean
        If cmbmaterial.Text = "" Or txtqnty.Text = "" Or txtqnty.Text = "0" Or Txtrat.Text = "0" Or cmbtype.Text = "" Then
            MsgBox("Please Enter Material, Quantity, Rate, Type Proper Field Values", MsgBoxStyle.Information, "Blank fields")
        Else
            listview1.Items.Add(cmbmaterial.Text)
            listview1.Items((q)).SubItems.Add(cmbsubmat.Text)
            listview1.Items((q)).SubItems.Add(txtqnty.Text)
            listview1.Items((q)).SubItems.Add(cmbremrk.Text)
            listview1.Items((q)).SubItems.Add(cmbbach.Text)
            listview1.Items((q)).SubItems.Add(cmbtype.Text)
            listview1.Items((q)).SubItems.Add(txtremarks.Text)
            listview1.Items((q)).SubItems.Add(cmbbach.Text)
            listview1.Items((q)).SubItems.Add(Txtrat.Text)
            listview1.Items((q)).SubItems.Add(txtgst.Text)
            listview1.Items((q)).SubItems.Add(cmblotno.Text)
            ' Only quantity and remarks are cleared, so material, type, rate and the other fields
            ' carry over to the next line.
            q = q + 1
            txtqnty.Text = ""
            txtremarks.Text = ""
        End If

    End Function
    ''' <summary>
    ''' Only warns when listview1 is empty. Otherwise it inserts every row, then one osdates row,
    ''' and shows the success message only if saved stayed True through both steps.
    ''' </summary>
    Public Function save_Data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no record for save!", MsgBoxStyle.Exclamation, "No data")
            Exit Function
        End If
        Dim n As Integer = 0
        Dim saved As Boolean = True
        ' Each row is inserted on its own. An error on one row is reported and the loop moves on,
        ' so a save can store only some of the rows.
        For i = n To listview1.Items.Count - 1
            Dim insert As String
            Try
                ' No column list is given, so the 13 values must follow the column order of
                ' placematorder: date, order number, contractor id, then the row's columns 7, 0,
                ' 1, 3, 2, 6, 8, 5, 9 and 10 in that order.
                insert = "insert into placematorder values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)"

                Dim cmd65 As MySqlCommand
                cmd65 = New MySqlCommand(insert, con)
                cmd65.Parameters.AddWithValue("@p0", cmbdate.Text)
                cmd65.Parameters.AddWithValue("@p1", txtordno.Text)
                cmd65.Parameters.AddWithValue("@p2", txtid.Text)
                cmd65.Parameters.AddWithValue("@p3", listview1.Items(i).SubItems(7).Text)
                cmd65.Parameters.AddWithValue("@p4", listview1.Items(i).SubItems(0).Text)
                cmd65.Parameters.AddWithValue("@p5", listview1.Items(i).SubItems(1).Text)
                cmd65.Parameters.AddWithValue("@p6", listview1.Items(i).SubItems(3).Text)
                cmd65.Parameters.AddWithValue("@p7", listview1.Items(i).SubItems(2).Text)
                cmd65.Parameters.AddWithValue("@p8", listview1.Items(i).SubItems(6).Text)
                cmd65.Parameters.AddWithValue("@p9", listview1.Items(i).SubItems(8).Text)
                cmd65.Parameters.AddWithValue("@p10", listview1.Items(i).SubItems(5).Text)
                cmd65.Parameters.AddWithValue("@p11", listview1.Items(i).SubItems(9).Text)
                cmd65.Parameters.AddWithValue("@p12", listview1.Items(i).SubItems(10).Text)
                cmd65.ExecuteNonQuery()
            Catch ex As Exception
                saved = False
                MsgBox("Row " & (i + 1) & " not saved: " & ex.Message, MsgBoxStyle.Information, "No Save")
            End Try

        Next

        ' The osdates row holds the order-wide quotation, code, discount, delivery and freight
        ' fields. It is written once, after the row loop, whether or not every row insert
        ' succeeded.
        Try
            Dim insert As String
            insert = "insert into osdates values(@p0,@p1,@p2,@p3,@p4,@p5,@p6)"

            Dim cmd651 As MySqlCommand
            cmd651 = New MySqlCommand(insert, con)
            cmd651.Parameters.AddWithValue("@p0", txtordno.Text)
            cmd651.Parameters.AddWithValue("@p1", txtqutnno.Text)
            cmd651.Parameters.AddWithValue("@p2", qotndt.Text)
            cmd651.Parameters.AddWithValue("@p3", cmbcod.Text)
            cmd651.Parameters.AddWithValue("@p4", txtdisc.Text)
            cmd651.Parameters.AddWithValue("@p5", cmbdelvry.Text)
            cmd651.Parameters.AddWithValue("@p6", txtfret.Text)
            cmd651.ExecuteNonQuery()
        Catch ex As Exception
            saved = False
            ' Unlike the per-row message, this one carries no exception text.
            MsgBox("Data not saved ", MsgBoxStyle.Information, "No Save")
        End Try

        If saved Then MsgBox("Data saved sucessfully", MsgBoxStyle.Information, "Saved")
    End Function
    ''' <summary>
    ''' Reads max(slipno) and sets txtordno to it plus one, so a maximum of 41 gives 42. On an empty
    ''' placematorder, max returns NULL, which cannot be converted to Integer, so the catch path
    ''' sets txtordno to 0 and shows an error; any other failure does the same.
    ''' </summary>
    Public Function maxchallan()
        Dim searchengine_max3 As String = "select max(slipno) from placematorder"
        Dim cmd23 As MySqlCommand
        cmd23 = New MySqlCommand(searchengine_max3, con)
        Dim dr23 As MySqlDataReader = Nothing
        Dim i As Integer = 0
        Try
            dr23 = cmd23.ExecuteReader
            While dr23.Read()
                i = dr23.GetValue(0)
                txtordno.AutoCompleteCustomSource.Add(0)
            End While
            dr23.Close()
            txtordno.Text = i + 1
        Catch ex As Exception
            txtordno.Text = 0
            MsgBox("Error in loading Challan no.", MsgBoxStyle.Critical, "Error")
        Finally
            If dr23 IsNot Nothing Then dr23.Close()
        End Try

    End Function
    ''' <summary>
    ''' Nothing is saved when check finds a blank required field. After saving, the slip number is
    ''' worked out again, this form is closed, and a new instance is shown modally, whose Load
    ''' reloads the lists and takes the next slip number from challan.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If check() = True Then
            Exit Sub
        End If
        Me.save_Data()
        Me.maxchallan()
        Me.Close()

        Dim frm As material_ordr_agnst_req = New material_ordr_agnst_req()
        frm.ShowDialog()
        frm.Focus()
    End Sub
    ''' <summary>
    ''' For each listview1 row, makes sure materials has a row for its material and submaterial,
    ''' inserting one with quantity '0' and the row's type from column 5. It also makes sure
    ''' materials2 has a row for material, submaterial and the column 3 value as lotno, inserting
    ''' one with three '0' values and column 6 as deldate.
    ''' </summary>
    Public Function savematerial()
        Dim cmd2 As MySqlCommand
        Dim i As Integer = 0
        Dim flag As Boolean = False
        cmd2 = New MySqlCommand
        For i = 0 To listview1.Items.Count - 1
            Dim select_material As String = "select * from materials where material=@material and submaterial=@submaterial"
            cmd2 = New MySqlCommand(select_material, con)
            cmd2.Parameters.AddWithValue("@material", listview1.Items(i).Text)
            cmd2.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
            ' Each reader is closed before the next command runs on con, since a MySQL connection
            ' allows only one open reader at a time.
            Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
            While dr2.Read()
                flag = True
                Exit While
            End While
            dr2.Close()
            If flag = False Then
                Dim insert2 As String
                insert2 = "insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,'0',@type)"
                cmd2 = New MySqlCommand(insert2, con)
                cmd2.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                cmd2.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@type", listview1.Items(i).SubItems(5).Text)
                cmd2.ExecuteNonQuery()

            End If
            ' flag is reset before the second lookup and again at the end of each pass, so a match
            ' on one row does not suppress an insert for the next.
            flag = False
            Dim select_material2 As String = "select * from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
            cmd2 = New MySqlCommand(select_material2, con)
            cmd2.Parameters.AddWithValue("@material", listview1.Items(i).Text)
            cmd2.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
            cmd2.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(3).Text)
            dr2 = cmd2.ExecuteReader
            While dr2.Read()
                flag = True
                Exit While
            End While
            dr2.Close()
            If flag = False Then
                Dim insert2 As String
                insert2 = "insert into materials2  values(@material,@submaterial,@lotno,'0','0','0',@deldate)"

                cmd2 = New MySqlCommand(insert2, con)
                cmd2.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                cmd2.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@lotno", listview1.Items(i).SubItems(3).Text)
                cmd2.Parameters.AddWithValue("@deldate", listview1.Items(i).SubItems(6).Text)
                cmd2.ExecuteNonQuery()

            End If
            flag = False

        Next

    End Function
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As MATERIAL_ODR_PUR_REPRT = New MATERIAL_ODR_PUR_REPRT()

        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Order matters here. show_lot fills cmbbach from placematorder osno values, then show_orderno
    ''' clears its Items and refills them from ordersheet. The drop-down therefore ends with
    ''' ordersheet values, while its autocomplete source, never cleared, keeps both sets. challan
    ''' runs last to set the next slip number, and Panel3 starts hidden until Button2 shows it.
    ''' </summary>
    Private Sub material_ordr_agnst_req_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        show_material()
        show_lot()
        show_orderno()
        show_Sub_material()
        show_name()
        challan()
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Sets txtordno to the highest slipno the reader returns, plus one.
    ''' </summary>
    Public Function challan()

        ' Every slipno is read and the largest is kept. An empty table leaves i at 0 and gives 1,
        ' and slipnos 3, 7 and 5 give 8. Any error also gives 1, without the message maxchallan
        ' shows.
        Dim searchengine_max3 As String = "select slipno from placematorder"
        Dim cmd23 As MySqlCommand
        cmd23 = New MySqlCommand(searchengine_max3, con)
        Dim dr23 As MySqlDataReader = Nothing
        Dim i As Integer = 0
        Try
            dr23 = cmd23.ExecuteReader
            While dr23.Read()
                ' The reader value is compared late bound, so each slipno must convert to a
                ' number.
                If dr23.GetValue(0) > i Then i = dr23.GetValue(0)
                txtordno.AutoCompleteCustomSource.Add(0)
            End While
            dr23.Close()
            txtordno.Text = i + 1
        Catch ex As Exception
            txtordno.Text = 1
        Finally
            If dr23 IsNot Nothing Then dr23.Close()
        End Try

    End Function


    ''' <summary>
    ''' Adds each distinct cID from contractor to txtid's list and autocomplete source. Only the
    ''' text is cleared, not Items, so each later call, as from Button6_Click, appends the ids
    ''' again. Errors are swallowed and leave whatever was already added.
    ''' </summary>
    Public Function show_name() As Boolean

        txtid.Text = ""
        Try
            Dim searchengine3 As String = "select  distinct(cID) from contractor"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                txtid.Items.Add(dr3.GetString(0))
                txtid.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Items is cleared before the refill but the autocomplete source is not, so it keeps earlier
    ''' entries. Errors are ignored.
    ''' </summary>
    Public Function show_material() As Boolean
        cmbmaterial.Items.Clear()
        Try
            Dim searchengine3 As String = "select  distinct (material) from materials"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbmaterial.Items.Add(dr3.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Fills cmbremrk from distinct lotno and cmbbach from distinct osno of placematorder, each in
    ''' its own Try, so a failure in one still lets the other load.
    ''' </summary>
    Public Function show_lot() As Boolean
        cmbremrk.Items.Clear()
        Try
            Dim searchengine3 As String = "select  distinct (lotno) from placematorder"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbremrk.Items.Add(dr3.GetString(0))
                cmbremrk.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
        cmbbach.Items.Clear()
        Try
            Dim searchengine3 As String = "select  distinct (osno) from placematorder"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbbach.Items.Add(dr3.GetString(0))
                cmbbach.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Errors are ignored. Because Items was already cleared, a failed query leaves cmbbach's
    ''' drop-down empty.
    ''' </summary>
    Public Function show_orderno() As Boolean
        cmbbach.Items.Clear()
        Try
            Dim searchengine3 As String = "select  distinct(osno) from ordersheet"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbbach.Items.Add(dr3.GetString(0))
                cmbbach.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Loads all submaterials regardless of material; cmbmaterial_SelectedIndexChanged later
    ''' narrows the list to the chosen material.
    ''' </summary>
    Public Function show_Sub_material() As Boolean
        cmbsubmat.Items.Clear()
        Try
            Dim searchengine3 As String = "select  distinct (submaterial) from materials"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbsubmat.Items.Add(dr3.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Enter moves focus along a fixed chain: txtid, txtordno, cmbmaterial, cmbsubmat, cmbbach,
    ''' cmbremrk, cmblotno, txtqnty, cmbtype, txtgst, Txtrat, txtqutnno, qotndt, cmbcod, txtdisc,
    ''' cmbdelvry, txtfret and finally btnadd.
    ''' </summary>
    Private Sub cmbmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsubmat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the typed submaterial, then replaces both the list and the autocomplete source with
    ''' the submaterials stored under the chosen material.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged
        Try
            cmbsubmat.Text = ""
            Dim searchengine3 As String = "select  distinct (submaterial) from materials where material=@material"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            cmd3.Parameters.AddWithValue("@material", cmbmaterial.Text)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            cmbsubmat.Items.Clear()
            cmbsubmat.AutoCompleteCustomSource.Clear()
            While dr3.Read()
                cmbsubmat.Items.Add(dr3.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(dr3.GetString(0))

            End While
            dr3.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel3.Visible = False
    End Sub

    Private Sub cmbodno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbbach.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbremrk.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds ListView4 for the order number in cmbbach and then runs Calculate. For each osno
    ''' found in sheetdetails, it collects the distinct tno values, sums each tno's quantity, takes
    ''' quality, design, color and size from that tno's first row, and works out a per-piece area
    ''' from the size. ListView3 is cleared here rather than in Calculate, so Calculate appends to a
    ''' fresh list.
    ''' </summary>
    Public Function LoadSlipData() As Boolean
        ListView3.Items.Clear()
        ListView4.Items.Clear()
        Dim cmd As MySqlCommand
        Dim j As Integer
        Dim osno_list As New List(Of String)
        osno_list.Clear()
        ' If the order number has no sheetdetails rows, osno_list stays empty, no ListView4 rows
        ' are made, and Calculate then adds only nothing to ListView3 and ListView2.
        Dim searchengine As String = "select distinct(osno) from sheetdetails where osno=@osno"
        cmd = New MySqlCommand(searchengine, con)
        cmd.Parameters.AddWithValue("@osno", cmbbach.Text)
        Dim dr111 As MySqlDataReader = cmd.ExecuteReader
        While dr111.Read()
            osno_list.Add(dr111.GetString(0))
        End While
        dr111.Close()
        tno_list.Clear()
        isu_qnty.Clear()
        quality_list.Clear()
        design_list.Clear()
        size_list.Clear()
        color_list.Clear()
        area_list.Clear()
        j = 0
        ' j advances in step with u, so osno_list(j) is always the osno of the current pass.
        For u = 0 To osno_list.Count - 1
            Dim searchengine11 As String = "select distinct(tno) from sheetdetails where osno=@osno"

            cmd = New MySqlCommand(searchengine11, con)
            cmd.Parameters.AddWithValue("@osno", osno_list(j))
            Dim dr11 As MySqlDataReader = cmd.ExecuteReader
            While dr11.Read()
                tno_list.Add(dr11.GetValue(0))
            End While
            dr11.Close()
            ' The quantities of all rows sharing a tno are added into the Integer p, so two rows
            ' of 3 and 4 pieces give 7 for that tno.
            For l = 0 To tno_list.Count - 1
                Dim searchengine1 As String = "select quantity from sheetdetails where  tno=@tno and osno=@osno"

                cmd = New MySqlCommand(searchengine1, con)
                cmd.Parameters.AddWithValue("@tno", tno_list(l))
                cmd.Parameters.AddWithValue("@osno", osno_list(j))
                Dim dr1 As MySqlDataReader = cmd.ExecuteReader
                Dim p As Integer = 0
                While dr1.Read()

                    p = p + dr1.GetString(0)
                End While
                dr1.Close()
                isu_qnty.Add(p)
            Next
            Dim stringg As String = ""

            Dim is_number As String = ""

            For s = 0 To tno_list.Count - 1
                Dim searchengine4 As String = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(searchengine4, con)
                cmd.Parameters.AddWithValue("@osno", osno_list(j))
                cmd.Parameters.AddWithValue("@tno", tno_list(s))
                Dim dr4 As MySqlDataReader = cmd.ExecuteReader
                ' Only the first matching row is read, and only its quality, design, color and
                ' size are used for the tno.
                dr4.Read()
                quality_list.Add(dr4.GetValue(0))
                design_list.Add(dr4.GetValue(1))
                color_list.Add(dr4.GetValue(2))
                stringg = dr4.GetValue(3)
                size_list.Add(dr4.GetValue(3))
                Dim g As Integer
                is_number = Trim(stringg)
                ' The number before the first ".", "X" or "x" is taken as is_number, or the whole
                ' size when it has none. For example, "5.6x8.2" gives "5" and "160x230" gives "160".
                For g = 1 To stringg.Length
                    If Mid(stringg, g, 1) = "." Or Mid(stringg, g, 1) = "X" Or Mid(stringg, g, 1) = "x" Then
                        is_number = Trim(Mid(stringg, 1, g - 1))
                        Exit For
                    End If


                Next
                ' is_number is a string, so this comparison converts it to a number, and a size
                ' whose leading part is not numeric raises an error here. A value of 28 or less is
                ' read as feet and anything above as meters: "8x10" gives 8 and Feet, and
                ' "200x300" gives 200 and Meter.
                If is_number <= 28 Then
                    calculateArea(stringg, "Feet")
                Else
                    calculateArea(stringg, "Meter")

                End If
                ' area_list takes cAREA as it stands after calculateArea returns, at the same
                ' position as the tno.
                area_list.Add(cAREA)

                dr4.Close()
            Next

            ' Each ListView4 row holds quality, design, color, size, area times total quantity,
            ' and quantity. For example, an area of 12 with 7 pieces gives 84 in column 4, which
            ' Calculate multiplies by each material setting.
            For k = 0 To tno_list.Count - 1

                ListView4.Items.Add(quality_list(k))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(design_list(k))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(color_list(k))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(size_list(k))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(area_list(k) * isu_qnty(k))

                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(isu_qnty(k))

            Next
            j = j + 1
        Next

        Me.Calculate()


    End Function
    ''' <summary>
    ''' Turns each ListView4 row into a block of ListView3 rows: a blue header with quality, design,
    ''' color and total area, then one row per matching material setting, then a dashed separator.
    ''' It then totals each distinct item and pack pair over ListView3 and writes a green TOTAL row
    ''' there plus a row in ListView2. RadioButton2 selects materialsetting2 instead of
    ''' materialsetting; otherwise the two branches run the same steps.
    ''' </summary>
    Public Function Calculate() As Boolean
        Dim w As Decimal
        Dim material_list As New List(Of String)
        material_list.Clear()
        Dim y As Integer = 0
        Dim a As Decimal
        Dim m As String
        Dim n As String

        a = 0
        Dim com3 As New MySqlCommand
        ListView2.Items.Clear()
        Dim flag111 As Boolean = False
        For tt = 0 To ListView4.Items.Count - 1
            w = "0"
            flag111 = False
            ' The header's fourth column is the ListView4 area total, formatted to two places.
            ListView3.Items.Add(ListView4.Items(tt).SubItems(0).Text)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(tt).SubItems(1).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(tt).SubItems(2).Text)

            w = ListView4.Items(tt).SubItems(4).Text
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(w, "0.00"))
            If RadioButton2.Checked Then

                ' The lookup passes ListView4 columns 0, 1 and 3 as quality, design and color.
                Dim searchengine1 As String = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"

                com3 = New MySqlCommand(searchengine1, con)
                com3.Parameters.AddWithValue("@quality", ListView4.Items(tt).Text)
                com3.Parameters.AddWithValue("@design", ListView4.Items(tt).SubItems(1).Text)
                com3.Parameters.AddWithValue("@color", ListView4.Items(tt).SubItems(3).Text)
                Dim dr0 As MySqlDataReader = com3.ExecuteReader
                While dr0.Read()
                    ListView3.Items.Add(dr0.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr0.GetValue(3))
                    ' Column 4 of the setting row is multiplied by the row's total area and shown
                    ' to three places. A setting of 0.25 against an area of 84 gives 21.000.
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr0.GetValue(4) * ListView4.Items(tt).SubItems(4).Text, "0.000"))
                    flag111 = False
                    ' material_list keeps each item and pack type once, joined by a null character,
                    ' which item names do not contain. y only marks the first add.
                    If y = 0 Then
                        material_list.Add(dr0.GetString(2) + vbNullChar + dr0.GetString(3))
                        y = y + 1
                    Else
                        For k = 0 To material_list.Count - 1

                            If material_list(k) = dr0.GetString(2) + vbNullChar + dr0.GetString(3) Then

                                flag111 = True
                                Exit For
                            End If
                        Next
                        If flag111 = False Then
                            material_list.Add(dr0.GetString(2) + vbNullChar + dr0.GetString(3))
                        End If
                    End If

                End While
                dr0.Close()
                ListView3.Items.Add("--------")
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")

            Else


                Dim searchengine1 As String = "select * from materialsetting where quality=@quality and design=@design and color=@color"

                com3 = New MySqlCommand(searchengine1, con)
                com3.Parameters.AddWithValue("@quality", ListView4.Items(tt).Text)
                com3.Parameters.AddWithValue("@design", ListView4.Items(tt).SubItems(1).Text)
                com3.Parameters.AddWithValue("@color", ListView4.Items(tt).SubItems(3).Text)
                Dim dr0 As MySqlDataReader = com3.ExecuteReader
                While dr0.Read()
                    ListView3.Items.Add(dr0.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(dr0.GetValue(3))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(dr0.GetValue(4) * ListView4.Items(tt).SubItems(4).Text, "0.000"))
                    flag111 = False
                    If y = 0 Then
                        material_list.Add(dr0.GetString(2) + vbNullChar + dr0.GetString(3))
                        y = y + 1
                    Else
                        For k = 0 To material_list.Count - 1

                            If material_list(k) = dr0.GetString(2) + vbNullChar + dr0.GetString(3) Then

                                flag111 = True
                                Exit For
                            End If
                        Next
                        If flag111 = False Then
                            material_list.Add(dr0.GetString(2) + vbNullChar + dr0.GetString(3))
                        End If
                    End If

                End While
                dr0.Close()
                ListView3.Items.Add("--------")
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")

            End If
        Next


        Dim sum112 As Decimal = 0
        Dim t11 As Integer = 0

        ' If a key had no null character, m and n would keep their values from the previous key;
        ' every key built above has one.
        For t11 = 0 To material_list.Count - 1

            Dim g111 As Integer
            For g111 = 1 To material_list(t11).Length
                ' The key is split at the first null character, where item and pack type were joined.
                If Mid(material_list(t11), g111, 1) = vbNullChar Then
                    m = Mid(material_list(t11), 1, g111 - 1)
                    n = Mid(material_list(t11), g111 + 1)
                    Exit For
                End If
            Next
            ' Every ListView3 row whose first two columns equal the pair is summed, so a pair used
            ' under several sheet rows adds up across all blocks. For example, 21.000 and 9.500
            ' give a TOTAL of 30.500.
            For k = 0 To ListView3.Items.Count - 1
                If m = ListView3.Items(k).SubItems(0).Text And n = ListView3.Items(k).SubItems(1).Text Then
                    sum112 = sum112 + ListView3.Items(k).SubItems(2).Text
                End If
            Next


            a = "0"
            a = sum112
            ListView3.Items.Add("TOTAL" + "  " + m + " " + n)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightGreen
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(a, "0.000"))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("")
            ' Each ListView2 row is total, item, pack. ListView2_SelectedIndexChanged copies these
            ' into txtqnty, cmbmaterial and cmbsubmat, so m and n serve as material and
            ' submaterial there.
            ListView2.Items.Add(Format(a, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(m)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(n)
            ' The running sum is reset so each pair starts from zero.
            sum112 = 0
        Next


    End Function

    ''' <summary>
    ''' Choosing an order number rebuilds ListView4, ListView3 and ListView2 from sheetdetails.
    ''' </summary>
    Private Sub cmbodno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbach.SelectedIndexChanged
        LoadSlipData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel3.Visible = True

    End Sub

    Private Sub txtchallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordno.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are refused; digits, spaces, punctuation and symbols still get through, so the
    ''' text is not guaranteed to be numeric. txtqnty, Txtrat and txtgst use the same filter.
    ''' </summary>
    Private Sub txtchallan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtordno.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtchallan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordno.TextChanged

    End Sub

    Private Sub txtrefno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            cmbbach.Focus()
        End If
    End Sub
    Private Sub txtrefno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbsubmat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmat.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbbach.Focus()
        End If
    End Sub

    ''' <summary>
    ''' lod_ratGst catches its own errors, so this outer Try only guards the call itself.
    ''' </summary>
    Private Sub cmbsubmat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmat.SelectedIndexChanged
        Try
            lod_ratGst()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Closes and reopens con before the query so it runs on an open connection; failures in that
    ''' step are ignored. When several materials rows match, the last row read sets the fields, and
    ''' when none match the fields keep their values. Any query error sets type to Kgs and rate and
    ''' GST to 0.
    ''' </summary>
    Public Function lod_ratGst()
        Try
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try

        Try

            Dim searchengine3 As String = "select type,purrate,gst from materials where material=@material and submaterial=@submaterial"
            Dim cmd3 As MySqlCommand
            cmd3 = New MySqlCommand(searchengine3, con)
            cmd3.Parameters.AddWithValue("@material", cmbmaterial.Text)
            cmd3.Parameters.AddWithValue("@submaterial", cmbsubmat.Text)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            While dr3.Read()
                cmbtype.Text = dr3.GetString(0)
                Txtrat.Text = dr3.GetValue(1)
                txtgst.Text = dr3.GetValue(2)
            End While
            dr3.Close()
        Catch ex As Exception
            cmbtype.Text = "Kgs"
            Txtrat.Text = 0
            txtgst.Text = 0
        End Try
    End Function

    Private Sub cmblot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbremrk.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmblotno.Focus()
        End If
    End Sub

    Private Sub cmblot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbremrk.SelectedIndexChanged

    End Sub

    Private Sub txtqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbtype.Focus()
        End If
    End Sub

    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged

    End Sub

    Private Sub txtid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtordno.Focus()
        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim frm As editMaterialOrder = New editMaterialOrder()
        frm.ShowDialog()
        frm.Focus()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        sale_item = 24
        Dim frm As purchase_mat_bill = New purchase_mat_bill()
        frm.ShowDialog()
        frm.Focus()

    End Sub

    ''' <summary>
    ''' The empty For Each leaves i at the last selected index, so with several rows selected only
    ''' the last one is used. Its total, item and pack fill quantity, material and submaterial.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Dim i As Integer
        Dim indexs As ListView.SelectedIndexCollection = ListView2.SelectedIndices
        If indexs.Count = 0 Then Exit Sub
        For Each i In indexs

        Next
        txtqnty.Text = ListView2.Items(i).SubItems(0).Text
        cmbmaterial.Text = ListView2.Items(i).SubItems(1).Text
        cmbsubmat.Text = ListView2.Items(i).SubItems(2).Text

    End Sub


    ''' <summary>
    ''' Only the last selected row is removed, since the empty For Each leaves indx on it. q is
    ''' lowered so the next add_List row still lands at Items(q).
    ''' </summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If listview1.Items.Count = 0 Then
            MsgBox("There are no record for remove!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        indexs = listview1.SelectedIndices
        If indexs.Count = 0 Then
            MsgBox("Please select perticular record", MsgBoxStyle.Information, "NO any selected data")
            Exit Sub
        End If

        Try

            For Each indx In indexs

            Next
            listview1.Items(indx).Remove()
            q = q - 1
        Catch ex As Exception
            MsgBox("Please select perticular record", MsgBoxStyle.Information, "NO any selected data")
        End Try

    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtid.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtordno.Focus()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtid.SelectedIndexChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Txtrat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtrat.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqutnno.Focus()
        End If
    End Sub

    Private Sub Txtrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtrat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txtrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtrat.TextChanged

    End Sub

    ''' <summary>
    ''' show_name runs after the modal Contractor form closes, appending the current contractor ids
    ''' to txtid.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frm As Contractor = New Contractor
        frm.ShowDialog()
        frm.Focus()
        show_name()

    End Sub

    ''' <summary>
    ''' Reloads the material and submaterial lists once Creatematerial closes. The submaterial list
    ''' stays unfiltered until a material is picked again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As Creatematerial = New Creatematerial()
        frm.ShowDialog()
        frm.Focus()
        show_material()
        show_Sub_material()
    End Sub

    Private Sub txtgst_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgst.KeyDown
        If e.KeyCode = Keys.Enter Then
            Txtrat.Focus()
        End If
    End Sub

    Private Sub txtgst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtgst.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtgst_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgst.TextChanged

    End Sub

    Private Sub cmbremk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblotno.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqnty.Focus()
        End If
    End Sub

    Private Sub cmbremk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblotno.SelectedIndexChanged

    End Sub

    Private Sub cmbtype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtype.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtgst.Focus()
        End If
    End Sub

    Private Sub cmbtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged

    End Sub


    Private Sub txtqutnno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqutnno.KeyDown
        If e.KeyCode = Keys.Enter Then
            qotndt.Focus()
        End If
    End Sub

    Private Sub txtqutnno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqutnno.TextChanged

    End Sub

    Private Sub qotndt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qotndt.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbcod.Focus()
        End If
    End Sub

    Private Sub qotndt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qotndt.ValueChanged

    End Sub

    Private Sub cmbcod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcod.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdisc.Focus()
        End If
    End Sub


    Private Sub cmbcod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcod.SelectedIndexChanged

    End Sub

    Private Sub txtdisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbdelvry.Focus()
        End If
    End Sub

    Private Sub txtdisc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdisc.TextChanged

    End Sub

    Private Sub cmbdelvry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdelvry.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtfret.Focus()
        End If
    End Sub

    Private Sub cmbdelvry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdelvry.SelectedIndexChanged

    End Sub

    Private Sub txtfret_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfret.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub txtfret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfret.TextChanged

    End Sub

End Class
