' Maintains lists of materials, sub-materials, quantities, shade numbers and wastage for each
' quality, design and size, and prints them to an Excel workbook. The rows are kept in the MySQL
' table materialsetting when RadioButton1 is checked and in materialsetting2 otherwise. Picking a
' quality, a design and then a size reloads listcollist step by step through add_listdata1,
' add_listdata2, add_listdata3 and read_set. Each of these rebuilds the list from the chosen
' table. addData_list appends new rows after the loaded ones, and save_Data inserts only the rows
' from gcount on, so gcount is the shared boundary between stored and unsaved rows. Small loaders
' fill the pick lists, and load_data walks quality, design and size groups with nested readers on
' separate connections to build the report.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
''' <summary>
''' None of the methods here opens con, so it must already be open when the form runs. load_data
''' additionally opens and closes con1, con2 and con3 itself.
''' </summary>
Public Class MaterialSetting
    ''' <summary>
    ''' Number of list rows already stored, set by read_set and the listings. save_Data inserts only rows
    ''' from this index on and treats earlier rows as already stored.
    ''' </summary>
    Dim gcount As Integer = 0
    ''' <summary>
    ''' Index of the list item being filled. read_set counts it up from 0, one per row read.
    ''' addData_list sets it to the item count before appending, so Items(i_coun) is always the item
    ''' just added.
    ''' </summary>
    Dim i_coun As Integer = 0
    ''' <summary>
    ''' Loop index of the duplicate check in addData_list.
    ''' </summary>
    Dim z As Integer = 0
    ''' <summary>
    ''' col1, col2 and col3 index the item just added by add_listdata1, add_listdata2 and
    ''' add_listdata3. Each of these listings sets the next counter back to 0 after every row.
    ''' add_listdata1 and add_listdata2 also zero their own counter before reading.
    ''' </summary>
    Dim col1 As Integer = 0
    Dim col2 As Integer = 0
    Dim col3 As Integer = 0

    ''' <summary>
    ''' The order numbers, qualities, shades, materials and sub-materials are all loaded before any
    ''' input. The selection handlers that cascade from these boxes therefore find filled lists.
    ''' </summary>
    Private Sub MaterialSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_osno()
        loadtime_qlty()
        txtqlty.Focus()
        load_colorshade()
        load_Cmbcolor()
        load_Cmbsubmat()

    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            cmbcolor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads listcollist with every stored row for the current quality, design and size
    ''' (txtcolor), sorted by material and then sub-material. It then sets gcount to the number of
    ''' rows loaded, so a later save_Data inserts only rows appended after them. If neither radio
    ''' button is checked, the list is left empty and gcount keeps its old value.
    ''' </summary>
    Public Function read_set() As Boolean
        Try
            listcollist.Items.Clear()
            i_coun = 0
            If RadioButton1.Checked = True Then
                ' The query returns material, quantity, submaterial, make_color and wastage in
                ' that order. The list keeps material, submaterial, quantity, make_color and
                ' wastage instead. Subitems are therefore read from columns 2, 1, 3 and 4,
                ' matching the layout that addData_list and save_Data use.
                Dim ST As String = "select material,quantity,submaterial,make_color,wastage from materialsetting where quality=@quality and design=@design and color=@color Order by material,submaterial"
                Dim cmd1 As New MySqlCommand(ST, con)
                cmd1.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd1.Parameters.AddWithValue("@design", txtdsgn.Text)
                cmd1.Parameters.AddWithValue("@color", txtcolor.Text)
                Dim da1 As MySqlDataReader
                da1 = cmd1.ExecuteReader
                While da1.Read
                    ' Each field has its own Try so that a column GetString cannot read, such as a
                    ' NULL, becomes an empty subitem. Every row thus keeps exactly five cells, and
                    ' SubItems(1) to SubItems(4) stay aligned for the duplicate check and the
                    ' insert.
                    Try
                        listcollist.Items.Add(da1.GetString(0))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(2))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(1))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try

                    i_coun = i_coun + 1
                End While
                ' The reader is closed before the next command runs on con, because the connection
                ' cannot start another command while a reader is open.
                da1.Close()
                ' For example, four stored rows give gcount 4, so a fifth row added by hand sits
                ' at index 4 and is the first one save_Data inserts.
                gcount = listcollist.Items.Count
            ElseIf RadioButton2.Checked = True Then

                ' Same listing against materialsetting2, with the same column-to-subitem mapping
                ' as above.
                Dim ST As String = "select material,quantity,submaterial,make_color,wastage from materialsetting2 where quality=@quality and design=@design and color=@color order by material,submaterial"
                Dim cmd1 As New MySqlCommand(ST, con)
                cmd1.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd1.Parameters.AddWithValue("@design", txtdsgn.Text)
                cmd1.Parameters.AddWithValue("@color", txtcolor.Text)
                Dim da1 As MySqlDataReader
                da1 = cmd1.ExecuteReader
                While da1.Read
                    Try
                        listcollist.Items.Add(da1.GetString(0))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(2))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(1))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(da1.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try

                    i_coun = i_coun + 1
                End While
                da1.Close()
                gcount = listcollist.Items.Count
            End If

        Catch ex As Exception

            ' On any failure the rows already added stay in the list. If the failure came before
            ' gcount was set, gcount keeps its previous value.
            MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Fills cmbcolor, the material picker, with distinct material names from the materials table.
    ''' Returns False on any failure, and the callers ignore the result.
    ''' </summary>
    Public Function load_Cmbcolor() As Boolean
        cmbcolor.Items.Clear()
        Try
            cmbcolor.Text = ""
            Dim i As Integer = 0
            Dim ST As String = "select distinct (material) from materials order by material"
            Dim cmd As New MySqlCommand(ST, con)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                cmbcolor.Items.Add(da.GetString(0))
                cmbcolor.AutoCompleteCustomSource.Add(da.GetString(0))
            End While
            da.Close()
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills the sub-material picker with every distinct sub-material, without filtering by
    ''' material. cmbcolor_SelectedIndexChanged narrows this list later.
    ''' </summary>
    Public Function load_Cmbsubmat() As Boolean
        cmbsubmat.Items.Clear()
        Try
            cmbsubmat.Text = ""
            Dim i As Integer = 0
            Dim ST As String = "select distinct (submaterial) from materials order by submaterial"
            Dim cmd As New MySqlCommand(ST, con)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                ' GetString throws on NULL, so NULL sub-materials are skipped rather than added as
                ' blanks.
                If Not da.IsDBNull(0) Then
                    cmbsubmat.Items.Add(da.GetString(0))
                    cmbsubmat.AutoCompleteCustomSource.Add(da.GetString(0))
                End If
            End While
            da.Close()
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills the color box with shade numbers from color_code. Failures are ignored silently and
    ''' leave the box empty.
    ''' </summary>
    Public Function load_colorshade()

        color.Items.Clear()
        Try

            color.Text = ""
            Dim i As Integer = 0
            Dim ST As String = "select distinct (color) from color_code order by color"

            Dim cmd As New MySqlCommand(ST, con)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                color.Items.Add(da.GetString(0))
                color.AutoCompleteCustomSource.Add(da.GetString(0))

            End While
            da.Close()

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Validates the material, quantity and table choice, rejects duplicates, and then appends one
    ''' five-cell row to listcollist. The row is not saved here; save_Data later inserts it because
    ''' it lies at or after gcount.
    ''' </summary>
    Public Function addData_list() As Boolean
        ' The quantity is checked only for being non-empty. It is not checked as a number, and
        ' txtwoolqnty_KeyPress blocks letters only.
        If cmbcolor.Text = "" Or txtwoolqnty.Text = "" Then
            MsgBox("Material Name Or Quantity Empty!", MsgBoxStyle.Exclamation, "Input Required")
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = False Then
            MsgBox("Please Select Type Of Setting Dyeing Or Weaver.", MsgBoxStyle.Information, "Select")
        Else
            ' An empty shade is stored as the text "0" through implicit conversion of the number
            ' 0.
            If color.Text = "" Then
                color.Text = 0
            End If

            ' Example: with CheckBox1 checked, an existing row WOOL / A / shade 12 blocks adding
            ' WOOL / A / 12 but allows WOOL / A / 15. With CheckBox1 unchecked, any existing WOOL
            ' / A row blocks the add whatever its shade. Material names are compared upper-cased
            ' because rows added here are stored upper-cased.
            For z = 0 To listcollist.Items.Count - 1
                If listcollist.Items(z).Text = cmbcolor.Text.ToUpper Then
                    If cmbsubmat.Text = listcollist.Items(z).SubItems(1).Text Then
                        If CheckBox1.Checked = True Then
                            If listcollist.Items(z).SubItems(3).Text = color.Text Then
                                MsgBox("Material already exist in list.", MsgBoxStyle.OkOnly, Nothing)
                                Exit Function

                            End If
                        Else
                            MsgBox("Material already exist in list.", MsgBoxStyle.OkOnly, Nothing)
                            Exit Function
                        End If
                    End If
                End If

            Next
            ' With three rows already listed, the new row lands at index 3, which is the index the
            ' SubItems calls below address.
            i_coun = listcollist.Items.Count
            If i_coun <= 0 Then
                i_coun = 0
            End If
            ' With shade tracking on, the shade and wastage come from the inputs. Otherwise both
            ' are stored as "0", so every row still has the five cells that save_Data reads.
            If CheckBox1.Checked = True Then
                listcollist.Items.Add(cmbcolor.Text.ToUpper)
                listcollist.Items(i_coun).SubItems.Add(cmbsubmat.Text)
                listcollist.Items(i_coun).SubItems.Add(txtwoolqnty.Text)
                listcollist.Items(i_coun).SubItems.Add(color.Text)
                listcollist.Items(i_coun).SubItems.Add(txtwastage.Text)

            Else
                listcollist.Items.Add(cmbcolor.Text.ToUpper)
                listcollist.Items(i_coun).SubItems.Add(cmbsubmat.Text)
                listcollist.Items(i_coun).SubItems.Add(txtwoolqnty.Text)
                listcollist.Items(i_coun).SubItems.Add("0")
                listcollist.Items(i_coun).SubItems.Add("0")
            End If

            ' The material and sub-material are kept, so several rows for the same material can be
            ' entered quickly. Wastage resets to "0" rather than empty.
            txtwoolqnty.Text = ""
            txtwastage.Text = "0"
            color.Text = ""
            btnsave.Enabled = True
        End If
    End Function
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        addData_list()
        ' Focus returns to the material box, ready for the next row.
        cmbcolor.Focus()
    End Sub

    ''' <summary>
    ''' Inserts the unsaved rows of listcollist into the chosen table. Every inserted row gets the
    ''' same quality, design, unit (cmblen) and size (txtcolor). After a full success the list and
    ''' gcount are reset.
    ''' </summary>
    Public Function save_Data() As Boolean
        ' In Visual Basic, comparing a String with Nothing equals comparing it with an empty
        ' string, so these checks catch empty boxes.
        If txtqlty.Text = Nothing Or txtdsgn.Text = Nothing Or cmblen.Text = Nothing Or txtcolor.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            btnsave.Enabled = False
            Exit Function
        End If
        ' Nothing converts to 0 for an Integer, so this tests for an empty list.
        If listcollist.Items.Count = Nothing Then
            MsgBox("There are No data for save!", MsgBoxStyle.Exclamation, "Blank fields")
            btnsave.Enabled = False
            Exit Function
        End If
        ' Answering No leaves the list, gcount and the Save button as they are.
        If MsgBox("Are you sure to save perticular data!", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Function
        End If
        Try
            ' Example: three rows loaded by read_set and two added by hand give gcount 3, so
            ' indexes 3 and 4 are inserted. If index 4 fails, gcount stays at 4 and the next save
            ' retries only that row.
            For y = gcount To listcollist.Items.Count - 1

                If RadioButton1.Checked = True Then
                    ' The insert has no column list, so the values bind to the table columns in
                    ' order: quality, design, material, submaterial, quantity, unit, color,
                    ' make_color, wastage. The select * listings read material, submaterial,
                    ' quantity, make_color and wastage at positions 2, 3, 4, 7 and 8 on that same
                    ' order.
                    Dim s2 As New MySqlCommand("insert into materialsetting" & _
                    " values(@quality,@design,@material,@submaterial,@quantity,@unit,@color,@make_color,@wastage)", con)
                    s2.Parameters.AddWithValue("@quality", txtqlty.Text)
                    s2.Parameters.AddWithValue("@design", txtdsgn.Text)
                    s2.Parameters.AddWithValue("@material", listcollist.Items(y).Text)
                    s2.Parameters.AddWithValue("@submaterial", listcollist.Items(y).SubItems(1).Text)
                    s2.Parameters.AddWithValue("@quantity", listcollist.Items(y).SubItems(2).Text)
                    s2.Parameters.AddWithValue("@unit", cmblen.Text)
                    s2.Parameters.AddWithValue("@color", txtcolor.Text)
                    s2.Parameters.AddWithValue("@make_color", listcollist.Items(y).SubItems(3).Text)
                    s2.Parameters.AddWithValue("@wastage", listcollist.Items(y).SubItems(4).Text)
                    s2.ExecuteNonQuery()
                Else
                    ' Any state other than RadioButton1 checked writes to materialsetting2.
                    ' addData_list refuses rows while neither radio button is checked.
                    Dim s2 As New MySqlCommand("insert into materialsetting2" & _
                    " values(@quality,@design,@material,@submaterial,@quantity,@unit,@color,@make_color,@wastage)", con)
                    s2.Parameters.AddWithValue("@quality", txtqlty.Text)
                    s2.Parameters.AddWithValue("@design", txtdsgn.Text)
                    s2.Parameters.AddWithValue("@material", listcollist.Items(y).Text)
                    s2.Parameters.AddWithValue("@submaterial", listcollist.Items(y).SubItems(1).Text)
                    s2.Parameters.AddWithValue("@quantity", listcollist.Items(y).SubItems(2).Text)
                    s2.Parameters.AddWithValue("@unit", cmblen.Text)
                    s2.Parameters.AddWithValue("@color", txtcolor.Text)
                    s2.Parameters.AddWithValue("@make_color", listcollist.Items(y).SubItems(3).Text)
                    s2.Parameters.AddWithValue("@wastage", listcollist.Items(y).SubItems(4).Text)
                    s2.ExecuteNonQuery()
                End If
                ' Rows already inserted are not inserted again on the next save.
                gcount = y + 1
            Next
            ' Only after every row is inserted is the list cleared, gcount reset to 0 and the
            ' material pickers reloaded.
            MsgBox("Data saved sucessfuly", MsgBoxStyle.Information, "Data Saved")
            listcollist.Items.Clear()
            gcount = 0
            load_Cmbcolor()
            load_Cmbsubmat()
            btnsave.Enabled = False
        Catch ex As Exception
            ' The list is kept after a failure. A second save resumes at gcount, the first row
            ' that did not go in.
            MsgBox("Error while inseting data!", MsgBoxStyle.Critical, "Error")

        End Try
    End Function
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        save_Data()
    End Sub

    Private Sub cmbcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolor.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbsubmat.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Narrows the sub-material picker to the sub-materials recorded for the chosen material,
    ''' skipping NULLs. The quantity is cleared, but the sub-material text is left as typed.
    ''' </summary>
    Private Sub cmbcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcolor.SelectedIndexChanged
        txtwoolqnty.Text = ""
        Try
            Dim ST As String = "select distinct(submaterial) from materials where material=@material"
            Dim cmd As New MySqlCommand(ST, con)
            cmd.Parameters.AddWithValue("@material", cmbcolor.Text)
            cmbsubmat.Items.Clear()
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                If Not da.IsDBNull(0) Then
                    cmbsubmat.Items.Add(da.GetString(0))
                    cmbsubmat.AutoCompleteCustomSource.Add(da.GetString(0))
                End If
            End While
            da.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click
        ' Opens the material editor modally. This form reloads its material lists only at load and
        ' after a successful save.
        Dim f As New Creatematerial
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub txtwoolqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwoolqnty.KeyDown

        ' Enter moves to wastage when shade tracking is on, and straight to the Add button
        ' otherwise.
        If e.KeyCode = Keys.Enter Then
            If CheckBox1.Checked = True Then
                txtwastage.Focus()
            Else
                btnadd.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only letters are suppressed. Digits, separators, symbols and control keys all reach the box.
    ''' </summary>
    Private Sub txtwoolqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwoolqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New Editmaterialsetting
        f.ShowDialog()
        f.Focus()
    End Sub
    ''' <summary>
    ''' When an order number is chosen in ComboBox1, offers only the qualities used on that order in
    ''' sheetdetails; otherwise offers every quality. The box is emptied first, which also clears
    ''' the current quality text.
    ''' </summary>
    Public Function load_qlty() As Boolean
        txtqlty.Items.Clear()
        txtqlty.Text = ""
        Try
            Dim ST As String
            If ComboBox1.Text <> "" Then
                ST = "select distinct(quality) from sheetdetails where osno=@osno"
            Else
                ST = "select distinct(quality) from quality"
            End If

            Dim cmd As New MySqlCommand(ST, con)
            cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                txtqlty.Items.Add(da.GetString(0))
                txtqlty.AutoCompleteCustomSource.Add(da.GetString(0))

            End While
            da.Close()
        Catch ex As Exception
            MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Fills the design box. With an order chosen it uses sheetdetails for that order and the
    ''' current quality; otherwise it uses every design. Errors are ignored, and the design text is
    ''' not cleared.
    ''' </summary>
    Public Function load_Dsgn() As Boolean
        txtdsgn.Items.Clear()
        Try

            Dim ST As String
            If ComboBox1.Text <> "" Then
                ST = "select distinct(design) from sheetdetails where osno=@osno and quality=@quality"
            Else
                ST = "select distinct(design) from design "
            End If

            Dim cmd As New MySqlCommand(ST, con)
            cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                txtdsgn.Items.Add(da.GetString(0))
                txtdsgn.AutoCompleteCustomSource.Add(da.GetString(0))

            End While
            da.Close()
        Catch ex As Exception
        End Try
    End Function
    Public Function load_Color() As Boolean
        txtcolor.Items.Clear()
        Try

            Dim ST As String
            If ComboBox1.Text <> "" Then
                ST = "select distinct(Siz) from sheetdetails where quality=@quality and  design=@design and osno=@osno order by Siz"
            Else
                ST = "select distinct(Siz) from Siz order by Siz "
            End If
            Dim cmd As New MySqlCommand(ST, con)
            cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
            cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
            cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                txtcolor.Items.Add(da.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(da.GetString(0))
            End While
            da.Close()
        Catch ex As Exception
            MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Lists every stored row for the quality across all designs and sizes, reading the select *
    ''' positions 2, 3, 4, 7 and 8. It then sets gcount to the number listed, so these rows count as
    ''' stored and only rows added afterwards are inserted.
    ''' </summary>
    Public Function add_listdata1() As Boolean
        listcollist.Items.Clear()
        col1 = 0
        Dim dr As MySqlDataReader
        Try
            If RadioButton1.Checked = True Then
                Dim ST As String = "select * from materialsetting where quality=@quality"
                Dim cmd2 As New MySqlCommand(ST, con)
                cmd2.Parameters.AddWithValue("@quality", txtqlty.Text)
                dr = cmd2.ExecuteReader
                While dr.Read
                    Try
                        listcollist.Items.Add(dr.GetString(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        ' GetValue keeps numeric columns such as quantity as their value, which is
                        ' converted to text when added as a subitem.
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(4))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(8))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    col1 = col1 + 1
                    col2 = 0
                End While
                dr.Close()
            ElseIf RadioButton2.Checked = True Then
                Dim ST As String = "select * from materialsetting2 where quality=@quality"
                Dim cmd2 As New MySqlCommand(ST, con)
                cmd2.Parameters.AddWithValue("@quality", txtqlty.Text)
                dr = cmd2.ExecuteReader
                While dr.Read
                    Try
                        listcollist.Items.Add(dr.GetString(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(4))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(8))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    col1 = col1 + 1
                    col2 = 0
                End While
                dr.Close()
            End If

        Catch ex As Exception
            ' dr stays Nothing if ExecuteReader itself failed, hence the check before closing.
            If dr IsNot Nothing Then dr.Close()

        End Try
        ' gcount is set even after a failure and equals the number of rows that reached the list.
        gcount = listcollist.Items.Count
    End Function

    Private Sub txtqlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqlty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdsgn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Choosing a quality loads its designs and shows all its stored rows at once.
    ''' </summary>
    Private Sub txtqlty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqlty.SelectedIndexChanged
        load_Dsgn()
        add_listdata1()
    End Sub

    ''' <summary>
    ''' Loads every quality regardless of the order number. It runs at form load, and errors are
    ''' ignored.
    ''' </summary>
    Public Function loadtime_qlty()
        txtqlty.Items.Clear()
        txtqlty.Text = ""
        Try
            Dim ST As String = "select distinct(quality) from quality "
            Dim cmd As New MySqlCommand(ST, con)
            Dim da As MySqlDataReader
            da = cmd.ExecuteReader
            While da.Read
                txtqlty.Items.Add(da.GetString(0))
                txtqlty.AutoCompleteCustomSource.Add(da.GetString(0))

            End While
            da.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same as add_listdata1, narrowed to the current design. gcount again becomes the number of
    ''' rows listed.
    ''' </summary>
    Public Function add_listdata2() As Boolean
        listcollist.Items.Clear()
        col2 = 0
        Dim dr As MySqlDataReader
        Try

            If RadioButton1.Checked = True Then
                Dim ST As String = "select * from materialsetting where quality=@quality and design=@design"
                Dim cmd2 As New MySqlCommand(ST, con)
                cmd2.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd2.Parameters.AddWithValue("@design", txtdsgn.Text)
                dr = cmd2.ExecuteReader
                While dr.Read
                    Try
                        ' The five fields are read from positions 2, 3, 4, 7 and 8, matching the
                        ' insert column order. Each field falls back to an empty cell on failure.
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    col2 = col2 + 1
                    col3 = 0
                End While
                dr.Close()
            ElseIf RadioButton2.Checked = True Then
                Dim ST As String = "select * from materialsetting2 where quality=@quality and design=@design"
                Dim cmd2 As New MySqlCommand(ST, con)
                cmd2.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd2.Parameters.AddWithValue("@design", txtdsgn.Text)
                dr = cmd2.ExecuteReader
                While dr.Read
                    Try
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    col2 = col2 + 1
                    col3 = 0
                End While
                dr.Close()
            End If

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()

        End Try
        gcount = listcollist.Items.Count
    End Function

    ''' <summary>
    ''' Enter in the design box does the same work as selecting a design from the list, then moves
    ''' on to the size box.
    ''' </summary>
    Private Sub txtdsgn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdsgn.KeyDown
        If e.KeyCode = Keys.Enter Then
            load_Color()
            add_listdata2()
            txtcolor.Focus()

        End If
    End Sub
    Private Sub txtdsgn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdsgn.SelectedIndexChanged
        load_Color()
        add_listdata2()
    End Sub

    ''' <summary>
    ''' Lists the rows for the current quality, design and size without touching gcount. Both
    ''' callers run read_set straight afterwards, which reloads the same rows sorted and sets
    ''' gcount.
    ''' </summary>
    Public Function add_listdata3() As Boolean
        listcollist.Items.Clear()
        Dim dr As MySqlDataReader
        Try

            If RadioButton1.Checked = True Then
                Dim ST As String = "select * from materialsetting where quality=@quality and design=@design and color=@color"
                Dim cmd As New MySqlCommand(ST, con)
                cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
                cmd.Parameters.AddWithValue("@color", txtcolor.Text)
                dr = cmd.ExecuteReader
                Dim r As Integer = 0
                While dr.Read
                    Try
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try


                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try

                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try


                    col3 = col3 + 1

                End While
                dr.Close()
            ElseIf RadioButton2.Checked = True Then
                Dim ST As String = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                Dim cmd As New MySqlCommand(ST, con)
                cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
                cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
                cmd.Parameters.AddWithValue("@color", txtcolor.Text)
                dr = cmd.ExecuteReader
                Dim r As Integer = 0
                While dr.Read
                    Try
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try


                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try

                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try


                    col3 = col3 + 1

                End While
                dr.Close()
            End If

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' After the size is confirmed, read_set's sorted reload and gcount are in place before any new
    ''' row is added.
    ''' </summary>
    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            add_listdata3()
            read_set()
            cmbcolor.Focus()
        End If
    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged
        add_listdata3()
        read_set()
    End Sub

    Private Sub listcollist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listcollist.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves to the shade box when shade tracking is on, and to the quantity box otherwise.
    ''' </summary>
    Private Sub cmbsubmat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmat.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox1.Checked = True Then
                color.Focus()
            Else
                txtwoolqnty.Focus()
            End If
        End If
    End Sub

    Private Sub cmbsubmat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmat.SelectedIndexChanged

    End Sub

    Private Sub txtwoolqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwoolqnty.TextChanged


    End Sub

    ''' <summary>
    ''' Switching tables empties the list and resets gcount. Rows shown from one table are then
    ''' never treated as stored in, or inserted into, the other.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        listcollist.Items.Clear()
        gcount = 0

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        listcollist.Items.Clear()
        gcount = 0

    End Sub


    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with order numbers from sheetdetails. Until one is chosen, load_qlty,
    ''' load_Dsgn and load_Color read from the full quality, design and Siz tables.
    ''' </summary>
    Public Function load_osno()
        Dim cmd As New MySqlCommand
        Dim da As MySqlDataReader

        Try
            Dim ST As String = "Select distinct(osno) from sheetdetails"

            cmd = New MySqlCommand(ST, con)
            da = cmd.ExecuteReader
            ComboBox1.Items.Clear()
            While da.Read
                ComboBox1.Items.Add(da.GetString(0))
            End While
            da.Close()
        Catch ex As Exception
            ' da stays Nothing if ExecuteReader failed, hence the check before closing.
            If da IsNot Nothing Then da.Close()
        End Try
    End Function

    ''' <summary>
    ''' Choosing an order reloads the qualities used on that order.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        load_qlty()
    End Sub

    ''' <summary>
    ''' Checking the box reveals the shade and wastage inputs with an empty shade and wastage "0".
    ''' Unchecking sets both to "0" and hides them, matching the "0" cells addData_list then stores.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            color.Text = ""
            txtwastage.Text = "0"
            color.Visible = True
            txtwastage.Visible = True
            Label12.Visible = True
            Label13.Visible = True

        Else
            color.Text = 0
            txtwastage.Text = 0

            color.Visible = False
            txtwastage.Visible = False
            Label12.Visible = False
            Label13.Visible = False

        End If

    End Sub

    Private Sub color_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles color.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwoolqnty.Focus()
        End If
    End Sub

    Private Sub color_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles color.SelectedIndexChanged

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub txtwastage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwastage.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub txtwastage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwastage.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in TextBox2 turns a base weight and a percentage into a quantity and puts it in
    ''' txtwoolqnty.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Both numbers are required before anything is computed.
            If TextBox1.Text = "" Or TextBox2.Text = "" Then
                MsgBox("Please enter percent Quantity.", MsgBoxStyle.Information, "Qnty Required.")
                Exit Sub
            End If
            Dim sampl_wt, p2, p1 As Decimal
            ' CDec throws on text that is not a number, and the calculation is then skipped.
            Try
                p1 = CDec(TextBox1.Text)
                p2 = CDec(TextBox2.Text)
            Catch ex As Exception
                MsgBox("Please enter percent Quantity.", MsgBoxStyle.Information, "Qnty Required.")
                Exit Sub
            End Try
            sampl_wt = 0
            ' Example: a base of 250 and a percentage of 12 give 250 × 12 / 100 = 30.
            sampl_wt = (p2 * p1) / 100
            ' Format rounds the result to three decimal places as text, which is then converted
            ' back into sampl_wt.
            sampl_wt = Format(sampl_wt, "0.000")
            ' The computed value becomes the quantity, and focus jumps to Add so the row can be
            ' appended at once.
            txtwoolqnty.Text = sampl_wt
            btnadd.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves from the first number to the second.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The report needs at least one of quality, design or size. Any one of them is enough to
        ' start it.
        If txtcolor.Text = "" And txtdsgn.Text = "" And txtqlty.Text = "" Then
            MsgBox("Please Select Quality or Design or Size.", MsgBoxStyle.Information, Nothing)
            Exit Sub
        Else
            load_data()
        End If
    End Sub
    ''' <summary>
    ''' Builds the Excel report. Distinct qualities are found first, then designs within each
    ''' quality, then sizes within each design, and finally the rows of each group. A heading,
    ''' column titles, numbered rows and a quantity total are written for every group.
    ''' </summary>
    Public Function load_data()
        Dim cmd, cmd1, cmd2, cmd3 As New MySqlCommand
        Dim da, da1, da2, da3 As MySqlDataReader
        ' i is the next free worksheet row. Rows 1 to 3 hold the header, row 4 stays blank, and
        ' groups start at row 5.
        Dim i As Integer = 5
        Dim ST, ST1, ST2, ST5, table As String
        Dim I_qnty As Decimal = 0

        table = ""
        ' The table name is concatenated into the SQL because a table name cannot be a parameter.
        ' It is limited to these two literals.
        If RadioButton1.Checked = True Then
            table = "materialsetting"
        Else
            table = "materialsetting2"
        End If

        Dim appXL As Excel.Application
        Dim wbXl As Excel.Workbook
        Dim shXL As Excel.Worksheet

        appXL = New Excel.Application
        ' Opens the report template under the application folder and shows Excel while the sheet
        ' fills.
        wbXl = appXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\Mat_Setting_Print.xls")
        shXL = wbXl.Worksheets("sheet1")
        appXL.Visible = True
        shXL.Cells(1, 1) = CompanyNam
        shXL.Cells(2, 1) = CompanyAddress1
        shXL.Cells(3, 1) = "Material Setting Report"
        ' Only quality alone, design alone, size alone, or quality with design get their own
        ' query. Every other mix falls to the last branch, which filters by size, and by quality
        ' and design only where they are given.
        If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
            ST = "select distinct(quality) from " & table & " where quality=@quality"
        ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
            ST = "select distinct(quality) from " & table & " where design=@design"
        ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
            ST = "select distinct(quality) from " & table & " where color=@color"
        ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
            ST = "select distinct(quality) from " & table & " where quality=@quality and design=@design"
        Else
            ST = "select distinct(quality) from " & table & " where (@quality='' or quality=@quality) and (@design='' or design=@design) and color=@color"
        End If
        cmd = New MySqlCommand(ST, con)
        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        da = cmd.ExecuteReader
        Try
            ' Each nesting level reads on its own connection (con, con1, con2, con3) because a
            ' MySqlConnection allows only one open reader at a time. The inner connections are
            ' opened per iteration and closed in their Finally blocks, so the next pass can open
            ' them again.
            Do While da.Read
                Try
                    con1.Open()
                    If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                        ST1 = "select distinct(design) from " & table & " where quality=@quality"
                    ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                        ST1 = "select distinct(design) from " & table & " where design=@design and quality=@quality"
                    ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
                        ST1 = "select distinct(design) from " & table & " where color=@color and quality=@quality"
                    ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                        ST1 = "select distinct(design) from " & table & " where quality=@quality and design=@design"
                    Else
                        ST1 = "select distinct(design) from " & table & " where quality=@quality and (@design='' or design=@design) and color=@color"

                    End If
                    cmd1 = New MySqlCommand(ST1, con1)
                    ' @quality is bound to the quality currently read by da, not to the text box.
                    ' Each inner query is therefore scoped to one group even when no quality was
                    ' typed.
                    cmd1.Parameters.AddWithValue("@quality", da.GetString(0))
                    cmd1.Parameters.AddWithValue("@design", txtdsgn.Text)
                    cmd1.Parameters.AddWithValue("@color", txtcolor.Text)
                    da1 = cmd1.ExecuteReader
                    Do While da1.Read
                        Try
                            con2.Open()
                            If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                                ST2 = "select distinct(color) from " & table & " where quality=@quality and design=@design"
                            ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                                ST2 = "select distinct(color) from " & table & " where  quality=@quality and design=@design"
                            ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
                                ST2 = "select distinct(color) from " & table & " where color=@color and quality=@quality and design=@design"
                            ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                                ST2 = "select distinct(color) from " & table & " where quality=@quality and design=@design"
                            Else
                                ST2 = "select distinct(color) from " & table & " where quality=@quality  and design=@design and color=@color"

                            End If
                            cmd2 = New MySqlCommand(ST2, con2)
                            cmd2.Parameters.AddWithValue("@quality", da.GetString(0))
                            ' The design comes from da1, so the sizes listed belong to the current
                            ' quality and design pair.
                            cmd2.Parameters.AddWithValue("@design", da1.GetString(0))
                            cmd2.Parameters.AddWithValue("@color", txtcolor.Text)
                            da2 = cmd2.ExecuteReader
                            Do While da2.Read
                                I_qnty = 0
                                Try
                                    con3.Open()
                                    ' Example: a group with two rows that starts at row 5 puts its
                                    ' heading on row 5, the titles on row 6, the rows on rows 7
                                    ' and 8, and the Total on row 9. The next group starts at row
                                    ' 10.
                                    shXL.Cells(i, 1) = "Quality :" & da.GetString(0)
                                    shXL.Cells(i, 3) = "Design :" & da1.GetString(0)
                                    shXL.Cells(i, 5) = "Color :" & da2.GetString(0)
                                    i = i + 1
                                    Dim k As Integer = 1
                                    ST5 = "select * from " & table & " where quality=@quality  and design=@design and color=@color"
                                    cmd3 = New MySqlCommand(ST5, con3)
                                    cmd3.Parameters.AddWithValue("@quality", da.GetString(0))
                                    cmd3.Parameters.AddWithValue("@design", da1.GetString(0))
                                    cmd3.Parameters.AddWithValue("@color", da2.GetString(0))
                                    da3 = cmd3.ExecuteReader
                                    Do While da3.Read
                                        ' k is 1 only for the first row of a group, so the column
                                        ' titles appear once per group and only when it has rows.
                                        If k = 1 Then
                                            shXL.Cells(i, 1) = "SNo."
                                            shXL.Cells(i, 2) = "Shade No"
                                            shXL.Cells(i, 3) = "item"
                                            shXL.Cells(i, 4) = "Sub Item"
                                            shXL.Cells(i, 5) = "Quantity"
                                            shXL.Cells(i, 6) = "Remark"
                                            i = i + 1
                                        End If
                                        shXL.Cells(i, 1) = k
                                        ' The leading apostrophe makes Excel keep the shade number
                                        ' as text rather than converting it to a number.
                                        shXL.Cells(i, 2) = "'" & da3.GetString(7)
                                        shXL.Cells(i, 3) = da3.GetString(2)
                                        shXL.Cells(i, 4) = da3.GetString(3)
                                        shXL.Cells(i, 5) = da3.GetString(4)
                                        shXL.Cells(i, 6) = " "
                                        ' The quantity text is converted implicitly to Decimal. A
                                        ' value that will not convert ends this group's rows early
                                        ' through the Catch below, and the Total then shows the
                                        ' sum reached so far.
                                        I_qnty = I_qnty + da3.GetString(4)
                                        i = i + 1
                                        k = k + 1
                                    Loop
                                Catch ex As Exception
                                Finally
                                    ' da3 and con3 are closed even after an error, before the
                                    ' Total row is written.
                                    da3.Close()
                                    con3.Close()
                                End Try
                                ' The Total row follows every group, even an empty one, and shows
                                ' 0 when the group had no readable rows.
                                shXL.Cells(i, 1) = "Total"
                                shXL.Cells(i, 5) = I_qnty
                                i = i + 1

                            Loop
                        Catch ex As Exception
                        Finally
                            da2.Close()
                            con2.Close()
                        End Try
                    Loop
                Catch ex As Exception
                Finally
                    da1.Close()
                    con1.Close()
                End Try
            Loop
        Catch ex As Exception
        Finally
            da.Close()
        End Try
        ' The first file name carries hours, minutes, seconds and the date, so reports saved
        ' seconds apart get separate files.
        Try

            ' The fallback uses the date only, so every fallback save on one day targets the
            ' same name.
            wbXl.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_mat_Seting_" & Format(Date.Now, "HH_mm_ss_d_M_yyyy"))
        Catch
            Try
                wbXl.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_mat_Seting_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex As Exception
            End Try
        End Try
        ' Excel stays open and visible for the user after the COM references are released.
        appXL.Visible = True
        releaseObject(appXL)
        releaseObject(wbXl)
        releaseObject(shXL)

    End Function
    ''' <summary>
    ''' Releases the runtime's hold on an Excel COM object, then forces a garbage collection. Any
    ''' failure is swallowed, so releasing never breaks the report.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' GC.Collect runs in Finally, so collection happens whether or not ReleaseComObject
            ' succeeded.
            GC.Collect()
        End Try
    End Sub

End Class
