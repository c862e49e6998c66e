' Runs the calendar form's day view. It switches the form into day mode, tracks what the user
' clicks or selects, and saves appointments that are edited or dragged. A mouse click stores the
' appointment index under the pointer and the clicked date and time. The Open, New and Delete menu
' items and the double-click handler read those values later. The adding, text-changed and moved
' flags are set by separate DayView events and are checked together before a change is saved.
Imports Dbi.WinControl.DayView

Partial Public NotInheritable Class CalendarForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on every DayView mouse click and used by the New menu item for the date of a new entry.
    ''' </summary>
    Public ClickedDateTime As Date
    ''' <summary>
    ''' Holds -1 or below when the click hit no appointment, and handlers only trust indexes of 0 or
    ''' more.
    ''' </summary>
    Private SelectedAppointmentIndex As Integer
    ''' <summary>
    ''' Holds the start of the last time selection, which is treated as minutes when it is turned
    ''' into hours and minutes below.
    ''' </summary>
    Private SelectionStart As Integer
    Private SelectionEnd As Integer
    ''' <summary>
    ''' Shadows hides the Form's TextChanged event name inside this class, so here the name means
    ''' only this Boolean flag.
    ''' </summary>
    Private Shadows TextChanged As Boolean

    Private Sub ShowDayView(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolbarButton10.Click
        ViewMode = enumVista.enuVDia
        ' Saves the chosen view through SaveSetting before the controls are swapped over.
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583556), ResourceStrings.GetString(-2071588053))
        SavedDate = Nothing
        Me.GetDayView().Visible = True
        Me.GetCalendar().Visible = False
        Me.GetGrid().Visible = False
        ' Disables the day-view button while that view is active, so the same mode cannot be
        ' chosen twice.
        Me.GetToolbarButton10().Enabled = False
        Me.GetToolbarButton5().Enabled = True
        Me.GetToolbarButton6().Enabled = True
        Me.GetToolbarButton7().Enabled = True
        Me.GetToolbarButton2().Enabled = True
        Me.GetDropDownButton1().Enabled = True
        Me.GetToolbarButton9().Enabled = False
        Me.GetMenuItem6().Visible = False
        With Me.GetDayView()
            .ShowCurrentTime()
        End With
        Call LoadDayView()
    End Sub
    Private Sub OnAfterAppointmentChange(ByVal sender As System.Object, ByVal e As AfterAppointmentChangeEventArgs) Handles DayView.AfterAppointmentChange
        AppointmentMoved = True
    End Sub
    Private Sub OnAppointmentDoubleClick(ByVal sender As System.Object, ByVal e As AppointmentDoubleClickEventArgs) Handles DayView.AppointmentDoubleClick
        ' Uses the index stored by the last MouseClick rather than the event arguments, so a click
        ' handled earlier decides which entry opens.
        EntryOperations.LoadEntryIntoForm(CLng(Me.GetDayView().Appointments(SelectedAppointmentIndex).Data), 0)
        ' Clears the DayView selection after the entry has been loaded into a form.
        Me.GetDayView().SelectedAppointment = -1
    End Sub
    Private Sub OnAppointmentLeftClick(ByVal sender As System.Object, ByVal e As AppointmentLeftClickEventArgs) Handles DayView.AppointmentLeftClick
        ' Resets IsAdding, so a later BeforeAppointmentChange can save this appointment.
        IsAdding = False
        Try
            ' Exceptions here are ignored, for example when e.Index has no matching appointment.
            Me.GetDayView().Appointments(e.Index).ReadOnly = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub OnAppointmentTextChange(ByVal sender As System.Object, ByVal e As AppointmentTextChangeEventArgs) Handles DayView.AppointmentTextChange
        TextChanged = True
        Try
            If Not IsNothing(e.Appointment) Then
                ' If Data is 0, the appointment is saved with mode 1, and only once its text is
                ' longer than one character. Any other Data value is saved with mode 0 on every
                ' change.
                If e.Appointment.Data = 0 Then
                    If e.Appointment.Text.Length > 1 Then
                        SaveAppointment(e.Index, 1)
                    End If
                Else
                    SaveAppointment(e.Index, 0)
                End If
            End If
        Catch : MessageBox.Show(ResourceStrings.GetString(-2071570218), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub
    Private Sub OnBeforeAppointmentAdd(ByVal sender As System.Object, ByVal e As BeforeAppointmentAddEventArgs) Handles DayView.BeforeAppointmentAdd
        IsAdding = True
    End Sub
    Private Sub OnBeforeAppointmentChange(ByVal sender As System.Object, ByVal e As BeforeAppointmentChangeEventArgs) Handles DayView.BeforeAppointmentChange
        ' VB's And evaluates all three flags. A save happens only when no add is in progress, no
        ' text edit has been flagged, and AfterAppointmentChange has set AppointmentMoved.
        If Not IsAdding And Not TextChanged And AppointmentMoved Then
            e.AllowChange = True
            SaveAppointment(e.Index, 0)
        End If
    End Sub
    Private Sub OnDayViewMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DayView.MouseClick
        With Me.GetDayView()
            SelectedAppointmentIndex = .AppointmentAt(e.X, e.Y)
            ClickedDateTime = .DateTimeAt(e.X, e.Y)

            ' Only a right click updates the menu items, so Open and Delete are enabled just when
            ' the click landed on an appointment.
            If e.Button = MouseButtons.Right Then
                If SelectedAppointmentIndex >= 0 Then
                    Me.GetOpenItem().Enabled = True
                    Me.GetDeleteItem().Enabled = True
                Else
                    Me.GetOpenItem().Enabled = False
                    Me.GetDeleteItem().Enabled = False
                End If
            End If
        End With
    End Sub
    Private Sub OpenNewAppointment2(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewItem.Click
        Dim ap As EntryForm = New EntryForm
        ' The form is shown before its fields are filled, and any error while filling is ignored,
        ' which leaves the form open with its defaults.
        Try : ap.Show() : ap.DeleteButton.Visible = False
            ap.DateField.Date = ClickedDateTime.Date
            ' Splits the minutes into hours and minutes around a resource separator. For example,
            ' 570 gives Int(9.5)=9 and 570-540=30, so "9" + sep + "30". Minutes are not
            ' zero-padded, so 545 gives "9" + sep + "5".
            ap.StartTimePicker.Date = CType(Int(SelectionStart / 60), String) + ResourceStrings.GetString(-2071583452) + CType(SelectionStart - (60 * Int(SelectionStart / 60)), String)
            ap.EndTimePicker.Date = CType(Int(SelectionEnd / 60), String) + ResourceStrings.GetString(-2071583452) + CType(SelectionEnd - (60 * Int(SelectionEnd / 60)), String)
            ap.BodyText.Focus()
        Catch : End Try
    End Sub
    Private Sub OpenSelectedAppointment(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenItem.Click
        If SelectedAppointmentIndex >= 0 Then EntryOperations.LoadEntryIntoForm(CLng(Me.GetDayView().Appointments(SelectedAppointmentIndex).Data), 0)
    End Sub
    Private Sub DeleteSelectedAppointment2(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If SelectedAppointmentIndex >= 0 Then
                With Me.GetDayView()
                    ' The confirmation text joins the appointment's Text and Start.Date between
                    ' resource strings. Answering No does nothing.
                    If MessageBox.Show(ResourceStrings.GetString(-2071583658) + Me.GetDayView().Appointments(SelectedAppointmentIndex).Text + ResourceStrings.GetString(-2071582842) + Me.GetDayView().Appointments(SelectedAppointmentIndex).Start.Date + ResourceStrings.GetString(-2071589124), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' A result of 1 reloads the view, reschedules reminders and runs
                        ' CheckAccessDate. Any other result shows an error message instead.
                        If EntryOperations.ProcessLogin(CLng(Me.GetDayView().Appointments(SelectedAppointmentIndex).Data)) = 1 Then
                            Call LoadDayView()
                            ScheduleDatabase.ScheduleReminders()
                            EntryOperations.CheckAccessDate()
                        Else : MessageBox.Show(ResourceStrings.GetString(-2071579009), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            ' Runs in Finally, so the wait cursor is reset even when a step above throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolbarButton8.Click
        My.Forms.HelpWindow.HelpTopic = ResourceStrings.GetString(-2071584768) : My.Forms.HelpWindow.Show() : My.Forms.HelpWindow.TopMost = True
    End Sub
    Private Sub OnAfterTimeSelect(ByVal sender As System.Object, ByVal e As AfterTimeSelectEventArgs) Handles DayView.AfterTimeSelect
        SelectionStart = e.Start : SelectionEnd = e.End
    End Sub
    Private Sub OnFormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' SkipLoad suppresses the automatic switch to day view for one Shown event. It is then
        ' cleared, so later Shown events do switch.
        If Not SkipLoad Then ShowDayView(sender, e)
        SkipLoad = False
    End Sub
    Private Sub HideTooltips(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so that it acts as a one-shot delay before the tooltips are
        ' hidden.
        Me.GetTimer1().Enabled = False
        Me.GetToolTip1().RemoveAll() : Me.GetToolTip1().Hide(Me.GetCalendar())
        Me.GetToolTip2().RemoveAll() : Me.GetToolTip2().Hide(Me.GetCalendar())
    End Sub
    Private Sub OnGridMouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Grid.MouseWheel
        With Me.GetGrid()
            Dim ap As Integer = e.Delta
            ' Each wheel event scrolls exactly one row whatever the size of Delta. A negative
            ' Delta (wheel down) moves TopRow forward.
            If ap < 0 Then .TopRow += 1
            If ap > 0 Then .TopRow -= 1
        End With
    End Sub
    Private Sub OnReservedEventOne(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub OnReservedEventTwo(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
