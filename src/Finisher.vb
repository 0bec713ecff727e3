Imports MySql.Data.MySqlClient
Public Class Finisher
    ' The id as loaded in edit mode; the update finds the row by it, so the id itself can change.
    Dim oldfid As String
    ' The boxes in finisher's column order (fid, nam, branch, street, city, state, country, pin, email, mobile).
    Private Function boxes() As TextBox()
        ' Position k is both the reader column read in Load and the @pk parameter in Save, so
        ' changing this order changes both mappings at once.
        Return New TextBox() {txtfid, txtname, txtbranch, txtstreet, txtcity, txtstate, txtcountry, txtpin, txtemail, txtmobile}
    End Function
    Private Sub Finisher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Finisher_update = True Then
            Dim cmd As New MySqlCommand("select * from finisher where fid=@fid", con)
            cmd.Parameters.AddWithValue("@fid", Finisher_Id)
            Dim dr As MySqlDataReader = cmd.ExecuteReader()
            Try
                If dr.Read() Then
                    For k As Integer = 0 To 9
                        ' Concatenating with "" turns a DBNull column into empty text instead of
                        ' throwing.
                        boxes()(k).Text = "" & dr.GetValue(k)
                    Next
                End If
            Finally
                dr.Close()
            End Try
            oldfid = Finisher_Id
            btnsave.Text = "Update"
            ' Clearing the flag here means the next Finisher opened without setting it starts in
            ' insert mode.
            Finisher_update = False
        End If
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Only the id and name are required; the other eight boxes may be saved empty.
        If txtfid.Text = Nothing Or txtname.Text = Nothing Then
            MsgBox("There are blank some fields", MsgBoxStyle.Exclamation, "Blank fields")
            txtfid.Focus()
            Exit Sub
        ElseIf MsgBox("Are you sure to Save this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            Dim sql As String = "insert into finisher values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
            If btnsave.Text = "Update" Then
                sql = "update finisher set fid=@p0,nam=@p1,branch=@p2,street=@p3,city=@p4,state=@p5,country=@p6,pin=@p7,email=@p8,mobile=@p9 where fid=@oldfid"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            For k As Integer = 0 To 9
                cmd.Parameters.AddWithValue("@p" & k, boxes()(k).Text)
            Next
            ' The update matches on the id as loaded, so editing txtfid renames the row; for
            ' example, loaded F1 with txtfid changed to F2 updates the F1 row to F2.
            cmd.Parameters.AddWithValue("@oldfid", oldfid)
            cmd.ExecuteNonQuery()
            MsgBox("Data Save sucessfully", MsgBoxStyle.Information, "Data Saved")
            If btnsave.Text = "Update" Then
                ' After that update F2 becomes the match key, so a second Update in the same
                ' dialog finds the renamed row.
                oldfid = txtfid.Text
            Else
                For Each b As TextBox In boxes()
                    b.Text = ""
                Next
                txtfid.Focus()
            End If
        Catch ex As Exception
            ' Any exception from insert or update lands here, and the boxes keep what was typed.
            MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Finisher_update = False
        Me.Close()
    End Sub
End Class
