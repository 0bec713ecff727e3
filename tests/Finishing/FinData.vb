Namespace Finishing
    Friend NotInheritable Class FinData

        Private Shared ReadOnly Made As New List(Of String)

        ''' <summary>Creates a finishing type through Finishingtype (as setupmode opens it); returns its table.</summary>
        Friend Shared Function NewType(name As String) As String
            Dim f = ProgramTest.Open(Of Finishingtype)()
            f.txtfinisname.Text = name
            Dialogs.Answer()
            f.btncreate.PerformClick()
            f.Close()
            Made.Add(name)
            Return "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", name).ToString()
        End Function

        ''' <summary>Drops the types made by a test and their tables (the receive code looks in finishing1 to 10 only).</summary>
        Friend Shared Sub DropMade()
            For Each name In Made
                Dim t = Db.Scalar("select tablename from finishingtype where finishingname=@p0", name)
                If t IsNot Nothing Then Db.Exec("drop table if exists finishing" & t.ToString())
                Db.Exec("delete from finishingtype where finishingname=@p0", name)
            Next
            Made.Clear()
            ' The finishing screen leaves its second connection open; other screens open it afresh.
            TORVAVIK.components.con1.Close()
        End Sub

        ''' <summary>Enters a carpet already at a finisher through FinishingEntery (dataentry's Finishing Entry).</summary>
        Friend Shared Sub Entered(type As String, fid As String, bale As String)
            Dim f = ProgramTest.Open(Of FinishingEntery)()
            f.cmbfinishingname.Text = type
            f.txtid.Text = fid
            f.txtosno.Text = "OS" & bale
            f.txtbale.Text = bale
            f.txtquality.Text = "QF"
            f.txtdesign.Text = "DF"
            f.txtsize.Text = "5x8"
            f.txtcolor.Text = "RED"
            f.txtshape.Text = "RECT"
            f.radfeet.Checked = True
            f.txtrate.Text = "10"
            f.txtpanlty.Text = "0"
            f.txtcahallan.Text = "7"
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Date Saved successfully", Dialogs.Last())
            f.Close()
        End Sub
    End Class
End Namespace
