Namespace Common
    ''' <summary>
    ''' Starts the program as its start does: the main window (its default instance) loads, which
    ''' connects to the database. Tests of every part begin here.
    ''' </summary>
    Public Class ProgramTest
        ' When this test began: Report reads only the exports written since, none that an earlier test or run left.
        Private Shared started As Date

        Public Sub New()
            started = Date.UtcNow
            Dialogs.Answer()
            Dim main = TORVAVIK.My.MyProject.Forms.prntrec
            If Not main.Visible Then main.Show()
            Application.DoEvents()
            ' Each test starts on the connections as the start leaves them, whatever a test before it
            ' left open or switched.
            For Each c In {TORVAVIK.components.mysqlcon, TORVAVIK.components.con, TORVAVIK.components.con1, TORVAVIK.components.con2, TORVAVIK.components.con3, TORVAVIK.components.con4, TORVAVIK.components.con5}
                If c IsNot Nothing AndAlso c.State <> ConnectionState.Closed Then c.Close()
            Next
            TORVAVIK.components.ConnectToDatabase()
        End Sub

        ''' <summary>A suffix of the test's own, which makes its data unique in the shared database.</summary>
        Public Shared Function Key() As String
            Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        End Function

        ''' <summary>The text of the newest export in Common Files\XL_Report whose name starts with prefix, written by this test, or "".</summary>
        Public Shared Function Report(prefix As String) As String
            Dim dir = IO.Path.Combine(Application.StartupPath, "Common Files", "XL_Report")
            Dim f = New IO.DirectoryInfo(dir).GetFiles(prefix & "*").Where(Function(x) x.LastWriteTimeUtc >= started).OrderBy(Function(x) x.LastWriteTimeUtc).LastOrDefault()
            Return If(f Is Nothing, "", IO.File.ReadAllText(f.FullName))
        End Function

        ''' <summary>Closes every other T that shows (the fresh copy a save opens modally) until the timer is stopped.
        ''' Each one opened after the start goes into shown, when given; those an earlier failed test left open are not counted.</summary>
        Public Shared Function CloseOthers(Of T As Form)(keep As Form, Optional shown As HashSet(Of Form) = Nothing) As Timer
            Dim before = Application.OpenForms.OfType(Of T)().ToList()
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    For Each o In Application.OpenForms.OfType(Of T)().Where(Function(x) x IsNot keep AndAlso x.Visible).ToList()
                                        If shown IsNot Nothing AndAlso Not before.Contains(o) Then shown.Add(o)
                                        o.Close()
                                    Next
                                End Sub
            tm.Start()
            Return tm
        End Function

        ''' <summary>Calls a form's Private event handler, for events no control can raise here (double-click, Enter key).</summary>
        Public Shared Sub Handler(f As Form, name As String, Optional e As EventArgs = Nothing)
            f.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
        End Sub

        ''' <summary>Shows a form as the program opens it (Show where it uses ShowDialog, so the test can drive it).</summary>
        Public Shared Function Open(Of T As {Form, New})() As T
            Dim f As New T
            f.Show()
            Application.DoEvents()
            Return f
        End Function
    End Class
End Namespace
