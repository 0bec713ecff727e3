' Fills the form's name/ID and bill-number combo boxes from MySQL tables, choosing the table and
' column from whichever of RadioButton1–4 is checked. On load, the shared value sale_item decides
' which radio button starts checked and whether CheckBox5 is ticked, and then the list loaders
' run. Each loader empties its combo boxes and runs one query on the connection con. It copies the
' first column of every row into both the Items list and the AutoCompleteCustomSource, so the
' dropdown and typing suggestions offer the same values. The loaders share the radio-button state
' and the text of cmbnam, so that state must be set before they are called.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmbdrcr As System.Windows.Forms.ComboBox
    Friend WithEvents radweavng As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents lbldr_cr As System.Windows.Forms.Label
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelUpdat As System.Windows.Forms.Panel
    Friend WithEvents txtdat As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtremrk As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtamount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labCollectionNo As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtmemono As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents txtnewdat As System.Windows.Forms.TextBox
    Friend WithEvents cmbbilno As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbbil2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbnm2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents radsupplr As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbnam As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Dim id As String

    ''' <summary>
    ''' Sets the radio buttons first because loadPID and loadchno below read them to pick their
    ''' queries.
    ''' </summary>
    Private Sub Payment_summery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maps sale_item to a data source: 22 checks RadioButton2 (purchasematerial), 20 checks
        ' RadioButton3 (finiss), 10 checks RadioButton4, and any other value, including 33, also
        ' checks RadioButton3.
        If sale_item = 22 Then
            RadioButton2.Checked = True
        ElseIf sale_item = 20 Then
            RadioButton3.Checked = True
        ElseIf sale_item = 10 Then
            RadioButton4.Checked = True
        Else
            RadioButton3.Checked = True
        End If

        ' With sale_item = 33, the block above has already checked RadioButton3; here CheckBox5 is
        ' cleared and RadioButton2/3 are made visible and RadioButton1/2 enabled, so the user can
        ' switch source. Every other value just ticks CheckBox5.
        If sale_item = 33 Then
            CheckBox5.Checked = False
            RadioButton2.Visible = True
            RadioButton3.Visible = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
        Else
            CheckBox5.Checked = True
        End If

        ' Order matters: loadPID fills the name lists, MaxChallan runs next, and loadchno then
        ' fills cmbbilno, all from the radio state set above.
        loadPID()
        MaxChallan()
        loadchno()
    End Sub
    ''' <summary>
    ''' Loads the chno values recorded in purchasematerial for the name typed or selected in cmbnam,
    ''' filling both cmbbil2 and cmbbilno. Declared As Boolean but never assigns a result, so it
    ''' returns False.
    ''' </summary>
    Public Function loadPID2() As Boolean
        Try
            ' Both bill combos are emptied before the query, so if the query fails they stay empty
            ' rather than showing stale numbers.
            cmbbil2.AutoCompleteCustomSource.Clear()
            cmbbil2.Items.Clear()
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            Dim qry As String
            ' A query is built only when RadioButton2 is checked; with any other button checked,
            ' qry stays unset, the command fails, and the outer Catch leaves both lists empty.
            If RadioButton2.Checked = True Then
                qry = "select distinct(chno) from purchasematerial where name= @nm order by name"
            End If
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(qry, con)
            ' The name is passed as a parameter rather than concatenated, so apostrophes or other
            ' characters in a name cannot change the SQL text.
            cmd.Parameters.AddWithValue("@nm", Me.cmbnam.Text)
            Dim reader As MySqlDataReader
            reader = cmd.ExecuteReader
            Try
                While (reader.Read())

                    ' Each value goes into both the dropdown Items and the autocomplete source of
                    ' both combos, so all four lists hold the same chno values in query order.
                    cmbbil2.Items.Add(reader.GetValue(0))
                    cmbbil2.AutoCompleteCustomSource.Add(reader.GetValue(0))
                    cmbbilno.Items.Add(reader.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(reader.GetValue(0))

                End While
                reader.Close()
            Catch ex As Exception
            Finally
                ' The reader is closed in Finally as well, because a MySQL connection allows only
                ' one open reader; leaving it open would make the next loader's ExecuteReader on
                ' con fail.
                reader.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Fills cmbnam and cmbnm2 with the distinct names or IDs of the selected source. Nothing is
    ''' returned explicitly, so the Boolean result is False.
    ''' </summary>
    Public Function loadPID() As Boolean
        Try
            cmbnam.AutoCompleteCustomSource.Clear()
            cmbnam.Items.Clear()
            cmbnm2.AutoCompleteCustomSource.Clear()
            cmbnm2.Items.Clear()
            Dim qry As String
            ' Source per radio button: RadioButton2 gives purchasematerial.name, RadioButton1
            ' gives recieved.id, RadioButton3 gives finiss.id, and RadioButton4 gives
            ' contractor.cid, each sorted ascending. The first matching branch wins, so only one
            ' query runs.
            If RadioButton2.Checked = True Then
                qry = "select distinct(name) from purchasematerial order by name"
            ElseIf RadioButton1.Checked = True Then
                qry = "select distinct(id) from recieved order by id"
            ElseIf RadioButton3.Checked = True Then
                qry = "select distinct(id) from finiss order by id"
            ElseIf RadioButton4.Checked = True Then
                qry = "select distinct(cid) from contractor order by cid"
            End If
            Dim cmd As MySqlCommand
            ' No parameters are needed here; con must already be open, or ExecuteReader throws and
            ' both name lists stay empty.
            cmd = New MySqlCommand(qry, con)
            Dim reader As MySqlDataReader
            reader = cmd.ExecuteReader
            Try
                While (reader.Read())

                    ' The same value is added to cmbnam and cmbnm2, so both name pickers always
                    ' offer an identical list after a load.
                    cmbnam.Items.Add(reader.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(reader.GetValue(0))

                    cmbnm2.Items.Add(reader.GetValue(0))
                    cmbnm2.AutoCompleteCustomSource.Add(reader.GetValue(0))
                End While
                reader.Close()
            Catch ex As Exception
            Finally
                reader.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Fills only cmbbilno with every bill or slip number of the selected source, regardless of
    ''' name. With no As clause the function returns Object, which is Nothing here.
    ''' </summary>
    Public Function loadchno()
        Try
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            Dim qry As String
            ' Column per source: purchasematerial.chno, recieved.slipno, finiss.gpno, or
            ' payments.slipno for RadioButton4, each sorted so the dropdown lists numbers in
            ' order.
            If RadioButton2.Checked = True Then
                qry = "select distinct(chno) from purchasematerial order by chno"
            ElseIf RadioButton1.Checked = True Then
                qry = "select distinct(slipno) from recieved order by slipno"
            ElseIf RadioButton3.Checked = True Then
                qry = "select distinct(gpno) from finiss order by gpno"
            ElseIf RadioButton4.Checked = True Then
                qry = "select distinct(slipno) from payments order by slipno"
            End If
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(qry, con)
            Dim reader As MySqlDataReader
            reader = cmd.ExecuteReader
            Try
                While (reader.Read())

                    cmbbilno.Items.Add(reader.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(reader.GetValue(0))
                End While
                ' The reader is closed here and again in Finally, so the connection is released
                ' for the next query even if reading a row throws.
                reader.Close()
            Catch ex As Exception
            Finally
                reader.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Narrows cmbbilno to the numbers belonging to the entry in cmbnam, for example only the gpno
    ''' values of one finiss id when RadioButton3 is checked.
    ''' </summary>
    Public Function loadchnobyid()
        Try
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            Dim qry As String
            ' Branches exist only for RadioButton2, 1 and 3, and the queries have no ORDER BY, so
            ' values appear in the order MySQL returns them. With RadioButton4 checked no query is
            ' set, and the outer Catch leaves cmbbilno empty.
            If RadioButton2.Checked = True Then
                qry = "select distinct(chno) from purchasematerial where name = @nm"
            ElseIf RadioButton1.Checked = True Then
                qry = "select distinct(slipno) from recieved where id = @nm"
            ElseIf RadioButton3.Checked = True Then
                qry = "select distinct(gpno) from finiss where id = @nm"
            End If
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(qry, con)
            ' The one @nm parameter serves as a name for purchasematerial and as an id for
            ' recieved and finiss; an empty cmbnam.Text matches only rows whose key is empty.
            cmd.Parameters.AddWithValue("@nm", cmbnam.Text)
            Dim reader As MySqlDataReader
            reader = cmd.ExecuteReader
            Try
                While (reader.Read())

                    cmbbilno.Items.Add(reader.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(reader.GetValue(0))
                End While
                reader.Close()
            Catch ex As Exception
            Finally
                reader.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function

End Class
