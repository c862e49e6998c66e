' Opens contact records in a MainForm3 window, either from the selected result-grid row or from
' the selected appointment in the day view, and shows a help topic. A timer polls a database
' scalar and reloads the current view only when that value grows, with ViewMode choosing what to
' reload. Other handlers flip the grid's check column for every data row, keep the day view's last
' time selection in form fields, and let the _isAppointmentClickBusy flag swallow one calendar
' double-click.
Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form



#Region "Menu contextuel"

    ''' <summary>
    ''' Column 14 of the selected row holds the record id and column 15 the text passed with it; a
    ''' missing or non-numeric id makes CLng throw, and the message box reports it.
    ''' </summary>
    Private Sub ViewSelectedRow(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetMenuItem14.Click
        Dim dlg As New MainForm3

        Try
            Me.Cursor = Cursors.WaitCursor

            If CLng(GetResultGrid()(SelectedRow, 14)) > 0 Then
                ' The dialog is shown before LoadRecord, so it appears even if loading then fails.
                dlg.Show()
                dlg.LoadRecord(CLng(GetResultGrid()(SelectedRow, 14)), CStr(GetResultGrid()(SelectedRow, 15)))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub OpenAppointmentContact2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenMenuItem.Click
        Dim dlg As New MainForm3

        Try
            Me.Cursor = Cursors.WaitCursor
            If CLng(DayViewPanel().Appointments(DayViewPanel().SelectedAppointment).ContactID) > 0 Then
                ' The second LoadRecord argument is looked up by appending the ContactID to a
                ' resource query string.
                Dim sLib As String = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071496677) & DayViewPanel().Appointments(DayViewPanel().SelectedAppointment).ContactID & "", QueryMode.Text)

                dlg.Show()
                dlg.LoadRecord(CLng(DayViewPanel().Appointments(DayViewPanel().SelectedAppointment).ContactID), sLib)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ShowHelpTopic(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetToolButton5.Click
        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, ResourceStrings.cxg(-2071496638))
    End Sub

#End Region

    ''' <summary>
    ''' Reloads only when the polled value rises: with LastReadValue 100, a result of 105 reloads
    ''' and stores 105, and another 105 on the next tick does nothing.
    ''' </summary>
    Private Sub OnRefreshTick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetTimer2.Tick

        Try
            Dim dCurrSec As Double
            dCurrSec = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071577878), QueryMode.Numeric)
            If dCurrSec > LastReadValue Then
                LastReadValue = dCurrSec
                ' ViewMode 0 reloads the grid, 1 to 3 reload appointments with no argument, 60 or
                ' 25, and any other value reloads nothing.
                Select Case ViewMode
                    Case 0
                        LoadScheduleGrid()
                    Case 1
                        LoadAppointments()
                    Case 2
                        LoadAppointments(60)
                    Case 3
                        LoadAppointments(25)
                End Select
            End If
        Catch
        End Try

    End Sub


    Private Sub ToggleAllRowChecks(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetToolButton7.Click, GetMenuItem16.Click
        Dim rw As C1.Win.C1FlexGrid.Row

        Try
            With GetResultGrid()
                If .Rows.Count > 1 Then
                    ' Row 1 sets the direction: if it is checked, every data row is cleared,
                    ' otherwise every data row is checked, whatever their earlier mixed states.
                    If CBool(.Item(1, 0)) Then
                        For Each rw In .Rows
                            ' Row 0 is the header and keeps its value.
                            If rw.Index > 0 Then
                                .Item(rw.Index, 0) = 0
                            End If
                        Next
                    Else
                        For Each rw In .Rows
                            If rw.Index > 0 Then
                                .Item(rw.Index, 0) = 1
                            End If
                        Next
                    End If
                End If
            End With
        Catch
        End Try
    End Sub

    Private Sub SaveTimeSelection(ByVal eventSender As System.Object, ByVal eventArgs As Dbi.WinControl.DayView.AfterTimeSelectEventArgs) Handles DayViewPanel.AfterTimeSelect
        SelectionStartMinute = eventArgs.Start
        SelectionEndMinute = eventArgs.End
        SelectedColumn = eventArgs.Column

    End Sub

    ''' <summary>
    ''' A set flag consumes exactly one double-click, because it is reset afterwards either way.
    ''' </summary>
    Private Sub HandleUnlessSuppressed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CalendarView.MouseDoubleClick
        If Not _isAppointmentClickBusy Then
            SwitchToDayView(eventSender, eventArgs)
        End If
        _isAppointmentClickBusy = False
    End Sub

    Private Sub OnPlaceholderEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

End Class
