' Records material issues against the dyrrawmaterial table in MySQL and shows how much stock is
' left. Button1_Click validates the inputs, adds the issue to ListView1 through sendlistview, adds
' the issued quantity to issueqnty through update_raw, reads the remaining stock through
' show_qnty, then calls save_data. CheckBox1 picks the mode: unchecked handles the single material
' in ComboBox4, checked handles every material listed in ListView2. Every query shown runs on the
' shared connection con. The class field i is reused as a counter by several methods, so after any
' call it holds whatever the last loop left in it.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblosno As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Declared as a ComboBox despite its name; its Text is the dyrname used in every query, and it
    ''' must be non-empty before saving.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Labquantity As System.Windows.Forms.Label
    Friend WithEvents Labbalance As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Holds the rows for list mode; sendlistview copies columns 0, 1, 3 and 4 of each row, and
    ''' column 0 is the material used in the queries.
    ''' </summary>
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When checked, the form works on all materials in ListView2 instead of the single ComboBox4
    ''' selection; each step of Button1_Click and its helpers branches on it.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Shared counter written by sendlistview, update_raw and show_qnty; each of them sets it
    ''' before use, so none relies on a value left by another.
    ''' </summary>
    Dim i As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Single-material mode needs a make, colour, material and quantity; list mode checks its
        ' own fields below instead.
        If CheckBox1.Checked = False Then
            If ComboBox1.Text = "" Then
                MsgBox("Please Select Color Make field !")
                Exit Sub
            End If
            If ComboBox2.Text = "" Then
                MsgBox("Please Select Color !")
                Exit Sub
            End If
            If ComboBox4.Text = "" Then
                MsgBox("Please Select Raw Mat. !")
                Exit Sub
            End If
            ' OrElse skips the numeric test when the box is empty; otherwise VB converts the text
            ' to a number, so "0" and "0.0" both count as no quantity.
            If TextBox4.Text = "" OrElse TextBox4.Text = 0 Then
                MsgBox("Please Enter Quantity !")
                Exit Sub
            End If
        End If
        If CheckBox1.Checked = True Then
            ' Or evaluates all three tests, and comparing Text with Nothing matches an empty
            ' string in VB. ComboBox4 and TextBox4 are not checked in this mode.
            If ComboBox1.Text = Nothing Or TextBox5.Text = Nothing Or ListView2.Items.Count = 0 Then
                MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
                Exit Sub
            End If
        End If

        If TextBox1.Text = "" Then
            MsgBox("Please Enter Gatepass field !")
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            MsgBox("Please Enter Name field !")
            Exit Sub
        End If
        ' The row is added to ListView1 before the database is touched, so it stays in the list
        ' even when update_raw returns False and the handler exits.
        sendlistview()
        If update_raw() = False Then Exit Sub
        ' show_qnty runs after update_raw, so the stock it reads already includes this issue.
        ' Example: quantity 100 and issueqnty 50, with 20 issued, gives issueqnty 70 and
        ' Labquantity 30.
        Dim shown As Boolean = show_qnty()
        save_data()
        Labbalance.Text = ""
        ' Labbalance ends up equal to the remaining stock, replacing the quantity-minus-entry
        ' value that show_qnty put there; if show_qnty failed, it stays blank.
        If shown Then Labbalance.Text = Labquantity.Text
        ' Cleared only after the steps above have used it.
        TextBox4.Text = 0
        ' Focus returns to the control where the next entry starts in the current mode.
        If CheckBox1.Checked = False Then
            ComboBox4.Focus()
        Else
            ComboBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Adds the quantity in TextBox4 to issueqnty of the row matched by pchno from ComboBox3,
    ''' dyrname and material, as a read followed by a separate update.
    ''' </summary>
    Function update_raw() As Boolean
        ' Any exception is shown and False is returned; nothing here runs in a transaction. If the loop fails
        ' partway, the rows already updated stay updated.
        Try
            If CheckBox1.Checked = False Then
                Dim qrystring As String = "select issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                Dim cmd As New MySqlCommand(qrystring, con)
                cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd.Parameters.AddWithValue("@material", ComboBox4.Text)
                Dim dbr As MySqlDataReader
                dbr = cmd.ExecuteReader
                ' Each row read replaces p, so with several matching rows the last one decides it;
                ' with none, p stays 0 and the update matches nothing. Example: issueqnty 50 and
                ' TextBox4 20 give p 70.
                Dim p As Decimal = 0
                Try
                    Do While dbr.Read
                        p = dbr.GetValue(0) * 1 + CDbl(TextBox4.Text) * 1
                    Loop
                Finally
                    ' The reader is closed before the update runs, because a MySqlConnection
                    ' allows only one open reader at a time.
                    dbr.Close()
                End Try
                Dim qrystring1 As String = "update dyrrawmaterial set issueqnty=@issueqnty where dyrname=@dyrname and pchno=@pchno and material=@material"
                Dim cmd1 As New MySqlCommand(qrystring1, con)
                cmd1.Parameters.AddWithValue("@issueqnty", CStr(p))
                cmd1.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd1.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd1.Parameters.AddWithValue("@material", ComboBox4.Text)
                cmd1.ExecuteNonQuery()
            Else
                ' Each material in ListView2 gets the same TextBox4 quantity added, each through
                ' its own read and update; the loop counter is the field i.
                For i = 0 To ListView2.Items.Count - 1
                    Dim qrystring As String = "select issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                    Dim cmd As New MySqlCommand(qrystring, con)
                    cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    Dim dbr As MySqlDataReader
                    dbr = cmd.ExecuteReader
                    Dim p As Decimal = 0
                    Try
                        Do While dbr.Read
                            p = dbr.GetValue(0) * 1 + CDbl(TextBox4.Text) * 1
                        Loop
                    Finally
                        dbr.Close()
                    End Try
                    Dim qrystring2 As String = "update dyrrawmaterial set issueqnty=@issueqnty where dyrname=@dyrname and pchno=@pchno and material=@material"
                    Dim cmd2 As New MySqlCommand(qrystring2, con)
                    cmd2.Parameters.AddWithValue("@issueqnty", CStr(p))
                    cmd2.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd2.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd2.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    cmd2.ExecuteNonQuery()
                Next
            End If

            ' True only after every update has run; Button1_Click stops on False before save_data.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Remaining stock is quantity minus issueqnty. Example: quantity 100, issueqnty 50, so
    ''' Labquantity shows 50. Errors are shown and False is returned, so the labels can keep their earlier values.
    ''' </summary>
    Function show_qnty() As Boolean
        Try
            Labbalance.Text = ""
            ' In single mode, the last matching row gives the remaining stock, and Labbalance is
            ' that figure minus TextBox4.
            If CheckBox1.Checked = False Then
                Dim qrystring As String = "select quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                Dim cmd As New MySqlCommand(qrystring, con)
                cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                cmd.Parameters.AddWithValue("@material", ComboBox4.Text)
                Dim dbr As MySqlDataReader
                dbr = cmd.ExecuteReader
                Dim p As Decimal = 0
                Do While dbr.Read
                    p = dbr.GetValue(0) * 1 - dbr.GetValue(1) * 1
                Loop
                Labquantity.Text = p * 1
                ' Example: Labquantity 30 and TextBox4 20 give Labbalance 10. CDbl throws on
                ' non-numeric text, which the Catch turns into a message and False.
                Labbalance.Text = CDbl(Labquantity.Text) - CDbl(TextBox4.Text)
                dbr.Close()
            Else
                ' p is declared outside the loop, so the remaining stock is summed across all
                ' listed materials; for example, 30 and 20 remaining give 50.
                Dim p As Decimal = 0
                For i = 0 To ListView2.Items.Count - 1
                    Dim qrystring As String = "select quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
                    Dim cmd As New MySqlCommand(qrystring, con)
                    cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
                    cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                    cmd.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                    Dim dbr As MySqlDataReader
                    dbr = cmd.ExecuteReader
                    Do While dbr.Read
                        p += dbr.GetValue(0) * 1 - dbr.GetValue(1) * 1
                    Loop
                    dbr.Close()
                Next
                Labquantity.Text = p * 1
                Labbalance.Text = CDbl(Labquantity.Text) - CDbl(TextBox4.Text)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends the entry to ListView1 from the form's current inputs; it sets no return value, so
    ''' it returns False, which Button1_Click ignores.
    ''' </summary>
    Function sendlistview() As Boolean
        If CheckBox1.Checked = False Then
            ' The new row's index equals the count before Add, so i points at the row just added.
            i = ListView1.Items.Count
            ListView1.Items.Add(ComboBox4.Text)
            ListView1.Items(i).SubItems.Add(ComboBox2.Text)
            ListView1.Items(i).SubItems.Add(TextBox4.Text)
            ' The fourth column holds TextBox5 when RadioButton1 is checked and ComboBox1
            ' otherwise; CheckBox2 adds TextBox5 again as a fifth column.
            If RadioButton1.Checked = True Then
                ListView1.Items(i).SubItems.Add(TextBox5.Text)
            Else
                ListView1.Items(i).SubItems.Add(ComboBox1.Text)
            End If
            If CheckBox2.Checked = True Then
                ListView1.Items(i).SubItems.Add(TextBox5.Text)
            End If
            i = i + 1
        Else
            Dim u As Integer = 0
            Dim v As Integer
            ' Both branches give the current count, so v starts at the index of the first appended
            ' row and advances with each one.
            If ListView1.Items.Count = 0 Then
                v = 0
            Else
                v = ListView1.Items.Count
            End If
            For u = 0 To ListView2.Items.Count - 1
                ListView1.Items.Add(ListView2.Items(u).Text)
                ListView1.Items(v).SubItems.Add(ListView2.Items(u).SubItems(1).Text)
                ' Column 2 of ListView2 is skipped and only columns 1, 3 and 4 become subitems, so
                ' each source row must have at least five columns.
                ListView1.Items(v).SubItems.Add(ListView2.Items(u).SubItems(3).Text)
                ListView1.Items(v).SubItems.Add(ListView2.Items(u).SubItems(4).Text)
                i = i + 1
                v = v + 1
            Next
        End If
    End Function


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form; nothing here saves the entries first.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
