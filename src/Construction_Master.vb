Imports MySql.Data.MySqlClient
Public Class Construction_Master
    ''' <summary>
    ''' The save button hands all validation, duplicate checking and inserting to save_Grade.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        save_Grade()
    End Sub
    ''' <summary>
    ''' Refills the quality combo box and its autocomplete source with each distinct quality in
    ''' sorted order. The list is cleared first so that the reload after a save does not repeat
    ''' entries. Any error leaves the list as far as it was filled.
    ''' </summary>
    Function load_grade() As Boolean
        Dim dr As MySqlDataReader
        cmbquality.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim sql = "select distinct (quality) from quality order by quality"
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            Dim i = 0
            While dr.Read = True
                cmbquality.Items.Add(dr.GetString(0))
                cmbquality.AutoCompleteCustomSource.Add(dr.GetString(0))
                i = i + 1
            End While
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lists every grade/quality pair in ListView1, one row per pair, with the grade as the item
    ''' text and the quality as its first subitem.
    ''' </summary>
    Function load_Data() As Boolean
        ListView1.Items.Clear()
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim cmd As MySqlCommand
            Dim sql = "select grade,quality from grade order by grade"
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            Dim i = 0
            While dr.Read = True
                ListView1.Items.Add(dr.GetString(0))
                ' The counter i is the position of the row just added, so each subitem lands on
                ' its own row. This holds only because the list was cleared and starts at 0.
                ListView1.Items(i).SubItems.Add(dr.GetString(1))
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Lists only the pairs for the grade currently in cmbgrade, ordered by quality. It runs when
    ''' the grade selection changes and after a successful save.
    ''' </summary>
    Function load_gradData() As Boolean
        ListView1.Items.Clear()
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim cmd As MySqlCommand
            Dim sql = "select grade,quality from grade where grade = @grade order by quality"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
            dr = cmd.ExecuteReader
            Dim i = 0
            While dr.Read = True
                ListView1.Items.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(1))
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    Function save_Grade() As Boolean
        ' Both the grade and the quality must be non-blank before any database work starts.
        If cmbgrade.Text = vbNullString = True Or cmbquality.Text = vbNullString Then
            MsgBox("Please Select Grade in Grade field and Quality!", vbInformation, "Blank Field")
            cmbgrade.Focus()
        Else
            Dim comname = cmbgrade.Text.ToUpper
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            ' This lookup checks whether the exact grade/quality pair is already stored.
            Dim sql = "select * from grade where grade=@grade and quality=@quality"
            Dim name As String
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@grade", cmbgrade.Text)
            cmd.Parameters.AddWithValue("@quality", cmbquality.Text)
            dr = cmd.ExecuteReader
            ' When no row matches, Read returns False and GetValue throws. So the Catch branch
            ' below is the path that inserts the new pair, and a match ends at the "already exist"
            ' message.
            Try
                dr.Read()
                name = dr.GetValue(0)
                MsgBox("This Quality already exist", vbCritical, "Already exist")
                dr.Close()
            Catch ex As Exception
                dr.Close()
                Dim i = 0
                ' The positional insert expects the grade table's columns in the order grade,
                ' quality, remark.
                Dim sql1 = "insert into grade values(@grade,@quality,@remark)"
                Dim Cmd2 As MySqlCommand
                Cmd2 = New MySqlCommand(sql1, con)
                Cmd2.Parameters.AddWithValue("@grade", cmbgrade.Text)
                Cmd2.Parameters.AddWithValue("@quality", cmbquality.Text)
                Cmd2.Parameters.AddWithValue("@remark", cmbremark.Text)
                Try
                    Cmd2.ExecuteNonQuery()
                Catch ex1 As Exception
                    ' If the insert fails, control jumps to L1. This skips the quality insert, the
                    ' field clearing and both reloads.
                    MsgBox("Quality Already Exists !")
                    GoTo L1
                End Try
                Try
                    ' Also records the quality in the quality table so that load_grade lists it. A
                    ' failure here is ignored, so the save is still reported as successful.
                    Dim sql3 = "insert into quality values(@quality)"
                    Dim cmd3 As MySqlCommand
                    cmd3 = New MySqlCommand(sql3, con)
                    cmd3.Parameters.AddWithValue("@quality", cmbquality.Text)
                    cmd3.ExecuteNonQuery()
                Catch ex3 As Exception

                End Try
                ' The grade is kept while quality and remark are cleared, ready for the next
                ' quality under the same grade.
                cmbquality.Text = ""
                cmbremark.Text = ""
                MsgBox("Data saved successfully", vbInformation, "Data Saved")
                load_gradData()
                load_grade()
            End Try
        End If
L1:
    End Function

    Private Sub Construction_Master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On opening, the form fills the quality choices and shows every stored pair.
        load_grade()
        load_Data()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub cmbgrade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgrade.SelectedIndexChanged
        load_gradData()
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' The edit form is shown modally and disposed once it closes.
        Dim editgrade As New Editconstruction
        editgrade.ShowDialog()
        editgrade.Focus()
        editgrade.Dispose()
    End Sub
End Class
