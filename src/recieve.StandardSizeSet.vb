' Reduces an actual size typed into TextBox2 as two parts split by x, then writes into cmbsize,
' part by part, the smaller of that reduced size and the size already in cmbsize. Each part is
' read as a whole number plus a count after the point from 0 to 11. That count is stepped down by
' one, two or three, depending on the band the whole number falls in, and it borrows from the
' whole number when it would drop below zero. Each reduced part is kept as a display value and a
' comparison value; where a borrow lands on 10 or 11, the comparison value is .91 or .99 above the
' whole number, so plain numeric order holds, and cmbsize parts get the same mapping. Failures
' show a message box instead of throwing, and pressing Enter in txtshape moves focus to TextBox2.
Imports System.Data.DataTable
Imports dbops
Imports Microsoft.Office.Interop
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Stock_Mng.sysset
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its result is the new cmbsize.Text, not the return value. TextBox2 must hold two parts split
    ''' by x or X, each a whole number or a whole number, a point and a count. For example,
    ''' "3.5x6.2" against cmbsize "6.0x3.6" ends as "6X3.4", as traced in the comments below.
    ''' </summary>
    Public Function sizset()
        Try
            Dim FirstPosition, LastPosition As String
            Dim lng As Integer
            Dim check As String
            Dim len As String
            Dim abc, mnb As String
            Dim startpoint, startpoint1 As Integer
            Dim firstsize, Secondsize, s1 As Decimal
            Dim a, b, c, d, e, f As Double
            Dim icount, jcount As Integer
            ' ar and ar1 become the display forms of the reduced first and second parts, while s1
            ' and Secondsize hold their comparison forms.
            Dim ar, ar1 As Decimal
            Dim j, k, l As Integer
            Dim m, n As Integer
            Dim tmp, tmp1 As String

            Trim(TextBox2.Text())
            tmp = TextBox2.Text
            ' Every character is checked, so with more than one x the last one sets the split.
            ' With no x, FirstPosition stays Nothing and the Length call below throws, which ends
            ' in the outer message box.
            For k = 1 To tmp.Length
                If Mid(tmp, k, 1) = "x" Or Mid(tmp, k, 1) = "X" Then
                    FirstPosition = Mid(tmp, 1, k - 1)
                    LastPosition = Mid(tmp, k + 1, tmp.Length)
                End If
            Next

            ' ar must start at zero because the test after this loop uses ar still being zero to
            ' learn that the first part had no point.
            startpoint = 0
            startpoint1 = 0
            ar = 0
            firstsize = 0
            ar1 = 0
            s1 = 0
            ' Splits the first part at its point: ar gets the whole number and startpoint the
            ' digits after it, read as an integer, so "3.5" gives 3 and 5, and "3.10" gives 3 and
            ' 10. Digits outside 0 to 11 match no case, which leaves ar as the whole number and s1
            ' at 0.
            For icount = 1 To FirstPosition.Length
                If Mid(FirstPosition, icount, 1) = "." Then
                    ar = Mid(FirstPosition, 1, icount - 1)
                    startpoint = Mid(FirstPosition, icount + 1, (FirstPosition.Length))
                    ' ar holds only the whole part here, so this band takes whole numbers 0 to 3
                    ' and steps the count down by one; 4 to 8 step by two and above 8 by three.
                    ' Example "3.5": case 5 gives ar = s1 = 3.4.
                    If ar >= 0 And ar <= 3.6 Then
                        Select Case startpoint
                            ' A count of 0 borrows from the whole number: "3.0" shows as 2.11 in
                            ' ar, while s1 is 2.99 so it still compares above any 2.x value.
                            Case 0
                                s1 = ar - 0.01
                                ar = ar - 0.89
                            Case 0
                                s1 = ar - 0.01
                                ar = ar - 0.89
                            Case 1
                                ' Formatting to one place drops the added 0.01, so "3.1" becomes
                                ' 3.0 in both values.
                                s1 = Format(ar + 0.01, "0.0")
                                ar = Format(ar + 0.01, "0.0")
                            Case 2
                                ar = ar + 0.1
                                s1 = ar
                            Case 3
                                ar = ar + 0.2
                                s1 = ar
                            Case 4
                                ar = ar + 0.3
                                s1 = ar
                            Case 5
                                ar = ar + 0.4
                                s1 = ar
                            Case 6
                                ar = ar + 0.5
                                s1 = ar
                            Case 7
                                ar = ar + 0.6
                                s1 = ar
                            Case 8
                                ar = ar + 0.7
                                s1 = ar
                            Case 9
                                ar = ar + 0.8
                                s1 = ar
                            Case 10
                                ar = ar + 0.9
                                s1 = ar
                            Case 11
                                ' A count of 11 steps to 10; the two-place format makes the value
                                ' print later as 3.10 for "3.11".
                                s1 = Format(ar + 0.1, "0.00")
                                ar = Format(ar + 0.1, "0.00")
                        End Select
                    ElseIf ar > 3.6 And ar <= 8.7 Then
                        ' Whole numbers 4 to 8 step down two counts. "5.0" gives ar 4.10 and s1
                        ' 4.91, "5.1" gives ar 4.11 and s1 4.99, and "5.5" gives 5.3 in both.
                        Select Case startpoint
                            Case 0
                                s1 = Format(ar - 0.09, "0.00")
                                ar = Format(ar - 0.9, "0.00")
                            Case 0
                                s1 = Format(ar - 0.09, "0.00")
                                ar = Format(ar - 0.9, "0.00")
                            Case 1
                                s1 = ar - 0.01
                                ar = ar - 0.89
                            Case 2
                                ar = Format(ar + 0.01, "0.0")
                                s1 = Format(ar + 0.01, "0.0")
                            Case 3
                                ar = ar + 0.1
                                s1 = ar
                            Case 4
                                ar = ar + 0.2
                                s1 = ar
                            Case 5
                                ar = ar + 0.3
                                s1 = ar
                            Case 6
                                ar = ar + 0.4
                                s1 = ar
                            Case 7
                                ar = ar + 0.5
                                s1 = ar
                            Case 8
                                ar = ar + 0.6
                                s1 = ar
                            Case 9
                                ar = ar + 0.7
                                s1 = ar
                            Case 10
                                ar = ar + 0.8
                                s1 = ar
                            Case 11
                                ar = ar + 0.9
                                s1 = ar
                        End Select
                    ElseIf ar > 8.7 Then
                        ' Above 8 the step is three counts. "9.0" gives 8.9, "9.1" gives ar 8.10
                        ' with s1 8.91, "9.2" gives ar 8.11 with s1 8.99, and "9.5" gives 9.2.
                        Select Case startpoint
                            Case 0
                                ar = ar - 0.1
                                s1 = ar
                            Case 0
                                ar = ar - 0.1
                                s1 = ar
                            Case 1
                                s1 = Format(ar - 0.09, "0.00")
                                ar = Format(ar - 0.9, "0.00")
                            Case 2
                                s1 = ar - 0.01
                                ar = ar - 0.89
                            Case 3
                                ar = Format(ar + 0.01, "0.0")
                                s1 = Format(ar + 0.01, "0.0")
                            Case 4
                                ar = ar + 0.1
                                s1 = ar
                            Case 5
                                ar = ar + 0.2
                                s1 = ar
                            Case 6
                                ar = ar + 0.3
                                s1 = ar
                            Case 7
                                ar = ar + 0.4
                                s1 = ar
                            Case 8
                                ar = ar + 0.5
                                s1 = ar
                            Case 9
                                ar = ar + 0.6
                                s1 = ar
                            Case 10
                                ar = ar + 0.7
                                s1 = ar
                            Case 11
                                ar = ar + 0.8
                                s1 = ar
                        End Select
                    End If
                End If
            Next
            ' Reached when the first part had no point, for example "3x5". The band is chosen from
            ' the first part alone and applied to both parts, each losing a count across the
            ' point: ar 2.11, s1 2.99, ar1 4.11, Secondsize 4.99. These bands stop at 3 and 8.
            ' When LastPosition has no point, the loop below leaves these values as set.
            If ar1 = 0 And ar = 0 Then
                If FirstPosition >= 0 And FirstPosition <= 3 Then
                    ar1 = LastPosition - 0.89
                    Secondsize = LastPosition - 0.01
                    ar = FirstPosition - 0.89
                    s1 = FirstPosition - 0.01
                ElseIf FirstPosition > 3 And FirstPosition <= 8 Then
                    ' The two-place format keeps the borrowed count readable, so a second part of
                    ' 5 shows as 4.10 with comparison value 4.91.
                    ar1 = Format(LastPosition - 0.9, "0.00")
                    Secondsize = Format(LastPosition - 0.09, "0.00")
                    ar = Format(FirstPosition - 0.9, "0.00")
                    s1 = Format(FirstPosition - 0.09, "0.00")
                ElseIf FirstPosition > 8 Then
                    ar1 = LastPosition - 0.1
                    Secondsize = LastPosition - 0.1
                    ar = FirstPosition - 0.1
                    s1 = FirstPosition - 0.1
                End If
            ElseIf ar1 = 0 And InStr(LastPosition, ".") = 0 Then
                ' A length with no point after a width with one is read as ".0" by the loop below.
                LastPosition = LastPosition & ".0"
            End If
            ' Applies the same reduction to the second part with wider bands: whole numbers 0 to 5
            ' step one count, 6 to 10 step two, and above 10 step three. Example "6.2": case 2 of
            ' the middle band gives 6.0 for both ar1 and Secondsize.
            For jcount = 1 To LastPosition.Length
                If Mid(LastPosition, jcount, 1) = "." Then
                    ar1 = Mid(LastPosition, 1, jcount - 1)
                    startpoint1 = Mid(LastPosition, jcount + 1, (LastPosition.Length))

                    If ar1 >= 0 And ar1 <= 5.6 Then
                        Select Case startpoint1
                            Case 0
                                Secondsize = ar1 - 0.01
                                ar1 = ar1 - 0.89
                            Case 0
                                Secondsize = ar1 - 0.01
                                ar1 = ar1 - 0.89
                            Case 1
                                ar1 = Format(ar1 + 0.01, "0.0")
                                Secondsize = Format(ar1 + 0.01, "0.0")
                            Case 2
                                ar1 = ar1 + 0.1
                                Secondsize = ar1
                            Case 3
                                ar1 = ar1 + 0.2
                                Secondsize = ar1
                            Case 4
                                ar1 = ar1 + 0.3
                                Secondsize = ar1
                            Case 5
                                ar1 = ar1 + 0.4
                                Secondsize = ar1
                            Case 6
                                ar1 = ar1 + 0.5
                                Secondsize = ar1
                            Case 7
                                ar1 = ar1 + 0.6
                                Secondsize = ar1
                            Case 8
                                ar1 = ar1 + 0.7
                                Secondsize = ar1
                            Case 9
                                ar1 = ar1 + 0.8
                                Secondsize = ar1
                            Case 10
                                ar1 = ar1 + 0.9
                                Secondsize = ar1
                            Case 11
                                Secondsize = Format(ar1 + 0.1, "0.00")
                                ar1 = Format(ar1 + 0.1, "0.00")
                        End Select
                    ElseIf ar1 > 5.6 And ar1 <= 10.3 Then
                        Select Case startpoint1
                            Case 0
                                ' Borrow case as in the first part: "7.0" gives ar1 6.10 and
                                ' Secondsize 6.91.
                                Secondsize = Format(ar1 - 0.09, "0.00")
                                ar1 = Format(ar1 - 0.9, "0.00")
                            Case 0
                                Secondsize = Format(ar1 - 0.09, "0.00")
                                ar1 = Format(ar1 - 0.9, "0.00")
                            Case 1
                                Secondsize = ar1 - 0.01
                                ar1 = ar1 - 0.89
                            Case 2
                                ar1 = Format(ar1 + 0.01, "0.0")
                                Secondsize = Format(ar1 + 0.01, "0.0")
                            Case 3
                                ar1 = ar1 + 0.1
                                Secondsize = ar1
                            Case 4
                                ar1 = ar1 + 0.2
                                Secondsize = ar1
                            Case 5
                                ar1 = ar1 + 0.3
                                Secondsize = ar1
                            Case 6
                                ar1 = ar1 + 0.4
                                Secondsize = ar1
                            Case 7
                                ar1 = ar1 + 0.5
                                Secondsize = ar1
                            Case 8
                                ar1 = ar1 + 0.6
                                Secondsize = ar1
                            Case 9
                                ar1 = ar1 + 0.7
                                Secondsize = ar1
                            Case 10
                                ar1 = ar1 + 0.8
                                Secondsize = ar1
                            Case 11
                                ar1 = ar1 + 0.9
                                Secondsize = ar1
                        End Select
                    ElseIf ar1 > 10.3 Then
                        ' Above 10: "12.0" gives 11.9, and "12.2" gives ar1 11.11 with Secondsize
                        ' 11.99.
                        Select Case startpoint1
                            Case 0
                                ar1 = ar1 - 0.1
                                Secondsize = ar1
                            Case 0
                                ar1 = ar1 - 0.1
                                Secondsize = ar1
                            Case 1
                                Secondsize = Format(ar1 - 0.09, "0.00")
                                ar1 = Format(ar1 - 0.9, "0.00")
                            Case 2
                                Secondsize = ar1 - 0.01
                                ar1 = ar1 - 0.89
                            Case 3
                                ar1 = Format(ar1 + 0.01, "0.0")
                                Secondsize = Format(ar1 + 0.01, "0.0")
                            Case 4
                                ar1 = ar1 + 0.1
                                Secondsize = ar1
                            Case 5
                                ar1 = ar1 + 0.2
                                Secondsize = ar1
                            Case 6
                                ar1 = ar1 + 0.3
                                Secondsize = ar1
                            Case 7
                                ar1 = ar1 + 0.4
                                Secondsize = ar1
                            Case 8
                                ar1 = ar1 + 0.5
                                Secondsize = ar1
                            Case 9
                                ar1 = ar1 + 0.6
                                Secondsize = ar1
                            Case 10
                                ar1 = ar1 + 0.7
                                Secondsize = ar1
                            Case 11
                                ar1 = ar1 + 0.8
                                Secondsize = ar1
                        End Select
                    End If
                End If
            Next
            ' Parses the size already in cmbsize: abc is its first part and mnb its second. A
            ' failure here shows its own message, then the comparison below still runs with
            ' whatever values were set.
            Try
                Dim n1, n2, n3 As String
                Dim i As Integer
                Trim(cmbsize.Text)
                len = cmbsize.Text
                For i = 1 To len.Length
                    If Mid(len, i, 1) = "x" Or Mid(len, i, 1) = "X" Then
                        abc = Mid(len, 1, i - 1)
                        mnb = Mid(len, i + 1, len.Length)
                    End If
                Next
                ' f is the comparison form of the cmbsize first part. A count of 10 maps to .91
                ' and 11 to .99, matching the reduced values, and other counts keep the plain
                ' number. A part with no point leaves f at 0.
                For i = 1 To abc.Length
                    If Mid(abc, i, 1) = "." Then
                        n1 = Mid(abc, 1, i - 1)
                        m = Mid(abc, i + 1, abc.Length)
                        If m = 10 Then
                            f = n1 + 0.91
                        ElseIf m = 11 Then
                            f = n1 + 0.99
                        Else
                            f = abc
                        End If
                    End If
                Next
                ' e is found the same way from the second part of cmbsize.
                For i = 1 To mnb.Length
                    If Mid(mnb, i, 1) = "." Then
                        n2 = Mid(mnb, 1, i - 1)
                        m = Mid(mnb, i + 1, mnb.Length)
                        If m = 10 Then
                            e = n2 + 0.91
                        ElseIf m = 11 Then
                            e = n2 + 0.99
                        Else
                            e = mnb
                        End If
                    End If
                Next
                ' d and c hold the cmbsize parts converted to Double for writing back, so "6.0" is
                ' written as 6.
                d = abc
                c = mnb
            Catch ex As Exception
                MsgBox("Please Fill Correct  Size")
            End Try
            ' Each output part is the smaller of a cmbsize part and a reduced actual part. The
            ' cmbsize first part is paired with the actual second part, and the other way round.
            ' Equal on both keeps the cmbsize size. Example: Secondsize 6.0 >= f 6.0, but s1 3.4
            ' <= e 3.6, so the second branch writes "6X3.4".
            If Secondsize >= f And s1 >= e Then
                cmbsize.Text = d & "X" & c
            ElseIf Secondsize >= f And s1 <= e Then
                cmbsize.Text = d & "X" & ar
            ElseIf Secondsize <= f And s1 <= e Then
                cmbsize.Text = ar1 & "X" & ar
            ElseIf Secondsize <= f And s1 >= e Then
                cmbsize.Text = ar1 & "X" & c
            End If
        Catch ex As Exception
            ' Any failure in reading the actual size lands here, such as a missing x or a part
            ' that is not a number.
            MsgBox("Please Fill Correct Acctual Size")
        End Try
    End Function

    ''' <summary>
    ''' Enter in txtshape moves focus on to TextBox2, the box this form reads the actual size from.
    ''' </summary>
    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged
    End Sub

End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
