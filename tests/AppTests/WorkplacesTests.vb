' The workplaces window (OptionsForm2), opened from the main window's menu item: its workplace
' choices, its buttons and the location files that SaveSettings writes for the gate's next start.
Imports Mono.Data.Sqlite

Public Class WorkplacesTests
    Implements IDisposable

    ' The location file of the group GroupBox51 (RadioButton54, TextBox53).
    Private ReadOnly _locationFile As String

    Public Sub New()
        RunGate()
        _locationFile = AppSettings.SixthDatabase & AuthorizationForm.gs_BD_ID_Lugar2
    End Sub

    ' Each test leaves no window and no location file behind it.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.OK)
        File.Delete(_locationFile)
    End Sub

    ' The window as the menu item opens it (its Load shows the program's own boxes), workplaces on
    ' and GroupBox51's folder chosen.
    Private Shared Function OpenWithWorkplaceOn() As OptionsForm2
        ShowMainWindow()
        Answering(DialogResult.OK, Sub() MainMDIP.LugaresDeTrabajoToolStripMenuItem.PerformClick())
        Dim f As OptionsForm2 = My.Forms.OptionsForm2
        f.TabControl1.SelectedTab = f.TabPage3
        f.RadioButton56.PerformClick()
        f.RadioButton54.PerformClick()
        Return f
    End Function

    ' A workplace folder holding DBGeneral\obreren.mdb whose Empresa table carries the serial.
    Private Shared Function WorkplaceFolder(ByVal serial As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "t-workplace-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder & "/DBGeneral")
        Using db As New SqliteConnection("Data Source=" & folder & "/DBGeneral/obreren.mdb")
            db.Open()
            Using cmd As New SqliteCommand("CREATE TABLE Empresa (NumSerie TEXT)", db)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqliteCommand("INSERT INTO Empresa VALUES (?)", db)
                cmd.Parameters.Add(New SqliteParameter() With {.Value = serial})
                cmd.ExecuteNonQuery()
            End Using
        End Using
        SqliteConnection.ClearAllPools()
        Return folder
    End Function

    <Fact>
    Public Sub AcceptWritesTheLocationOfACheckedFolderAndCloses()
        Dim folder As String = WorkplaceFolder("1")
        Dim f As OptionsForm2 = OpenWithWorkplaceOn()
        Assert.True(f.GroupBox51.Enabled And f.TextBox53.Enabled And f.Button52.Enabled)
        f.TextBox53.Text = folder
        Assert.Empty(Answering(DialogResult.OK, Sub() f.Button6.PerformClick()))
        Assert.True(f.IsDisposed)
        Using reader As New BinaryReader(File.OpenRead(_locationFile))
            Assert.Equal(folder, reader.ReadString())
        End Using
        Assert.Equal(folder, AppSettings.SecondDatabase)
    End Sub

    <Fact>
    Public Sub AFolderWithoutTheDatabaseGetsNoLocation()
        Dim folder As String = Path.GetTempPath()
        Dim f As OptionsForm2 = OpenWithWorkplaceOn()
        f.TextBox53.Text = folder
        Assert.Single(Answering(DialogResult.OK, Sub() f.Button6.PerformClick()))
        Assert.False(File.Exists(_locationFile))
        Assert.Equal(AppSettings.SixthDatabase, AppSettings.SecondDatabase)
    End Sub

    <Fact>
    Public Sub CancelClosesAndWritesNothing()
        Dim f As OptionsForm2 = OpenWithWorkplaceOn()
        f.TextBox53.Text = WorkplaceFolder("1")
        f.Button8.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.False(File.Exists(_locationFile))
    End Sub

    <Fact>
    Public Sub WorkplacesOffDisableTheGroupsAndTheSecondRadioItsFolder()
        Dim f As OptionsForm2 = OpenWithWorkplaceOn()
        f.RadioButton55.PerformClick()
        Assert.False(f.TextBox53.Enabled Or f.Button52.Enabled)
        f.RadioButton57.PerformClick()
        Assert.False(f.GroupBox31.Enabled Or f.GroupBox36.Enabled Or f.GroupBox41.Enabled Or f.GroupBox46.Enabled Or f.GroupBox51.Enabled)
    End Sub

    <Fact>
    Public Sub BrowseButtonPutsThePickedFolderIntoItsGroupsBox()
        Dim folder As String = WorkplaceFolder("1")
        Dim f As OptionsForm2 = OpenWithWorkplaceOn()
        ' The dialog opens at the folder; the user accepts it.
        f.FolderBrowserDialog1.SelectedPath = folder
        Using New DialogAnswerer(AddressOf AcceptCommonDialog)
            f.Button52.PerformClick()
        End Using
        Assert.Equal(folder, f.TextBox53.Text)
        Assert.Equal("", f.TextBox38.Text)
    End Sub

End Class
