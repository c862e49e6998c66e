''' <summary>
''' Dialog that collects a format name and a file path, validates them, and saves them through
''' DataAccess as an insert or an update of the record keyed by Label10. The caller sets Operation,
''' and for edits the field values, before the form loads. On OK the checks run in a fixed order:
''' name, path, file existence, then a lookup for a clashing name before the write. Only a write
''' that returns 1 sets DialogResult to OK, so the caller learns of success from the dialog result.
''' </summary>
Public NotInheritable Class NewEntryForm
    ''' <summary>
    ''' The caller sets this before showing the form. The code acts only on "Insertar" and
    ''' "Modificar"; any other value makes OK do nothing once validation passes.
    ''' </summary>
    Public Operation As String

#Region " Eventos  "

    'Boton para la busqueda de la ruta
    Private Sub btnAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancel leaves the path already in txtRuta untouched.
        If Me.OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            If Me.OpenFileDialog1.FileName <> String.Empty Then   'Validacion para que no guarde la ruta en Blanco cuand no se seleccione ningun archivo
                Me.txtRuta.Text = Me.OpenFileDialog1.FileName
            End If

        End If
    End Sub

    'Boton para salir
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Closing a modal form this way without setting DialogResult returns Cancel to the caller.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Me.txtNombre.Text = String.Empty Then
            MessageBox.Show("Debe ingresar el Nombre del formato ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtNombre.Focus()
        Else
            If Me.txtRuta.Text = String.Empty Then
                MessageBox.Show("Debe ingresar la Ruta del formato ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtRuta.Focus()

            ElseIf Dir(Me.txtRuta.Text, FileAttribute.Archive) = String.Empty Then ' validar si realmente existe el archivo

                MessageBox.Show("La rura es incorrecta o el archivo no existe ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtRuta.Focus()
                Exit Sub
            Else

                Dim iResult As Integer
                If Me.Operation = "Insertar" Then
                    ' The key is read from Label10 through CLng, so a non-numeric label throws
                    ' here. Single quotes in the name are doubled so they survive inside the query
                    ' text. The write is done only when this two-argument call returns an empty
                    ' result.
                    If DataAccess.DataAccess.Execute("" & CLng(Me.Label10.Text) & "" & Replace(Me.txtNombre.Text, "'", "''") & "", QueryMode.Insert) = String.Empty Then

                        ' The three-argument call returns a count. Only 1 counts as success; any
                        ' other value, such as 0, shows the error and leaves the dialog open.
                        iResult = DataAccess.DataAccess.Execute("" & CLng(Me.Label10.Text) & "" & Replace(Me.txtNombre.Text, "'", "''") & "" & Replace(Me.txtRuta.Text, "'", "''") & "", QueryMode.Insert, String.Empty)
                        If iResult = 1 Then
                            ' On a modal form, setting DialogResult closes it and hands OK back to
                            ' the caller.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            MessageBox.Show("Error en la Insercion de La Cuenta ( ZDocsCheques, 123)", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Ya Existe el nombre del formato ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.txtNombre.Focus()
                        Exit Sub

                    End If

                ElseIf Me.Operation = "Modificar" Then
                    ' This uses the same key conversion, quote doubling and clash check as the
                    ' insert branch, but in update mode.
                    If DataAccess.DataAccess.Execute("" & CLng(Me.Label10.Text) & "" & Replace(Me.txtNombre.Text, "'", "''") & "", QueryMode.Update) = String.Empty Then
                        iResult = DataAccess.DataAccess.Execute("" & CLng(Me.Label10.Text) & "" & Replace(Me.txtNombre.Text, "'", "''") & "" & Replace(Me.txtRuta.Text, "'", "''") & "", QueryMode.Update, String.Empty)

                        If iResult = 1 Then
                            ' Success is judged by the same rule as on insert: the returned count
                            ' must be exactly 1.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            MessageBox.Show("Error en la Insercion de La Cuenta ( ZDocsCheques, 123)", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Ya Existe el nombre del formato ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.txtNombre.Focus()
                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

#End Region

    Private Sub Catalog_Formatos_Cheques_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In edit mode the values the caller set before the form loaded are kept.
        If Me.Operation <> "Modificar" Then
            ' Any value other than "Modificar", including an unset Operation, clears both boxes.
            Me.txtNombre.Text = String.Empty
            Me.txtRuta.Text = String.Empty
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens help through the WinForms Help class, with this form as the parent.
        Help.ShowHelp(Me, "", HelpNavigator.TopicId, "")
    End Sub
End Class
