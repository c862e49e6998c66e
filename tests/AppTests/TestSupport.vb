' What the tests share: the shipped databases put where the gate looks for them, and the gate run in
' this process, as the program's start does.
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
