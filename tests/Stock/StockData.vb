Namespace Stock
    ''' <summary>Test data and waits shared by the stock tests.</summary>
    Friend NotInheritable Class StockData

        ''' <summary>A carpet in finished stock, received on 10/12/2026, size 5x8 in feet.</summary>
        Public Shared Sub Carpet(osno As String, baleno As String, quality As String, design As String, color As String)
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,@p3,'5x8',@p4,'Rect',1,'F','No','','10/12/2026','0','1')", osno, baleno, quality, design, color)
        End Sub



        ''' <summary>Lets the forms run until done() holds (background loads), at most 20 s.</summary>
        Public Shared Sub WaitFor(done As Func(Of Boolean))
            Dim sw = Diagnostics.Stopwatch.StartNew()
            While Not done() AndAlso sw.ElapsedMilliseconds < 20000
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        End Sub
    End Class
End Namespace
