Namespace Masters
    Public Class SetupTests
        Inherits ProgramTest

        ' Main window, Setup, Create Master: a new design.
        <Fact>
        Public Sub CreatesADesignFromTheSetupMenu()
            Dim k = Key()
            ' Each modal form blocks the click that opens it, so every handler is registered
            ' before that click: the outer one for the setup window, and inside it the one for the
            ' master editor.
            Modal.OnShown(Of setupmode)(
                Sub(s)
                    Modal.OnShown(Of Edit_Quality_Dsgn)(
                        Sub(q)
                            ' Choosing the design table makes the name below a new design.
                            q.cmbtable.SelectedItem = "design"
                            q.txtname.Text = "D" & k
                            Dialogs.Answer("OK")
                            q.btnsave.PerformClick()
                        End Sub)
                    ' This click opens the master editor modally; it returns only after the inner
                    ' handler has saved and closed it.
                    s.Button15.PerformClick()
                End Sub)
            ' The main window's Setup button opens the setup window, and it returns once both
            ' modal windows are closed.
            TORVAVIK.My.MyProject.Forms.prntrec.btnSetup.PerformClick()
            Assert.Equal("Data saved successfully", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from design where design=@p0", "D" & k))
        End Sub

        <Fact>
        Public Sub AnAdminRenamesAndDeletesAQuality()
            Dim k = Key()
            Db.Exec("insert into quality values (@p0)", "Q" & k)
            ' A user with the ADMIN role is what unlocks update and delete.
            Db.Exec("insert into users values (@p0,'pw','ADMIN')", "U" & k)
            Dim f = Open(Of Edit_Quality_Dsgn)()
            ' Update stays disabled until someone logs in.
            Assert.False(f.btnupdate.Enabled)
            f.Button2.PerformClick()
            f.txtusername.Text = "U" & k
            f.txtpassword.Text = "pw"
            ' Button17 logs in with the user name and password typed above.
            f.Button17.PerformClick()
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Q" & k).Selected = True
            f.txtname.Text = "R" & k
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            ' The rename moves the quality: one row under the new name and none under the old.
            Assert.Equal(1L, Db.Scalar("select count(*) from quality where quality=@p0", "R" & k))
            Assert.Equal(0L, Db.Scalar("select count(*) from quality where quality=@p0", "Q" & k))
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "R" & k).Selected = True
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal("Data deleted", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from quality where quality=@p0", "R" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub AMasterNeedsANewName()
            Dim k = Key()
            Db.Exec("insert into quality values (@p0)", "Q" & k)
            Dim f = Open(Of Edit_Quality_Dsgn)()
            Dialogs.Answer("OK")
            ' With no name typed the save is refused first.
            f.btnsave.PerformClick()
            Assert.Equal("Please enter a name!", Dialogs.Last())
            f.txtname.Text = "Q" & k
            Dialogs.Answer("OK")
            f.btnsave.PerformClick()
            ' An existing name is refused, and the row count stays at one.
            Assert.Equal("This quality already exist", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from quality where quality=@p0", "Q" & k))
            f.Close()
        End Sub

        ' Report mode, Production, Order Details By Buyer.
        <Fact>
        Public Sub ListsABuyersOrdersWithIssuedAndReceivedQuantities()
            Dim k = Key()
            Db.Exec("insert into buyer values (@p0,'','','','','','','','','')", "B" & k)
            Db.Exec("insert into ordersheet values (@p0,'01-12-2026',@p1,'10','5','F','PO1','1','10','20-12-2026','','','4')", "OS" & k, "B" & k)
            ' Two slips issue 3 and 2 pieces for the order.
            Db.Exec("insert into issueorder values (@p1,@p0,'02-12-2026',3,'1','S1','F','1','3','20-12-2026','5X8','','','',''), (@p1,@p0,'02-12-2026',2,'1','S2','F','4','5','20-12-2026','5X8','','','','')", "OS" & k, "C" & k)
            Db.Exec("insert into recieved values (@p1,@p0,'S1','1-3','1','10-12-2026','CH1','4','0','','10','5X8','10-12-2026','F','0','0','0')", "OS" & k, "C" & k)
            Dim rows As String() = Nothing
            Modal.OnShown(Of orderdetailbuyer)(
                Sub(o)
                    o.cmbbuyer.SelectedItem = "B" & k
                    ' The rows are captured inside the handler because the window is closed once
                    ' it returns.
                    rows = o.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))).ToArray()
                End Sub)
            Dim f = Open(Of productionbutton)()
            f.btnorderdetailbybuy.PerformClick()
            ' The issued column 5 is the two slips' 3 and 2 added together.
            Assert.Equal({"OS" & k & "|01-12-2026|10|5|4"}, rows)
            f.Close()
        End Sub
    End Class
End Namespace
