Namespace Materials
    Public Class IssueMaterialTests
        Inherits ProgramTest

        ''' <summary>
        ''' Converts with CDec so the stock checks compare Decimal values such as 38D, whatever type
        ''' the quantity column is read back as.
        ''' </summary>
        Private Shared Function Stock(material As String) As Decimal
            Return CDec(Db.Scalar("select quantity from materials where material=@p0", material))
        End Function

        Private Shared Function Written(prefix As String) As String
            ' The gate pass print writes its text into the XL_Report folder under Common Files in
            ' the application's start folder, so the test reads it back from there.
            Dim dir = IO.Path.Combine(Application.StartupPath, "Common Files", "XL_Report")
            ' Single throws unless exactly one file starts with the prefix. A prefix that matches
            ' two files fails the test instead of picking one of them.
            Return IO.File.ReadAllText(IO.Directory.GetFiles(dir, prefix & "*").Single())
        End Function

        ''' <summary>
        ''' Seeds contractor C&lt;k&gt; and a stock of 50 for Y&lt;k&gt;/S1, then runs a full cycle:
        ''' issue 12, print the gate pass, edit the issued line to 10, then delete it. Stock is
        ''' traced at each step: 50 - 12 = 38, then 38 + (12 - 10) = 40, then 40 + 10 = 50. Every
        ''' query filters on the k-suffixed names, so only this test's rows are matched.
        ''' </summary>
        <Fact>
        Public Sub IssuesToAContractorThenEditsDeletesAndPrintsTheGatePass()
            Dim k = Key()
            ' Random.Next excludes its upper bound, so the challan is a six-digit number from
            ' 100000 to 999998. The same value later names the gate pass file the test reads.
            Dim ch = CStr(New Random().Next(100000, 999999))
            ' Positional insert of 17 values, so it depends on the column count and order of the
            ' contractor table. Only the id, name and street get real values.
            Db.Exec("insert into contractor values(@p0,'Weaver','St','','','','','','','','','','','','','','')", "C" & k)
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.')", "Y" & k)
            Dim f = Open(Of Issuematerial)()
            f.txtissueto.Text = "C" & k
            f.txtslipno.Text = "SL" & k
            f.txtordno.Text = "OS" & k
            f.txtinvoice.Text = ch
            f.CheckBox2.Checked = False
            f.cmbmaterial.Text = "Y" & k
            f.cmbsubmaterial.Text = "S1"
            f.txtqnty.Text = "12"
            ' btnAdd only puts the typed line into the list. btnissue then saves the whole list,
            ' shows the message checked next and takes the quantity off stock.
            f.btnAdd.PerformClick()
            f.btnissue.PerformClick()
            Assert.Equal("Record saved", Dialogs.Last())
            Assert.Equal("12", Db.Scalar("select quantity from issuedmaterial where id=@p0 and challan=@p1 and slipno=@p2", "C" & k, ch, "SL" & k))
            ' 50 seeded minus the 12 just issued.
            Assert.Equal(38D, Stock("Y" & k))
            f.Close()

            Dim g = Open(Of Gatepass)()
            g.cmbid.Text = "C" & k
            g.cmbchallan.Text = ch
            g.btnprint.PerformClick()
            ' The line written for the row is material, tab, submaterial, two tabs (an empty
            ' column between), then the quantity.
            Assert.Contains("Y" & k & vbTab & "S1" & vbTab & vbTab & "12", Written("gatepass_" & ch & "_"))
            g.Close()

            Dim ed = Open(Of Editissuematerials)()
            ed.cmbid.Text = "C" & k
            ed.cmbslip.Text = ch
            ' The edit screen acts on the selected list row, so the row is chosen before the new
            ' quantity is typed.
            ed.ListView1save.Items(0).Selected = True
            ed.txtqnty.Text = "10"
            ' The answer is queued before the click so that the confirmation raised by btnissue
            ' gets "Yes".
            Dialogs.Answer("Yes")
            ed.btnissue.PerformClick()
            Assert.Equal("10", Db.Scalar("select quantity from issuedmaterial where id=@p0 and challan=@p1", "C" & k, ch))
            ' Lowering the line from 12 to 10 gives 2 back: 38 + 2 = 40.
            Assert.Equal(40D, Stock("Y" & k))
            ed.ListView1save.Items(0).Selected = True
            Dialogs.Answer("Yes")
            ed.btndelete.PerformClick()
            Assert.Equal(0, ed.ListView1save.Items.Count)
            ' Deleting the line returns its remaining 10 (40 + 10 = 50) and empties the edit list.
            Assert.Equal(50D, Stock("Y" & k))
            ed.Close()
        End Sub

        ''' <summary>
        ''' The first line (Y&lt;k&gt;, 12) is valid. The second has no stock row and the quantity
        ''' "1/2", which is not a number. The save fails as a whole: no issuedmaterial row exists
        ''' for C&lt;k&gt;, Y&lt;k&gt; keeps its 50, and both lines stay in the list for correction.
        ''' </summary>
        <Fact>
        Public Sub AListWithAQuantityThatIsNoNumberIsSavedNotAtAll()
            Dim k = Key()
            Db.Exec("insert into contractor values(@p0,'Weaver','St','','','','','','','','','','','','','','')", "C" & k)
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.')", "Y" & k)
            Dim f = Open(Of Issuematerial)()
            f.txtissueto.Text = "C" & k
            f.txtslipno.Text = "SL" & k
            f.txtordno.Text = "OS" & k
            f.txtinvoice.Text = "I" & k
            f.CheckBox2.Checked = False
            For Each row In {New String() {"Y" & k, "12"}, New String() {"Z" & k, "1/2"}}
                f.cmbmaterial.Text = row(0)
                f.cmbsubmaterial.Text = "S1"
                f.txtqnty.Text = row(1)
                f.btnAdd.PerformClick()
            Next
            f.btnissue.PerformClick()
            Assert.Equal("Error while insert data", Dialogs.Last())
            ' Counting every row of the contractor, not just the bad line, shows that the good
            ' first line was not kept either.
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from issuedmaterial where id=@p0", "C" & k)))
            Assert.Equal(50D, Stock("Y" & k))
            Assert.Equal(2, f.ListView1save.Items.Count)
            f.Close()
        End Sub

        ''' <summary>
        ''' Seeds one order line of 2 carpets of size 5.0X8.0 and a requirement of 0.125 per sq. ft.
        ''' for design D1 of quality Q&lt;k&gt;. Worked: 5 x 8 = 40 sq. ft., times 2 carpets is 80,
        ''' times 0.125 is 10.00. That is the figure expected in the third column.
        ''' </summary>
        <Fact>
        Public Sub ShowsTheRequirementOfAnOrderNumber()
            Dim k = Key()
            ' Positional insert into materialsetting2, so the order of its nine columns matters.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "C" & k, "OS" & k, "SL" & k)
            Db.Exec("insert into sheetdetails(osno,quality,design,color,tno) values(@p0,@p1,'D1','Red',1)", "OS" & k, "Q" & k)
            Db.Exec("insert into materialsetting2 values(@p0,'D1',@p1,'S1',0.125,'Sq.Ft.','5.0X8.0','M1','0')", "Q" & k, "FLAX" & k)
            Dim f = Open(Of Issuematerial)()
            f.txtslipno.Text = "SL" & k
            ' An order number without rows shows nothing.
            f.txtordno.Text = "NO" & k
            ' The requirement loads on the Enter key of the order box, so the test raises that key
            ' handler directly.
            Handler(f, "txtordno_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(0, f.ListView4.Items.Count)
            f.txtordno.Text = "OS" & k
            ' The first three columns must read the same whether CheckBox2 is ticked or not.
            For Each shade In {True, False}
                f.CheckBox2.Checked = shade
                Handler(f, "txtordno_KeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal("FLAX" & k & " S1 10.00", String.Join(" ", f.ListView4.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(3).Select(Function(c) c.Text)))
            Next
            f.Close()
        End Sub

        <Fact>
        Public Sub AnIssueWithoutSlipNoIsRefused()
            Dim k = Key()
            Db.Exec("insert into contractor values(@p0,'Weaver','St','','','','','','','','','','','','','','')", "C" & k)
            Dim f = Open(Of Issuematerial)()
            f.txtissueto.Text = "C" & k
            f.txtslipno.Text = ""
            f.btnAdd.PerformClick()
            Assert.Equal("Please Enter data in Slip No. field", Dialogs.Last())
            Assert.Equal(0, f.ListView1save.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub RecordsAReturnAndDeletesItAgain()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','20','Kg.')", "R" & k)
            ' The edit screen needs a user name and password before it deletes. This row gives the
            ' test an ADMIN user A<k> to enter.
            Db.Exec("insert into users(username,password,type) values(@p0,'pw','ADMIN')", "A" & k)
            Dim f = Open(Of DebitCreditMaterials)()
            f.txtid.Text = "C" & k
            f.txtslipno.Text = "SL" & k
            f.txtchallan.Text = "RC" & k
            f.txtgpno.Text = "G1"
            f.cmbmaterial.Text = "R" & k
            f.cmbsubmat.Text = "S1"
            ' The quantity is checked first.
            f.txtqnty.Text = "two"
            f.btnsave.PerformClick()
            Assert.Equal("Please fill Id, Material and Quantity", Dialogs.Last())
            f.txtqnty.Text = "5"
            f.btnsave.PerformClick()
            Assert.Equal("5", Db.Scalar("select quantity from creditmaterial where id=@p0 and challan=@p1 and gpno='G1'", "C" & k, "RC" & k))
            Assert.Equal(25D, Stock("R" & k))
            f.Close()

            Dim ed = Open(Of Edit_Credit_Mat)()
            ed.cmbslip.Text = "RC" & k
            ed.cmbchn.Text = "G1"
            ed.ListView1save.Items(0).Selected = True
            ' Button1 and then Button17 take the login typed in between. Only after that does the
            ' queued "Yes" answer the delete confirmation.
            ed.Button1.PerformClick()
            ed.txtusername.Text = "A" & k
            ed.txtpassword.Text = "pw"
            ed.Button17.PerformClick()
            Dialogs.Answer("Yes")
            ed.btndelete.PerformClick()
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from creditmaterial where challan=@p0", "RC" & k)))
            Assert.Equal(20D, Stock("R" & k))
            ed.Close()
        End Sub

        <Fact>
        Public Sub EditsTheMaterialOfAReturn()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','25','Kg.'),(@p1,'S1','10','Kg.')", "R" & k, "N" & k)
            ' Positional insert into creditmaterial: id, slip, date, material, submaterial,
            ' quantity, then the challan RC<k> and gate pass G1 further on.
            Db.Exec("insert into creditmaterial values(@p0,'SL1','01/04/2026',@p1,'S1','5','','OS1',@p2,'G1','0')", "C" & k, "R" & k, "RC" & k)
            Db.Exec("insert into users(username,password,type) values(@p0,'pw','ADMIN')", "A" & k)
            Dim ed = Open(Of Edit_Credit_Mat)()
            ' Choosing the id lists its challans only.
            ed.cmbid.Text = "C" & k
            Assert.Equal({"RC" & k}, ed.cmbslip.Items.Cast(Of String)())
            ed.cmbslip.Text = "RC" & k
            ed.cmbchn.Text = "G1"
            ed.ListView1save.Items(0).Selected = True
            ed.Button1.PerformClick()
            ed.txtusername.Text = "A" & k
            ed.txtpassword.Text = "pw"
            ed.Button17.PerformClick()
            ed.txtmaterial.Text = "N" & k
            Dialogs.Answer("Yes")
            ' The queued "Yes" answers the confirmation that btnissue raises before it saves the
            ' changed material.
            ed.btnissue.PerformClick()
            Assert.Equal("N" & k, Db.Scalar("select material from creditmaterial where challan=@p0", "RC" & k))
            Assert.Equal({20D, 15D}, {Stock("R" & k), Stock("N" & k)})
            ed.Close()
        End Sub

        ' The issue form for contractor C<k>, slip SL<k>, order OS<k> and invoice I<k>, without material settings.
        Private Shared Function IssueTo(k As String) As Issuematerial
            ' Same contractor row as the other tests. Its material lines are left to the caller.
            Db.Exec("insert into contractor values(@p0,'Weaver','St','','','','','','','','','','','','','','')", "C" & k)
            Dim f = Open(Of Issuematerial)()
            f.txtissueto.Text = "C" & k
            f.txtslipno.Text = "SL" & k
            f.txtordno.Text = "OS" & k
            f.txtinvoice.Text = "I" & k
            f.CheckBox2.Checked = False
            Return f
        End Function

        <Fact>
        Public Sub RemovingARowTwiceWithoutChoosingAgainKeepsTheOtherRow()
            Dim k = Key()
            ' W<k> is stocked as well, though only Y<k> and Z<k> are listed here.
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.'),(@p1,'S1','50','Kg.'),(@p2,'S1','50','Kg.')", "Y" & k, "Z" & k, "W" & k)
            Dim f = IssueTo(k)
            For Each row In {New String() {"Y" & k, "12"}, New String() {"Z" & k, "5"}}
                f.cmbmaterial.Text = row(0)
                f.cmbsubmaterial.Text = "S1"
                f.txtqnty.Text = row(1)
                f.btnAdd.PerformClick()
            Next
            f.ListView1save.Items(0).Selected = True
            f.btnremove.PerformClick()
            ' The second click has no row chosen, so it removes nothing.
            f.btnremove.PerformClick()
            Assert.Equal({"Z" & k}, f.ListView1save.Items.Cast(Of ListViewItem).Select(Function(r) r.Text))
            f.Close()
        End Sub

        <Fact>
        Public Sub AnAddAfterRemovingTheRowBeingEditedAddsANewRow()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.'),(@p1,'S1','50','Kg.'),(@p2,'S1','50','Kg.')", "Y" & k, "Z" & k, "W" & k)
            Dim f = IssueTo(k)
            For Each row In {New String() {"Y" & k, "12"}, New String() {"Z" & k, "5"}, New String() {"W" & k, "3"}}
                If row(0) = "W" & k Then
                    ' A click on the first row takes it up for editing; removing it ends the edit.
                    f.ListView1save.Items(0).Selected = True
                    ' One left click at (0, 0). The click handler acts on the row already selected
                    ' just above.
                    Handler(f, "ListView1save_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    f.btnremove.PerformClick()
                End If
                f.cmbmaterial.Text = row(0)
                f.cmbsubmaterial.Text = "S1"
                f.txtqnty.Text = row(1)
                f.btnAdd.PerformClick()
            Next
            Assert.Equal({"Z" & k, "W" & k}, f.ListView1save.Items.Cast(Of ListViewItem).Select(Function(r) r.Text))
            f.Close()
        End Sub

        <Fact>
        Public Sub UpdatingAListedRowKeepsItsNewShadeNo()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.')", "Y" & k)
            Dim f = IssueTo(k)
            f.cmbmaterial.Text = "Y" & k
            f.cmbsubmaterial.Text = "S1"
            f.txtqnty.Text = "12"
            f.txtremarks.Text = "L1"
            f.btnAdd.PerformClick()
            f.ListView1save.Items(0).Selected = True
            Handler(f, "ListView1save_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            f.txtremarks.Text = "L2"
            f.btnAdd.PerformClick()
            Assert.Equal("L2", f.ListView1save.Items(0).SubItems(3).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AnOrderRequirementPickedFromTheListIsIssued()
            Dim k = Key()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "C" & k, "OS" & k, "SL" & k)
            Db.Exec("insert into sheetdetails(osno,quality,design,color,tno) values(@p0,@p1,'D1','Red',1)", "OS" & k, "Q" & k)
            Db.Exec("insert into materialsetting2 values(@p0,'D1',@p1,'S1',0.125,'Sq.Ft.','5.0X8.0','M1','0')", "Q" & k, "FLAX" & k)
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.')", "FLAX" & k)
            Dim f = IssueTo(k)
            ' Enter in the order box fills ListView4. IssueTo already typed OS<k> there.
            Handler(f, "txtordno_KeyDown", New KeyEventArgs(Keys.Enter))
            f.ListView4.Items(0).Selected = True
            ' With the requirement row selected and nothing typed, btnAdd takes the material,
            ' submaterial and quantity from that row.
            f.btnAdd.PerformClick()
            f.btnissue.PerformClick()
            Assert.Equal("Record saved", Dialogs.Last())
            Assert.Equal(40D, Stock("FLAX" & k))
            f.Close()
        End Sub
    End Class
End Namespace
