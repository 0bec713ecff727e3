' Builds a material requirement report for the products listed in ListView1, plus a per-material
' summary that compares each requirement with stock, issued and credited quantities. Calculate
' first rewrites ListView2. For each product row it looks up material settings by quality and
' design, adding color when RadioButton1 is not checked, scales each per-unit amount by the
' product quantity, and records every distinct material/submaterial pair. A second pass over those
' pairs totals their required amounts from ListView2, queries issued, credited and stock
' quantities, and appends one summary row per pair to ListView4. All commands run on the shared
' connection con, and the code closes each reader before opening the next.
Imports MySql.Data.MySqlClient

Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ListView1 columns are read as quality, design, a third column copied unchanged, color and
    ''' quantity. ListView2 is cleared here but ListView4 is not, so each call appends more summary
    ''' rows after any already there.
    ''' </summary>
    Function Calculate() As Boolean
        Dim qty As Decimal = 0
        ListView2.Items.Clear()
        Dim duplicate As List(Of String) = New List(Of String)()
        duplicate.Clear()
        Dim f As Boolean = False
        Dim a As Integer
        Dim b As Integer
        ' h stays 0 only until the first key is stored. It lets that first insert skip the scan of
        ' an empty list.
        Dim h As Integer = 0
        Dim j As Integer = 0
        Dim pqty As Decimal = 0
        Dim qformaterial As New MySqlCommand
        Dim found As Boolean = False
        Dim strsql As String
        Dim readdata As MySqlDataReader
        Dim readdata2 As MySqlDataReader
        For i As Integer = 0 To ListView1.Items.Count - 1
            pqty = 0
            found = False
            ' Each product gets a blue header row holding quality, design, the third ListView1
            ' column and the quantity to two decimals. Its material rows follow, up to a dashed
            ' separator row.
            ListView2.Items.Add(ListView1.Items(i).SubItems(0).Text)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
            ' The quantity text is converted to Decimal implicitly, so text that is not a number
            ' raises an error here.
            pqty = ListView1.Items(i).SubItems(4).Text
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(pqty, "0.00"))

            ' RadioButton1 selects settings keyed by quality and design only. Otherwise the second
            ' table also requires the product's color.
            If RadioButton1.Checked = True Then
                strsql = "select * from materialsetting where quality=@quality and design=@design"
            Else
                strsql = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
            End If

            qformaterial = New MySqlCommand(strsql, con)
            qformaterial.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
            qformaterial.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(1).Text)
            ' @color is added in both cases. The materialsetting query does not reference it.
            qformaterial.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(3).Text)

            readdata = qformaterial.ExecuteReader

            While readdata.Read
                found = True
                ' Setting columns 2, 3 and 4 are used as material, submaterial and per-unit
                ' amount. A per-unit amount of 0.25 for a product quantity of 4 gives "1.000".
                ListView2.Items.Add(readdata.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(readdata.GetValue(3))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(readdata.GetValue(4) * ListView1.Items(i).SubItems(4).Text, "0.000"))
                f = False
                ' The duplicate list keeps each material/submaterial pair once, in first-seen
                ' order, joined with a null character. It drives one total row per pair.
                If h = 0 Then
                    duplicate.Add(readdata.GetString(2) & vbNullChar & readdata.GetString(3))
                    h = h + 1
                Else
                    For j = 0 To duplicate.Count - 1
                        If duplicate.Item(j) = readdata.GetString(2) & vbNullChar & readdata.GetString(3) Then
                            f = True
                            Exit For
                        End If
                    Next
                    If f = False Then
                        duplicate.Add(readdata.GetString(2) & vbNullChar & readdata.GetString(3))
                    End If
                End If

            End While
            ' When the first lookup returns no rows, the same query text and parameters run once
            ' more, and any rows it returns are handled exactly as above. If it also returns none,
            ' the product shows only its header and separator.
            If found = False Then
                readdata.Close()
                found = False

                If RadioButton1.Checked = True Then
                    strsql = "select * from materialsetting where quality=@quality and design=@design"
                Else
                    strsql = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                End If

                qformaterial = New MySqlCommand(strsql, con)
                qformaterial.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
                qformaterial.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(1).Text)
                qformaterial.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(3).Text)

                readdata = qformaterial.ExecuteReader

                While readdata.Read

                    ListView2.Items.Add(readdata.GetValue(2))
                    ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(readdata.GetValue(3))
                    ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(readdata.GetValue(4) * ListView1.Items(i).SubItems(4).Text, "0.000"))
                    f = False
                    If h = 0 Then
                        duplicate.Add(readdata.GetString(2) & vbNullChar & readdata.GetString(3))
                        h = h + 1
                    Else
                        For j = 0 To duplicate.Count - 1
                            If duplicate.Item(j) = readdata.GetString(2) & vbNullChar & readdata.GetString(3) Then
                                f = True
                                Exit For
                            End If
                        Next
                        If f = False Then
                            duplicate.Add(readdata.GetString(2) & vbNullChar & readdata.GetString(3))
                        End If
                    End If

                End While
            End If

            readdata.Close()
            ' The dashed row ends the product's block in ListView2.
            ListView2.Items.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
        Next
        Dim c As Integer = 0
        Dim aa As String
        Dim bb As String
        Dim ll As Decimal
        b = 0
        a = 0
        h = 0


        ' Second pass: one total row in ListView2 and one summary row in ListView4 per distinct
        ' pair, in first-seen order.
        For a = 0 To duplicate.Count - 1
            ' The key is split at its first null character. The text before it is the material and the rest
            ' is the submaterial.
            For b = 1 To duplicate.Item(a).Length
                If Mid(duplicate.Item(a), b, 1) = vbNullChar Then
                    ' For "Yarn" & vbNullChar & "Red" the null is at b = 5, so aa = Mid(s, 1, 4) =
                    ' "Yarn" and bb = Mid(s, 6) = "Red".
                    aa = Mid(duplicate.Item(a), 1, b - 1)
                    bb = Mid(duplicate.Item(a), b + 1)
                    Exit For
                End If
            Next
            ' Every ListView2 row whose first two columns equal the pair adds its third column to
            ' qty, converted from text. Rows Yarn/Red with 1.000 and 2.500 from two products sum
            ' to 3.500.
            For c = 0 To ListView2.Items.Count - 1

                If aa = ListView2.Items(c).SubItems(0).Text And bb = ListView2.Items(c).SubItems(1).Text Then
                    qty = qty + ListView2.Items(c).SubItems(2).Text
                End If


            Next

            ll = 0
            ll = qty

            ' The total goes in the second column, not the third where the per-row amounts sit,
            ' and the third column is left blank.
            ListView2.Items.Add("TOTAL  " & aa & " " & bb)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(ll, "0.000"))

            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")

            Dim u As Decimal = 0
            Dim cb As Decimal = 0
            ' A failed query is reported. The summary row is still added, with whatever was
            ' summed before the failure.
            Try
                u = 0
                ' An order number other than "-" or blank narrows issued rows to slip, order and
                ' issue-to id. Failing that, a slip number narrows to slip and id. Otherwise only
                ' the id is used. All parameters are always added, including ones the chosen query
                ' ignores.
                If txtordno.Text <> "-" And txtordno.Text <> "" Then
                    strsql = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno =@slipno and osno=@osno and id=@id"
                ElseIf txtslipno.Text <> "" Then
                    strsql = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno =@slipno and id=@id"
                Else
                    strsql = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"
                End If

                qformaterial = New MySqlCommand(strsql, con)
                qformaterial.Parameters.AddWithValue("@material", aa)
                qformaterial.Parameters.AddWithValue("@submaterial", bb)
                qformaterial.Parameters.AddWithValue("@slipno", txtslipno.Text)
                qformaterial.Parameters.AddWithValue("@osno", txtordno.Text)
                qformaterial.Parameters.AddWithValue("@id", txtissueto.Text)

                readdata = qformaterial.ExecuteReader

                While readdata.Read
                    ' Each quantity is read as a string and added to the Decimal by implicit
                    ' conversion, so every matching issued row contributes.
                    u = u + readdata.GetString(0)
                End While
                readdata.Close()
                ' Formatting and assigning back keeps u at two decimals before it is shown.
                u = Format(u, "0.00")
            Catch ex As Exception
                If readdata IsNot Nothing AndAlso Not readdata.IsClosed Then readdata.Close()
                MsgBox(ex.Message)
            End Try
            Try
                ' Credited rows use the slip number as their challan when one is entered.
                ' Otherwise all credits for the id count.
                If txtslipno.Text <> "" Then
                    strsql = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan =@challan and id=@id"
                Else
                    strsql = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and id=@id"
                End If


                qformaterial = New MySqlCommand(strsql, con)
                qformaterial.Parameters.AddWithValue("@material", aa)
                qformaterial.Parameters.AddWithValue("@submaterial", bb)
                qformaterial.Parameters.AddWithValue("@challan", txtslipno.Text)
                qformaterial.Parameters.AddWithValue("@id", txtissueto.Text)

                readdata = qformaterial.ExecuteReader

                While readdata.Read
                    cb = cb + readdata.GetString(0)
                End While
                readdata.Close()
                cb = Format(cb, "0.00")
            Catch ex As Exception
                If readdata IsNot Nothing AndAlso Not readdata.IsClosed Then readdata.Close()
                MsgBox(ex.Message)
            End Try
            Dim targetqty As Decimal = 0
            Dim sstock As MySqlCommand = New MySqlCommand

            Try

                ' The loop below keeps the last distinct quantity read, so with several distinct
                ' values only one is shown. With no rows, targetqty stays 0.
                strsql = "select distinct(quantity) from materials where material=@material  and submaterial=@submaterial"
                sstock = New MySqlCommand(strsql, con)
                sstock.Parameters.AddWithValue("@material", aa)
                sstock.Parameters.AddWithValue("@submaterial", bb)
                readdata2 = sstock.ExecuteReader
                While readdata2.Read

                    targetqty = readdata2.GetString(0)

                End While
                readdata2.Close()


            Catch ex As Exception
                ' Unlike the two lookups above, a failure here shows no message. targetqty keeps 0
                ' or the last value read.
                If readdata2 IsNot Nothing Then readdata2.Close()
            End Try
            ' Both branches add the same seven columns: material, submaterial, required total,
            ' stock quantity, issued, credited and a blank column.
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(aa)
                ListView4.Items(0).SubItems.Add(bb)
                ListView4.Items(0).SubItems.Add(Format(ll, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(targetqty, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(u, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(cb, "0.00"))

                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("")
            Else
                ListView4.Items.Add(aa)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(bb)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(ll, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(targetqty, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(u, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(cb, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("")
            End If
            ' qty is reset so the next pair's sum starts at zero. u and cb start at zero through
            ' their declarations inside the loop.
            qty = 0
        Next

    End Function
End Class
