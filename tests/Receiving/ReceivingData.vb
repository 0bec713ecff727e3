Imports System.Reflection

Namespace Receiving
    ''' <summary>Test data of this part: a slip issued to a weaver, and carpets received against it.</summary>
    Public Class ReceivingData
        Public ReadOnly K As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Public ReadOnly Id As String = "W" & K
        Public ReadOnly Osno As String = "OS" & K
        Public ReadOnly Slip As String = "S" & K
        Public ReadOnly Challan As String = CStr(New Random().Next(100000000, 999999999))
        Public ReadOnly Code As String = "K" & K

        ''' <summary>Line 1 of an order sheet (5 carpets, 5x8, bales 1-5), all issued on one slip.</summary>
        Public Sub New()
            FreshConnection()
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B" & K & "','5','5','F','P1','1','5','01/03/2026','','',0)", Osno)
            Db.Exec("insert into sheetdetails values(@p0,'5x8','D" & K & "','Rect','Red','5','','5',1,'1','5','5','2',0,'Q" & K & "','10')", Osno)
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',5,'1',@p2,'F','1','5','01/03/2026','5x8','','','','')", Id, Osno, Slip)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,'Q" & K & "','D" & K & "','Red','1','','')", Id, Osno, Slip)
            Db.Weaver(Id, "Weaver " & K, "")
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10','0','1','Q" & K & "','D" & K & "','5x8')", Id, Osno, Slip)
        End Sub

        ''' <summary>A reader or connection that a failing form left open would stop the next forms: start (and end) each test clean.</summary>
        Public Shared Sub FreshConnection()
            For Each c In {TORVAVIK.components.con1, TORVAVIK.components.con2, TORVAVIK.components.con3, TORVAVIK.components.con4, TORVAVIK.components.con5, TORVAVIK.components.con}
                c.Close()
            Next
            TORVAVIK.components.con.Open()
        End Sub

        ''' <summary>2 carpets (Code 1-2) received on Challan, as recieve saves them.</summary>
        Public Sub Received()
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,@p3,'1','01/03/2026',@p4,'2','0','---','4','5x8','02/02/2026','F','1','0','0')", Id, Osno, Slip, Code & " 1-" & Code & " 2", Challan)
            Db.Exec("update sheetdetails set recqnty='2' where osno=@p0", Osno)
            For Each n In {" 1", " 2"}
                Db.Exec("insert into carpetno values(@p0)", Code & n)
                Db.Exec("insert into rawstock values(@p0,@p1,'Q" & K & "','D" & K & "','5x8','Red','Rect',1,'F','No','---','02/02/2026','1')", Osno, Code & n)
            Next
        End Sub

        ''' <summary>Runs a Private key handler of a form with Enter, as the key in that box does.</summary>
        Public Shared Sub Enter(f As Form, handler As String, box As Control)
            f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {box, New KeyEventArgs(Keys.Enter)})
            Application.DoEvents()
        End Sub

    End Class
End Namespace
