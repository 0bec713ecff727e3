Namespace Masters
    Public Class ConstructionTests
        Inherits ProgramTest

        ''' <summary>
        ''' Saves grade WOOL with quality Q&lt;k&gt; and remark R&lt;k&gt;, and returns the form
        ''' still open for callers.
        ''' </summary>
        Private Shared Function Grade(k As String) As Construction_Master
            Dim f = Open(Of Construction_Master)()
            f.cmbgrade.SelectedItem = "WOOL"
            f.cmbquality.Text = "Q" & k
            f.cmbremark.Text = "R" & k
            Dialogs.Answer("OK")
            f.btnsave.PerformClick()
            Return f
        End Function

        ''' <summary>
        ''' Adds a user with password pw and the given type, then logs in through Editconstruction;
        ''' Button1 and Button2 are clicked before the name and password are typed.
        ''' </summary>
        Private Shared Function Login(k As String, type As String) As Editconstruction
            Db.Exec("insert into users values (@p0,'pw',@p1)", "U" & k, type)
            Dim f = Open(Of Editconstruction)()
            f.Button1.PerformClick()
            f.Button2.PerformClick()
            f.txtusername.Text = "U" & k
            f.txtpassword.Text = "pw"
            Dialogs.Answer()
            f.Button17.PerformClick()
            Return f
        End Function

        <Fact>
        Public Sub CreatesAGradeWithItsQuality()
            Dim k = Key()
            Dim f = Grade(k)
            Assert.Equal("Data saved successfully", Dialogs.Last())
            Assert.Equal("R" & k, Db.Scalar("select remark from grade where grade='WOOL' and quality=@p0", "Q" & k))
            ' Saving a grade also adds its quality to the quality table.
            Assert.Equal(1L, Db.Scalar("select count(*) from quality where quality=@p0", "Q" & k))
            ' The same quality again is refused with a message and not saved twice.
            f.cmbquality.Text = "Q" & k
            Dialogs.Answer("OK")
            f.btnsave.PerformClick()
            Assert.Equal("This Quality already exist", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub AnAdminEditsAndDeletesAGrade()
            Dim k = Key()
            Grade(k).Close()
            Dim f = Login(k, "ADMIN")
            ' An ADMIN login enables btnupdate.
            Assert.True(f.btnupdate.Enabled)
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "Q" & k).Selected = True
            ' txtqnty holds the remark, so the update writes New <k> into grade.remark.
            f.txtqnty.Text = "New " & k
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Data updated", Dialogs.Last())
            Assert.Equal("New " & k, Db.Scalar("select remark from grade where quality=@p0", "Q" & k))
            ' The row is selected again before the delete, and the delete removes the grade row
            ' for Q<k>.
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "Q" & k).Selected = True
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from grade where quality=@p0", "Q" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesTheSelectedGradeAfterItsRemarkWasRetyped()
            Dim k = Key()
            Grade(k).Close()
            Dim f = Login(k, "ADMIN")
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "Q" & k).Selected = True
            ' Retyping the remark before deleting must not stop the delete of the selected row.
            f.txtqnty.Text = "New " & k
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from grade where quality=@p0", "Q" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub AUserWhoIsNotAdminMayNotEdit()
            ' A USER login gets the not-authorized message and btndelete stays disabled.
            Dim f = Login(Key(), "USER")
            Assert.Equal("You Are Not Authorized", Dialogs.Last())
            Assert.False(f.btndelete.Enabled)
            f.Close()
        End Sub
    End Class
End Namespace
