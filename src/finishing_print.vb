Imports MySql.Data.MySqlClient
''' <summary>
''' Print form for finishing records: the user picks a finishing type, optionally a finisher id and
''' a challan, and the matching bales are joined with their raw stock details into a list that feeds
''' the report viewer.
''' </summary>
Public Class finishing_print
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        fin_print()
    End Sub
    ''' <summary>
    ''' Fills the finishing type combo and its autocomplete source with every finishingname, without
    ''' clearing either first. Any exception is swallowed, leaving only the names added so far.
    ''' </summary>
    Public Function loadFinishingType() As Boolean
        Dim str As Object = "select finishingname from finishingtype"
        Dim readNo As MySqlDataReader
        Try
            Dim cmdNo As New MySqlCommand(str, TORVAVIK.components.con)
            readNo = cmdNo.ExecuteReader()
            While readNo.Read
                cbFinishgType.Items.Add(readNo.GetString(0))
                cbFinishgType.AutoCompleteCustomSource.Add(readNo.GetString(0))
            End While
            readNo.Close()
        Catch ex As Exception
        Finally
            ' The reader may already be closed by the Try block; the Finally closes it again after
            ' a failure midway.
            If readNo IsNot Nothing Then readNo.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills the finisher id combo from the finisher table on form load. This list is later cleared
    ''' and replaced by load_fin_id once a finishing type is chosen.
    ''' </summary>
    Public Function loadfinisherID() As Boolean
        Dim str As Object = "select fid from finisher"
        Dim ReadFinID As MySqlDataReader
        Try
            Dim cmdNo As New MySqlCommand(str, TORVAVIK.components.con)
            ReadFinID = cmdNo.ExecuteReader()
            While ReadFinID.Read
                cbFinisherId.Items.Add(ReadFinID.GetString(0))
                cbFinisherId.AutoCompleteCustomSource.Add(ReadFinID.GetString(0))
            End While
            ReadFinID.Close()
        Catch ex As Exception
        Finally
            If ReadFinID IsNot Nothing Then ReadFinID.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the challan combo for the chosen type and finisher. The type name first maps to a
    ''' table name, then the distinct challans for that id are read from that table.
    ''' </summary>
    Public Function loadChalan() As Boolean
        Dim tableName As String
        cbChallanNo.Items.Clear()
        cbChallanNo.AutoCompleteCustomSource.Clear()
        Dim ReadFinID As MySqlDataReader
        Try
            Dim str As Object = "select tablename from finishingtype where finishingname=@finishingname"
            Dim strr As Object
            Dim Cmd1 As New MySqlCommand(str, TORVAVIK.components.con)
            Cmd1.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
            ReadFinID = Cmd1.ExecuteReader

            While ReadFinID.Read
                ' If several rows match, the last one wins. If none match, tableName stays
                ' Nothing, so the next query has no table name, throws, and the list stays empty.
                tableName = "finishing" & ReadFinID.GetString(0)
            End While
            ReadFinID.Close()
            ' The table name cannot be a parameter, so it is joined into the text; only the id is
            ' bound.
            strr = "select distinct(challan) from " & tableName & " where id=@id"
            Dim Cmd11 As New MySqlCommand(strr, TORVAVIK.components.con)
            Cmd11.Parameters.AddWithValue("@id", cbFinisherId.Text)
            ReadFinID = Cmd11.ExecuteReader
            While ReadFinID.Read
                cbChallanNo.Items.Add(ReadFinID.GetString(0))
                cbChallanNo.AutoCompleteCustomSource.Add(ReadFinID.GetString(0))
            End While
            ReadFinID.Close()
        Catch ex As Exception
        Finally
            If ReadFinID IsNot Nothing Then ReadFinID.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the report rows. The type resolves to a table, then a query is picked by which of
    ''' finisher id and challan are filled in, and each bale is looked up in rawstock to fill one
    ''' FininshingClass row.
    ''' </summary>
    Public Function fin_print()
        If cbFinishgType.Text = "" Then
            MsgBox("Please Select Finishing type")
        Else
            Dim exp As New List(Of FininshingClass)
            Dim tbl As String = ""

            Dim reader1 As MySqlDataReader
            Dim strr As String
            strr = "select distinct(tablename) from finishingtype where finishingname=@finishingname"
            Dim cmdcheck1 As New MySqlCommand(strr, TORVAVIK.components.con)
            cmdcheck1.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
            Try
                reader1 = cmdcheck1.ExecuteReader()
                While reader1.Read
                    ' For example, a tablename of X gives the table finishingX.
                    tbl = "finishing" & reader1.GetString(0)
                End While
                reader1.Close()
            Catch ex As Exception
                If reader1 IsNot Nothing Then reader1.Close()
            End Try
            ' There are four cases. Id only filters by id, both filter by both, challan only
            ' filters by challan, and neither reads the whole table.
            If (cbFinisherId.Text <> "" And cbChallanNo.Text = "") Then
                strr = "select baleno,issuedat,challan,id from " & tbl & " where id=@id"
            ElseIf (cbFinisherId.Text <> "" And cbChallanNo.Text <> "") Then
                strr = "select baleno,issuedat,challan,id from " & tbl & " where challan=@challan and  id=@id"
            ElseIf (cbChallanNo.Text <> "" And cbFinisherId.Text = "") Then
                strr = "select baleno,issuedat,challan,id from " & tbl & " where challan=@challan"
            Else
                strr = "select baleno,issuedat,challan,id from " & tbl & " "
            End If
            ' This check comes after the query text is built but before it runs, so an unknown
            ' type never reaches the database.
            If tbl = "" Then
                MsgBox("Please Select Finishing type")
                Exit Function
            End If
            Dim cmdcheck As New MySqlCommand(strr, TORVAVIK.components.con)
            ' Both parameters are always added, even when the chosen query text does not use one
            ' of them.
            cmdcheck.Parameters.AddWithValue("@id", cbFinisherId.Text)
            cmdcheck.Parameters.AddWithValue("@challan", cbChallanNo.Text)
            Dim reader As MySqlDataReader
            reader = cmdcheck.ExecuteReader()
            While reader.Read
                ' The date range applies only when no challan is given. A row is kept only when
                ' both CheckGreaterMonth calls return True, with the issue date (column 1) passed
                ' between Datfrom and Datto. Otherwise Continue While skips the row.
                If cbChallanNo.Text = "" Then
                    If (TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) And TORVAVIK.components.CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True) Then
                    Else
                        Continue While
                    End If
                End If
                Dim str As String = "select quality, design, color, siz,len,remarks" & " from rawstock where baleno=@baleno"
                Dim cmd As MySqlCommand
                ' A second connection is needed because reader still holds con open, and a MySQL
                ' connection allows one open reader at a time. con1 is opened and closed once per
                ' bale.
                TORVAVIK.components.con1.Open()
                cmd = New MySqlCommand(str, TORVAVIK.components.con1)
                cmd.Parameters.AddWithValue("@baleno", reader.GetString(0))
                Dim reader2 As MySqlDataReader
                reader2 = cmd.ExecuteReader
                Try
                    While reader2.Read
                        Dim exps As New FininshingClass
                        exps.CompanyName = CompanyNam
                        exps.CompanyAddress = CompanyAddress1
                        exps.Type = cbFinishgType.Text
                        exps.Carpetno = reader.GetString(0)
                        exps.Gpno = reader.GetString(2)
                        exps.Name = reader.GetString(3)
                        ' When an id is filled in, Name is taken from the combo, which the id
                        ' filter makes equal to the id column. Gpno is only replaced from the
                        ' challan combo when no id is given.
                        If cbFinisherId.Text <> "" Then
                            exps.Name = cbFinisherId.Text
                        ElseIf cbChallanNo.Text <> "" Then
                            exps.Gpno = cbChallanNo.Text
                        End If

                        exps.Quality = reader2.GetString(0)
                        exps.design = reader2.GetString(1)
                        exps.Color = reader2.GetString(2)
                        exps.Size = reader2.GetString(3)
                        ' Column 4 is a unit code. M, F and Y choose the unit word passed to
                        ' calculateArea with the size. For any other code no call is made, and
                        ' Area reads cAREA as it stands.
                        If reader2.GetValue(4) = "M" Then
                            Call calculateArea(reader2.GetValue(3), "Meter")
                        ElseIf reader2.GetValue(4) = "F" Then
                            Call calculateArea(reader2.GetValue(3), "Feet")
                        ElseIf reader2.GetValue(4) = "Y" Then
                            Call calculateArea(reader2.GetValue(3), "Yard")
                        End If
                        exps.Area = cAREA
                        exps.Remark = reader2.GetString(5)

                        exp.Add(exps)
                    End While
                    reader2.Close()
                    TORVAVIK.components.con1.Close()
                Catch ex As Exception
                    reader2.Close()
                    TORVAVIK.components.con1.Close()

                End Try
            End While
            reader.Close()
            ' The whole list replaces the binding source's data before the report is redrawn.
            BindingSource.DataSource = exp
            Me.ReportViewer1.RefreshReport()

        End If
    End Function
    ''' <summary>
    ''' Replaces the finisher id combo with the distinct ids found in the chosen type's table. As in
    ''' loadChalan, a type with no table row leaves the list empty.
    ''' </summary>
    Public Function load_fin_id() As Boolean
        Dim tableName As String
        cbFinisherId.Items.Clear()
        cbFinisherId.AutoCompleteCustomSource.Clear()
        Dim ReadFinID As MySqlDataReader
        Try
            Dim str As Object = "select tablename from finishingtype where finishingname=@finishingname"
            Dim strr As Object
            Dim Cmd1 As New MySqlCommand(str, TORVAVIK.components.con)
            Cmd1.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
            ReadFinID = Cmd1.ExecuteReader

            While ReadFinID.Read
                tableName = "finishing" & ReadFinID.GetString(0)
            End While
            ReadFinID.Close()
            strr = "select distinct(id) from " & tableName & ""
            Dim Cmd11 As New MySqlCommand(strr, TORVAVIK.components.con)
            ReadFinID = Cmd11.ExecuteReader
            While ReadFinID.Read
                cbFinisherId.Items.Add(ReadFinID.GetString(0))
                cbFinisherId.AutoCompleteCustomSource.Add(ReadFinID.GetString(0))
            End While
            ReadFinID.Close()
        Catch ex As Exception
        Finally
            If ReadFinID IsNot Nothing Then ReadFinID.Close()
        End Try
    End Function

    Private Sub finishing_print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts with all finishers and all types. Choosing a type then narrows the ids,
        ' and choosing an id loads that id's challans.
        Call loadfinisherID()
        Call loadFinishingType()

    End Sub

    Private Sub cbFinisherId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFinisherId.SelectedIndexChanged
        Call loadChalan()
    End Sub

    Private Sub cbFinishgType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFinishgType.SelectedIndexChanged
        Call load_fin_id()
    End Sub
End Class
