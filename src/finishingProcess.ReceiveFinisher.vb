' Handles receiving stock from a finisher on this form. Choosing a finisher id in cmbFinRec shows
' that finisher's details and reveals the rate group. showrec_by_id fills listMainRec with
' in-stock rows from the table named by tableRec, adding each row's bale details from rawstock.
' The outer query runs on con while each bale lookup runs on con1. The length and height check
' boxes together decide which length and rate input pairs are visible.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name spliced directly into SQL text rather than bound as a parameter, so it must hold
    ''' a plain table name before either query method runs.
    ''' </summary>
    Dim tableRec As String

    Function load_crpt_no()
        Dim query As String
        query = "select * from " & tableRec & " where instock=1 and id=@id"
        Dim command As MySqlCommand = New MySqlCommand(query, con)
        command.Parameters.AddWithValue("@id", Me.cmbFinRec.Text)
        Dim dr As MySqlDataReader
        dr = command.ExecuteReader
        While dr.Read

        End While
        dr.Close()
    End Function

    Private Sub cmbFinRec_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbFinRec.KeyDown
        ' Enter moves focus on to ComboBox2.
        If e.KeyCode = Keys.Enter Then
            Me.ComboBox2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any failure, including no finisher matching the text, is caught and clears the labels. The
    ''' rate group is still shown afterwards.
    ''' </summary>
    Private Sub cmbFinRec_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbFinRec.SelectedIndexChanged
        Dim query As String
        query = "select * from finisher where fid=@fid"
        Dim drs As MySqlDataReader = Nothing
        Try
            Dim cmd0 As MySqlCommand = New MySqlCommand(query, con)
            cmd0.Parameters.AddWithValue("@fid", Me.cmbFinRec.Text)
            drs = cmd0.ExecuteReader
            drs.Read()
            Me.lbNameRec.Text = "Name : " & drs.GetString(1)
            Me.lbAddRec.Text = "Branch : " & drs.GetString(2)
            ' Column 9 is shown as the contact line in lbBranchRec, while the branch from column 2
            ' goes to lbAddRec.
            Me.lbBranchRec.Text = "Contact : " & drs.GetString(9)
            drs.Close()
        Catch ex As Exception
            Me.lbNameRec.Text = "Name : "
            Me.lbAddRec.Text = "Branch : "
            Me.lbBranchRec.Text = "Contact : "
        Finally
            If drs IsNot Nothing Then drs.Close()
        End Try
        grbLengthRec.Visible = True
    End Sub

    ''' <summary>
    ''' Clears both lists, then adds one list row per matching rawstock row for each in-stock
    ''' record. With byId True, only records whose id equals the finisher combo text are listed.
    ''' Otherwise all in-stock records are listed and the bale query is narrowed by rec_filter.
    ''' </summary>
    Public Function showrec_by_id(Optional ByVal byId As Boolean = True) As Boolean
        Me.listMainRec.Items.Clear()
        Me.ComboBox2.Items.Clear()

        Dim query As String
        Dim units As Integer

        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        query = "select * from " & tableRec & " where instock=1" & If(byId, " and id=@id", "")
        command = New MySqlCommand(query, con)
        ' The parameter is bound in both modes, but the text only refers to @id when byId is True.
        command.Parameters.AddWithValue("@id", Me.cmbFinRec.Text)
        reader = command.ExecuteReader
        Try
        While reader.Read
            Dim dr As MySqlDataReader
            Dim command1 As MySqlCommand

            ' The outer reader keeps con busy until it is closed, so each bale lookup needs the
            ' second connection. Reopening it each time starts every lookup from a fresh
            ' connection.
            con1.Close()
            con1.Open()
            query = "select * from rawstock where baleno=@baleno"
            command1 = New MySqlCommand(query, con1)
            ' Column 2 of the stock record is its bale number, which links it to rawstock.
            command1.Parameters.AddWithValue("@baleno", Convert.ToString(reader.GetValue(2)))
            ' Appends the SQL text returned by rec_filter, and only in the all-records mode.
            If Not byId Then command1.CommandText &= rec_filter(command1)
            dr = command1.ExecuteReader
            While dr.Read
                ' Columns are the bale number, stock columns 0 and 1, then rawstock columns 2, 3,
                ' 5, 4, the area, column 10 and the unit name.
                Me.listMainRec.Items.Add(reader.GetValue(2))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(reader.GetValue(0))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(reader.GetValue(1))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(dr.GetValue(2))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(dr.GetValue(3))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(dr.GetValue(5))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(dr.GetValue(4))

                Dim unt As String

                ' Column 8 holds a unit code. For example, "F" makes the unit column read Feet and
                ' computes the area of column 4 in feet. Any other code leaves the unit empty and
                ' skips calculateArea.
                If dr.GetValue(8) = "M" Then
                    unt = "Meter"
                    calculateArea(CStr(dr.GetValue(4)), "Meter")
                ElseIf dr.GetValue(8) = "F" Then
                    unt = "Feet"
                    calculateArea(CStr(dr.GetValue(4)), "Feet")
                ElseIf dr.GetValue(8) = "Y" Then
                    unt = "yard"
                    calculateArea(CStr(dr.GetValue(4)), "Yard")
                End If

                ' The area is read from the shared cAREA field rather than from a return value.
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(cAREA)
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(dr.GetValue(10))
                Me.listMainRec.Items(Me.listMainRec.Items.Count - 1).SubItems.Add(unt)

            End While
            dr.Close()
            units = units + 1


        End While

        Finally
            reader.Close()
        End Try
        ' Runs only after the outer reader has been closed.
        Call show_rec_carpetno()

    End Function

    Private Sub chkLengthRec_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkLengthRec.CheckedChanged
        ' Length shows the first length/rate pair; height shows the second. The labels stay
        ' visible whichever boxes are checked.
        If (chkLengthRec.Checked = True And chkHeightRec.Checked = False) Then
            txtRate1Rec.Visible = True
            txtlen1Rec.Visible = True
            txtlen2Rec.Visible = False
            txtRate2Rec.Visible = False
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If
        If (chkLengthRec.Checked = True And chkHeightRec.Checked = True) Then
            txtRate1Rec.Visible = True
            txtlen1Rec.Visible = True
            txtlen2Rec.Visible = True
            txtRate2Rec.Visible = True
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If

        If (chkLengthRec.Checked = False) Then
            txtRate1Rec.Visible = False
            txtlen1Rec.Visible = False
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If
    End Sub

    Private Sub chkHeightRec_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkHeightRec.CheckedChanged
        ' For example, with length cleared and height checked, only txtlen2Rec and txtRate2Rec are
        ' visible.
        If (chkLengthRec.Checked = False And chkHeightRec.Checked = True) Then
            txtRate1Rec.Visible = False
            txtlen1Rec.Visible = False
            txtlen2Rec.Visible = True
            txtRate2Rec.Visible = True
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If
        If (chkLengthRec.Checked = True And chkHeightRec.Checked = True) Then
            txtRate1Rec.Visible = True
            txtlen1Rec.Visible = True
            txtlen2Rec.Visible = True
            txtRate2Rec.Visible = True
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If
        If (chkHeightRec.Checked = False) Then
            txtlen2Rec.Visible = False
            txtRate2Rec.Visible = False
            lblenRec.Visible = True
            lbRateRec.Visible = True
        End If
    End Sub

    Private Sub btnMoveTo_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
