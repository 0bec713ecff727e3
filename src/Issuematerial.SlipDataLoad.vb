' Loads issue-slip data for the Issuematerial form from the MySQL tables issueorder, sheetdetails
' and materials into its combo boxes and ListViews. Picking an issuee in list2ID fills txtissueto
' and the order-number list. The three LoadSlipData variants then read order numbers, tnos, summed
' quantities, sheet details and an area per tno, and fill ListView1. They share form-level lists
' (tno_list, isu_qnty, quality_list and others) that are cleared and rebuilt per order and must
' stay aligned by index. All queries run on the shared connection con, and each reader is closed
' before the next command runs, since a MySQL connection allows only one open reader.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Public Function show_Submaterial() As Boolean
        ' Rebuilds the drop-down from the distinct submaterial values, sorted by the query. On any
        ' error, the items added before it remain and the error is swallowed.
        cmbsubmaterial.Items.Clear()
        Dim rs As MySqlDataReader = Nothing
        Try


            Dim cmd As MySqlCommand
            Dim query As String
            query = "select distinct submaterial from materials order by submaterial"
            cmd = New MySqlCommand(query, con)
            rs = cmd.ExecuteReader
            Do While rs.Read
                cmbsubmaterial.Items.Add(rs.GetString(0))
                cmbsubmaterial.AutoCompleteCustomSource.Add(rs.GetString(0))
            Loop
            rs.Close()
        Catch ex As Exception
            ' Closing the reader on failure frees con for the next command.
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        End Try
    End Function

    Private Sub txtissueto_GotFocus(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' The issuee kind in issTo decides where entry continues: contractors go on to the slip number
    ''' and finishers to the invoice. Any other value leaves panelid open.
    ''' </summary>
    Private Sub list2ID_DoubleClick(sender As Object, e As EventArgs) Handles list2ID.DoubleClick
        If issTo = "contractor" Then
            panelid.Visible = False
            txtslipno.Focus()
        ElseIf issTo = "finisher" Then
            panelid.Visible = False
            txtinvoice.Focus()
        End If
    End Sub

    Private Sub list2ID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles list2ID.SelectedIndexChanged

        ' With several items selected, the loop leaves the text of the highest-index item in
        ' txtissueto. With none selected, txtissueto keeps its previous text and the order list is
        ' reloaded for it.
        indexs = list2ID.SelectedIndices
        For Each indx In indexs
            txtissueto.Text = list2ID.Items(indx).Text
        Next
        Dim rs As MySqlDataReader
        Try
            Dim cmd As MySqlCommand
            Dim query As String
            ' Lists the distinct order numbers (osno) issued to this id. The combo's text, items
            ' and autocomplete source are all cleared first, so no orders from the previous issuee
            ' remain.
            query = "select distinct (osno) from issueorder where id=@id"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            rs = cmd.ExecuteReader
            txtordno.Text = ""
            txtordno.Items.Clear()
            txtordno.AutoCompleteCustomSource.Clear()
            Do While rs.Read
                txtordno.Items.Add(rs.GetString(0))
                txtordno.AutoCompleteCustomSource.Add(rs.GetString(0))
            Loop
            rs.Close()

        Catch ex As Exception
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        End Try
    End Sub

    Private Sub listvieworderno_DoubleClick(sender As Object, e As EventArgs) Handles listvieworderno.DoubleClick

    End Sub
    Private Sub listvieworderno_GotFocus(sender As Object, e As EventArgs) Handles listvieworderno.GotFocus

    End Sub

    Private Sub listvieworderno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listvieworderno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Closing the slip picker moves input to the date and loads the material requirement for the
    ''' chosen slip via show_mat_req.
    ''' </summary>
    Private Sub ListViewslipno_DoubleClick(sender As Object, e As EventArgs) Handles ListViewslipno.DoubleClick

        panelslip.Visible = False
        cmbdate.Focus()

        show_mat_req()
    End Sub


    ''' <summary>
    ''' Fills ListView1 with one row per tno for each order on slip txtslipno issued to txtissueto,
    ''' then may recalculate. ListView4 and ListView2 are only cleared here, and ListView1 rows
    ''' accumulate across all orders of the slip.
    ''' </summary>
    Public Function LoadSlipData() As Boolean
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()

        Dim osno_list As New List(Of String)
        Dim cmd As MySqlCommand
        Dim query As String
        Dim rs As MySqlDataReader
        Dim z As Integer

        osno_list.Clear()
        ' Order numbers come back distinct and sorted by osno, so ListView1 rows are grouped by
        ' order in that sequence.
        query = "select distinct(osno) from issueorder where slipno=@slipno and id=@id order by osno,paymode"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        rs = cmd.ExecuteReader()

        Do While rs.Read
            osno_list.Add(rs.GetString(0))
        Loop
        rs.Close()

        ' For each order, the shared lists are cleared and then filled so that index y in every
        ' list describes the y-th tno of that order.
        z = 0
        For z = 0 To osno_list.Count - 1 'osno
            query = "select distinct(tno) from issueorder where slipno=@slipno and osno=@osno and id=@id"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd.Parameters.AddWithValue("@osno", osno_list(z))
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            rs = cmd.ExecuteReader()
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()

            Do While rs.Read = True
                ' Values are kept as returned by GetValue and passed back unchanged as the @tno
                ' parameter below.
                tno_list.Add(rs.GetValue(0))

            Loop

            rs.Close()

            Dim y As Integer

            For y = 0 To tno_list.Count - 1 'tno
                query = "select quantity from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                rs = cmd.ExecuteReader()
                ' Sums every quantity row for this tno, slip, order and id. Each string is
                ' converted implicitly by the +, so rows "3" and "2" give 5, and a non-numeric
                ' value throws out of the method.
                Dim qnty As Integer
                qnty = 0
                Do While rs.Read
                    qnty = qnty + rs.GetString(0)
                Loop
                rs.Close()
                isu_qnty.Add(qnty)
            Next


            For y = 0 To tno_list.Count - 1
                'quality
                query = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                rs = cmd.ExecuteReader()

                Do While rs.Read
                    quality_list.Add(rs.GetValue(0))
                    design_list.Add(rs.GetValue(1))
                    color_list.Add(rs.GetValue(2))
                    Exit Do
                Loop
                rs.Close()

                ' size_list receives the first paymode value of this tno, not the siz column. That
                ' string is what calculateArea receives and what the size column shows.
                query = "select paymode from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                rs = cmd.ExecuteReader()

                Do While rs.Read
                    size_list.Add(rs.GetString(0))
                    Exit Do
                Loop

                rs.Close()
            Next

            Dim Sqr_Cir As String
            Sqr_Cir = ""
            ' One len letter serves the whole order, taken from the first matching row. Such a row
            ' exists because osno was read from issueorder with the same slipno and id.
            query = "select len from issueorder where osno=@osno and slipno=@slipno and id=@id"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@osno", osno_list(z))
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            rs = cmd.ExecuteReader()
            rs.Read()
            Sqr_Cir = rs.GetValue(0)
            rs.Close()

            Dim a As Integer
            calc_siz_list.Clear()
            For a = 0 To size_list.Count - 1
                calc_siz_list.Add(size_list(a))
                If Sqr_Cir = "M" Then calculateArea(size_list(a), "Meter")
                If Sqr_Cir = "F" Then calculateArea(size_list(a), "Feet")
                If Sqr_Cir = "Y" Then calculateArea(size_list(a), "Yard")
                If Sqr_Cir = "I" Then calculateArea(size_list(a), "Inch")
                If Sqr_Cir = "P" Then calculateArea(size_list(a), "Piece")
                area_list.Add(cAREA)
            Next


            ' Columns are quality, design, colour, size, area times summed quantity, and quantity;
            ' for example, an area of 6 with quantity 5 shows 30. If a list is shorter than
            ' tno_list, the exception is swallowed and that row keeps only the columns added
            ' before the failing index.
            For y = 0 To tno_list.Count - 1
                Try
                    ListView1.Items.Add(quality_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(y) * isu_qnty(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(y))
                Catch ex As Exception
                End Try
            Next

        Next

        ' The recalculation runs only when CheckBox3 is checked; CheckBox2 then chooses
        ' Calculateshade over Calculate.
        If CheckBox3.Checked = True Then
            If CheckBox2.Checked = True Then
                Calculateshade()
            Else
                Calculate()
            End If
        End If

    End Function

    ''' <summary>
    ''' Works like LoadSlipData but without the slip filter: every order and tno issued to
    ''' txtissueto across all slips is listed.
    ''' </summary>
    Public Function LoadSlipData_byid() As Boolean
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()

        Dim osno_list As New List(Of String)
        Dim cmd As MySqlCommand
        Dim query As String
        Dim rs As MySqlDataReader
        Dim z As Integer

        osno_list.Clear()
        query = "select distinct(osno) from issueorder where id=@id order by osno,paymode"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        rs = cmd.ExecuteReader()

        Do While rs.Read
            osno_list.Add(rs.GetString(0))
        Loop
        rs.Close()

        z = 0
        For z = 0 To osno_list.Count - 1 'osno
            ' The tno and quantity queries match on id and osno only. A tno that appears on
            ' several slips gets one row, with its quantities from all those slips summed.
            query = "select distinct(tno) from issueorder where id=@id and osno=@osno"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            cmd.Parameters.AddWithValue("@osno", osno_list(z))
            rs = cmd.ExecuteReader()
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()

            Do While rs.Read = True
                tno_list.Add(rs.GetValue(0))

            Loop

            rs.Close()

            Dim y As Integer

            For y = 0 To tno_list.Count - 1 'tno
                query = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                rs = cmd.ExecuteReader()
                Dim qnty As Integer
                qnty = 0
                Do While rs.Read
                    qnty = qnty + rs.GetString(0)
                Loop
                rs.Close()
                isu_qnty.Add(qnty)
            Next


            For y = 0 To tno_list.Count - 1
                'quality
                query = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                rs = cmd.ExecuteReader()

                Do While rs.Read
                    quality_list.Add(rs.GetValue(0))
                    design_list.Add(rs.GetValue(1))
                    color_list.Add(rs.GetValue(2))
                    Exit Do
                Loop
                rs.Close()

                ' As in LoadSlipData, the first paymode of the tno, from any slip, feeds
                ' size_list.
                query = "select paymode from issueorder where id=@id and tno=@tno and osno=@osno"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                cmd.Parameters.AddWithValue("@tno", tno_list(y))
                cmd.Parameters.AddWithValue("@osno", osno_list(z))
                rs = cmd.ExecuteReader()

                Do While rs.Read
                    size_list.Add(rs.GetString(0))
                    Exit Do
                Loop

                rs.Close()
            Next

            Dim Sqr_Cir As String
            Sqr_Cir = ""
            ' The len letter comes from the first issueorder row of this order for the id,
            ' whatever slip that row is on.
            query = "select len from issueorder where osno=@osno and id=@id"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@osno", osno_list(z))
            cmd.Parameters.AddWithValue("@id", txtissueto.Text)
            rs = cmd.ExecuteReader()
            rs.Read()
            Sqr_Cir = rs.GetValue(0)
            rs.Close()

            Dim a As Integer
            calc_siz_list.Clear()
            For a = 0 To size_list.Count - 1
                calc_siz_list.Add(size_list(a))
                If Sqr_Cir = "M" Then calculateArea(size_list(a), "Meter")
                If Sqr_Cir = "F" Then calculateArea(size_list(a), "Feet")
                If Sqr_Cir = "Y" Then calculateArea(size_list(a), "Yard")
                If Sqr_Cir = "I" Then calculateArea(size_list(a), "Inch")
                If Sqr_Cir = "P" Then calculateArea(size_list(a), "Piece")
                area_list.Add(cAREA)
            Next


            ' Rows are built column by column as in LoadSlipData, with the same swallowing of
            ' index errors.
            For y = 0 To tno_list.Count - 1
                Try
                    ListView1.Items.Add(quality_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(y) * isu_qnty(y))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(y))
                Catch ex As Exception
                End Try
            Next

        Next

        ' Gated the same way as in LoadSlipData.
        If CheckBox3.Checked = True Then
            If CheckBox2.Checked = True Then
                Calculateshade()
            Else
                Calculate()
            End If
        End If

    End Function

    ''' <summary>
    ''' Loads a single order: tnos on slip txtslipno for order txtordno, regardless of issuee id.
    ''' </summary>
    Public Function LoadSlipData_byosno() As Boolean
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()


        Dim cmd As MySqlCommand
        Dim query As String
        Dim rs As MySqlDataReader

        query = "select distinct(tno) from issueorder where slipno=@slipno and osno=@osno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
        cmd.Parameters.AddWithValue("@osno", txtordno.Text)
        rs = cmd.ExecuteReader()
        ' The shared lists are cleared once here, since only one order is loaded.
        tno_list.Clear()
        isu_qnty.Clear()
        quality_list.Clear()
        design_list.Clear()
        size_list.Clear()
        color_list.Clear()
        area_list.Clear()

        Do While rs.Read = True
            tno_list.Add(rs.GetValue(0))

        Loop

        rs.Close()

        Dim y As Integer

        For y = 0 To tno_list.Count - 1 'tno
            ' Quantity is summed over the rows of this tno on the slip and order for any id, with
            ' the same implicit string-to-number conversion.
            query = "select quantity from issueorder where tno=@tno and slipno=@slipno and osno=@osno"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@tno", tno_list(y))
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            rs = cmd.ExecuteReader()
            Dim qnty As Integer
            qnty = 0
            Do While rs.Read
                qnty = qnty + rs.GetString(0)
            Loop
            rs.Close()
            isu_qnty.Add(qnty)
        Next

        For y = 0 To tno_list.Count - 1
            ' Only the first sheetdetails row is kept per tno, so a tno without one leaves these
            ' lists shorter than tno_list.
            query = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            cmd.Parameters.AddWithValue("@tno", tno_list(y))
            rs = cmd.ExecuteReader()

            Do While rs.Read
                quality_list.Add(rs.GetValue(0))
                design_list.Add(rs.GetValue(1))
                color_list.Add(rs.GetValue(2))
                Exit Do
            Loop
            rs.Close()

            ' The first paymode of the tno on this slip and order becomes its size string.
            query = "select paymode from issueorder where osno=@osno and tno=@tno and slipno=@slipno"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@osno", txtordno.Text)
            cmd.Parameters.AddWithValue("@tno", tno_list(y))
            cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
            rs = cmd.ExecuteReader()

            Do While rs.Read
                size_list.Add(rs.GetString(0))
                Exit Do
            Loop

            rs.Close()
        Next

        Dim Sqr_Cir As String
        Sqr_Cir = ""
        ' The len letter is read for the order across all slips and issuees. If no row exists,
        ' Read returns False and Sqr_Cir stays empty, so no calculateArea call is made and the
        ' previous cAREA is appended for each size.
        query = "select len from issueorder where osno=@osno "
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@osno", txtordno.Text)
        rs = cmd.ExecuteReader()
        If rs.Read() Then Sqr_Cir = rs.GetValue(0)
        rs.Close()

        Dim a As Integer
        calc_siz_list.Clear()
        For a = 0 To size_list.Count - 1
            calc_siz_list.Add(size_list(a))
            If Sqr_Cir = "M" Then calculateArea(size_list(a), "Meter")
            If Sqr_Cir = "F" Then calculateArea(size_list(a), "Feet")
            If Sqr_Cir = "Y" Then calculateArea(size_list(a), "Yard")
            If Sqr_Cir = "I" Then calculateArea(size_list(a), "Inch")
            If Sqr_Cir = "P" Then calculateArea(size_list(a), "Piece")
            area_list.Add(cAREA)
        Next


        ' Rows are built as in LoadSlipData; a missing list entry leaves a partial row and the
        ' exception is swallowed.
        For y = 0 To tno_list.Count - 1
            Try
                ListView1.Items.Add(quality_list(y))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(y))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(y))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(y))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(y) * isu_qnty(y))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(y))
            Catch ex As Exception
            End Try
        Next

        ' Unlike the other loaders, no CheckBox3 test is made here; CheckBox2 alone chooses
        ' between Calculateshade and Calculate.
        If CheckBox2.Checked = True Then
            Calculateshade()
        Else
            Calculate()
        End If

    End Function

End Class
