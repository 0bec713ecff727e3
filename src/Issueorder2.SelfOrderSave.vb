' Handles an order-issue form: it toggles panels and unit choices, fills combo boxes and lists
' from MySQL through the shared connection con, shows a stored picture for a list row, and saves
' an issue. The save path in SaveDataorder first updates or creates the ordersheet row, then
' writes sheetdetails and orderoptions, then writes issueorder, isudetails and isumasterrate, then
' raises the running issue totals, and finally calls savQDSCS. A MySQL connection allows only one
' open data reader at a time, so each query closes its reader before the next command runs on the
' same connection. load_best_cont runs its outer reader on con4 so that inner queries can run on
' con while it is open.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient


Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Releases a COM reference, such as one from the Excel interop import, and then forces a
    ''' garbage collection. Setting obj to Nothing changes only this ByVal parameter, not the
    ''' caller's variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Runs whether or not the release succeeded, so runtime wrappers left without
            ' references are collected either way.
            GC.Collect()
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Each new contractor id reloads the slip numbers recorded for it.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        load_SlipNo()
    End Sub
    ''' <summary>
    ''' Fills cmbchallan with the distinct slipno values for the id typed or chosen in cmbid, in
    ''' sorted order. The function has no Return, so its result is the default False.
    ''' </summary>
    Function load_SlipNo() As Boolean

        ' Both the items and the autocomplete source are cleared first, so repeated selections do
        ' not stack up old slip numbers.
        cmbchallan.Items.Clear()
        cmbchallan.AutoCompleteCustomSource.Clear()
        Dim str = "select distinct(slipno) from issueorder where id=@id order by slipno"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)

        Dim dr As MySqlDataReader
        ' ExecuteReader sits outside the Try, so a failing query goes up to the event handler
        ' instead of into the Catch below.
        dr = cmd.ExecuteReader()
        Try

            Do While dr.Read()

                cmbchallan.Items.Add(dr.GetString(0))
                ' A NULL slipno makes GetString throw, which stops the fill part-way and sends
                ' control to the Catch, where the reader is closed.
                cmbchallan.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop

            dr.Close()

        Catch ex As Exception
            dr.Close()
        End Try

    End Function
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.panelprint.Visible = False
    End Sub

    ''' <summary>
    ''' When cbSubJobOrder or CheckBox3 is checked, no conversion runs. Otherwise checking CheckBox1
    ''' calls cm_feet and clearing it calls chk.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Me.cbSubJobOrder.Checked = True Then
        ElseIf CheckBox3.Checked = True Then

        ElseIf CheckBox1.Checked = True Then
            Me.cm_feet()
        Else
            Me.chk()

        End If

        ' Keeps the unit radio in step with the checkbox. RadioButton2 becomes unit code "F" and
        ' RadioButton1 becomes "M" in SaveDataorder.
        If Me.CheckBox1.Checked = True Then
            Me.RadioButton2.Checked = True
        Else
            Me.RadioButton1.Checked = True
        End If
       
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        If Me.cbSubJobOrder.Checked = True Then
            Exit Sub

        End If

        If Me.CheckBox3.Checked = True Then
            Exit Sub

        End If
    End Sub
    
    Private Sub rbPcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPcs.Click
        If (Me.cbSubJobOrder.Checked = True) Then
            Exit Sub
        End If
        If (Me.CheckBox3.Checked = True) Then
            Exit Sub
        End If
    End Sub
    
    Private Sub list_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list.MouseDoubleClick
        Dim cnt As Integer = 0
        Dim no As String
        Dim c, d As String
        Dim oneItem As Integer
        For i As Integer = 0 To list.Items.Count - 1
            If list.Items(i).Checked Then
                cnt = cnt + 1
            End If
        Next


        ' When two or more rows are checked, only a message is shown and the picture is not
        ' changed.
        If cnt > 1 Then
            MsgBox("At a Time only one item can be added.Please unmark the others.")

        Else
            Dim h As ListView.SelectedIndexCollection
            h = list.SelectedIndices
            ' The empty loop leaves oneItem at the last selected index. With no selection it keeps
            ' its initial 0, so row 0 is used.
            For Each oneItem In h
            Next
            no = list.Items(oneItem).SubItems(3).Text

            c = list.Items(oneItem).SubItems(4).Text
            d = list.Items(oneItem).SubItems(5).Text
            no = Trim(no)
            c = Trim(c)
            d = Trim(d)
            ' A "/" inside a file name would be read as a folder separator, so it is swapped for
            ' "@".
            no = no.Replace("/", "@")
            Dim str As String = no & "_" & c & "_" & d
            Try
                ' A missing or unreadable image file is ignored, and the previous picture stays in
                ' place. A replaced picture is disposed, which frees its file.
                Dim oldImage As Image = PictureBox2.Image
                ' The path is joined by plain concatenation, so GetImageDir() has to end with a
                ' separator.
                PictureBox2.Image = Image.FromFile(GetImageDir() & str & ".img")
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Catch ex As Exception
            End Try

        End If

    End Sub
    
    ''' <summary>
    ''' Has no Handles clause. CheckBox3_CheckedChanged_1 is the handler bound to CheckBox3 in this
    ''' file.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox3.Checked Then
            lblOsNo.Text = "Color"
            loadColor()
            txtordersheet.Text = ""
        Else
            lblOsNo.Text = "Order No"
            LoadOrders()
            txtordersheet.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads the distinct colours from sheetdetails into txtordersheet. Only Items is cleared, so
    ''' autocomplete entries from earlier calls remain.
    ''' </summary>
    Function loadColor()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader

        Try
            Dim str = "select distinct(color) from sheetdetails  order by color"
            cmd = New MySqlCommand(str, con)

            dr = cmd.ExecuteReader()

            txtordersheet.Items.Clear()
            Do While dr.Read()

                txtordersheet.Items.Add(dr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop

            dr.Close()

        Catch ex As Exception
            ' dr is still Nothing if ExecuteReader threw, hence the check before closing it.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    
    ''' <summary>
    ''' Picking a street loads that street's contractor ids into both txtId and cmbid, after
    ''' clearing their text and items.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim dr As MySqlDataReader
        Try
            Dim cmd As MySqlCommand
            txtId.Text = ""
            txtId.Items.Clear()
            cmbid.Text = ""
            cmbid.Items.Clear()
            Dim str = "select distinct(cid) from contractor where street=@street order by cid "

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@street", ComboBox1.Text)
            Try
                dr = cmd.ExecuteReader
                While (dr.Read = True)
                    ' Items take the raw column value, while the autocomplete source needs
                    ' strings, hence GetString there.
                    txtId.Items.Add(dr.GetValue(0))
                    txtId.AutoCompleteCustomSource.Add(dr.GetString(0))
                    cmbid.Items.Add(dr.GetValue(0))
                    cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()

            Catch ex As Exception
            Finally
                ' If ExecuteReader threw, dr is Nothing here. The outer Try then absorbs the
                ' resulting exception, so the handler never raises.
                dr.Close()
            End Try

        Catch ex As Exception
        End Try
    End Sub
    
    Private Sub txtBaleNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaleNo.LostFocus
        txtBaleNo.Text = Trim(txtBaleNo.Text)
    End Sub
    
    ''' <summary>
    ''' Each keystroke writes the text into sub-item 5 of every selected row, the same column used
    ''' for the colour part of the picture name.
    ''' </summary>
    Private Sub txtcolorchg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolorchg.TextChanged
        Dim h As ListView.SelectedIndexCollection
        h = list.SelectedIndices
        For Each oneItem As Integer In h
            list.Items(oneItem).SubItems(5).Text = txtcolorchg.Text
        Next
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub
    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlipNo.TextChanged

    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        

    End Sub

    ''' <summary>
    ''' Pressing Enter in TextBox1 turns the day count into the due date.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Return Then
            If TextBox1.Text = "" Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If
            Dim val As Integer
            Try
                ' CInt rounds a decimal entry instead of rejecting it, for example "2.6" becomes
                ' 3. Text that is not a number falls into the Catch.
                val = CInt(TextBox1.Text)
            Catch ex As Exception
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End Try
            ' The due date is the issue date plus the number of days typed. A negative number
            ' moves it earlier.
            ddat.Value = DateAdd(DateInterval.Day, val, dt.Value)
        End If
    End Sub

    ''' <summary>
    ''' When checked, txtordersheet lists the distinct designs. When cleared, it goes back to order
    ''' numbers.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked Then
            Dim cmd As New MySqlCommand
            Dim dr As MySqlDataReader = Nothing
            Try
                lblOsNo.Text = "Design"
                txtordersheet.Items.Clear()
                txtordersheet.Text = ""
                Dim str = "select distinct(design) from sheetdetails order by design"
                cmd = New MySqlCommand(str, con)
                dr = cmd.ExecuteReader()
                Do While dr.Read()
                    txtordersheet.Items.Add(dr.GetString(0))
                    txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))
                Loop
                dr.Close()

            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The handler bound to CheckBox3: it switches txtordersheet between colours and order numbers
    ''' and empties its text.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            loadColor()
            lblOsNo.Text = "Colour"
            txtordersheet.Text = ""
        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The list is rebuilt every time the box is checked. Clearing the box only hides the panel.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked Then
            load_best_cont()
            Panel11.Visible = True
        Else
            Panel11.Visible = False
        End If
        
    End Sub

    ''' <summary>
    ''' For each distinct issueorder id, it adds up the quantity (column 3) and area times quantity
    ''' over rows dated from a fixed start up to today. It lists id, pieces and total length in
    ''' ListView1. For example, a row with quantity 4 and cAREA 2.5 adds 4 pieces and 10 to the
    ''' length.
    ''' </summary>
    Function load_best_cont()


        ListView1.Items.Clear()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd2 As New MySqlCommand

        Dim dr1 As MySqlDataReader
        Dim dr2 As MySqlDataReader = Nothing
        Dim tot, tot_length As Decimal
        tot = 0
        tot_length = 0
        Dim unit, oldunit As String
        Dim cnt As Integer
        Dim flag As Boolean
        Dim contractor As String
        Dim tpc As Integer
        Dim tleng As Decimal
        cnt = 0
        oldunit = ""
        tleng = 0
        tpc = 0
        contractor = ""
        unit = ""
        tot = 0
        tot_length = 0
        cnt = 0
        flag = False
        Dim cont As New List(Of String)
        Dim cnt1 As New List(Of Integer)
        Dim tot_lgth As New List(Of Decimal)
        cnt = 0

        Try
            ' con4 is opened here and closed on both paths, so the next call can open it again.
            con4.Open()
            Dim str = "select distinct(id) from issueorder order by id "
            cmd2 = New MySqlCommand(str, con4)
            dr1 = cmd2.ExecuteReader()

            flag = False
            Do While (dr1.Read = True)
                Dim str1 = "select * from issueorder where id=@id "

                cmd = New MySqlCommand(str1, con)
                cmd.Parameters.AddWithValue("@id", dr1.GetString(0))
                dr2 = cmd.ExecuteReader
                flag = False
                Do While (dr2.Read = True)
                    ' And, unlike AndAlso, evaluates both CheckGreaterMonth calls even when the
                    ' first is false.
                    If CheckGreaterMonth("01/04/2010", CType(dr2.GetValue(2), String)) _
                        And CheckGreaterMonth(CType(dr2.GetValue(2), String), Format(Date.Today, "dd/MM/yyyy")) Then
                        unit = dr2.GetString(6)
                        unit = unit.Trim
                        flag = True

                        ' Maps the stored single-letter unit code, as written by SaveDataorder, to
                        ' the word calculateArea takes. Any other code is passed on unchanged.
                        If unit = "M" Then
                            unit = "Meter"
                        ElseIf unit = "F" Then
                            unit = "Feet"
                        ElseIf unit = "I" Then
                            unit = "Inch"
                        ElseIf unit = "Y" Then
                            unit = "Yard"
                        ElseIf unit = "P" Then
                            unit = "peice"

                        End If
                        ' The string is converted to a number implicitly. A non-numeric quantity
                        ' throws and ends the whole load in the Catch.
                        tpc += dr2.GetString(3)

                        calculateArea(dr2.GetString(10), unit)
                        ' cAREA is a field set by calculateArea, so it must be read straight after
                        ' that call for the same row.
                        tleng += cAREA * dr2.GetString(3)

                    End If

                Loop
                ' Ids with no row in the date range get no list entry at all.
                If flag = True Then

                    ListView1.Items.Add(dr1.GetString(0))
                    ' cnt counts only the items actually added, so it stays the index of the
                    ' newest item even when ids are skipped.
                    ListView1.Items(cnt).SubItems.Add(tpc)
                    ListView1.Items(cnt).SubItems.Add(tleng)
                    cnt += 1
                End If
                ' Closes the inner reader before the next outer row, so con is free for the next
                ' id's query.
                dr2.Close()
                flag = False
                tpc = 0
                tleng = 0
                unit = ""
            Loop
            dr1.Close()
            con4.Close()

        Catch ex As Exception
            ' Closes whichever readers are still open, and con4, after any failure in the loop.
            If dr2 IsNot Nothing AndAlso Not dr2.IsClosed Then dr2.Close()
            If dr1 IsNot Nothing Then dr1.Close()
            con4.Close()
        End Try
        

    End Function

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Panel11.Visible = False

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Any width above 20 collapses the panel to 20. Otherwise it expands to 200, and the arrow
        ' text flips to match.
        If Panel4.Width > 20 Then
            Panel4.Width = 20
            Button19.Text = "<"
        Else
            Panel4.Width = 200
            Button19.Text = ">"
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim order_material_report As New Order_and_Material_Report
        ' ShowDialog blocks until the report closes, so Focus runs only after that.
        order_material_report.ShowDialog()
        order_material_report.Focus()

    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked Then
            Label34.Visible = True
            Label35.Visible = True
            txtnam.Visible = True
            txtslp.Visible = True
        Else
            Label34.Visible = False
            Label35.Visible = False
            txtnam.Visible = False
            txtslp.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Saves the order sheet and the issue in sequence, showing a message for each stage. Every
    ''' path returns the default False, including the early Exit Function.
    ''' </summary>
    Function SaveDataorder() As Boolean
        Dim op As String = ""
        If RadioButton1.Checked Then
            op = "M"
        ElseIf RadioButton2.Checked Then
            op = "F"
        ElseIf RadioButton5.Checked Then
            op = "Y"
        ElseIf RadioButton4.Checked Then
            op = "I"
        Else
            op = "P"
        End If
        Dim f, sbal, ebal As Integer
        Dim days As Integer
        'save here

        Dim qnt, stbal, edbal As MySqlDataReader


        sbal = 0
        ebal = 0
        days = 0

        ' All three conversions run before any database work, so a non-numeric quantity or bale
        ' number throws before anything is written.
        days = CInt(txtqunt.Text)
        sbal = CInt(strtbal.Text)
        ebal = CInt(endbal.Text)

        ' reU is a String: False is stored as "False" and True as "True". The comparison with
        ' False below converts it back.
        Dim reU As String = False
        Dim st As String = "select distinct(totqnty) from ordersheet where osno=@osno"
        Dim cmd As New MySqlCommand(st, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        qnt = cmd.ExecuteReader
        Dim Isuqnt As Double
        Try
            ' If several distinct totqnty values exist, the last one read is used.
            While (qnt.Read = True)
                Isuqnt = CDbl(qnt.GetString(0))
                reU = True
            End While

            qnt.Close()
            ' The new total is the stored total plus the quantity typed, for example 120 + 30 =
            ' 150. With no row found, the update below matches nothing.
            Dim b As Double = (Isuqnt * 1) + txtqunt.Text

            Dim b2 = "update ordersheet set totqnty=@totqnty where osno=@osno"
            Dim cmd2 As New MySqlCommand(b2, con)
            cmd2.Parameters.AddWithValue("@totqnty", CStr(b))
            cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            qnt.Close()
        End Try
        ' A new ordersheet row is inserted only when none was found. If that insert fails, the
        ' function ends before any detail rows are written.
        If reU = False Then
            'add new
            Try

                st = "insert into ordersheet values(@osno,@date,@buyercode,@days,0,@unit,0,@sbal,@ebal,@dd,@ostart,@ocomp,0)"
                cmd = New MySqlCommand(st, con)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@date", txtdate.Text)
                cmd.Parameters.AddWithValue("@buyercode", txtbuyercode.Text)
                cmd.Parameters.AddWithValue("@days", CInt(days))
                cmd.Parameters.AddWithValue("@unit", op)
                cmd.Parameters.AddWithValue("@sbal", CStr(sbal))
                cmd.Parameters.AddWithValue("@ebal", CStr(ebal))
                cmd.Parameters.AddWithValue("@dd", txtdd.Text)
                cmd.Parameters.AddWithValue("@ostart", ostart.Text)
                cmd.Parameters.AddWithValue("@ocomp", ocomp.Text)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("An Unknown Error Occuerd While Trying To Save Order Sheet Data!", MsgBoxStyle.Critical, "Error")
                Exit Function
            End Try
        End If

        Try
            Dim ii As Integer = 0
            ' Only MySqlException is caught in this block. A non-numeric weight raises a cast
            ' error that leaves the function, after ordersheet has already been written.
            Dim wt As Decimal = CDec(txtweight.Text)
            st = "insert into sheetdetails values(@osno,@size,@design,@shape,@color,@qunt,@remarks,0,@tno,@sbal,@ebal,'0',@weight,0,@quality,@ratt)"
            cmd = New MySqlCommand(st, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@size", txtsize.Text)
            cmd.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd.Parameters.AddWithValue("@shape", txtshape.Text)
            cmd.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd.Parameters.AddWithValue("@qunt", txtqunt.Text)
            cmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
            cmd.Parameters.AddWithValue("@tno", txttno.Text)
            cmd.Parameters.AddWithValue("@sbal", CStr(sbal))
            cmd.Parameters.AddWithValue("@ebal", CStr(ebal))
            cmd.Parameters.AddWithValue("@weight", wt)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd.Parameters.AddWithValue("@ratt", txtratt.Text)
            cmd.ExecuteNonQuery()
            st = "insert into orderoptions values(@osno,@optno,@warp,@weft,@pht,@grswt,@prodmangr,@dispno)"

            cmd = New MySqlCommand(st, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            ' ii is never changed, so optno is always "1".
            cmd.Parameters.AddWithValue("@optno", CStr(ii + 1))
            cmd.Parameters.AddWithValue("@warp", txtWarp.Text)
            cmd.Parameters.AddWithValue("@weft", txtWeft.Text)
            cmd.Parameters.AddWithValue("@pht", txtpht.Text)
            cmd.Parameters.AddWithValue("@grswt", txtgrswt.Text)
            cmd.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
            cmd.Parameters.AddWithValue("@dispno", cmbdispno.Text)
            cmd.ExecuteNonQuery()

            MsgBox(" Save Order Sheet Succssesfully!", MsgBoxStyle.Information)


        Catch ex As MySqlException

            ' After this message, execution still goes on to save the issue below.
            MsgBox("Error While Saving Order Sheet Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")

        End Try
       
        Dim isueqnty As Integer = 0
        isueqnty = CInt(txtqunt.Text)
        Dim unit As String = op

        Dim newb As Integer = CInt(strtbal.Text)

        Dim newe As Integer = CInt(endbal.Text)


        'save here
        

        Try

            Dim obj As Object
            ' Parameter names differ from their columns: @unit fills len and @size fills paymode.
            obj = "insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@id, @osno,@date, @qnty,@tno,@slipno,@unit,@sbal,@ebal,@ddate,@size)"
            Dim cmd4 As New MySqlCommand(obj, con)
            cmd4.Parameters.AddWithValue("@id", txtId.Text)
            cmd4.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd4.Parameters.AddWithValue("@date", dt.Text)
            cmd4.Parameters.AddWithValue("@qnty", CStr(isueqnty))
            cmd4.Parameters.AddWithValue("@tno", txttno.Text)
            cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@unit", unit)
            cmd4.Parameters.AddWithValue("@sbal", CStr(newb))
            cmd4.Parameters.AddWithValue("@ebal", CStr(newe))
            cmd4.Parameters.AddWithValue("@ddate", ddat.Text)
            cmd4.Parameters.AddWithValue("@size", txtsize.Text)
            cmd4.ExecuteNonQuery()
            ' This insert lists no columns, so the values must follow the table's column order.
            obj = "insert into isudetails values(@id, @osno,@slipno, @quality,@design,@color,@tno,@ratt,@comission)"
            cmd4 = New MySqlCommand(obj, con)
            cmd4.Parameters.AddWithValue("@id", txtId.Text)
            cmd4.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd4.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd4.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd4.Parameters.AddWithValue("@tno", txttno.Text)
            cmd4.Parameters.AddWithValue("@ratt", txtratt.Text)
            cmd4.Parameters.AddWithValue("@comission", txtComission.Text)
            cmd4.ExecuteNonQuery()
            obj = "insert into isumasterrate values(@id, @osno,@slipno, @ratt, 0 , @comission,@quality,@design,@size)"
            Dim cmd3 As New MySqlCommand(obj, con)
            cmd3.Parameters.AddWithValue("@id", txtId.Text)
            cmd3.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd3.Parameters.AddWithValue("@ratt", txtratt.Text)
            cmd3.Parameters.AddWithValue("@comission", txtComission.Text)
            cmd3.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd3.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd3.Parameters.AddWithValue("@size", txtsize.Text)
            cmd3.ExecuteNonQuery()

            ' Reads the current isueqnty for this order and tno so that the quantity issued now
            ' can be added to it.
            obj = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno= @tno"
            Dim cmd1 As New MySqlCommand(obj, con)
            cmd1.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd1.Parameters.AddWithValue("@tno", txttno.Text)
            Dim issueQ As Integer
            Try
                stbal = cmd1.ExecuteReader
                Dim stockQ As Integer
                Dim startBale As String

                stbal.Read()


                ' When no row matches, Read returns False and GetValue throws inside the Try.
                ' issueQ then stays 0, and the update below writes that 0.
                issueQ = CInt(stbal.GetValue(0))
                stockQ = CInt(stbal.GetValue(4))

                ' For example, a stored 40 plus 10 issued now gives 50.
                issueQ = issueQ * 1 + isueqnty
                startBale = stbal.GetString(2)
                stbal.Close()
            Catch ex As Exception
            Finally
                stbal.Close()
            End Try
            obj = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno= @tno"
            Dim cmd6 As New MySqlCommand(obj, con)
            cmd6.Parameters.AddWithValue("@isueqnty", issueQ)
            cmd6.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd6.Parameters.AddWithValue("@tno", txttno.Text)
            cmd6.ExecuteNonQuery()

            obj = "select issueqnty" & " from ordersheet where osno=@osno"

            Dim cmd2 As New MySqlCommand(obj, con)
            cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
            Dim issueQ1 As Integer
            edbal = cmd2.ExecuteReader
            Try
                edbal.Read()
                ' Same read-then-add step for the order-level issueqnty, for example 200 + 10 =
                ' 210. When no row matches, it stays 0.
                issueQ1 = CInt(edbal.GetValue(0))
                issueQ1 += CInt(isueqnty)
                edbal.Close()
            Catch ex As Exception
            Finally
                edbal.Close()
            End Try
            obj = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
            Dim cmd5 As New MySqlCommand(obj, con)
            cmd5.Parameters.AddWithValue("@issueqnty", issueQ1)
            cmd5.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd5.ExecuteNonQuery()


            MsgBox(" Save Issue Order Succssesfully!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Error While Saving Issue Order Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")

        End Try

        ' Runs after both save stages whatever their outcome, since each stage handles its own
        ' errors.
        savQDSCS()


        ' Leaves the form ready for the next slip: focus goes back to the slip number and the
        ' quantity is cleared.
        txtSlipNo.Focus()

        txtqunt.Text = ""
    End Function

    End Class
