' Builds and restores database backups from a form. Loading fills in a default backup folder and
' name, and Button1 passes them, with the shared connection, to a dbBR object through
' CreateBackup2. CreateBackupStructure writes every table's definition and rows as SQL text into a
' new folder and logs progress to a trace file. It reaches controls only through RunOnUi, so it
' can run from the background worker, which disables the buttons until RunWorkerCompleted enables
' them again. Restore splits the chosen file path into a folder and a base name and passes them to
' a dbBR restore. Several methods share VB file number 1, so only one of them may have it open at
' a time.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class RestoreBackup


    ''' <summary>
    ''' Button5 closes the form with the shared fade-out helper.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        TORVAVIK.components.FadeClose(Me)
    End Sub

    Private Sub RestoreBackup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The folder ends in a backslash, so the backup name can be appended directly to form the
        ' target folder.
        txtBackUpLoc.Text = Application.StartupPath & "\DataBackup\"
        ' The date has day, month and year with no leading zeros, joined by underscores. The
        ' company name and year follow, separated by " - ".
        txtBackupAs.Text = "Backup_" & Format(Date.Today, "d_M_yyyy") & " - " & TORVAVIK.components.CompanyNam & " - " & TORVAVIK.components.CompanyYear
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        CreateBackup2()
    End Sub

    Public Function CreateBackupStructure() As Boolean
        Dim li As New List(Of String)
        Dim sql As String = "show tables"
        Dim cmd As New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader

        Dim fnumb As Integer
        ' The trace is opened for append under file number 22 and stays open until the method ends
        ' or fails.
        Dim path As String = Application.StartupPath & "\data\wrk.txt"

        Dim projreplace As String
        Dim filepath As String
        Dim reader As MySqlDataReader = Nothing
        Dim folder As String = ""
        Dim I As Integer

        ' Closes any earlier use of number 22 before reopening it.
        FileClose(22)
        FileOpen(22, path, OpenMode.Append)
        EOF(22)
        Try
            dr = cmd.ExecuteReader
            Print(22, "Data Backup Trace" & vbCr)

            Print(22, DateTime.Now.ToLongTimeString.ToString)


            fnumb = 0
            Print(22, "Generating Structure....." & vbCr)
            ' fnumb counts the tables so the progress bar's maximum matches the number of steps in
            ' each pass below.
            Do While dr.Read
                li.Add(dr.GetString(0))
                fnumb = fnumb + 1
            Loop
            dr.Close()
            RunOnUi(Sub() prg.Maximum = fnumb)
            Print(22, fnumb & " Structure Created." & vbCr)

            I = 0
            Print(22, "Writing Structure....." & vbCr)
            ' Invoke runs synchronously, so folder is set before MkDir reads it. MkDir raises an
            ' error if the folder already exists, which sends control to the Catch block.
            RunOnUi(Sub() folder = txtBackUpLoc.Text & txtBackupAs.Text)
            MkDir(folder)
            FileClose(1)
            filepath = folder & "\Structure.dtp"

            FileOpen(1, filepath, OpenMode.Output)
            RunOnUi(Sub() prg.Value = 0)

            ' First pass: one CREATE TABLE statement per table, built from DESCRIBE. Only the
            ' column name and type are kept, so nullability, defaults and extras are not written.
            For I = 0 To li.Count - 1
                RunOnUi(Sub() lblaction.Text = "Generating Structure For " & li(I).ToString)
                ' Backticks inside a name are doubled, so a table named a`b is quoted as `a``b`.
                sql = "describe `" & li(I).ToString.Replace("`", "``") & "`"
                cmd = New MySqlCommand(sql, con)
                reader = cmd.ExecuteReader
                projreplace = "create table `" & li(I).ToString.Replace("`", "``") & "`("
                Dim keys As New List(Of String)
                Do While reader.Read
                    ' The fourth DESCRIBE column is the key marker. Both branches append the same
                    ' column text, and "PRI" only adds the column to the key list.
                    If reader.GetString(3) = "PRI" Then
                        keys.Add("`" & reader.GetValue(0).ToString.Replace("`", "``") & "`")
                        projreplace += "`" & reader.GetValue(0).ToString.Replace("`", "``") & "` " & reader.GetValue(1) & ","
                    Else
                        projreplace += "`" & reader.GetValue(0).ToString.Replace("`", "``") & "` " & reader.GetValue(1) & ","
                    End If

                Loop
                ' Two key columns id and code give "PRIMARY KEY (`id`,`code`),". The trailing
                ' comma is cut below.
                If keys.Count > 0 Then projreplace += "PRIMARY KEY (" & String.Join(",", keys.ToArray()) & "),"

                ' Removes the trailing comma before the closing parenthesis is added.
                projreplace = Mid(projreplace, 1, projreplace.Length - 1)
                projreplace += ")"
                ' WriteLine encloses the string in double quotes, so each statement takes one
                ' quoted line of the file.
                WriteLine(1, projreplace)
                reader.Close()
                ' The bar is set to the loop index, so it ends one short of its maximum.
                RunOnUi(Sub() prg.Value = I)

            Next
            FileClose(1)

            Print(22, "Generating Data Structure....." & vbCr)
            filepath = folder & "\Data.dtp"

            FileClose(1)
            FileOpen(1, filepath, OpenMode.Output)
            RunOnUi(Sub() prg.Value = 0)
            ' Second pass: the rows of each table, in the same table order as the structure file.
            For I = 0 To li.Count - 1
                RunOnUi(Sub() lblaction.Text = "Generating Structure For " & li(I).ToString)
                fnumb = 0

                sql = "select * from `" & li(I).ToString.Replace("`", "``") & "`"
                cmd = New MySqlCommand(sql, con)
                reader = cmd.ExecuteReader
                ' A DELETE comes before each table's inserts, so replaying the file replaces the
                ' table's contents rather than adding to them.
                WriteLine(1, "delete from `" & li(I).ToString.Replace("`", "``") & "`")
                Do While reader.Read
                    projreplace = "insert into `" & li(I).ToString.Replace("`", "``") & "` values("
                    ' Values are positional with no column list, so replaying them depends on the
                    ' column order written in Structure.dtp.
                    For fnumb = 0 To reader.FieldCount - 1
                        If reader.IsDBNull(fnumb) Then
                            projreplace = projreplace & "NULL,"
                        ElseIf TypeOf reader.GetValue(fnumb) Is Date Then
                            ' The invariant culture keeps the date text the same on every machine.
                            projreplace = projreplace & "'" & CDate(reader.GetValue(fnumb)).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "',"
                        Else
                            ' Every other value, numbers included, is written as a quoted string
                            ' after MySqlHelper escapes its text.
                            projreplace = projreplace & "'" & MySqlHelper.EscapeString(reader.GetValue(fnumb).ToString) & "',"
                        End If
                    Next
                    ' The row text ends in a comma, which is cut before the closing parenthesis,
                    ' so two values give "values('a','b')". A NULL is written as NULL and a date
                    ' in year-month-day form.
                    projreplace = Mid(projreplace, 1, projreplace.Length - 1)
                    projreplace += ")"
                    WriteLine(1, projreplace)
                Loop
                reader.Close()
                RunOnUi(Sub() prg.Value = I)


            Next

            FileClose(1)
        Catch ex As Exception
            ' The full exception goes to the trace, the open reader and both files are closed, and
            ' the error is rethrown so the caller sees the failure.
            WriteLine(22, ex.ToString)
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            FileClose(1)
            FileClose(22)
            Throw
        End Try


        ' "Done." is reached only when both passes finish without an exception.
        Print(22, "Done." & vbCr)
        FileClose(22)


    End Function

    ''' <summary>
    ''' Writes a different layout: one file listing the table names, then one file per table. It
    ''' sets controls directly, so it must run on the UI thread.
    ''' </summary>
    Public Function CreateBackup1() As Boolean
        Dim li As New List(Of String)
        li.Clear()
        Dim path As String
        lblaction.Text = "Analyzing Data Structure......."
        Dim sql As String = "show tables"
        Dim cmd As New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Do While dr.Read
            li.Add(dr.GetValue(0))

        Loop
        dr.Close()
        prg.Maximum = li.Count
        MkDir(txtBackUpLoc.Text & txtBackupAs.Text)
        path = txtBackUpLoc.Text & txtBackupAs.Text & "\Structure.cab.zip"

        FileOpen(1, path, OpenMode.Output)
        Dim I As Integer
        For I = 0 To li.Count - 1
            lblaction.Text = "Genetrating Data Structure for " & li.Item(I).ToUpper & "..."
            WriteLine(1, li.Item(I))
            prg.Value = I
        Next
        FileClose(1)
        prg.Value = 0
        For I = 0 To li.Count - 1
            lblaction.Text = "Writing Data for " & li.Item(I).ToUpper & "......."
            ' Each table's file takes the upper-cased table name as its extension.
            path = txtBackUpLoc.Text & txtBackupAs.Text & "\Structure.cab." & li.Item(I).ToUpper
            FileOpen(1, path, OpenMode.Output)
            sql = "select * from `" & li(I).Replace("`", "``") & "`"
            cmd = New MySqlCommand(sql, con)
            Dim r As MySqlDataReader
            Dim FieldCount As Integer = 0
            Dim fnum As Integer
            r = cmd.ExecuteReader
            FieldCount = r.FieldCount
            ' The field count comes first, then every value on its own line, row after row. A
            ' reader regroups the values into rows with that count.
            WriteLine(1, FieldCount)
            Do While r.Read
                For fnum = 0 To FieldCount - 1
                    WriteLine(1, r.GetValue(fnum))
                Next

            Loop
            FileClose(1)
            r.Close()
            prg.Value = I


        Next
        FileClose(1)
    End Function


    ''' <summary>
    ''' Two backups run one after the other, each in its own Try, so the second runs even if the
    ''' first fails. Each failure appends the time, the message and a separator line to Log.trace.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim path As String = Application.StartupPath & "\data\Log.trace"

        Try
            ' Buttons are disabled through RunOnUi because this handler runs off the UI thread.
            RunOnUi(Sub()
                        Button1.Enabled = False
                        Button2.Enabled = False
                        Button3.Enabled = False
                        Button4.Enabled = False
                        Button5.Enabled = False
                    End Sub)
            CreateBackupStructure()
            MsgBox("Backup Created!", vbInformation + vbOKOnly, "Backup Done")
        Catch ex As Exception
            FileOpen(1, path, OpenMode.Append)
            EOF(1)
            WriteLine(1, DateTime.Now)
            WriteLine(1, ex.Message)
            WriteLine(1, "-------------------------------------------")
            Print(1, " ")
            FileClose(1)
            MsgBox("Backup Name Already Exists. Please Enter New Backup Name!", vbInformation + vbOKOnly, "Backup Error")
        End Try
        Try
            RunOnUi(Sub()
                        Button1.Enabled = False
                        Button2.Enabled = False
                        Button3.Enabled = False
                        Button4.Enabled = False
                        Button5.Enabled = False
                    End Sub)
            TORVAVIK.components.CreateBackup()
            MsgBox("Backup Created!", vbInformation + vbOKOnly, "Backup Done")
        Catch ex As Exception
            FileOpen(1, path, OpenMode.Append)
            EOF(1)
            WriteLine(1, DateTime.Now)
            WriteLine(1, ex.Message)
            WriteLine(1, "-------------------------------------------")
            Print(1, " ")
            FileClose(1)
            MsgBox("Backup Name Already Exists. Please Enter New Backup Name!", vbInformation + vbOKOnly, "Backup Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, whatever its outcome, and enables the buttons again.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Invoke blocks until the action has run on the UI thread. When already on that thread, the
    ''' action runs inline.
    ''' </summary>
    Private Sub RunOnUi(ByVal action As Action)
        If Me.InvokeRequired Then
            Me.Invoke(action)
        Else
            action()
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' Trimming and then adding one backslash makes the folder end in exactly one, whether
            ' or not the chosen path already had one.
            txtBackUpLoc.Text = FolderBrowserDialog1.SelectedPath.TrimEnd("\"c) & "\"
        End If

    End Sub

    ''' <summary>
    ''' A path or name that is blank after trimming shows a message and stops. A missing backup
    ''' folder is created before the backup starts.
    ''' </summary>
    Private Sub CreateBackup2()
        Dim BR As New dbBR.dbBR
        If Trim(txtBackUpLoc.Text).Length = 0 Then
            MsgBox("No backup path defined!", vbInformation)
        Else
            If Trim(txtBackupAs.Text).Length = 0 Then
                MsgBox("No backup name defined!", vbInformation)
            Else
                If My.Computer.FileSystem.DirectoryExists(txtBackUpLoc.Text) = False Then
                    MkDir(txtBackUpLoc.Text)
                End If

                ' The connection, location and name are all set before StartBackup is called.
                BR.DatabaseConnection = TORVAVIK.components.con
                BR.BackupLocation = txtBackUpLoc.Text
                BR.BackupName = txtBackupAs.Text

                BR.StartBackup()

            End If


        End If

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If opdBackupFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtBackupFile.Text = opdBackupFile.FileName
        End If
    End Sub
    Public Sub Restore()
        If MsgBox("Are you sure to restore data?", MsgBoxStyle.YesNo) = vbYes Then
            ' The text is split at its last backslash or slash. For "C:\bk\set1.dat", len is 5, bfile is
            ' "C:\bk" and bname is "set1.dat". Mid is 1-based, so len + 2 starts just after the
            ' backslash.
            Dim len As Integer = txtBackupFile.Text.LastIndexOfAny("\/".ToCharArray())
            Dim bfile As String = Mid(txtBackupFile.Text, 1, len)
            Dim bname As String = Mid(txtBackupFile.Text, len + 2)
            ' Drops a four-character extension such as ".dat", leaving "set1". A path with no
            ' separator, or a file name shorter than four characters, makes Mid throw.
            bname = Mid(bname, 1, bname.Length - 4)

            ' The restore targets the server from the shared components and the database of the
            ' current connection, so data goes back into the database the application is using.
            Dim restoreObj As New dbBR.dbBR

            restoreObj.UserId = "root"
            restoreObj.Password = "YOUR_DB_PASSWORD"
            restoreObj.ServerAddress = TORVAVIK.components.ServerAddress

            restoreObj.BackupLocation = bfile
            restoreObj.BackupName = bname
            restoreObj.DatabaseName = TORVAVIK.components.con.Database
            restoreObj.StartRestore()

            ' The message appears after StartRestore returns. Nothing here catches an error, so a
            ' failure leaves this method without reaching it.
            MsgBox("Restore done.")


        End If


    End Sub

    ''' <summary>
    ''' Button3 starts the restore, which first asks for confirmation.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Restore()


    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
