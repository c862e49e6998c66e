' Handles the calendar window's lifecycle and the mouse, menu and edit events of its day-view
' panel and result grid. On load it registers named grid styles and picks the starting view from a
' stored setting. When a search is active it also starts a timer, which closing stops. Mouse-down
' on the day view stores the clicked column, appointment index and date-time, and later menu
' handlers use that state to open editors or delete entries. Most handlers branch on ViewMode:
' grid columns 12 and 13 in mode 0, the selected day-view appointment in mode 1. The
' AppointmentChanged, TextChanging and SuppressChange flags decide whether a pending appointment
' change is checked for availability and saved.
Partial Public Class CalendarForm
   Inherits System.Windows.Forms.Form

   Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      AppSettings.IsAppointmentsViewOpen = False
   End Sub

   Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      My.Forms.ReminderForm.Close()
      My.Forms.DetailsForm.Close()
      ' Disables the timer that OnFormLoad enables when a search is active, so it stops firing
      ' once the form begins closing.
      GetTimer2().Enabled = False
   End Sub

   Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' IsAppointmentsViewOpen stays true while this form is open and is cleared in HandleFormClosed.
      AppSettings.IsAppointmentsViewOpen = True
      With GetResultGrid()
         ' Each Styles.Add returns the new named style, and GridStyle holds it just long enough to
         ' set one property. The first three styles differ only in FontStyle (regular, strikeout,
         ' italic) and share one font family and one size.
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583310))
         ' GetSetting returns the stored value, or its fourth argument when nothing is stored.
         ' CInt turns that text into the point size and throws if the text is not numeric.
         GridStyle.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))), FontStyle.Regular)
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071503109))
         GridStyle.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))), FontStyle.Strikeout)
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071503347))
         GridStyle.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))), FontStyle.Italic)
         ' The remaining styles set only a fore or back color and keep the grid's default font.
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071507843))
         GridStyle.ForeColor = Color.CadetBlue
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071507060))
         GridStyle.ForeColor = Color.Red
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583444))
         GridStyle.BackColor = Color.PaleGreen
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583429))
         GridStyle.BackColor = Color.LawnGreen
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583414))
         GridStyle.BackColor = Color.Gold
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583399))
         GridStyle.BackColor = Color.PaleGoldenrod
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583384))
         GridStyle.BackColor = Color.LemonChiffon
         GridStyle = .Styles.Add(ResourceStrings.GetString(-2071583609))
         GridStyle.BackColor = Color.FloralWhite
      End With
      DayViewPanel.ShowCurrentTime()
      DayViewPanel.DisplayCurrentTime = True
      ' A stored startup setting picks the initial view: 0 home, 1 day, 2 month, 3 compact. A
      ' value of 4 defers to a second setting with the same 0–3 meaning. Any other value, at
      ' either level, calls none of the switch methods.
      Select Case CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583572), ResourceStrings.GetString(-2071588053)))
         Case 0
            ReturnToHomeView(sender, e)
         Case 1
            SwitchToDayView(sender, e)
         Case 2
            SwitchToMonthView(sender, e)
         Case 3
            SwitchToCompactView(sender, e)
         Case 4
            If CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588053))) = 0 Then
               ReturnToHomeView(sender, e)
            ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588053))) = 1 Then
               SwitchToDayView(sender, e)
            ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588053))) = 2 Then
               SwitchToMonthView(sender, e)
            ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588053))) = 3 Then
               SwitchToCompactView(sender, e)
            End If
      End Select
      ' Makes the first grid row one and a half times the minimum row height, so a MinSize of 20
      ' gives 20 / 2 * 3 = 30.
      GetResultGrid().Rows(0).Height = CInt(GetResultGrid().Rows.MinSize / 2 * 3)
      ' ViewMode is read only after the startup view switch has run. Modes 2 and 3 disable both
      ' the contact and view buttons, and every other mode enables them.
      If ViewMode = 2 Or ViewMode = 3 Then
         ContactButton.Enabled = False
         ViewDropDownButton.Enabled = False
      Else
         ContactButton.Enabled = True
         ViewDropDownButton.Enabled = True
      End If
      If AppSettings.IsSearchActive Then
         ' Records the current time as an OLE Automation Double just before the timer is enabled.
         LastReadValue = DateTime.Now.ToOADate()
         GetTimer2().Enabled = True
      End If
   End Sub

   Private Sub OpenDateEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton0.Click
      Dim editor As BookingForm
      editor = New BookingForm
      Try
         Cursor = Cursors.WaitCursor
         ' #12:00:00 AM# is the default Date value, so an unset EditDate falls back to
         ' AppSettings.LastRunTime. Either way only the date part is kept.
         If EditDate = #12:00:00 AM# Then
            editor.StartDateEdit.Value = AppSettings.LastRunTime.Date
         Else
            editor.StartDateEdit.Value = EditDate.Date
         End If
         editor.Show()
         editor.SubjectBox.Focus()
         ' Reset last, so whatever the date assignment and focus change did to IsDirty is
         ' discarded and the editor starts out unedited.
         editor.IsDirty = False
      Catch ex As Exception
         ' Any failure is reported with the Information icon, and the editor already created is
         ' not closed.
         MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Finally
         Cursor = Cursors.Default
      End Try
   End Sub

   Private Sub OpenSlotEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenSlotEditorMenuItem.Click
      Dim slotStart, slotEnd As Date
      Dim editor As BookingForm
      editor = New BookingForm
      Try
         Cursor = Cursors.WaitCursor
         ' The editor is shown before its fields are filled, so the values below are set on a
         ' visible form.
         editor.Show()

         ' The day is ColumnIndex days after the panel's first date, so panel date 3 March with
         ' ColumnIndex 2 gives 5 March. SelectionStartMinute and SelectionEndMinute supply the time parts.
         slotStart = ScheduleHelpers.BuildDateTimeFromParts(DateAdd(DateInterval.Day, ColumnIndex, Me.DayViewPanel.Date).Date.ToOADate(), SelectionStartMinute)
         slotEnd = ScheduleHelpers.BuildDateTimeFromParts(DateAdd(DateInterval.Day, ColumnIndex, Me.DayViewPanel.Date).Date.ToOADate(), SelectionEndMinute)

         ' Start and end dates both come from ClickedDateTime, so the booking begins and ends on
         ' the clicked day.
         editor.StartDateEdit.Value = ClickedDateTime.Date
         editor.EndDateEdit.Value = ClickedDateTime.Date

         ' A click inside the selection uses the selection's bounds; otherwise the click time goes
         ' into both time fields. With a selection of 9:00 to 10:00, a click at 9:30 gives
         ' 9:00–10:00, while a click at 11:15 gives 11:15–11:15.
         If ClickedDateTime >= slotStart And ClickedDateTime <= slotEnd Then
            editor.StartTimeEdit.Value = slotStart.TimeOfDay
            editor.EndTimeEdit.Value = slotEnd.TimeOfDay
         Else
            editor.StartTimeEdit.Value = ClickedDateTime.TimeOfDay
            editor.EndTimeEdit.Value = ClickedDateTime.TimeOfDay
         End If

         editor.SubjectBox.Focus()
         ' Reset after the fields are filled, as in OpenDateEditor.
         editor.IsDirty = False
      Catch ex As Exception
         MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Finally
         Cursor = Cursors.Default
      End Try

   End Sub

   ''' <summary>
   ''' Deletes the current entry after a yes/no confirmation. The source depends on ViewMode: the
   ''' grid's selected row in mode 0, the day panel's selected appointment in mode 1. Other modes do
   ''' nothing.
   ''' </summary>
   Private Sub DeleteSelectedEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteSelectedEntryMenuItem.Click
      'view elimina evento ad una specifica riga
      If ViewMode = 0 Then 'Agenda tradizionale
         With GetResultGrid()
            ' Row 0 is never deleted, so a SelectedRow of 0 or less is ignored. Column 12 supplies
            ' the text shown in the prompt, and column 13 the numeric key appended to the command
            ' text.
            If SelectedRow > 0 Then
               If MessageBox.Show(ResourceStrings.GetString(-2071507031) & .Item(SelectedRow, 12) & ResourceStrings.GetString(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                  Try
                     Cursor = Cursors.WaitCursor
                     ' A return of 1 counts as success; any other value leaves the row in place
                     ' and shows a failure message. On success the row is removed from the grid
                     ' directly instead of reloading, then the clock check and reminder schedule
                     ' are refreshed.
                     If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071516787) & CLng(GetResultGrid()(SelectedRow, 13)) & String.Empty, QueryMode.Execute, System.String.Empty) = 1 Then
                        .RemoveItem(SelectedRow)
                        ScheduleDatabase.ValidateClock()
                        ScheduleDatabase.ScheduleReminders()
                     Else
                        MessageBox.Show(ResourceStrings.GetString(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                     End If
                  Catch ex As Exception
                     MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Finally
                     Cursor = Cursors.Default
                  End Try
               End If
            End If
         End With
      ElseIf ViewMode = 1 Then 'Edit agenda giornaliera
         With DayViewPanel
            ' SelectedAppointment is negative when nothing is selected, as OnDayViewMouseDown sets
            ' it.
            If .SelectedAppointment >= 0 Then
               If MessageBox.Show(ResourceStrings.GetString(-2071507031) & .Appointments(.SelectedAppointment).Text & ResourceStrings.GetString(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                  Try
                     Cursor = Cursors.WaitCursor
                     ' Here the key is the appointment's Data value. On success all appointments
                     ' are reloaded instead of one being removed, and AppSettings.SelectedIndex is
                     ' cleared because the old index no longer matches the reloaded list.
                     ' Reminders are then refreshed before the clock check, the reverse of the
                     ' grid branch.
                     If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071516787) & CLng(.Appointments(.SelectedAppointment).Data) & String.Empty, QueryMode.Execute, System.String.Empty) = 1 Then
                        LoadAppointments()
                        AppSettings.SelectedIndex = -1
                        ScheduleDatabase.ScheduleReminders()
                        ScheduleDatabase.ValidateClock()
                     Else
                        MessageBox.Show(ResourceStrings.GetString(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                     End If
                  Catch ex As Exception
                     MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Finally
                     Cursor = Cursors.Default
                  End Try
               End If
            End If
         End With
      End If
   End Sub

   ''' <summary>
   ''' Lets the appointment context menu reuse the same confirmation and ViewMode branching as the
   ''' main delete item.
   ''' </summary>
   Private Sub DeleteSelectedEntryFromAppointmentMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteEntryMenuItem.Click
      DeleteSelectedEntry(sender, e)
   End Sub

   Private Sub OnAfterAppointmentChange(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AfterAppointmentChangeEventArgs) Handles DayViewPanel.AfterAppointmentChange
      ' Only raises the flag. OnBeforeAppointmentChange checks it, together with TextChanging and
      ' SuppressChange, before validating a change.
      AppointmentChanged = True
   End Sub

   Private Sub OnAppointmentDoubleClick(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AppointmentDoubleClickEventArgs) Handles DayViewPanel.AppointmentDoubleClick
      Try
         Cursor = Cursors.WaitCursor
         ' Uses AppSettings.SelectedIndex, stored by OnDayViewMouseDown, to find the appointment
         ' whose Data key is passed to the record form. The panel selection is cleared after the
         ' form is loaded.
         ScheduleDatabase.LoadRecordForm(DayViewPanel.Appointments(AppSettings.SelectedIndex).Data, 0)
         DayViewPanel.SelectedAppointment = -1
      Catch ex As Exception
         MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Finally
         Cursor = Cursors.Default
      End Try
   End Sub

   Private Sub OnAppointmentTextChange(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AppointmentTextChangeEventArgs) Handles DayViewPanel.AppointmentTextChange
      Try
         'When user  change subject of appointment
         TextChanging = True
         If Not IsNothing(e.Appointment) Then
            With DayViewPanel
               ' The panel's selected appointment is made editable before the checks below run.
               .Appointments(.SelectedAppointment).ReadOnly = False
            End With
            ' A Data of 0 marks an appointment not yet stored. It is created through
            ' EditAppointment with mode 1 only when its text has at least two characters, so an
            ' empty or one-character subject is ignored.
            If e.Appointment.Data = 0 Then
               'Nuovo Evento
               If e.Appointment.Text.Length > 1 Then 'Creo nuovo evento
                  EditAppointment(e.Index, 1)
               End If
            Else
               'Evento esistente
               If e.Appointment.EntryID = ResourceStrings.GetString(-2071555182) Then
                  MessageBox.Show(ResourceStrings.GetString(-2071506963), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
               Else
                  If e.Appointment.ContactID = String.Empty Then
                     EditAppointment(e.Index, 0)
                  Else
                     MessageBox.Show(ResourceStrings.GetString(-2071507100), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If
               End If
            End If
         End If
      Catch
         ' The bare Catch shows one fixed message for any failure, without the exception text.
         MessageBox.Show(ResourceStrings.GetString(-2071507312), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End Try
   End Sub

   Private Sub OnBeforeAppointmentChange(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.BeforeAppointmentChangeEventArgs) Handles DayViewPanel.BeforeAppointmentChange
      Try
         Cursor = Cursors.WaitCursor
         ' All three conditions must hold: a change was flagged, no subject edit is in progress
         ' and changes are not suppressed. Otherwise AllowChange is left untouched.
         If AppointmentChanged And Not TextChanging And Not SuppressChange Then
            If e.Appointment.EntryID = ResourceStrings.GetString(-2071555182) Then
               'Evento festivo
               MessageBox.Show(ResourceStrings.GetString(-2071506963), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
               e.AllowChange = False
            Else
               ' Start and end are passed as minutes since midnight, so 9:30 to 11:15 becomes 570
               ' and 675. Only the start day's date is passed, so the end's date is not checked.
               If ScheduleHelpers.IsSlotAvailable(e.Appointment.Start.Date.ToOADate, e.Appointment.Start.Hour * 60 + e.Appointment.Start.Minute, e.Appointment.End.Hour * 60 + e.Appointment.End.Minute) = False Then
                  MessageBox.Show(ResourceStrings.GetString(-2071520306), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  e.AllowChange = False
               Else
                  ' The change is allowed and then saved through EditAppointment in mode 0, the
                  ' same mode used for stored appointments in OnAppointmentTextChange.
                  e.AllowChange = True
                  EditAppointment(e.Index, 0)
               End If
               ' Lets queued UI messages run before the cursor is restored in Finally.
               Windows.Forms.Application.DoEvents()
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Finally
         Cursor = Cursors.Default
      End Try
   End Sub

   Private Sub OnDayViewMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DayViewPanel.MouseDown
      Dim view As Dbi.WinControl.DayView.dbiDayView
      view = DayViewPanel
      Try
         ' Every mouse-down, with any button, records the column, the appointment under the
         ' pointer and the date-time there. OpenSlotEditor, DeleteSelectedEntry and the column
         ' delete handlers read these values later.
         ColumnIndex = view.ColumnAt(e.X, e.Y)
         AppSettings.SelectedIndex = view.AppointmentAt(e.X, e.Y)
         AppSettings.InvalidIndex = view.AppointmentAt(e.X, e.Y)
         ClickedDateTime = view.DateTimeAt(e.X, e.Y)
         ' Only a right click changes the context menu and selection. Five items, looked up by
         ' name, are enabled when an appointment is under the pointer and disabled otherwise.
         If e.Button = MouseButtons.Right Then
            If AppSettings.SelectedIndex >= 0 Then
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504851)).Enabled = True
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504821)).Enabled = True
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504778)).Enabled = True
               AppointmentMenu.Items(ResourceStrings.GetString(-2071503880)).Enabled = True
               AppointmentMenu.Items(ResourceStrings.GetString(-2071503628)).Enabled = True
               view.SelectedAppointment = AppSettings.SelectedIndex
               ' CurrentUser receives the appointment's text, read through InvalidIndex, which
               ' holds the same value as SelectedIndex here.
               AppSettings.CurrentUser = DayViewPanel.Appointments(AppSettings.InvalidIndex).Text
            Else
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504851)).Enabled = False
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504821)).Enabled = False
               AppointmentMenu.Items(ResourceStrings.GetString(-2071504778)).Enabled = False
               AppointmentMenu.Items(ResourceStrings.GetString(-2071503880)).Enabled = False
               AppointmentMenu.Items(ResourceStrings.GetString(-2071503628)).Enabled = False
               view.SelectedAppointment = -1
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End Try
      view = Nothing
   End Sub

   Private Sub DeleteOnColumnDay(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteOnColumnDayMenuItem.Click
      'Und crea nuovo evento alla data corrente 
      If MessageBox.Show(ResourceStrings.GetString(-2071507254) & Format(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime), ResourceStrings.GetString(-2071582766)) & ResourceStrings.GetString(-2071589124), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
         Try
            Cursor = Cursors.WaitCursor
            ' DeleteAppointment gets mode 0 here, where the other delete handlers pass 1. The OA
            ' value keeps LastRunTime's time-of-day fraction.
            DeleteAppointment(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime).ToOADate, 0)
         Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
         Finally
            Cursor = Cursors.Default
         End Try
      End If
   End Sub

   Private Sub OpenSelectedEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContactButton.Click
      'Modifica
      Try
         Cursor = Cursors.WaitCursor
         ' Uses the same ViewMode branches and keys as DeleteSelectedEntry. With nothing selected,
         ' or in any other mode, no form is opened.
         If ViewMode = 0 Then 'agenda tradizionale
            If SelectedRow > 0 Then
               ScheduleDatabase.LoadRecordForm(CLng(GetResultGrid()(SelectedRow, 13)), 0)
            End If
         ElseIf ViewMode = 1 Then 'edit agenda giornaliera
            If DayViewPanel.SelectedAppointment >= 0 Then
               ScheduleDatabase.LoadRecordForm(DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Data, 0)
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Finally
         Cursor = Cursors.Default
      End Try
   End Sub

   Private Sub DeleteFromColumnDay(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFromColumnDayMenuItem.Click
      ' Uses the same column date as DeleteOnColumnDay, but with different confirmation text, and
      ' DeleteAppointment gets mode 1.
      If MessageBox.Show(ResourceStrings.GetString(-2071507447) & Format(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime), ResourceStrings.GetString(-2071582766)) & ResourceStrings.GetString(-2071576657), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
         Try
            Cursor = Cursors.WaitCursor
            DeleteAppointment(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime).ToOADate, 1)
         Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
         Finally
            Cursor = Cursors.Default
         End Try
      End If
   End Sub

   Private Sub DeleteFromColumnMonth(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFromColumnMonthMenuItem.Click
      If MessageBox.Show(ResourceStrings.GetString(-2071507362) & Format(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime), ResourceStrings.GetString(-2071582849)) & ResourceStrings.GetString(-2071576657), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
         Try
            Cursor = Cursors.WaitCursor
            ' CDate parses a string built from resource fragments around the column date's month
            ' and year, so the result follows the current culture's date parsing. The column date
            ' is computed three times from the same inputs.
            DeleteAppointment(CDate(ResourceStrings.GetString(-2071584220) & Month(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime)) & ResourceStrings.GetString(-2071588037) & Year(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime))).ToOADate, 1)
         Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
         Finally
            Cursor = Cursors.Default
         End Try
      End If
   End Sub

   Private Sub DeleteFromColumnYear(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFromColumnYearMenuItem.Click
      'Inserisce evento alla data corrente
      If MessageBox.Show(ResourceStrings.GetString(-2071510624) & Format(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime), ResourceStrings.GetString(-2071583024)) & ResourceStrings.GetString(-2071576657), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
         Try
            Cursor = Cursors.WaitCursor
            ' Only the column date's year is combined with a resource fragment before CDate parses
            ' it and the mode 1 deletion runs.
            DeleteAppointment(CDate(ResourceStrings.GetString(-2071588154) & Year(DateAdd(DateInterval.Day, ColumnIndex, AppSettings.LastRunTime))).ToOADate, 1)
         Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
         Finally
            Cursor = Cursors.Default
         End Try
      End If
   End Sub

   Private Sub DeleteFromProgramDay(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFromProgramDayMenuItem.Click

      ' Unlike the column handlers, this one ignores ColumnIndex and uses LastRunTime itself.
      If MessageBox.Show(ResourceStrings.GetString(-2071507447) & Format(AppSettings.LastRunTime, ResourceStrings.GetString(-2071570527)) & ResourceStrings.GetString(-2071576657), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
         Try
            Cursor = Cursors.WaitCursor
            ' .Date drops LastRunTime's time part, so the OA value passed is a whole number of
            ' days.
            DeleteAppointment(AppSettings.LastRunTime.Date.ToOADate, 1)
         Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
         Finally
            Cursor = Cursors.Default
         End Try
      End If
   End Sub

End Class
