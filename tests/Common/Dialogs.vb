Imports System.Reflection

Namespace Common
    ''' <summary>
    ''' Answers the program's MsgBox and MessageBox dialogs, which are modal: a timer on the test's
    ''' thread presses a button of each box that opens, and keeps the box's text in Seen.
    ''' </summary>
    Public NotInheritable Class Dialogs
        Public Shared ReadOnly Seen As New List(Of String)
        Private Shared ReadOnly answers As New Queue(Of String)
        Private Shared timer As Timer
        Private Shared timerThread As Threading.Thread

        ''' <summary>
        ''' Queues the buttons ("Yes", "No", "OK", "Cancel") to press on the next boxes, in order; a
        ''' box with none queued gets OK, or else Yes. Clears Seen.
        ''' </summary>
        Public Shared Sub Answer(ParamArray buttons() As String)
            answers.Clear()
            Seen.Clear()
            For Each b In buttons
                answers.Enqueue(b)
            Next
            If timer Is Nothing OrElse timerThread IsNot Threading.Thread.CurrentThread Then
                timer = New Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf Tick
                timer.Start()
                timerThread = Threading.Thread.CurrentThread
            End If
        End Sub

        ''' <summary>The text of the last box answered, or "".</summary>
        Public Shared Function Last() As String
            Return If(Seen.Count = 0, "", Seen(Seen.Count - 1))
        End Function

        Private Shared Sub Tick(sender As Object, e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not f.GetType().Name.EndsWith("MessageBoxForm") OrElse Not f.Visible Then Continue For
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                Dim wanted As String = If(answers.Count > 0, answers.Dequeue(), "")
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = wanted)
                If pick Is Nothing Then pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                If pick Is Nothing Then pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                If pick IsNot Nothing Then pick.PerformClick()
            Next
        End Sub
    End Class
End Namespace
