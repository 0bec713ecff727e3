' Loads an issue slip's order lines from MySQL into the list view, and handles keystrokes and
' focus on the issue-order form. Pressing Enter in the slip-number box runs data(). It fills the
' date and contractor boxes, then builds one list row per issueorder row and fills that row in
' later passes from isudetails, sheetdetails and isumasterrate. show_Data does similar work,
' grouped by distinct tno. Both methods share the form connection con, and each must close its
' reader before the next query runs on it. Rows are matched across passes by position i, so each
' later pass depends on the first pass having added a row for that index.
Imports MySql.Data.MySqlClient

Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds list with one row per distinct tno on the slip, summing quantities across that
    ''' tno's issueorder rows. Three later passes then fill the detail, area and rate cells. Errors
    ''' in each query are swallowed, so cells for an unmatched row stay as the first pass left them.
    ''' No value is returned, so callers get False.
    ''' </summary>
    Public Function show_Data() As Boolean
        ' Sets the form-wide accSlipNo flag before loading; data() does the same.
        accSlipNo = True
        Dim constr As String
        Dim tno As List(Of String)
        Dim i As Integer

        ' Clear() removes columns as well as items, so the column adds below do not stack up on
        ' repeated loads.
        list.Clear()
        list.Items.Clear()

        ' Column order is fixed because later code writes cells by index 0 to 15. The width-0
        ' columns 2, 10 and 12 are kept blank here.
        list.Columns.Add("Quantity", 70) '0
        list.Columns.Add("Bale Nos", 100) '1
        list.Columns.Add("", 0) '2
        list.Columns.Add("Quality", 100) '3
        list.Columns.Add("Design", 100) '4
        list.Columns.Add("Color", 100) '5
        list.Columns.Add("Size", 100) '6
        list.Columns.Add("Ref No", 100) '7 
        list.Columns.Add("Area", 70) '8
        list.Columns.Add("Rate", 75) '9
        list.Columns.Add("", 0) '10
        list.Columns.Add("Commisson", 60) '11
        list.Columns.Add("", 0) '12
        list.Columns.Add("P.O.No", 100) '13
        list.Columns.Add("Date", 100) '14
        list.Columns.Add("Delv.Date", 100) '15

        tno = New List(Of String)
        ' Close then Open resets the shared connection before this load runs its own series of
        ' readers.
        con.Close()
        con.Open()
        ' osno is assigned only if the first query returns a row, and it is reused as the key for
        ' the sheetdetails and rate lookups.
        Dim osno As String

        constr = "select osno,id,dat,dd from issueorder where slipno=@slipno"

        Dim cmd = New MySqlCommand(constr, con)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim myReader As MySqlDataReader = cmd.ExecuteReader()
        Try
            ' Only the first matching row is read for the header values. With no row, GetString
            ' throws, the Catch swallows it, and the text boxes keep their old values.
            myReader.Read()
            osno = myReader.GetString(0)
            txtdt.Text = myReader.GetString(2)
            txtddt.Text = myReader.GetString(3)
            txtId.Text = myReader.GetString(1)
            myReader.Close()
        Catch ex As Exception
        Finally
            ' Closing in Finally matters because a MySqlConnection allows one open reader at a
            ' time, so the next ExecuteReader on con would fail while this one stayed open.
            myReader.Close()
        End Try

        ' DISTINCT tno gives one list row per tno; the osno column is selected but never read.
        constr = "select distinct (tno),osno from issueorder where slipno=@slipno"

        Dim cmd1 As MySqlCommand = New MySqlCommand(constr, con)
        cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim myReader1 As MySqlDataReader = cmd1.ExecuteReader()
        Try
            ' The tno values are collected in query order, and this order fixes the row index i
            ' used by every later pass.
            While myReader1.Read()
                tno.Add(myReader1.GetString(0))
            End While

            myReader1.Close()
        Catch ex As Exception
        Finally
            myReader1.Close()
        End Try

        Dim ordLength As List(Of String)

        ordLength = New List(Of String)

        Dim flag As Boolean
        flag = False
        For i = 0 To tno.Count() - 1
            constr = "select * from issueorder where slipno=@slipno and tno=@tno"
            Dim cmd2 As MySqlCommand = New MySqlCommand(constr, con)
            cmd2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd2.Parameters.AddWithValue("@tno", tno(i))
            Dim myReader2 As MySqlDataReader = cmd2.ExecuteReader()
            Dim firstFlag As Boolean
            Dim qnty As Integer
            Dim n As Integer
            Dim poNo As String = ""
            Dim poDat As String = ""
            Dim poDd As String = ""

            qnty = 0
            firstFlag = False
            n = 0
            Try
                ' Every issueorder row for this tno adds its column 6 code to the length list and
                ' its column 3 value to qnty. The first row returned supplies the unit code kept
                ' in ordLength and the start bale stbale. The last row supplies enbale and the
                ' P.O. number and dates. For example, rows with bales 1 to 10 then 11 to 20 give
                ' the range 1-20.
                While myReader2.Read()

                    length.Add(myReader2.GetString(6))
                    ' GetValue returns Object, so the addition is late-bound. A value that cannot
                    ' be converted throws into the Catch, and no list row is added for this tno.
                    qnty = qnty + myReader2.GetValue(3)
                    If firstFlag = False Then
                        ordLength.Add(myReader2.GetString(6))
                        stbale = myReader2.GetString(7)
                        firstFlag = True

                    End If
                    enbale = myReader2.GetString(8)
                    poNo = myReader2.GetString(1)
                    poDat = myReader2.GetString(2)
                    poDd = myReader2.GetString(9)
                    n = n + 1
                End While

                ' Column 0 holds the summed quantity; for example, three rows of 2, 3 and 5 give
                ' 10.
                list.Items.Add(qnty)
                ' ReDim without Preserve discards ArrUP's old contents. After the loop it is
                ' therefore sized only for the last tno's quantity, with upper bounds qnty and 2.
                ReDim ArrUP(qnty, 2)
                listQnty.Add(qnty)

                ' Cells 1 to 15 are appended in column order. Cell 13 is added blank and then set
                ' to poNo, which ends the same as adding poNo directly.
                list.Items(i).SubItems.Add(stbale & "-" & enbale) '1
                list.Items(i).SubItems.Add("") '2
                list.Items(i).SubItems.Add("") '3
                list.Items(i).SubItems.Add("") '4
                list.Items(i).SubItems.Add("") '5
                list.Items(i).SubItems.Add("") '6
                list.Items(i).SubItems.Add("") '7
                list.Items(i).SubItems.Add("") '8
                list.Items(i).SubItems.Add("") '9
                list.Items(i).SubItems.Add("") '10
                list.Items(i).SubItems.Add("") '11
                list.Items(i).SubItems.Add("") '12
                list.Items(i).SubItems.Add("") '13
                list.Items(i).SubItems(13).Text = poNo '13
                list.Items(i).SubItems.Add(poDat) '14
                list.Items(i).SubItems.Add(poDd) '15
                myReader2.Close()
            Catch ex As Exception
            Finally
                myReader2.Close()
            End Try
        Next

        ' Second pass: the first matching sheetdetails row supplies quality, design, colour, size
        ' and reference number by column position.
        For i = 0 To tno.Count() - 1
            constr = "select * from sheetdetails where osno=@osno and tno=@tno"

            Dim cmd4 As MySqlCommand = New MySqlCommand(constr, con)
            cmd4.Parameters.AddWithValue("@osno", osno)
            cmd4.Parameters.AddWithValue("@tno", tno(i))
            Dim myReader4 As MySqlDataReader = cmd4.ExecuteReader()
            ' Read is called outside the Try. If no row matches, the first GetString throws into
            ' the Catch, and the remaining cells of that row stay blank.
            myReader4.Read()
            Try
                list.Items(i).SubItems(2).Text = "" '2
                list.Items(i).SubItems(3).Text = myReader4.GetString(14) 'Quality'3
                list.Items(i).SubItems(4).Text = myReader4.GetString(2) 'Design'4
                list.Items(i).SubItems(5).Text = myReader4.GetString(4) 'color'5
                list.Items(i).SubItems(6).Text = myReader4.GetString(1) 'Size'6
                list.Items(i).SubItems(7).Text = myReader4.GetString(3) 'RefNo.'7

                If ordLength(i) = "M" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Meter")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf ordLength(i) = "F" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Feet")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf ordLength(i) = "Y" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Yard")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf ordLength(i) = "I" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Inch")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf ordLength(i) = "P" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Piece")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                End If

                list.Items(i).SubItems(10).Text = "" '10

                list.Items(i).SubItems(12).Text = "" '12

                myReader4.Close()
            Catch ex As Exception
            Finally
                myReader4.Close()
            End Try

        Next

        ' Third pass: rate and commission come from the first isumasterrate row for this slip and
        ' osno; with no match, cells 9 and 11 stay blank.
        For i = 0 To tno.Count() - 1

            ' The query matches on the quality and design shown in cells 3 and 4 of each row.
            constr = "select * from isumasterrate where osno=@osno and slipno=@slipno" & _
                     " and qlty=@qlty and design=@design"

            Dim cmd4 As MySqlCommand = New MySqlCommand(constr, con)
            cmd4.Parameters.AddWithValue("@osno", osno)
            cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@qlty", list.Items(i).SubItems(3).Text)
            cmd4.Parameters.AddWithValue("@design", list.Items(i).SubItems(4).Text)
            Dim myReader5 As MySqlDataReader = cmd4.ExecuteReader()
            myReader5.Read()
            Try

                list.Items(i).SubItems(9).Text = myReader5.GetString(3) 'rate'9


                list.Items(i).SubItems(11).Text = myReader5.GetString(5) 'comission'11
            Catch ex As Exception
            Finally
                myReader5.Close()
            End Try

        Next

    End Function

    ''' <summary>
    ''' Builds list with one row per issueorder row of the slip rather than per tno, and is the
    ''' loader called from the slip-number box. Unlike show_Data, some failures here are shown in a
    ''' message box or raised to the caller. It returns Nothing.
    ''' </summary>
    Public Function data() As Object
        accSlipNo = True
        Dim constr As String
        Dim tno As List(Of String)
        Dim osno As List(Of String)
        Dim sttbale As List(Of Integer)
        Dim pmode As List(Of String)
        tno = New List(Of String)
        sttbale = New List(Of Integer)
        osno = New List(Of String)

        list.Clear()
        list.Items.Clear()

        ' Hidden columns are 1 pixel wide here instead of 0, and column 12 carries the row's tno.
        list.Columns.Add("Quantity", 70) '0
        list.Columns.Add("Folio Nos", 100) '1          
        list.Columns.Add("", 1) '2
        list.Columns.Add("Quality", 100) '3
        list.Columns.Add("Design", 100) '4
        list.Columns.Add("Color", 100) '5
        list.Columns.Add("Size", 100) '6
        list.Columns.Add("Ref No", 100) '7 
        list.Columns.Add("Area", 70) '8
        list.Columns.Add("Rate", 75) '9
        list.Columns.Add("", 1) '10
        list.Columns.Add("Commisson", 60) '11
        list.Columns.Add("Tno", 1) '12
        list.Columns.Add("P.O.No", 100) '13
        list.Columns.Add("Date", 100) '14
        list.Columns.Add("Delv.Date", 100) '15

        con.Close()
        con.Open()

        constr = "select osno,id,dat,dd from issueorder where slipno=@slipno"

        Dim cmd1 As MySqlCommand = New MySqlCommand(constr, con)
        cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim myReader1 As MySqlDataReader = cmd1.ExecuteReader()
        Try

            ' Same header read as in show_Data, but osno is not kept; each row's osno comes from
            ' the next query instead.
            myReader1.Read()
            txtdt.Text = myReader1.GetString(2)
            txtddt.Text = myReader1.GetString(3)
            txtId.Text = myReader1.GetString(1)
            myReader1.Close()

        Catch ex As Exception
        Finally
            myReader1.Close()
        End Try


        Dim design As List(Of String)

        pmode = New List(Of String)
        design = New List(Of String)
        pmode.Clear()

        ' The len column is stored in the list named design. It is the unit code used for the area
        ' and shown in cell 10, not a design name.
        constr = "select osno,tno,len,startbale,paymode from issueorder where slipno=@slipno"

        Dim cmd As MySqlCommand = New MySqlCommand(constr, con)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim myReader As MySqlDataReader = cmd.ExecuteReader()
        Dim i As Integer

        Try

            ' osno, tno, design, sttbale and pmode are filled together, one entry per issueorder
            ' row, and are read back by the same index i.
            While myReader.Read()
                osno.Add(myReader.GetString(0))
                tno.Add(myReader.GetString(1))
                design.Add(myReader.GetString(2))
                ' The string is converted to Integer. A non-numeric value throws into the Catch,
                ' which says the slip is incomplete, and stops collecting the remaining rows.
                sttbale.Add(myReader.GetString(3))
                pmode.Add(myReader.GetString(4))

            End While

            myReader.Close()
        Catch ex As Exception
            ' After this message the method carries on with the rows collected so far.
            MsgBox("Some lines of this slip could not be read: " & ex.Message, MsgBoxStyle.Exclamation, "Incomplete slip")
        Finally
            myReader.Close()
        End Try

        i = 0
        ' This loop has no Catch, so a missing row makes GetString throw out of data() and into the
        ' caller.
        For i = 0 To tno.Count() - 1

            ' startbale is part of the key, so two rows that share tno and osno each find their
            ' own issueorder row.
            constr = "select * from issueorder where slipno=@slipno  and tno=@tno" &
             " and osno=@osno and startbale=@startbale"

            Dim cmd2 As MySqlCommand = New MySqlCommand(constr, con)
            cmd2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd2.Parameters.AddWithValue("@tno", tno(i))
            cmd2.Parameters.AddWithValue("@osno", osno(i))
            ' sttbale holds Integers, so CStr turns the value back into text for the parameter.
            cmd2.Parameters.AddWithValue("@startbale", CStr(sttbale(i)))
            Dim myReader2 As MySqlDataReader = cmd2.ExecuteReader()
            Try
            myReader2.Read()
            ' Column 3 becomes the item text as the quantity. Cell 1 joins this row's start bale
            ' with its column 8 end bale; for example, 21 and 30 give 21-30.
            list.Items.Add(myReader2.GetString(3))
            list.Items(i).SubItems.Add(sttbale(i) & "-" & myReader2.GetString(8)) '1
            list.Items(i).SubItems.Add("") '2
            list.Items(i).SubItems.Add("") '3
            list.Items(i).SubItems.Add("") '4
            list.Items(i).SubItems.Add("") '5
            ' Cell 6 receives the pay mode read earlier, and the area calculation below is passed
            ' this cell's text.
            list.Items(i).SubItems.Add(pmode(i)) '6
            list.Items(i).SubItems.Add("") '7
            list.Items(i).SubItems.Add("") '8
            list.Items(i).SubItems.Add("") '9
            list.Items(i).SubItems.Add("") '10
            list.Items(i).SubItems.Add("") '11
            list.Items(i).SubItems.Add("") '12
            list.Items(i).SubItems.Add("") '13
            ' Cells 13 to 15 take the P.O. number, date and delivery date from columns 1, 2 and 9
            ' of the matched row.
            list.Items(i).SubItems(13).Text = myReader2.GetString(1) '13
            list.Items(i).SubItems.Add(myReader2.GetString(2)) '14
            list.Items(i).SubItems.Add(myReader2.GetString(9)) '15
            myReader2.Close()
            Finally
                myReader2.Close()
            End Try

        Next

        i = 0
        For i = 0 To tno.Count() - 1

            ' isudetails is matched on its wf column against the tno, and its first row supplies
            ' quality, design and colour.
            constr = "select * from isudetails where osno=@osno and wf=@tno "

            Dim cmd4 As MySqlCommand = New MySqlCommand(constr, con)
            cmd4.Parameters.AddWithValue("@osno", osno(i))
            cmd4.Parameters.AddWithValue("@tno", tno(i))
            Dim myReader4 As MySqlDataReader = cmd4.ExecuteReader()
            myReader4.Read()

            Try
                list.Items(i).SubItems(3).Text = myReader4.GetString(3) 'quality'3
                list.Items(i).SubItems(4).Text = myReader4.GetString(4) 'Design'4
                list.Items(i).SubItems(5).Text = myReader4.GetString(5) 'color'5
                myReader4.Close()
            Catch ex As Exception
            Finally
                myReader4.Close()
            End Try

            ' In this method sheetdetails supplies only the reference number; cell 6 is not
            ' overwritten from it.
            constr = "select * from sheetdetails where osno=@osno and tno=@tno "

            Dim cmd3 As MySqlCommand = New MySqlCommand(constr, con)
            cmd3.Parameters.AddWithValue("@osno", osno(i))
            cmd3.Parameters.AddWithValue("@tno", tno(i))
            Dim myReader3 As MySqlDataReader = cmd3.ExecuteReader()
            myReader3.Read()
            Try
                list.Items(i).SubItems(2).Text = "" '2
                list.Items(i).SubItems(7).Text = myReader3.GetString(3) 'RefNo.'7

                ' Same unit-code switch as in show_Data, keyed on this row's len value;
                ' CalculateArea receives cell 6 as set in the first pass.
                If design(i) = "M" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Meter")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf design(i) = "F" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Feet")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf design(i) = "Y" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Yard")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf design(i) = "I" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Inch")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                ElseIf design(i) = "P" Then
                    CalculateArea(list.Items(i).SubItems(6).Text, "Piece")
                    list.Items(i).SubItems(8).Text = cAREA 'Area
                End If

                ' The unit code and the tno stay on the row in the width-1 columns 10 and 12.
                list.Items(i).SubItems(10).Text = design(i) '10

                list.Items(i).SubItems(12).Text = tno(i) 'Tno'12


                myReader3.Close()
            Catch ex As Exception
            Finally
                myReader3.Close()
            End Try

        Next
        ' The rate lookup keys on cells 3 and 4, so it must run after the isudetails pass has
        ' written them; it uses this row's own osno.
        For i = 0 To tno.Count() - 1

            constr = "select * from isumasterrate where osno=@osno and slipno=@slipno" & _
                     " and qlty=@qlty and design=@design"

            Dim cmd4 As MySqlCommand = New MySqlCommand(constr, con)
            cmd4.Parameters.AddWithValue("@osno", osno(i))
            cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@qlty", list.Items(i).SubItems(3).Text)
            cmd4.Parameters.AddWithValue("@design", list.Items(i).SubItems(4).Text)
            Dim myReader5 As MySqlDataReader = cmd4.ExecuteReader()
            myReader5.Read()

            Try
                list.Items(i).SubItems(9).Text = myReader5.GetString(3) 'rate'9


                list.Items(i).SubItems(11).Text = myReader5.GetString(5) 'comission'11
            Catch ex As Exception
            Finally
                myReader5.Close()
            End Try
        Next

    End Function

    ''' <summary>
    ''' Enter loads the slip through data(). Any exception it raises is shown, and the handler stops
    ''' before headers or button states change.
    ''' </summary>
    Private Sub txtSlipNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSlipNo.KeyDown

        If e.KeyCode = Keys.Enter Then
            Try
                data()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Slip")
                Exit Sub
            End Try
            ' List1 headers are added here after each successful load, but CreateAddListHeaders
            ' adds them only once.
            CreateAddListHeaders()

            isSlipNo = True

            ' With the sub-job-order box unchecked, update is enabled, the loaded date text boxes
            ' replace the dt and ddat controls, and the contractor ID is locked. With it checked,
            ' the ID stays editable and Button2 is enabled instead of update.
            If cbSubJobOrder.Checked = False Then
                btnupdate.Enabled = True
                Me.Button2.Enabled = False
                Me.txtdt.Visible = True
                Me.txtddt.Visible = True
                Me.dt.Visible = False
                Me.ddat.Visible = False
                txtId.Enabled = False
            Else
                txtId.Enabled = True
                Me.Button2.Enabled = True
                btnupdate.Enabled = False


            End If


        End If

    End Sub
    ''' <summary>
    ''' Adds the 17 List1 columns only when List1 has none, so repeated calls never duplicate
    ''' headers; it returns the default False.
    ''' </summary>
    Public Function CreateAddListHeaders() As Boolean
        If List1.Columns.Count = 0 Then
            List1.Columns.Add("Quantity", 60) '0
            List1.Columns.Add("Folio No", 100) '1
            List1.Columns.Add("Collection", 80) '2
            List1.Columns.Add("Quality", 100) '3
            List1.Columns.Add("Design", 100) '4
            List1.Columns.Add("Color", 120) '5
            List1.Columns.Add("Size", 100) '6
            List1.Columns.Add("Ref No", 100) '7
            List1.Columns.Add("Area", 1) '8
            List1.Columns.Add("Rate", 100) '9
            List1.Columns.Add("Pay Mode", 100) '10
            List1.Columns.Add("Incentive", 100) '11
            List1.Columns.Add("", 0) '12
            List1.Columns.Add("", 0) '13
            List1.Columns.Add("Ord.NO", 60) '14
            List1.Columns.Add("Total Rate", 60) '15
            List1.Columns.Add("Lenth", 20) '16
        End If
    End Function


#Region "Txt_qnty's Event"
    ''' <summary>
    ''' Only letters are blocked; digits, punctuation, spaces and backspace still pass.
    ''' </summary>
    Private Sub txtPqnty_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPqnty.KeyPress

        ' allow only integer fields in setPqnty textbox
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If


    End Sub

    Private Sub txtPqnty_TextChanged(sender As Object, e As System.EventArgs) Handles txtPqnty.TextChanged
        Try


            Dim lstBale As Integer
            Dim indices As ListView.SelectedIndexCollection = list.SelectedIndices
            ' The text is converted implicitly, so empty or non-numeric input throws and the empty
            ' Catch leaves txtpBale unchanged. For example, listFirstBale 101 and quantity 5 give
            ' lastBale 105 and the text 101-105.
            Dim lastBale As Integer = listFirstBale + (txtPqnty.Text - 1)
            ' The loop runs only when list has a selection and writes the same text on each pass;
            ' with nothing selected, txtpBale is not updated.
            For Each lstBale In indices
                txtpBale.Text = listFirstBale & "-" & lastBale
            Next lstBale

        Catch ex As Exception
        End Try

    End Sub

#End Region

    Private Sub btnfulldetails_Click(sender As Object, e As System.EventArgs) Handles btnfulldetails.Click
        ' In Visual Basic an empty string compares equal to Nothing, so an empty ID box is caught
        ' here.
        If txtId.Text = Nothing Then
            MsgBox("Please enter contractor ID", MsgBoxStyle.Information, "Blank field")
            Exit Sub
        End If
        ' The shared contractordetail flag and contractor_IDdetails are set before the dialog is
        ' created; Contractor itself is constructed with no arguments.
        contractordetail = True
        contractor_IDdetails = txtId.Text
        Dim d As New Contractor
        ' ShowDialog blocks until the dialog closes, so the Focus call runs only afterwards.
        d.ShowDialog()
        d.Focus()
    End Sub

    Private Sub txtquantity_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress
        ' Same letter-only filter as the pay quantity box; digits and punctuation pass.
        If Char.IsLetter(e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

#Region "Textrate's code"
    Private Sub txtrate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress

        ' allow only integer fields in setRate textbox
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If


    End Sub
#End Region
    Private Sub txtComission_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtComission.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the add button, ending entry at the commission box.
            btnadd.Focus()
        End If
    End Sub

#Region "txtComission"

    Private Sub txtComission_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComission.KeyPress

        ' allow only integer fields in txtComission textbox
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
#End Region
#Region "txtMastersize_LostFocus"

    Private Sub txtmastersize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmastersize.LostFocus

        ' An empty size box is left alone; otherwise its text is replaced by whatever ValidateSize
        ' returns.
        If (txtmastersize.Text = Nothing) Then
        Else

            txtmastersize.Text = ValidateSize(txtmastersize.Text)


        End If


    End Sub
#End Region

#Region "txtschsize eventhandler"
    Private Sub txtissuesize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtissuesize.KeyPress

        ' Accepts digits, X in either case as the separator, a decimal point and backspace, so a
        ' size such as 5.6x8 can be typed; every other character is blocked.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtissuesize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtissuesize.LostFocus
    End Sub
#End Region

End Class
