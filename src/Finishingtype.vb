' Lets the user add finishing types and view them in a list. Each new name is stored in
' finishingtype with the next number after the current maximum in its tablename column, and a
' matching stock table named Finishing plus that number is created. Creating, editing and loading
' the form all end by refilling the list through load_data. Every query runs on the shared
' connection TORVAVIK.components.con.
Imports MySql.Data.MySqlClient

Public Class Finishingtype

    Private Sub Finishingtype_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_data()
    End Sub
    Public Function create_finish() As Boolean

        Dim count As Integer = 0

        ' VB string comparison treats Nothing and an empty string as equal, so an empty text box
        ' is caught here.
        If txtfinisname.Text = Nothing Then
            MsgBox("Please write finishing name", MsgBoxStyle.Information, "Blank fields")
        Else

            Dim str As String = "select max(tablename) from finishingtype "
            Dim cmd As MySqlCommand = New MySqlCommand(str, TORVAVIK.components.con)
            Dim rdr As MySqlDataReader = cmd.ExecuteReader()
            rdr.Read()
            Dim inserted As Boolean = False
            Try

                ' If finishingtype has no rows, MAX returns NULL and CInt fails, so the catch path
                ' runs with count still 0 and the first type gets number 1. If the maximum is 3,
                ' the new row gets 4 and the table Finishing4 is created.
                count = CInt(rdr.GetValue(0))
                ' The reader must be closed before another command runs on the same connection.
                rdr.Close()

                ' The insert gives no column list, so the name must be the first column and the
                ' number the second. Only the name is passed as a parameter.
                Dim str2 As String = "insert into finishingtype values(@finishname,'" & (count + 1) & "')"
                Dim cmd2 As MySqlCommand = New MySqlCommand(str2, TORVAVIK.components.con)
                cmd2.Parameters.AddWithValue("@finishname", txtfinisname.Text)
                cmd2.ExecuteNonQuery()
                inserted = True

                Dim str4 As String = "create table Finishing" & (count + 1) & " (osno varchar(50),id varchar(50),baleno varchar(50),instock int,len varchar(50),remarks varchar(50),issuedat varchar(50),challan varchar(50),lenoption varchar(50),suboption varchar(50),len1 varchar(50),len2 varchar(50) ,rate1 float,rate2 float,rdat varchar(10),penalty float,dd varchar(10) )"
                Dim cmd4 As MySqlCommand = New MySqlCommand(str4, TORVAVIK.components.con)
                cmd4.ExecuteNonQuery()

            Catch ex As Exception

                ' The exception may come before the close in the try block, so the reader is
                ' closed here before the retry uses the connection.
                rdr.Close()

                ' Any failure in here is reported, and the success message is not shown.
                Try
                    ' If the row was already inserted and only the table creation failed, the row
                    ' is not inserted a second time. The table creation is still retried.
                    If Not inserted Then
                        Dim str2 As String = "insert into finishingtype values(@finishname,'" & (count + 1) & "')"
                        Dim cmd2 As MySqlCommand = New MySqlCommand(str2, TORVAVIK.components.con)
                        cmd2.Parameters.AddWithValue("@finishname", txtfinisname.Text)
                        cmd2.ExecuteNonQuery()
                    End If

                    Dim str4 As String = "create table Finishing" & (count + 1) & " (osno varchar(50),id varchar(50),baleno varchar(50),instock int,len varchar(50),remarks varchar(50),issuedat varchar(50),challan varchar(50),lenoption varchar(50),suboption varchar(50),len1 varchar(50),len2 varchar(50) ,rate1 float,rate2 float,rdat varchar(10),penalty float,dd varchar(10) )"
                    Dim cmd4 As MySqlCommand = New MySqlCommand(str4, TORVAVIK.components.con)
                    cmd4.ExecuteNonQuery()
                Catch ex2 As Exception
                    MsgBox(ex2.Message, MsgBoxStyle.Critical, "Error")
                    load_data()
                    ' After a second failure the list is refreshed and the success message is
                    ' skipped.
                    Return False
                End Try
            End Try
            load_data()

            MsgBox("Data save sucessfully", MsgBoxStyle.Information, "Record Added")

        End If


    End Function
    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click
        create_finish()
    End Sub

    Public Function load_data() As Boolean
        Dim str As String = "Select finishingname from finishingtype"
        ' The list is cleared first so repeated calls do not add duplicate entries.
        ListView1.Items.Clear()
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(str, TORVAVIK.components.con)
            Dim rdr As MySqlDataReader = cmd.ExecuteReader()
            While rdr.Read()
                Me.ListView1.Items.Add(rdr.GetString(0))

            End While
            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fform As Editfinishingtype = New Editfinishingtype
        ' ShowDialog blocks until the edit form closes. The list is then reloaded so it shows any
        ' changes made there.
        fform.ShowDialog()
        fform.Focus()
        fform.Dispose()
        load_data()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' This opens the same edit form as Button1 and does not pass the selected item to it.
        Dim fform As Editfinishingtype = New Editfinishingtype
        fform.ShowDialog()
        fform.Focus()
        fform.Dispose()
        load_data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
