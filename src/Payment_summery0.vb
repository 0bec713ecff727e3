Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for the form's components; nothing in this class's loaders reads it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmbnam As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' RadioButton1 through RadioButton4 pick the category, and every loader branches on them:
    ''' RadioButton2 reads purchasematerial, RadioButton1 reads contractors typed Contractor plus
    ''' finrec slips, RadioButton3 reads finiss, and RadioButton4 reads contractors typed Job Worker
    ''' plus recieved slips.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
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
    ''' <summary>
    ''' The bill number list. loadPID2, loadchno and loadchnobyid all clear and refill it, so
    ''' whichever of them ran last decides its contents.
    ''' </summary>
    Friend WithEvents cmbbilno As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Only loadPID2 fills this second bill list, and only with purchase challan numbers.
    ''' </summary>
    Friend WithEvents cmbbil2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' A copy of cmbnam's party list. loadPID adds each value to both combos in the same loop, so
    ''' the two always hold the same items in the same order.
    ''' </summary>
    Friend WithEvents cmbnm2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents radsupplr As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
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
    ''' The radio is set before the loaders run because each loader picks its query from whichever
    ''' category radio is checked. Any other sale_item value leaves the radios as they are.
    ''' </summary>
    Private Sub Payment_summery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' sale_item picks the category at open: 22 checks RadioButton2, 20 checks RadioButton3 and
        ' 10 checks RadioButton4. For example, 20 makes loadPID list ids from finiss and makes
        ' loadchno list gpno values from finiss.
        If TORVAVIK.components.sale_item = 22 Then
            Me.RadioButton2.Checked = True
        ElseIf TORVAVIK.components.sale_item = 20 Then
            Me.RadioButton3.Checked = True
        ElseIf TORVAVIK.components.sale_item = 10 Then
            Me.RadioButton4.Checked = True
        End If
        ' loadPID runs before loadchno, and both read the radio set above. cmbbilno opens with
        ' every bill number in the category, not just one party's, because neither loadPID2 nor
        ' loadchnobyid runs at load.
        loadPID()
        MaxChallan()
        loadchno()
    End Sub
#Region "load"
    ''' <summary>
    ''' Fills both bill lists with the purchase challan numbers of the party in cmbnam. Only the
    ''' purchase category has a query here. No Return is set, so callers always get False.
    ''' </summary>
    Function loadPID2() As Boolean
        ' Any exception, whether from building the command, executing it or adding items, ends up
        ' in the outer Catch and is dropped silently. The lists stay as cleared below, and the
        ' caller gets no sign that anything failed.
        Try
            ' Both lists are cleared before querying, so numbers from the previous party never
            ' remain, even when the query fails.
            cmbbil2.AutoCompleteCustomSource.Clear()
            cmbbil2.Items.Clear()
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            Dim str As String = Nothing
            ' With any other category checked, no query is set and both lists stay empty.
            If RadioButton2.Checked = True Then str = "select distinct(chno) from purchasematerial where name= @name order by name"

            Dim cmd As New MySqlCommand(str, con)
            ' The party text is bound as a parameter, not joined into the SQL, so a name
            ' containing a quote is matched as plain text.
            cmd.Parameters.AddWithValue("@name", cmbnam.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            ' The inner Finally closes the reader even when a read fails. Con is shared, and a
            ' MySQL connection allows only one open reader, so a reader left open would make the
            ' next loader's command fail.
            Try
                While dr.Read
                    ' Each challan number goes into both combos and both autocomplete sources.
                    ' DISTINCT in the query keeps duplicates out even when a party has many rows
                    ' per challan.
                    cmbbil2.Items.Add(dr.GetValue(0))
                    cmbbil2.AutoCompleteCustomSource.Add(dr.GetValue(0))
                    cmbbilno.Items.Add(dr.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dr.GetValue(0))

                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Fills cmbnam and cmbnm2 with the same party list for the checked category.
    ''' </summary>
    Function loadPID() As Boolean
        Try
            ' return_type is set only in the two contractor branches; the other branches never use
            ' it.
            Dim return_type As String = ""
            cmbnam.AutoCompleteCustomSource.Clear()
            ' Both party lists are emptied first, so after a category switch they hold only that
            ' category's parties, or nothing if the query fails.
            cmbnam.Items.Clear()

            cmbnm2.AutoCompleteCustomSource.Clear()
            cmbnm2.Items.Clear()

            Dim str As String = Nothing
            ' Purchase parties come from the name column, RadioButton3 parties from the id column
            ' of finiss, and both contractor categories from the cid column of contractor,
            ' filtered by type.
            If RadioButton2.Checked = True Then
                str = "select distinct(name) from purchasematerial order by name"
            ElseIf RadioButton1.Checked = True Then
                ' The contractor table holds both contractors and job workers, told apart by type.
                ' The type is a fixed literal, so no typed text reaches this SQL.
                return_type = "Contractor"
                str = "select distinct(cid) from contractor where type = '" & return_type & "' order by cid"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(id) from finiss order by id"
            ElseIf RadioButton4.Checked = True Then
                return_type = "Job Worker"
                str = "select distinct(cid) from contractor where type = '" & return_type & "' order by cid"
            End If

            ' When no radio is checked, str is still Nothing here. Whatever the command does with
            ' that, any exception it raises is swallowed by the outer Catch, and both party lists
            ' stay empty.
            Dim cmd As New MySqlCommand(str, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            Try
                While dr.Read
                    ' Adding each value to both combos in the same step keeps cmbnm2 matching
                    ' cmbnam item for item.
                    cmbnam.Items.Add(dr.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(dr.GetValue(0))
                    cmbnm2.Items.Add(dr.GetValue(0))
                    cmbnm2.AutoCompleteCustomSource.Add(dr.GetValue(0))

                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Bill numbers across all parties of the checked category. Only cmbbilno is refilled; cmbbil2
    ''' keeps its items.
    ''' </summary>
    Function loadchno()
        ' This function has no As clause and no Return, so the call gives back Nothing; the Load
        ' handler calls it only to refill cmbbilno.
        Try


            ' Only cmbbilno is reset here. Whatever loadPID2 last put into cmbbil2 stays there.
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()

            Dim str As String = Nothing
            If RadioButton2.Checked = True Then
                str = "select distinct(chno) from purchasematerial order by chno"
            ElseIf RadioButton1.Checked = True Then
                ' Party names for RadioButton1 and RadioButton4 come from the contractor table,
                ' but their bill numbers come from finrec and recieved slipno. RadioButton3 uses
                ' finiss for both names and bills.
                str = "select distinct(slipno) from finrec order by slipno"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(gpno) from finiss order by gpno"
            ElseIf RadioButton4.Checked = True Then
                str = "select distinct(slipno) from recieved order by slipno"
            End If

            Dim cmd As New MySqlCommand(str, con)
            Dim dr As MySqlDataReader
            ' Whatever this query returns replaces the list cleared above. A party-filtered list
            ' left by loadchnobyid or loadPID2 is widened back to every bill in the category.
            dr = cmd.ExecuteReader
            Try
                While dr.Read
                    cmbbilno.Items.Add(dr.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dr.GetValue(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Narrows cmbbilno to the party typed in cmbnam. Purchase rows match on the name column, the
    ''' other categories on id.
    ''' </summary>
    Function loadchnobyid()
        Try
            ' Clearing first means this narrowed list fully replaces loadchno's category-wide
            ' list. Calling loadchno again brings the full list back.
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()

            Dim str As String = Nothing
            If RadioButton2.Checked = True Then
                ' For purchases, the party text is compared with the name column, since loadPID
                ' fills cmbnam with names from purchasematerial. For example, picking a supplier
                ' lists only that supplier's chno values.
                str = "select distinct(chno) from purchasematerial where name = @id"
            ElseIf RadioButton1.Checked = True Then
                ' For RadioButton1 and RadioButton4, cmbnam holds contractor cid values from
                ' loadPID, and these queries compare that text with the id column of finrec or
                ' recieved. A bill shows up only where the stored id equals the picked cid
                ' exactly.
                str = "select distinct(slipno) from finrec where id = @id"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(gpno) from finiss where id = @id"
            ElseIf RadioButton4.Checked = True Then
                str = "select  distinct(slipno) from recieved where id = @id"
            End If

            Dim cmd As New MySqlCommand(str, con)
            ' Every category uses the same @id parameter bound to cmbnam's text, so one binding
            ' covers whichever query the radios chose. An empty cmbnam matches only rows whose key
            ' equals the empty text.
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            Try
                While dr.Read
                    ' Results go into cmbbilno alone; cmbbil2 is left untouched by this narrowing.
                    cmbbilno.Items.Add(dr.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dr.GetValue(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
        Catch ex As Exception

        End Try

    End Function

#End Region


End Class
