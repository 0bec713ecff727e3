Imports System.IO

Namespace Masters
    Public Class BackupTests
        Inherits ProgramTest

        ' Main window, Backup: back up to the default folder, then restore that file. It runs on a
        ' company database of its own (the program's company switch), so a restore wipes no one else's rows.
        <Fact>
        Public Sub BacksUpAndRestoresTheDatabase()
            Dim k = Key()
            ' The same number names the database carpet_<id>, which the company switch below
            ' points the program at.
            Dim id = New Random().Next(100000, 999999)
            Dim q = "carpet_" & id & ".quality"
            Db.Exec("create database carpet_" & id)
            Db.Exec("create table " & q & " (quality varchar(255))")
            Db.Exec("insert into " & q & " values ('Keep')")
            ' SetCompanyDbData replaces these six connections and the company settings, so they
            ' are kept here and put back in Finally.
            Dim c = TORVAVIK.components.con, c1 = TORVAVIK.components.con1, c2 = TORVAVIK.components.con2, c3 = TORVAVIK.components.con3, c4 = TORVAVIK.components.con4, c5 = TORVAVIK.components.con5
            Dim oldDefault = TORVAVIK.components.isdefault, oldId = TORVAVIK.components.CompanyID
            TORVAVIK.components.isdefault = "N"
            TORVAVIK.components.CompanyID = id
            TORVAVIK.components.SetCompanyDbData()
            Try
                Dim f = Open(Of RestoreBackup)()
                f.txtBackupAs.Text = "Backup_" & k
                f.Button1.PerformClick()
                ' A backup named X lands in DataBackup under the startup folder as X.dat.
                Dim saved = Path.Combine(Application.StartupPath, "DataBackup", "Backup_" & k & ".dat")
                Assert.True(File.Exists(saved))
                ' Swaps Keep for Lost, so only a real restore can make group_concat return Keep
                ' alone.
                Db.Exec("delete from " & q)
                Db.Exec("insert into " & q & " values ('Lost')")
                f.txtBackupFile.Text = saved
                ' Yes confirms the restore and OK dismisses its result message.
                Dialogs.Answer("Yes", "OK")
                f.Button3.PerformClick()
                Assert.Equal("Restore done.", Dialogs.Last())
                Assert.Equal("Keep", Db.Scalar("select group_concat(quality) from " & q))
                File.Delete(saved)
                f.Close()
            Finally
                TORVAVIK.components.isdefault = oldDefault
                TORVAVIK.components.CompanyID = oldId
                ' Closes the connection opened for the test company before the saved ones are put
                ' back.
                TORVAVIK.components.con.Close()
                TORVAVIK.components.con = c
                TORVAVIK.components.con1 = c1
                TORVAVIK.components.con2 = c2
                TORVAVIK.components.con3 = c3
                TORVAVIK.components.con4 = c4
                TORVAVIK.components.con5 = c5
                ' Dropping the database in Finally removes it even when an assertion above failed.
                Db.Exec("drop database carpet_" & id)
            End Try
        End Sub

        <Fact>
        Public Sub ABackupNeedsAName()
            Dim f = Open(Of RestoreBackup)()
            ' A name of one space counts as no name.
            f.txtBackupAs.Text = " "
            Dialogs.Answer("OK")
            f.Button1.PerformClick()
            Assert.Equal("No backup name defined!", Dialogs.Last())
            f.Close()
        End Sub
    End Class
End Namespace
