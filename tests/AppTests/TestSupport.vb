' What the tests share: the shipped databases put where the gate looks for them, the gate run in
' this process, as the program's start does, and the one copy of each helper the test files use.
Module TestSupport

    Friend ReadOnly ShippedDatabases As String() = {AuthorizationForm.gs_BD, AuthorizationForm.gs_BD_Contactos, AuthorizationForm.gs_BD_Maestro, AuthorizationForm.gs_BD_Bakup, AuthorizationForm.gs_BD_Control, AuthorizationForm.gs_BD_Co_Loc_BD, AuthorizationForm.gs_BD_Auxiliar1, AuthorizationForm.gs_BD_Auxiliar2}

    ' The data folder under the given application-data folder.
    Friend Function DataFolderIn(ByVal applicationData As String) As String
        Return applicationData & AuthorizationForm.gs_Carpeta_Raiz
    End Function

    ' Under a test host the program's folder is not the test's, so the databases the gate would copy
    ' from there are put in the data folder first; the gate then finds them and only reads them.
    Friend Sub RunGate()
        Dim folder As String = DataFolderIn(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Directory.CreateDirectory(folder)
        For Each name As String In ShippedDatabases
            If Not File.Exists(folder & name) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name.TrimStart("/"c)), folder & name)
        Next
        Dim gate As New AuthorizationForm()
        gate.Show()
        ' Its timer would go on to open the main window; the tests open what they need themselves.
        gate.tmrTimer1.Enabled = False
        gate.Close()
    End Sub

    ' What a control does for the user's click, key or mouse button: its own protected On... method,
    ' which raises the event that the form's handler is joined to.
    Friend Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ' A press on a day of a DBI date calendar: the point of that day's cell in the shown months.
    Friend Sub ClickDay(ByVal calendar As Dbi.WinControl.Date.dbiDate, ByVal day As Date)
        calendar.ShowDate = day
        Dim dayAt As Reflection.MethodInfo = calendar.GetType().GetMethod("DayAt", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For y As Integer = 0 To calendar.Height - 1 Step 3
            For x As Integer = 0 To calendar.Width - 1 Step 3
                If CDate(dayAt.Invoke(calendar, New Object() {New Drawing.Point(x, y)})) = day Then
                    Raise(calendar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                    Return
                End If
            Next
        Next
        Throw New ArgumentException("Day not shown: " & day)
    End Sub

    ' Closes every open window, its message boxes answered with answer: what each test leaves behind.
    Friend Sub CloseOpenForms(ByVal answer As DialogResult)
        Using New BoxAnswerer(answer)
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Not f.IsDisposed Then f.Close()
            Next
        End Using
    End Sub

    ' Runs the step with its message boxes answered and gives back their texts; any other modal window is handed to reply.
    Friend Function Answering(ByVal answer As DialogResult, ByVal action As Action, Optional ByVal reply As Action(Of Form) = Nothing) As List(Of String)
        Using boxes As New BoxAnswerer(answer), dialogs As DialogAnswerer = If(reply Is Nothing, Nothing, New DialogAnswerer(reply))
            action()
            Application.DoEvents()
            Return boxes.Texts
        End Using
    End Function

    ' What the gate's tick does on a start: shows MainMDIP and starts the day clock; gives back the texts of the boxes answered meanwhile.
    Friend Function ShowMainWindow() As List(Of String)
        AppSettings.NextCheckTime = Nothing
        Using boxes As New BoxAnswerer(DialogResult.OK)
            MainMDIP.Show()
            AppSettings.sub_Fecha_Software()
            Return boxes.Texts
        End Using
    End Function

    ' A reminder in Agenda (recurring, inactive, 520 x 330) from start for an hour; gives back its id.
    Friend Function NewAgendaEntry(ByVal title As String, ByVal start As Date, ByVal text As String) As Long
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Agenda (Elem, Agendado, FechaTemp, Fecha, Ancho, Alto, Mensaje, Hora, Recurrencia, Activo) VALUES ('" & title & "', " & Str(start.ToOADate) & ", " & Str(start.ToOADate) & ", " & Str(start.ToOADate) & ", 520, 330, ?, " & Str(start.AddHours(1).ToOADate) & ", 7, 0)", QueryMode.INNER, text)
        Return CLng(DataAccess.DataAccess.GetScalar("SELECT MAX(ID) FROM Agenda", QueryMode.INNER))
    End Function

    ' Presses the accept button of a common dialog's window (print, file); gives back that dialog, or Nothing when f is none.
    Friend Function AcceptCommonDialog(ByVal f As Form) As CommonDialog
        If Not f.GetType().FullName.StartsWith("System.Windows.Forms.CommonDialog") Then Return Nothing
        Dim dialog As CommonDialog = CType(f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), CommonDialog)
        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
        Return dialog
    End Function

    ' The PDF files the PDF printer (cups-pdf) has written so far.
    Friend Function PdfFiles() As String()
        Return If(Directory.Exists("/root/PDF"), Directory.GetFiles("/root/PDF", "*.pdf"), New String() {})
    End Function

    ' How many PDF files the PDF printer has written so far.
    Friend Function PdfCount() As Integer
        Return PdfFiles().Length
    End Function

    ' The PDF printer writes a job's file a moment after it: whether one more than before comes within 15 s.
    Friend Function NewPdfAfter(ByVal before As Integer) As Boolean
        Dim until As Date = Now.AddSeconds(15)
        While Now < until
            If PdfCount() > before Then Return True
            Threading.Thread.Sleep(250)
        End While
        Return False
    End Function

    ' Whether a PDF not among before and holding the text comes from the PDF printer within 15 s.
    Friend Function NewPdfWith(ByVal before As String(), ByVal text As String) As Boolean
        Dim until As Date = Now.AddSeconds(15)
        While Now < until
            For Each pdf As String In PdfFiles().Except(before)
                Using reader As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    If reader.StandardOutput.ReadToEnd().Contains(text) Then Return True
                End Using
            Next
            Threading.Thread.Sleep(500)
        End While
        Return False
    End Function

End Module

' Answers each message box the program shows while it is in use, as a person would, and keeps the
' boxes' texts: Shown counts them.
Friend NotInheritable Class BoxAnswerer
    Implements IDisposable

    Private ReadOnly answer As DialogResult
    Private WithEvents watch As New Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ByVal answer As DialogResult)
        Me.answer = answer
        watch.Start()
    End Sub

    Public ReadOnly Property Shown As Integer
        Get
            Return Texts.Count
        End Get
    End Property

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
            Texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            box.DialogResult = answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        watch.Dispose()
    End Sub

End Class

' Answers the program's modal windows other than message boxes while in use, as BoxAnswerer does the
' boxes: each one found is handed to answer, and its type name kept in Seen.
Friend NotInheritable Class DialogAnswerer
    Implements IDisposable

    Private ReadOnly answer As Action(Of Form)
    Private WithEvents watch As New Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ByVal answer As Action(Of Form))
        Me.answer = answer
        watch.Start()
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.Modal AndAlso w.GetType().Name <> "MessageBoxForm").ToArray()
            Seen.Add(f.GetType().Name)
            answer(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        watch.Dispose()
    End Sub

End Class
