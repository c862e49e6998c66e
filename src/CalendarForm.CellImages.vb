' Turns image-list indexes stored as text in columns 1 to 3 of the result grid into cell pictures,
' gives column 4 image 11 whenever it has any text, and blanks each converted cell so only the
' picture remains.
Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

    Public Sub ClearCellImages()
        Try
            With Me.GetResultGrid
                ' Row 0 is treated as the header, so work starts only when at least one data row
                ' exists.
                If .Rows.Count > 1 Then
                    .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                    For f As Integer = 1 To .Rows.Count - 1
                        If CStr(.Item(f, 1)) <> String.Empty Then
                            ' A cell holding "3" gets image 3; non-numeric text makes CInt throw,
                            ' stopping the loop with earlier rows already converted.
                            .SetCellImage(f, 1, Me.IconList.Images.Item(CInt(.Item(f, 1))))
                            .Item(f, 1) = String.Empty
                        End If
                        If CStr(.Item(f, 2)) <> String.Empty Then
                            .SetCellImage(f, 2, Me.IconList.Images.Item(CInt(.Item(f, 2))))
                            .Item(f, 2) = String.Empty
                        End If
                        If CStr(.Item(f, 3)) <> String.Empty Then
                            .SetCellImage(f, 3, Me.IconList.Images.Item(CInt(.Item(f, 3))))
                            .Item(f, 3) = String.Empty
                        End If
                        If CStr(.Item(f, 4)) <> String.Empty Then
                            .SetCellImage(f, 4, Me.IconList.Images.Item(11))
                            .Item(f, 4) = String.Empty
                        End If
                    Next
                    .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                End If
            End With
        Catch ex As Exception
            ' Restores row selection so a failure never leaves the grid in cell mode.
            Me.GetResultGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
