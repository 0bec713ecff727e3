' Records and looks up loom visits for carpets, using MySQL tables issueorder and loomvisit
' through the shared connection con. On entry, order numbers are picked first, then ids, slip
' numbers and carpet numbers, each list filtered by the choices above it. Pressing Enter in the
' carpet box goes the other way: it fills order, id and slip from issueorder and any saved visit
' from loomvisit. CheckBox1 switches between viewing a saved visit and entering a new one, which
' Button12 saves. Every query closes its reader before the next one, as a MySQL connection allows
' only one open reader at a time.
Imports MySql.Data.MySqlClient
Public Class loom_visit_report
    ''' <summary>
    ''' Set True only while cmbcno_KeyDown writes cmbosno.Text, so that LoadID leaves the id list it
    ''' has just filled alone.
    ''' </summary>
    Dim fill As Boolean = False
    Private Sub loom_visit_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadOrders()
        Try
            ' Starts the carpet list with every end bale number in issueorder, so a number can be
            ' typed and looked up by Enter before any order is chosen.
            Dim str1 As String = "select distinct(endbale) from issueorder  order by endbale asc"
            Dim cmd2 = New MySqlCommand(str1, con)
            Dim dr As MySqlDataReader
            dr = cmd2.ExecuteReader
            Try
                Me.cmbcno.Items.Clear()
                Me.cmbcno.Text = ""
                While (dr.Read())
                    Me.cmbcno.Items.Add(dr.GetString(0))
                    Me.cmbcno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Fills the order list that heads the order, id, slip, carpet chain, one entry per distinct
    ''' osno.
    ''' </summary>
    Public Function LoadOrders() As Boolean
        Dim sql As String = "select distinct(osno) from issueorder order by osno asc"
        Dim cmd = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Try
            Me.cmbosno.Items.Clear()

            While (dr.Read())
                Me.cmbosno.Items.Add(dr.GetString(0))
                Me.cmbosno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function
    Public Function LoadID() As Boolean

        ' Skipped while fill is True, because reloading would clear cmbid.Text and the ids just
        ' taken from a carpet lookup.
        If cmbosno.Text <> "" And fill = False Then

            Dim str1 As String = "select distinct(id) from issueorder where osno=@osno order by id asc"
            Dim cmd2 = New MySqlCommand(str1, con)
            cmd2.Parameters.AddWithValue("@osno", cmbosno.Text)
            Dim dr As MySqlDataReader
            dr = cmd2.ExecuteReader
            Try

                Me.cmbid.Text = ""
                Me.cmbid.Items.Clear()
                While (dr.Read())
                    Me.cmbid.Items.Add(dr.GetString(0))
                    Me.cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Needs both order and id, and clears the slip list first, so a stale slip from an earlier id
    ''' can't stay selected.
    ''' </summary>
    Public Function LoadSlipNo() As Boolean
        If cmbosno.Text <> "" And cmbid.Text <> "" Then

            Dim str1 As String = "select distinct(slipno) from issueorder where osno=@osno and id=@id order by slipno asc"
            Dim cmd2 = New MySqlCommand(str1, con)
            cmd2.Parameters.AddWithValue("@osno", cmbosno.Text)
            cmd2.Parameters.AddWithValue("@id", cmbid.Text)
            Dim dr As MySqlDataReader
            dr = cmd2.ExecuteReader
            Try
                Me.cmbslipno.Items.Clear()
                Me.cmbslipno.Text = ""
                While (dr.Read())
                    Me.cmbslipno.Items.Add(dr.GetString(0))
                    Me.cmbslipno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Narrows the carpet list to the end bales of one order, id and slip, and replaces the full
    ''' list loaded at start.
    ''' </summary>
    Public Function LoadCno() As Boolean
        If cmbosno.Text <> "" And cmbid.Text <> "" And cmbslipno.Text <> "" Then

            Dim str1 As String = "select distinct(endbale) from issueorder where osno=@osno and id=@id and slipno=@slipno order by endbale asc"
            Dim cmd2 = New MySqlCommand(str1, con)
            cmd2.Parameters.AddWithValue("@osno", cmbosno.Text)
            cmd2.Parameters.AddWithValue("@id", cmbid.Text)
            cmd2.Parameters.AddWithValue("@slipno", cmbslipno.Text)
            Dim dr As MySqlDataReader
            dr = cmd2.ExecuteReader
            Try

                Me.cmbcno.Items.Clear()
                Me.cmbcno.Text = ""
                While (dr.Read())
                    Me.cmbcno.Items.Add(dr.GetString(0))
                    Me.cmbcno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        End If

    End Function
    ''' <summary>
    ''' Fills the carpet list from loomvisit, so it holds only carpets that already have a saved
    ''' visit.
    ''' </summary>
    Public Function Load_Cno()
        Dim str1 As String = "select distinct(cno) from loomvisit order by cno"
        Dim cmd2 = New MySqlCommand(str1, con)
        Dim dr As MySqlDataReader
        dr = cmd2.ExecuteReader
        Try

            Me.cmbcno.Items.Clear()
            Me.cmbcno.Text = ""
            While (dr.Read())
                Me.cmbcno.Items.Add(dr.GetString(0))
                Me.cmbcno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Column positions follow the insert in Button12_Click: 4 progress, 5 visit date, 6 remarks, 7
    ''' visit by. With more than one visit row for a carpet, the last row read stays in the boxes.
    ''' </summary>
    Public Function LoadCnodata() As Boolean
        Dim str1 As String = "select * from loomvisit where cno=@cno"
        Dim cmd2 = New MySqlCommand(str1, con)
        cmd2.Parameters.AddWithValue("@cno", cmbcno.Text)
        Dim dr As MySqlDataReader
        dr = cmd2.ExecuteReader
        Try
            While (dr.Read())
                Me.ComboBox4.Text = dr.GetString(4)
                TextBox1.Text = dr.GetString(6)
                TextBox2.Text = dr.GetString(7)
                TextBox3.Text = dr.GetString(5)

            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Each selection handler reloads the next list down, which clears the choices below it.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged

        LoadSlipNo()
    End Sub

    Private Sub cmbosno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbosno.SelectedIndexChanged
        LoadID()
    End Sub

    Private Sub cmbslipno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbslipno.SelectedIndexChanged

        LoadCno()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ' Checks run in this order, and only the first empty field is reported, so the carpet
        ' number is asked for even before the order.
        If cmbcno.Text = "" Then
            MsgBox("Select Carpet No")
        ElseIf cmbid.Text = "" Then
            MsgBox("Select Id")
        ElseIf cmbosno.Text = "" Then
            MsgBox("Select Order No")
        ElseIf cmbslipno.Text = "" Then
            MsgBox("Select Slip No")
        ElseIf ComboBox4.Text = "" Then
            MsgBox("Please Fill Progresh Field")
        ElseIf TextBox2.Text = "" Then
            MsgBox("Please Fill Visit By Field")
        Else

            ' Values are by position, so the eight parameters must stay in the column order of
            ' loomvisit.
            Dim str = "insert into loomvisit  values(@osno,@id,@slipno,@cno,@progress,@visitdate,@remarks,@visitby)"
            Dim cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
            cmd.Parameters.AddWithValue("@id", cmbid.Text)
            cmd.Parameters.AddWithValue("@slipno", cmbslipno.Text)
            cmd.Parameters.AddWithValue("@cno", cmbcno.Text)
            cmd.Parameters.AddWithValue("@progress", ComboBox4.Text)
            ' The date goes in as the picker's display text, and TextBox3 later shows this same
            ' string when viewing.
            cmd.Parameters.AddWithValue("@visitdate", datfrom.Text)
            cmd.Parameters.AddWithValue("@remarks", TextBox1.Text)
            cmd.Parameters.AddWithValue("@visitby", TextBox2.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Data Saved")
            ' Only the four key fields are cleared, and progress, remarks and visit by stay for
            ' the next entry.
            cmbcno.Text = ""
            cmbid.Text = ""
            cmbslipno.Text = ""
            cmbosno.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' Checked means viewing a saved visit: the stored date text replaces the picker, and
        ' saving is off so the shown row isn't inserted again.
        If CheckBox1.Checked = True Then
            TextBox3.Visible = True
            datfrom.Visible = False
            Button12.Enabled = False
            LoadCnodata()
        Else
            TextBox3.Visible = False
            datfrom.Visible = True
            Button12.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Enter looks up the typed carpet number in both tables and shows what they hold for it.
    ''' </summary>
    Private Sub cmbcno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcno.KeyDown
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        If e.KeyCode = Keys.Enter Then
            TextBox2.Text = ""
            TextBox3.Text = ""
            ComboBox4.Text = ""
            cmd = New MySqlCommand
            ' The three lists are rebuilt from the carpet's issueorder rows. Column 0 is read as
            ' id, 5 as slip and 1 as order.
            Me.cmbid.Items.Clear()
            Me.cmbslipno.Items.Clear()
            Me.cmbosno.Items.Clear()
            Dim find As Boolean = False
            Dim str1 As String = "select * from issueorder where endbale=@cno"
            cmd = New MySqlCommand(str1, con)
            cmd.Parameters.AddWithValue("@cno", cmbcno.Text)
            dr = cmd.ExecuteReader
            Try
            While (dr.Read())
                find = True
                cmbid.Items.Add(dr.GetString(0))
                Me.cmbslipno.Items.Add(dr.GetString(5))
                Me.cmbosno.Items.Add(dr.GetString(1))
            End While
            Finally
                ' The reader is closed here because the loomvisit query below can't run while it
                ' is open.
                dr.Close()
            End Try
            If find = True Then
                ' Shows the first matching issueorder row. With two rows, each list holds two
                ' entries and the first is shown.
                cmbid.Text = cmbid.Items(0)
                cmbslipno.Text = cmbslipno.Items(0)
                ' Writing cmbosno.Text can fire its SelectedIndexChanged and so LoadID. The fill
                ' flag makes that call do nothing.
                fill = True
                cmbosno.Text = cmbosno.Items(0)
                fill = False
            End If
            dr.Close()
            ' Turns on view mode, which also runs LoadCnodata through the CheckedChanged handler
            ' before this query runs.
            CheckBox1.Checked = True
            If CheckBox1.Checked = True Then

                Try
                    Dim q1 As String
                    q1 = "select * from loomvisit where cno=@cno"
                    cmd = New MySqlCommand(q1, con)
                    cmd.Parameters.AddWithValue("@cno", cmbcno.Text)
                    dr = cmd.ExecuteReader
                    ' Exit While keeps only the first loomvisit row. Its order, id and slip
                    ' replace those taken from issueorder.
                    While (dr.Read())
                        find = True
                        cmbid.Text = dr.GetString(1)
                        cmbslipno.Text = dr.GetString(2)
                        cmbosno.Text = dr.GetString(0)
                        TextBox3.Text = dr.GetString(5)
                        TextBox2.Text = dr.GetString(7)
                        TextBox1.Text = dr.GetString(6)
                        ComboBox4.Text = dr.GetString(4)
                        Exit While

                    End While
                    dr.Close()

                    ' find is still True from the issueorder query, so the message shows only when
                    ' neither table holds the number.
                    If find = False And cmbcno.Text <> "" Then
                        MsgBox("Carpet No Not Found")
                        TextBox2.Text = ""
                        ComboBox4.Text = ""
                        TextBox3.Text = ""
                        Exit Sub

                    End If


                Catch ex As Exception
                    dr.Close()
                End Try

            End If

        End If
    End Sub

    Private Sub cmbcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Resets the form by closing it and opening a fresh instance as a modal dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Dim f As New loom_visit_report
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Typing or choosing a progress value leaves view mode, so the picker comes back and the visit
    ''' can be saved.
    ''' </summary>
    Private Sub ComboBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        CheckBox1.Checked = False
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        CheckBox1.Checked = False
    End Sub
End Class
