' Handles the editor form's search-next, printing, load-on-open setting, field-name menus, toolbar
' buttons and help. Repeated Find Next clicks share the SearchText and SearchIndex state. A print
' job runs as BeginPrint, which resets PrintOffset, followed by one PrintPage call per page that
' advances it. The two mode menu items and the menuEntry45 dropdown keep their checkmarks in step
' with FirstOptionChecked. Toolbar buttons forward to the menu handlers, so both paths behave the
' same.
Option Strict Off
Option Explicit On
Partial Public NotInheritable Class DocumentEditorForm
    Inherits System.Windows.Forms.Form

#Region "Variables para la Busqueda"
#End Region
    ''' <summary>
    ''' Character index in the editor text where the next printed page starts; it is zeroed by
    ''' ResetPrintOffset and advanced by RenderPage.
    ''' </summary>
    Private PrintOffset As Integer

    ''' <summary>
    ''' Searches forward from SearchIndex, and an empty SearchText does nothing. When no further
    ''' match is found it shows a message and wraps SearchIndex to 0, so the next click starts from
    ''' the top.
    ''' </summary>
    Private Sub FindNext(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEntry29.Click

        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            If SearchText.Length > 0 Then
                Dim puntero As Integer
                puntero = Me.editorBox.Text.IndexOf(SearchText, SearchIndex)
                If puntero >= 0 Then
                    Me.editorBox.SelectionStart = puntero
                    Me.editorBox.SelectionLength = SearchText.Length
                    ' Resuming one character past the match start lets matches overlap: in "aaa"
                    ' searching "aa" finds index 0, then index 1, then reports the end.
                    SearchIndex = puntero + 1
                Else
                    MessageBox.Show("Señor Usuario: La búsqueda ha llegado al final.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SearchIndex = 0
                End If
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Prints only if the user confirms the printer dialog, copying its settings onto printDocument
    ''' first. Print() then raises BeginPrint and the PrintPage events handled below.
    ''' </summary>
    Private Sub ShowPrintDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEntry27.Click

        Try


            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            If printPicker.ShowDialog = DialogResult.OK Then
                printDocument.PrinterSettings = printPicker.PrinterSettings
                printDocument.Print()
            End If
        Catch Ex As Exception
            MessageBox.Show("Problemas con la impresora " & Ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Runs at the start of each print job, so a second print starts at the first character again
    ''' instead of where the last job ended.
    ''' </summary>
    Private Sub ResetPrintOffset(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles printDocument.BeginPrint
        PrintOffset = 0
    End Sub

    ''' <summary>
    ''' Copies the editor's text and formatting into a temporary PrintingRichTextBox, then renders
    ''' one page starting at PrintOffset. The returned value becomes the next start offset. For
    ''' example, with 5000 characters and a return of 2300, HasMorePages is True and the next page
    ''' begins at 2300. The box is disposed on every call.
    ''' </summary>
    Private Sub RenderPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument.PrintPage

        Dim r As New PrintingRichTextBox
        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            r.Text = Me.editorBox.Text
            r.Rtf = Me.editorBox.Rtf

            Me.PrintOffset = r.PrintRichText(Me.PrintOffset, r.TextLength, e)

            If PrintOffset < r.TextLength Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            r.Dispose()
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Stores "true" for the load-on-open setting through SaveSetting, updates the shared flag and
    ''' shows this item as the only checked one.
    ''' </summary>
    Private Sub SelectFirstMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yesPrivateMenuItem.Click

        SaveSetting(appName:="AgendaObreren", _
                    section:="AutoLoadDocument", _
                    key:="OnLoadDocument", _
                    setting:="true")

        FirstOptionChecked = True
        yesPrivateMenuItem.Checked = True
        noPrivateMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Stores "false" for the same setting, so the two items overwrite a single stored value and
    ''' stay mutually exclusive.
    ''' </summary>
    Private Sub SelectSecondMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noPrivateMenuItem.Click

        SaveSetting(appName:="AgendaObreren", _
                    section:="AutoLoadDocument", _
                    key:="OnLoadDocument", _
                    setting:="false")

        FirstOptionChecked = False
        yesPrivateMenuItem.Checked = False
        noPrivateMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Turns the timer off so it stops firing on its own, then runs the auto-save tick handler once
    ''' directly.
    ''' </summary>
    Private Sub DisableAndForward(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEntry42.Click
        Me.timer.Enabled = False
        OnAutoSaveTick(sender, e)
    End Sub

    ''' <summary>
    ''' Re-applies the checkmarks from FirstOptionChecked each time the submenu opens, so they match
    ''' the flag even if it changed elsewhere.
    ''' </summary>
    Private Sub UpdateModeChecks(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEntry45.DropDownOpening

        If FirstOptionChecked Then
            yesPrivateMenuItem.Checked = True
            noPrivateMenuItem.Checked = False
        Else
            yesPrivateMenuItem.Checked = False
            noPrivateMenuItem.Checked = True
        End If

    End Sub

    Private Sub ShowHelpTopic(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpMenuItem.Click

        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), Windows.Forms.HelpNavigator.Topic, "/WINDOWS/Documentos_Rich.htm")

    End Sub

    ''' <summary>
    ''' On form load, renames menu entries from the query rows: Tipo values 1 through 15 map in
    ''' order to menuEntry9 through menuEntry23. Other Tipo values are ignored, and a later row with
    ''' the same Tipo overwrites the earlier text.
    ''' </summary>
    Private Sub LoadFieldValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objReader As System.Data.OleDb.OleDbDataReader
        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            objReader = DataAccess.DataAccess.ObtenerLector(ResourceStrings.cxg(-2071574128), QueryMode.Documents)
            If objReader.HasRows = True Then
                While objReader.Read()

                    Select Case CInt(objReader("Tipo"))
                        ' The leading "&" makes the first character of Nombre the item's access
                        ' key; Tipo 3 with Nombre "Obra" gives menuEntry11 the text "&Obra".
                        Case 1 : Me.menuEntry9.Text = "&" & CStr(objReader("Nombre"))
                        Case 2 : Me.menuEntry10.Text = "&" & CStr(objReader("Nombre"))
                        Case 3 : Me.menuEntry11.Text = "&" & CStr(objReader("Nombre"))
                        Case 4 : Me.menuEntry12.Text = "&" & CStr(objReader("Nombre"))
                        Case 5 : Me.menuEntry13.Text = "&" & CStr(objReader("Nombre"))
                        Case 6 : Me.menuEntry14.Text = "&" & CStr(objReader("Nombre"))
                        Case 7 : Me.menuEntry15.Text = "&" & CStr(objReader("Nombre"))
                        Case 8 : Me.menuEntry16.Text = "&" & CStr(objReader("Nombre"))
                        Case 9 : Me.menuEntry17.Text = "&" & CStr(objReader("Nombre"))
                        Case 10 : Me.menuEntry18.Text = "&" & CStr(objReader("Nombre"))
                        Case 11 : Me.menuEntry19.Text = "&" & CStr(objReader("Nombre"))
                        Case 12 : Me.menuEntry20.Text = "&" & CStr(objReader("Nombre"))
                        Case 13 : Me.menuEntry21.Text = "&" & CStr(objReader("Nombre"))
                        Case 14 : Me.menuEntry22.Text = "&" & CStr(objReader("Nombre"))
                        Case 15 : Me.menuEntry23.Text = "&" & CStr(objReader("Nombre"))
                    End Select

                End While
            End If
        Catch Ex As Exception
            MessageBox.Show("Problemas con la impresora " & Ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The reader is closed only if it was obtained, so a failure inside ObtenerLector
            ' skips the close call.
            If objReader IsNot Nothing Then
                DataAccess.DataAccess.Cerrar_Lector_BD(QueryMode.Documents)
            End If
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar Save button runs the same handler as the auto-save timer.
    ''' </summary>
    Private Sub SaveFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        OnAutoSaveTick(sender, e)
    End Sub

    ''' <summary>
    ''' Reuses the menu print path, including its printer dialog and error handling.
    ''' </summary>
    Private Sub PrintMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printButton.Click
        ShowPrintDialog(sender, e)
    End Sub

    Private Sub UndoFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undoButton.Click
        UndoEdit(sender, e)
    End Sub

    Private Sub RedoFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles redoButton.Click
        RedoEdit(sender, e)
    End Sub

    ''' <summary>
    ''' Copy, cut and paste act directly on the editor's current selection and the system clipboard.
    ''' </summary>
    Private Sub CopyFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyButton.Click
        Me.editorBox.Copy()
    End Sub

    Private Sub CutFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cutButton.Click
        Me.editorBox.Cut()
    End Sub

    Private Sub PasteFromClipboard(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pasteButton.Click
        Me.editorBox.Paste()
    End Sub

    Private Sub ChooseFontFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontButton.Click
        ChooseFont(sender, e)
    End Sub

    Private Sub ChooseTextColorFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textColorButton.Click
        ChooseTextColor(sender, e)
    End Sub

    Private Sub EditCustomColorsFromToolbar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backColorButton.Click
        EditCustomColors(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the same help file and topic as the help menu item.
    ''' </summary>
    Private Sub ShowHelpIndex(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpButton.Click

        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), Windows.Forms.HelpNavigator.Topic, "/WINDOWS/Documentos_Rich.htm")

    End Sub
End Class
