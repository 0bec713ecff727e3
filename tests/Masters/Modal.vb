Namespace Masters
    ''' <summary>
    ''' For a form that the code under test opens with ShowDialog: once a modal T is shown, runs act
    ''' on it (may be Nothing) and closes it, so the opener goes on.
    ''' </summary>
    Friend NotInheritable Class Modal
        Public Shared Sub OnShown(Of T As Form)(act As Action(Of T))
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                    If f Is Nothing Then Return
                                    tm.Stop()
                                    ' A failing step must not leave the modal form open: the test fails on its own checks.
                                    Try
                                        If act IsNot Nothing Then act(f)
                                    Catch ex As Exception
                                    End Try
                                    f.Close()
                                End Sub
            tm.Start()
        End Sub

        ''' <summary>Answers the next open-file dialog with file: its "File name:" box, then Open.</summary>
        Public Shared Sub PickFile(file As String)
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().Name = "DialogForm")
                                    If d Is Nothing Then Return
                                    tm.Stop()
                                    Try
                                        d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = file
                                        d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                    Catch ex As Exception
                                        d.Close()
                                    End Try
                                End Sub
            tm.Start()
        End Sub

    End Class
End Namespace
