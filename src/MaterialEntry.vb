' Lets the user add material records (material, submaterial, quantity, type) to the materials
' table through the connection con, and keeps the two pick lists filled from that table. On load
' and after each successful save, show_Submaterial refills both lists with distinct stored values.
' Choosing a material narrows the submaterial list to the values stored with it. Saving checks for
' blanks, asks for confirmation, then inserts only when no row has the same submaterial and
' material. Pressing Enter moves focus from material to submaterial, quantity, type, the save
' button and back to material.
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class MaterialEntry

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    Private Sub MaterialEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        show_Submaterial()
    End Sub

    Function save_data() As Boolean
        ' In VB an empty Text compares equal to Nothing, so an empty material or quantity stops
        ' the save; submaterial and type are not checked.
        If txtmaterial.Text = Nothing Or txtquality.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        ElseIf MsgBox("Are you sure to save data", MsgBoxStyle.YesNo, "Confirmation") = vbNo Then
            Exit Function
        End If

        Dim reply As String = "select * from materials where submaterial=@submaterial and material=@material"
        Dim reply2 As MySqlCommand = New MySqlCommand(reply, con)
        reply2.Parameters.AddWithValue("@submaterial", cmbsubmaterial.Text)
        reply2.Parameters.AddWithValue("@material", txtmaterial.Text)


        ' The duplicate test works through an exception. When no row matches, Read returns False
        ' and GetValue(0) throws, so control reaches the Catch branch, which does the insert. When
        ' a row matches, the reader is closed and the already-exists message is shown.
        Dim reader As MySqlDataReader = reply2.ExecuteReader()
        Try

            reader.Read()
            Dim existing As String = reader.GetValue(0)
            reader.Close()
            MsgBox("Error while insert data or Material is already exist", MsgBoxStyle.Critical, "Error")
        Catch ex As Exception
            reader.Close()
            ' The material is stored in upper case.
            Dim uppercase As String = txtmaterial.Text.ToUpper

            ' The insert fills the columns material, submaterial, quantity and type.
            Dim value As String = "insert into materials(material,submaterial,quantity,type) values(@material, @submaterial, @quantity, @type)"
            Dim cmd As MySqlCommand = New MySqlCommand(value, con)
            cmd.Parameters.AddWithValue("@material", uppercase)
            cmd.Parameters.AddWithValue("@submaterial", cmbsubmaterial.Text)
            cmd.Parameters.AddWithValue("@quantity", txtquality.Text)
            cmd.Parameters.AddWithValue("@type", txttype.Text)


            cmd.ExecuteNonQuery()
            MsgBox("Data saved successfully", MsgBoxStyle.Information, "Saved")
            ' Only the quantity is cleared, so the next entry can reuse the material, submaterial
            ' and type; the refresh then lists any newly added value.
            txtquality.Text = ""
            show_Submaterial()
        End Try

    End Function

    Function show_Submaterial() As Boolean
        ' Both lists are cleared first so that repeated calls, such as the one after each save, do
        ' not duplicate entries.
        Me.cmbsubmaterial.Items.Clear()
        Me.txtmaterial.Items.Clear()

        Dim reply As String = "select distinct submaterial from materials"
        Dim reply2 As MySqlCommand = New MySqlCommand(reply, con)

        Dim reader As MySqlDataReader = reply2.ExecuteReader()
        Try

            ' A value that cannot be read as a string is skipped by the empty inner Catch instead
            ' of ending the loop.
            While reader.Read
                Try
                    cmbsubmaterial.Items.Add(reader.GetString(0))
                Catch ex As Exception

                End Try

            End While

            reader.Close()
        Catch ex As Exception
        Finally
            ' The Finally close matters because a MySQL connection allows only one open reader,
            ' and the next query runs on the same con.
            reader.Close()
        End Try


        Me.txtmaterial.Items.Clear()

        Dim reply1 As String = "select distinct material from materials"
        Dim reply12 As MySqlCommand = New MySqlCommand(reply1, con)

        Dim reader1 As MySqlDataReader = reply12.ExecuteReader()
        Try

            While reader1.Read
                Try

                    Me.txtmaterial.Items.Add(reader1.GetString(0))
                Catch ex As Exception

                End Try
            End While
            reader1.Close()

        Catch ex As Exception

        Finally
            reader1.Close()
        End Try

    End Function

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        save_data()
        ' Focus returns to the material field after every save attempt, whether it saved, failed
        ' or was cancelled.
        txtmaterial.Focus()
    End Sub


    Private Sub cmbsubmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttype.Focus()
        End If
    End Sub

    Private Sub txttype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttype.KeyDown

        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If
    End Sub

    Private Sub txtmaterial_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then 'For when you'd like to focus on another control
            cmbsubmaterial.Focus()
        End If
    End Sub

    Private Sub txttype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttype.SelectedIndexChanged

    End Sub

    Private Sub cmbsubmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmaterial.SelectedIndexChanged

    End Sub

    Private Sub txtmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmaterial.SelectedIndexChanged

        ' The submaterial list is rebuilt from only the rows whose material equals the selected
        ' text. Matches are also added to the autocomplete source, which is not cleared here, so
        ' it keeps entries across selections.
        Me.cmbsubmaterial.Items.Clear()
        Dim query As String = "select distinct(submaterial) from materials where material=@material"
        Dim reader As MySqlDataReader = Nothing

        Try
            Dim comd As MySqlCommand
            comd = New MySqlCommand(query, con)
            comd.Parameters.AddWithValue("@material", Me.txtmaterial.Text)
            Me.cmbsubmaterial.Items.Clear()
            reader = comd.ExecuteReader
            While reader.Read()
                Me.cmbsubmaterial.Items.Add(reader.GetString(0))

                Me.cmbsubmaterial.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While


            reader.Close()
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    Private Sub txtquality_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquality.KeyPress
        ' Letters are swallowed, so the quantity field still accepts digits, punctuation and
        ' control keys such as Backspace.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtquality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.TextChanged

    End Sub

    Private Sub btnsave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsave.KeyDown
        ' Enter on the save button sends focus back to the material field, which closes the
        ' keyboard entry cycle.
        If e.KeyCode = Keys.Enter Then
            txtmaterial.Focus()
        End If

    End Sub
End Class
