' Fills the issue-order list view with the unfinished lines of an order sheet, and also handles
' two navigation buttons and two key filters. cm_feet reads the sheetdetails rows for the sheet
' number in txtordersheet into parallel lists. For each row it fetches the rate and commission
' from contractrate on con1, because con still holds the open reader. It then walks those lists by
' index, looks up each row's collection number and, when SHOW_KHAP_SIZE is set, its khap size, and
' adds one list item per row.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Only a Yes answer opens setupmode, which is shown modally.
        Dim dr As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If dr = Windows.Forms.DialogResult.Yes Then
            Dim f As New setupmode
            f.ShowDialog()
            f.Focus()
        End If
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim f As New Bazar_Regester
        f.ShowDialog()
        f.Focus()
    End Sub
    Function cm_feet()
        ' Clearing first keeps each item's index equal to the list index a used below.
        list.Items.Clear()
        Dim feetl, finishl, qltyL, crql, cavql As New List(Of String)
        Dim reader As MySqlDataReader
        sizeL.Clear()
        Dim sheetL As New List(Of String)
        Dim fnlAreaL, rateL1, avrL1, areal As New List(Of String)
        Dim reader1 As MySqlDataReader
        Dim noGetL As New List(Of String)
        Dim khapReader As MySqlDataReader

        Dim cmd As MySqlCommand
        Dim rateCmd As MySqlCommand
        Dim sql As String
        sql = ("select * from sheetdetails where osno=@osno")
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        reader = cmd.ExecuteReader

        Try
            While reader.Read()


                Dim iNeed As Integer = reader.GetInt16(5)
                Dim iGet As Integer = reader.GetInt16(7)

                ' Rows whose column 5 and column 7 counts match are skipped; e.g. 10 and 4 keep
                ' the row with a remaining count of 6.
                If iNeed <> iGet Then

                    feetl.Add(reader.GetValue(5) - reader.GetValue(7))
                    ' Because + binds tighter than &, columns 9 and 7 are added before the dash
                    ' and column 10 are appended.
                    finishl.Add(reader.GetValue(9) + reader.GetValue(7) & "-" & reader.GetValue(10))
                    qltyL.Add(reader.GetValue(14))
                    crql.Add(reader.GetValue(2))
                    cavql.Add(reader.GetValue(4))
                    noGetL.Add(reader.GetString(8))
                    sizeL.Add(reader.GetValue(1))
                    Dim qq As String = reader.GetValue(1)

                    fnlAreaL.Add(reader.GetValue(3))
                    ' The area is whatever calculateArea leaves in cAREA for the column 1 size;
                    ' the khap lookup below may replace it.
                    calculateArea(reader.GetValue(1), len)
                    areal.Add(cAREA)

                    ' A second connection is needed because MySqlConnection allows only one open
                    ' reader, and con still holds the sheetdetails reader.
                    con1.Open()

                    sql = "select rate,comision from contractrate where cid=@cid and quality=@quality"
                    rateCmd = New MySqlCommand(sql, con1)
                    rateCmd.Parameters.AddWithValue("@cid", txtId.Text)
                    rateCmd.Parameters.AddWithValue("@quality", reader.GetValue(14).ToString())
                    reader1 = rateCmd.ExecuteReader

                    If reader1.Read() Then
                        rateL1.Add(reader1.GetValue(0))
                        avrL1.Add(reader1.GetValue(1))

                    Else
                        ' When no rate exists for this contract id and quality, both rate and
                        ' commission show as 0.00.
                        rateL1.Add("0.00")
                        avrL1.Add("0.00")

                    End If
                    reader1.Close()
                    con1.Close()

                End If

            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            reader.Close()
            If reader1 IsNot Nothing Then reader1.Close()
            ' Leaves con1 closed even when a row fails midway, so the next call can open it again.
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try
        'gettign collection no
        ' avrL1 gains its entry last, so it counts only the rows read whole.
        For a As Integer = 0 To avrL1.Count - 1
            Dim colno As String
            Dim cmd1 As New MySqlCommand("select collectionno from collection where quality=@quality and design=@design and color=@color", con)
            cmd1.Parameters.AddWithValue("@quality", qltyL(a))
            cmd1.Parameters.AddWithValue("@design", crql(a))
            cmd1.Parameters.AddWithValue("@color", cavql(a))
            Dim rdr1 As MySqlDataReader
            rdr1 = cmd1.ExecuteReader
            ' When no collection matches, Read finds no row, GetValue throws, and the collection
            ' number is left blank.
            rdr1.Read()
            Try
                colno = rdr1.GetValue(0)
            Catch ex As Exception
                colno = ""
            End Try
            rdr1.Close()
            list.Items.Add(feetl(a))
            list.Items(a).SubItems.Add(finishl(a))
            list.Items(a).SubItems.Add(colno)
            list.Items(a).SubItems.Add(qltyL(a))
            list.Items(a).SubItems.Add(crql(a))
            list.Items(a).SubItems.Add(cavql(a))

            ' When SHOW_KHAP_SIZE is set, this column shows the khap size for this finishing size
            ' and the area is recomputed from it. If no setting is found, the finishing size and
            ' its earlier area stay.
            If SHOW_KHAP_SIZE = False Then
                list.Items(a).SubItems.Add(sizeL(a))
            Else
                Dim khapSql As String = "select khap from sizesetting where finishing=@finishing"
                Try
                    Dim khapCmd As New MySqlCommand(khapSql, con)
                    khapCmd.Parameters.AddWithValue("@finishing", sizeL(a))
                    khapReader = khapCmd.ExecuteReader
                    khapReader.Read()
                    list.Items(a).SubItems.Add(khapReader.GetValue(0))
                    calculateArea(khapReader.GetValue(0), len)
                    areal(a) = cAREA
                    khapReader.Close()
                Catch ex As Exception
                    list.Items(a).SubItems.Add(sizeL(a))
                Finally
                    If khapReader IsNot Nothing Then khapReader.Close()
                End Try

            End If


            list.Items(a).SubItems.Add(fnlAreaL(a))

            list.Items(a).SubItems.Add(areal(a))
            list.Items(a).SubItems.Add(rateL1(a))
            ' The empty sub-item keeps a blank column between rate and commission, so the later
            ' columns stay in position.
            list.Items(a).SubItems.Add("")
            list.Items(a).SubItems.Add(avrL1(a))
            ' The finishing size is repeated here, so it stays in the row even when the size
            ' column shows the khap size.
            list.Items(a).SubItems.Add(sizeL(a))
            list.Items(a).SubItems.Add(noGetL(a))


        Next

    End Function

    Private Sub txtPrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrate.KeyPress
        ' Letters are swallowed, while digits, punctuation and control keys such as backspace
        ' still reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPremarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPremarks.KeyPress
        ' Uses the same filter as txtPrate, so letters are rejected here too.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
End Class
