Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

#Region "Mostrar Datos"

    Private Sub LoadSelectedRow(ByVal e As Object, ByVal e1 As System.EventArgs)
        Dim items As String
        Dim pos, sepPos As Integer
        Try
            Cursor = Cursors.WaitCursor
            ' Reset runs before the row check, so the form is cleared even when no data row is
            ' picked.
            ResetForm(e, e1)
            With CGrid1
                ' Rows 0 and 1 are never loaded. Data starts at row 2, as in the search loops
                ' below.
                If ClickedRow > 1 Then
                    CText4.Text = .Item(ClickedRow, 0)
                    CText6.Text = .Item(ClickedRow, 2)
                    ' An empty cell sets the input to DB null instead of assigning an empty
                    ' string.
                    If CStr(.Item(ClickedRow, 3)) = String.Empty Then
                        CText11.ValueIsDbNull = True
                    Else
                        CText11.Text = .Item(ClickedRow, 3)
                    End If
                    CText13.Text = .Item(ClickedRow, 8)
                    If CStr(.Item(ClickedRow, 9)) = String.Empty Then
                        CText16.ValueIsDbNull = True
                    Else
                        CText16.Text = .Item(ClickedRow, 9)
                    End If
                    'REGISTROS AGENDA DETALLE
                    CDropD1.ClearItems()
                    If CStr(.Item(ClickedRow, 4)) <> String.Empty Then
                        items = .Item(ClickedRow, 4)
                        pos = 0
                        ' Splits on '|', and stopping only when pos passes Length keeps a trailing
                        ' empty item. For "A|B": A from 0..1, then pos=2, no more '|', so sepPos=3
                        ' gives B and pos=4 ends the loop. "A|" yields "A" and "", and "A||B"
                        ' yields an empty middle item.
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            CDropD1.AddItem(items.Substring(pos, sepPos - pos))
                            pos = sepPos : pos += 1
                        End While
                    End If
                    CDropD5.ClearItems()
                    If CStr(.Item(ClickedRow, 5)) <> String.Empty Then
                        items = .Item(ClickedRow, 5)
                        pos = 0
                        ' Binding is suspended only while this list is filled. Resume must be
                        ' reached on every path through this block.
                        CDropD5.SuspendBinding()
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            CDropD5.AddItem(String.Empty & items.Substring(pos, sepPos - pos) & String.Empty)
                            pos = sepPos : pos += 1
                        End While
                        CDropD5.ResumeBinding()
                    End If
                    CDropD2.ClearItems()
                    If CStr(.Item(ClickedRow, 6)) <> String.Empty Then
                        items = .Item(ClickedRow, 6)
                        pos = 0
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            CDropD2.AddItem(items.Substring(pos, sepPos - pos))
                            pos = sepPos : pos += 1
                        End While
                    End If
                    CDropD3.ClearItems()
                    If CStr(.Item(ClickedRow, 7)) <> String.Empty Then
                        items = .Item(ClickedRow, 7)
                        pos = 0
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            CDropD3.AddItem(items.Substring(pos, sepPos - pos))
                            pos = sepPos : pos += 1
                        End While
                    End If
                    'FIN REGISTROS AGENDA DETALLE
                    CText15.Text = .Item(ClickedRow, 10)
                    CText21.Text = String.Empty
                    ' Cleared first so a blank cell never leaves the previous record's text
                    ' behind.
                    If CStr(.Item(ClickedRow, 11)) <> String.Empty Then CText21.Text = .Item(ClickedRow, 11)
                    CText29.Text = String.Empty
                    If CStr(.Item(ClickedRow, 12)) <> String.Empty Then CText29.Text = .Item(ClickedRow, 12)
                    CText31.Text = String.Empty
                    If CStr(.Item(ClickedRow, 13)) <> String.Empty Then CText31.Text = .Item(ClickedRow, 13)
                    CText34.Text = String.Empty
                    If CStr(.Item(ClickedRow, 14)) <> String.Empty Then CText34.Text = .Item(ClickedRow, 14)
                    CButton2.Enabled = True
                    CButton1.Enabled = False
                End If
            End With
        Catch ex As Exception
            ' Exit Sub still runs the Finally block, so the cursor is restored after an error.
            MessageBox.Show(ChrW(13) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "AutoDropDown"

    Private Sub ConfigureColumn5Dropdown(ByVal e As Object, ByVal e1 As System.ComponentModel.CancelEventArgs)
        CDropD5.AutoDropDown = True
        ' The column is 1.6 times the control width and the drop-down 5 wider, e.g. width 100
        ' gives 160 and 165.
        CDropD5.ColumnWidth = 1.6 * CDropD5.Width
        CDropD5.DropDownWidth = CDropD5.ColumnWidth + 5
    End Sub

    Private Sub ConfigureColumn4Dropdown(ByVal e As Object, ByVal e1 As System.ComponentModel.CancelEventArgs)
        CDropD1.AutoDropDown = True
        CDropD1.ColumnWidth = 1.6 * CDropD1.Width
        CDropD1.DropDownWidth = CDropD1.ColumnWidth + 5
    End Sub

    Private Sub ConfigureColumn6Dropdown(ByVal e As Object, ByVal e1 As System.ComponentModel.CancelEventArgs)
        CDropD2.AutoDropDown = True
        CDropD2.ColumnWidth = 1.6 * CDropD2.Width
        CDropD2.DropDownWidth = CDropD2.ColumnWidth + 5
    End Sub

    Private Sub ConfigureColumn7Dropdown(ByVal e As Object, ByVal e1 As System.ComponentModel.CancelEventArgs)
        CDropD3.AutoDropDown = True
        CDropD3.ColumnWidth = 1.6 * CDropD3.Width
        CDropD3.DropDownWidth = CDropD3.ColumnWidth + 5
    End Sub

#End Region

#Region "Botones"

    Private Sub AddToColumn6List(ByVal e As Object, ByVal e1 As EventArgs)
        Try
            With CGrid1
                ' Rows 0 and 1 hold no data, so a count of 2 means no other record exists to link.
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' CText15 was loaded from column 10 of the record in the form, so equal values
                ' mean the picked row is that same record.
                If CStr(.Item(ClickedRow, 10)) = CText15.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Contains is a substring test on the whole '|' text, so a column-10 value found
                ' anywhere inside a stored entry counts as already present.
                If CText31.Text.Contains(.Item(ClickedRow, 10)) = False Then
                    ' The prompt has a carriage return at each end, matching the other messages.
                    Dim prompt As String() = New String(4) {ChrW(13), CText4.Text, " va a tener la referencia ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CDropD2.AddItem(.Item(ClickedRow, 0))
                        ' Appends '|' before the value even when the text is empty, so "" becomes
                        ' "|7". The list shows column 0 names while this text holds column 10
                        ' values.
                        CText31.Text = CText31.Text & ChrW(124) & .Item(ClickedRow, 10)
                        ' Sorted after adding, then Text is set so the new item ends up selected
                        ' wherever it lands.
                        CDropD2.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        CDropD2.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AddToColumn5List(ByVal e As Object, ByVal e1 As EventArgs)
        Try
            With CGrid1
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = CText15.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CText29.Text.Contains(.Item(ClickedRow, 10)) = False Then
                    ' Same checks as the column 6 method, but for the reverse direction: this
                    ' record is referenced by the picked one, kept in CText29 and CDropD5.
                    Dim prompt As String() = New String(4) {ChrW(13), CText4.Text, " va a ser referenciado por ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CDropD5.AddItem(.Item(ClickedRow, 0))
                        CText29.Text = CText29.Text & ChrW(124) & .Item(ClickedRow, 10)
                        CDropD5.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        CDropD5.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AddToColumn4List(ByVal e As Object, ByVal e1 As EventArgs)
        Try
            With CGrid1
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = CText15.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' CText21 holds the column 10 values that pair with the names in CDropD1.
                If CText21.Text.Contains(.Item(ClickedRow, 10)) = False Then
                    Dim prompt As String() = New String(4) {ChrW(13), CText4.Text, " va a tener la referencia ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CDropD1.AddItem(.Item(ClickedRow, 0))
                        CText21.Text = CText21.Text & ChrW(124) & .Item(ClickedRow, 10)
                        CDropD1.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        CDropD1.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AddToColumn7List(ByVal e As Object, ByVal e1 As EventArgs)
        Try
            With CGrid1
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = CText15.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' CText34 holds the column 10 values that pair with the names in CDropD3.
                If CText34.Text.Contains(.Item(ClickedRow, 10)) = False Then
                    Dim prompt As String() = New String(4) {ChrW(13), CText4.Text, " va a ser referenciado por ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CDropD3.AddItem(.Item(ClickedRow, 0))
                        CText34.Text = CText34.Text & ChrW(124) & .Item(ClickedRow, 10)
                        CDropD3.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        CDropD3.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Drop Down"

    Private Sub FindRowForColumn4Item(ByVal e As Object, ByVal e1 As System.EventArgs)
        Try
            With CGrid1
                Dim row As Integer = 2
                ' The loop never stops early, so the last row whose column 0 matches wins. With no
                ' match, MatchedRow keeps its earlier value.
                While row <= .Rows.Count - 1
                    ' Any error is swallowed, and MatchedRow stays as set up to that row.
                    If CStr(.Item(row, 0)) = CDropD1.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    Private Sub FindRowForColumn5Item(ByVal e As Object, ByVal e1 As System.EventArgs)
        Try
            With CGrid1
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = CDropD5.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    Private Sub FindRowForColumn6Item(ByVal e As Object, ByVal e1 As System.EventArgs)
        Try
            With CGrid1
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = CDropD2.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    Private Sub FindRowForColumn7Item(ByVal e As Object, ByVal e1 As System.EventArgs)
        Try
            With CGrid1
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = CDropD3.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

#End Region

End Class
