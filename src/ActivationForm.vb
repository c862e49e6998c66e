Imports Dbi4

Imports System.Timers
Imports System.IO
Imports System.Net

Public NotInheritable Class ActivationForm

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Normalises the customer name to upper case when the field loses focus, so the name later
    ''' sent to the server and stored in db.a is upper-cased unless it is edited again or pasted in
    ''' after focus has left.
    ''' </summary>
    Private Sub NameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus

        If NameTextBox.Text <> String.Empty Then

            NameTextBox.Text = NameTextBox.Text.ToUpper

        End If

    End Sub

    ''' <summary>
    ''' The four key blocks hold five characters each: once a block reaches five characters it is
    ''' upper-cased and focus jumps to the next block, so a key can be typed straight through.
    ''' </summary>
    Private Sub Block1TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Block1TextBox.TextChanged

        If Block1TextBox.TextLength = 5 Then

            Block1TextBox.Text = Block1TextBox.Text.ToUpper
            Block2TextBox.Focus()

        End If

    End Sub

    Private Sub Block2TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Block2TextBox.TextChanged

        If Block2TextBox.TextLength = 5 Then

            Block2TextBox.Text = Block2TextBox.Text.ToUpper
            Block3TextBox.Focus()

        End If

    End Sub

    Private Sub Block3TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Block3TextBox.TextChanged

        If Block3TextBox.TextLength = 5 Then

            Block3TextBox.Text = Block3TextBox.Text.ToUpper
            Block4TextBox.Focus()

        End If

    End Sub

    ''' <summary>
    ''' The last block moves focus to the accept button instead of another block, so Enter or Space
    ''' can confirm at once.
    ''' </summary>
    Private Sub Block4TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Block4TextBox.TextChanged

        If Block4TextBox.TextLength = 5 Then

            Block4TextBox.Text = Block4TextBox.Text.ToUpper
            AcceptButton.Focus()

        End If

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only fills the name field; the key blocks are filled by the paste-all button.
    ''' </summary>
    Private Sub PasteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteButton.Click

        NameTextBox.Text = My.Computer.Clipboard.GetText

    End Sub

    ''' <summary>
    ''' Splits a clipboard key across the four blocks; any clipboard text that is neither 20 nor 23
    ''' characters long is ignored and leaves the blocks unchanged.
    ''' </summary>
    Private Sub PasteAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteAllButton.Click

        Dim Texto As String = My.Computer.Clipboard.GetText

        ' Twenty characters is four blocks of five with no separators, e.g. ABCDEFGHIJKLMNOPQRST
        ' becomes ABCDE, FGHIJ, KLMNO, PQRST.
        If Texto.Length = 4 * 5 Then

            Block1TextBox.Text = Texto.Substring(0, 5)
            Block2TextBox.Text = Texto.Substring(5, 5)
            Block3TextBox.Text = Texto.Substring(10, 5)
            Block4TextBox.Text = Texto.Substring(15, 5)

        ElseIf Texto.Length = (4 * 5) + 3 Then

            ' Twenty-three characters is taken as four blocks with one separator between each, so
            ' characters 5, 11 and 17 are skipped, e.g. ABCDE-FGHIJ-KLMNO-PQRST.
            Block1TextBox.Text = Texto.Substring(0, 5)
            Block2TextBox.Text = Texto.Substring(6, 5)
            Block3TextBox.Text = Texto.Substring(12, 5)
            Block4TextBox.Text = Texto.Substring(18, 5)

        End If

    End Sub

    ''' <summary>
    ''' Checks the name and all four blocks first and only then contacts the registration server;
    ''' each failed check focuses the field to fix and returns before anything is sent.
    ''' </summary>
    Private Sub AcceptButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcceptButton.Click

        If NameTextBox.Text = String.Empty Then

            MessageBox.Show("El campo Nombre está vacío. Por favor, rellénelo.",
                            AppSettings.ErrorCaption,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

            NameTextBox.Focus()
            Exit Sub

        ElseIf Block1TextBox.Text = String.Empty Or
               Block2TextBox.Text = String.Empty Or
               Block3TextBox.Text = String.Empty Or
               Block4TextBox.Text = String.Empty Then

            MessageBox.Show("La llave se encuentra incompleta.", _
                            AppSettings.ErrorCaption, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

            Block1TextBox.Focus()
            Exit Sub

        End If

        ' Every step from the download to writing the files sits in this Try, so a network error,
        ' missing response markers or a non-numeric code all end in the error message below.
        Try

            Cursor = Cursors.WaitCursor

            Dim Nombre As String = NameTextBox.Text

            Dim Codigo As String = Block1TextBox.Text & _
                                   Block2TextBox.Text & _
                                   Block3TextBox.Text & _
                                   Block4TextBox.Text

            ' The machine identifier goes to the server and is later stored in db.a, tying the
            ' activation to this computer.
            Dim MotherBoard As String = MachineIdentity.ReadMachineId()

            ' The value sent as Version is AppSettings.StartupTicks in text form, and the same
            ' value is written to db.a.
            Dim Version As String = AppSettings.StartupTicks.ToString

            Dim url As String = "http://registro.example/Registro.html"

            Dim wc As New WebClient()

            ' Only spaces in the name are replaced by plus signs; the key, machine id and other
            ' parameters go into the query as they are.
            Dim Servidor As String = wc.DownloadString("http://registro.example/Registro.html?Nombre=" & _
                                                       (Replace(Nombre, " ", "+")) & "&Codigo=" & _
                                                       Codigo & "&MotherBoard=" & _
                                                       MotherBoard & "&Version=" & _
                                                       Version & "&Url=" & _
                                                       url & _
                                                       String.Empty)

            ' Cuts out the reply text: it starts 9 characters past the server address and spans
            ' the distance to the terminator marker less 11, e.g. address at index 100 and
            ' terminator at 150 give a start at 109 and a length of 39.
            Dim Serv As String = Servidor.Substring(Servidor.IndexOf("http://registro.example/") + 9, _
                                                        Servidor.IndexOf(" ***///***   ;") - _
                                                        Servidor.IndexOf("http://registro.example/") - 11)
            ' The first character of the reply is a status letter; a letter not handled below
            ' leaves the form with no message.
            Dim Result As String = Serv.Substring(0, 1)

            If Result = "A" Then

                ' A server acceptance still needs the user to confirm in this dialog before any
                ' file is written.
                My.Forms.Dialog.ShowDialog()


                If My.Forms.Dialog.DialogResult = DialogResult.OK Then

                    ' The registration code is everything after the first B in the reply, e.g.
                    ' A12B98765 gives 98765; it must be numeric because it is passed through CLng
                    ' below.
                    Dim CodRegistro As String = Serv.Substring((Serv.IndexOf("B") + 1), (Serv.Length - Serv.IndexOf("B")) - 1)

                    Randomize()
                    ' Rnd gives a value from 0 up to just under 1, so times 10 and rounded into a
                    ' Byte it ends up between 0 and 10.
                    Dim Aleatorio As Byte = Rnd() * 10

                    ' Any earlier licd.dat is deleted so the FileStream below writes a fresh file.
                    If File.Exists(String.Empty & AppSettings.SixthDatabase & "licd.dat") = True Then

                        File.Delete(String.Empty & AppSettings.SixthDatabase & "licd.dat")

                    End If

                    Dim Creabin As New FileStream(String.Empty & AppSettings.SixthDatabase & "licd.dat", FileMode.Create, FileAccess.Write)
                    Dim bw As New BinaryWriter(Creabin)

                    ' The random byte is stored fourth, between random filler values written
                    ' before and after it.
                    bw.Write(ScheduleHelpers.RandomByte())
                    bw.Write(ScheduleHelpers.RandomLong())
                    bw.Write(ScheduleHelpers.RandomShort())
                    bw.Write(Aleatorio)
                    bw.Write(ScheduleHelpers.RandomShort())

                    bw.Dispose()
                    Creabin.Dispose()

                    ' The same random byte and the numeric registration code are handed to
                    ' AppSettings.Reg after licd.dat has been closed.
                    AppSettings.Reg(Aleatorio, CLng(CodRegistro))


                    If File.Exists(String.Empty & AppSettings.SixthDatabase & "db.a") = True Then

                        File.Delete(String.Empty & AppSettings.SixthDatabase & "db.a")

                    End If

                    Dim CreabinAgenda As New FileStream(String.Empty & AppSettings.SixthDatabase & "db.a", FileMode.Create, FileAccess.Write)
                    Dim bwa As New BinaryWriter(CreabinAgenda)

                    ' db.a holds the name, the key, the machine id and the startup ticks, written
                    ' as length-prefixed strings followed by the ticks value.
                    bwa.Write(Nombre)
                    bwa.Write(Codigo)
                    bwa.Write(MotherBoard)
                    bwa.Write(AppSettings.StartupTicks)
                    bwa.Dispose()
                    CreabinAgenda.Dispose()

                    ' db.a is encrypted into db.pdc with the registration code as the key, so
                    ' reading it back needs that same code.
                    FileCrypto.EncryptFile(String.Empty & AppSettings.SixthDatabase & "db.a", String.Empty & AppSettings.SixthDatabase & "db.pdc", CodRegistro)

                    ' The unencrypted db.a is removed once db.pdc exists, leaving only the
                    ' encrypted copy.
                    File.Delete(String.Empty & AppSettings.SixthDatabase & "db.a")


                    ' Restarts the application so it starts again with the new files in place;
                    ' nothing after this line runs.
                    Application.Restart()

                Else

                    ' Cancelling the confirmation dialog writes no files even though the server
                    ' accepted the key.
                    MessageBox.Show("El registro del producto no se ha completado.", _
                                    AppSettings.ErrorCaption, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)

                End If

            ElseIf Result = "I" Then

                MsgBox("Debe revisar la conexion a internet. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            ElseIf Result = "C" Then

                MsgBox("Código no admitido. No se trata de un código empleado en esta aplicación o la magnitud de la Llave no es la correcta. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            ElseIf Result = "R" Then

                MsgBox("La Llave ya se encuentra registrada por lo tanto no es válida. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            ElseIf Result = "N" Then

                MsgBox("Se ha intentado registrar el producto con un nombre no válido. No debe usar el nombre de la empresa involucrada o no utilizar el formato solicitado. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            ElseIf Result = "V" Then

                MsgBox("El registro de este producto no esta actualizado a la última versión disponible. " & _
                       "Descargue la última versión en la web del programa. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            ElseIf Result = "E" Then

                MsgBox("No se ha podido completar el registro. " & _
                       "Si el problema persiste contacte con el desarrollador.", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            MessageBox.Show("No se ha podido registrar el producto. Detalles del error: " & _
                            vbCrLf & ex.Message & String.Empty, _
                            AppSettings.ErrorCaption, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

        Finally

            ' The wait cursor is restored on every path, including errors and the early returns
            ' inside the Try.
            Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click


        ' Opens topic 1010 of Ayuda.chm, a path relative to the current directory.
        Help.ShowHelp(Me, "Ayuda.chm", HelpNavigator.TopicId, "1010")

    End Sub

End Class
