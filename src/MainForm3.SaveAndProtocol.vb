' Saves the open protocol record back to the Entrate table, copies its attached file into the
' documents folder and tracks unsaved edits. SaveRecord runs one of two UPDATE statements, chosen
' by HolderRadio, each reading its own set of boxes. For the first set it calls
' CopyAttachmentToFolder first, so the Documento column gets the copied file's name.
' ValidateSelections builds CurrentCode, which that branch stores as Tipo_Corrispondenza.
' AppSettings.IsContactCardChanged is the shared unsaved flag: the load handler clears it, the
' date and combo handlers and ValidateSelections set it, a successful save clears it, and
' HandleFormClosing checks it.
#Region "Imports"

Imports System.IO
Imports System.Data.OleDb
Imports System.Deployment.Application

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Imports dbiDayView

#End Region 'Imports

Partial Public NotInheritable Class MainForm3
    Inherits Form

#Region "Variables"

#Region "Public Variables"

#End Region 'Public Variables

#Region "Private Constants"

    ' Registry place of the window size: HandleFormLoad reads it and SaveWindowSize (MainForm3.PhoneGrid)
    ' writes it. The defaults are the designer size, so nothing stored means no change.
    Private Const cstrNomeAgenda As String = "AgendaObreren"
    Private Const cstrSezioneSettings As String = "Contatto"
    Private Const cstrWidthHistory1 As String = "Larghezza"
    Private Const cstrHeightHistory1 As String = "Altezza"
    ''' <summary>
    ''' Kept as text because GetSetting takes a string default; HandleFormLoad compares the read
    ''' value with the literals 891 and 641, so a stored size equal to the designer size is not
    ''' applied again.
    ''' </summary>
    Private Const cstrWidth As String = "891"
    Private Const cstrHeight As String = "641"

    ' Placeholder texts put in the boxes at load; they stay Silver until a value is entered.
    Private Const cstrTitoloProfilo As String = "Titolo"
    Private Const strMittente As String = "Mittente"
    ''' <summary>
    ''' strMittente and cstrMittente hold the same text; HandleFormLoad puts strMittente in
    ''' SecondHintTextBox and cstrMittente in ThirdHintTextBox.
    ''' </summary>
    Private Const cstrMittente As String = "Mittente"
    Private Const cstrDestinatario As String = "Destinatario"
    ''' <summary>
    ''' Despite its name, this is the placeholder that HandleFormLoad puts in iptxtFileHistory, the
    ''' attachment path box.
    ''' </summary>
    Private Const strCategorie As String = "Categorie"

    ''' <summary>
    ''' Question shown by HandleFormClosing while the unsaved flag is set; answering No keeps the
    ''' form open.
    ''' </summary>
    Private Const MessageNonSalvato As String = "Documento non salvato. Chiudere senza salvare?"

    ' The protocol register is in the place 1 database (AppSettings.FirstDatabase folder), and its
    ' documents in a folder under it.
    Private Const strCnProt As String = AuthorizationForm.gs_OleDb_Jet
    Private Const ProtocolDatabase As String = AuthorizationForm.gs_BD_Psw_Lugar1
    ''' <summary>
    ''' Appended straight after AppSettings.FirstDatabase with no separator check, so every
    ''' attachment path is FirstDatabase &amp; "/Documenti/" &amp; file name.
    ''' </summary>
    Private Const DocumentsFolder As String = "/Documenti/"
    ' Separator before the file name in a chosen path.
    Private ReadOnly PathSeparator As String = Path.DirectorySeparatorChar
    ' Query of the recipients listed in the two note combos.
    Private Const ComboDestinatario As String = "SELECT Nessuno FROM Destinatari ORDER BY Nessuno"

#End Region 'Private Constants

#End Region 'Variables

#Region "Metodi"

#Region "Public Sub"

    ''' <summary>
    ''' Writes the form's fields over the existing Entrate row whose Progressivo equals
    ''' LabelNine.Text. The HolderRadio branch writes the first set of boxes, including the dates,
    ''' flags and lead values; the other branch writes the second set. Exactly one updated row
    ''' counts as success: the unsaved flag is cleared, the toolbar and grid are refreshed and the
    ''' contacts list is reloaded if it is open. Any other count, or a missing number, shows a
    ''' warning and returns early, skipping those refreshes. The Finally block still closes the
    ''' connection and resets the cursor.
    ''' </summary>
    Public Sub SaveRecord()
        Dim agg As Integer
        Dim incaricati As String
        Dim nota As String

        Dim conn As OleDbConnection = Nothing
        Dim cmdci As New OleDbCommand
        ' A single LongVarWChar parameter carries the rich-text body; each branch sets its Value
        ' from its own notes box and adds it at the Corpo position.
        Dim oledbParameter As New OleDbParameter("@Corpo", OleDbType.LongVarWChar)

        Try

            Me.Cursor = Cursors.WaitCursor

            If HolderRadio.Checked Then

                ' Runs before the parameters are read, because it may replace
                ' iptxtFileHistory.Text with the bare file name or clear it. A failed copy throws
                ' into this method's Catch, so nothing is saved. After the Cancel or invalid-path
                ' early returns, saving goes on with the text unchanged.
                CopyAttachmentToFolder()

                ' A Silver box still shows its placeholder, so it is saved as an empty string
                ' rather than as the placeholder text.
                If SecondHintTextBox.ForeColor = Color.Silver Then
                    incaricati = String.Empty
                Else
                    incaricati = SecondHintTextBox.Text
                End If

                ' With no registration number, a message is written through WriteMessageW and
                ' LabelNine is filled from LeggiProssimoCampoW on Entrate. The update runs only if
                ' that leaves LabelNine non-empty.
                If LabelNine.Text = String.Empty Then
                    DataAccess.DataAccess.WriteMessageW("No. di registrazione mancante" _
                   & FirstHintTextBox.Text _
                   & " mittente/Destinatario: " _
                   & incaricati _
                   & ".", QueryMode.Protocol, String.Empty)
                    LabelNine.Text = DataAccess.DataAccess.LeggiProssimoCampoW("Entrate", QueryMode.Protocol).ToString
                End If

                If LabelNine.Text <> String.Empty Then

                    Dim strMittente As String
                    Dim strDestinatario As String

                    If ThirdHintTextBox.ForeColor = Color.Silver Then
                        strMittente = String.Empty
                    Else
                        strMittente = ThirdHintTextBox.Text
                    End If

                    If FourthHintTextBox.ForeColor = Color.Silver Then
                        strDestinatario = String.Empty
                    Else
                        strDestinatario = FourthHintTextBox.Text
                    End If

                    ' "Nessuno" is the fixed first entry added at load, and it is stored as an
                    ' empty Nota.
                    If ComboBoxFour.Text = "Nessuno" Then
                        nota = String.Empty
                    Else
                        nota = ComboBoxFour.Text
                    End If

                    ' ValidateSelections normally sets CurrentCode; if it has not run or left it
                    ' empty, "Mittente" is stored as Tipo_Corrispondenza.
                    If CurrentCode = String.Empty Then
                        CurrentCode = "Mittente"
                    End If

                    ' Empty boxes are stored as "-", the same value HandleFormLoad puts in these
                    ' boxes.
                    If Me.txtProgrpec.Text = String.Empty Then Me.txtProgrpec.Text = "-"
                    If Me.txtMezzo.Text = String.Empty Then Me.txtMezzo.Text = "-"
                    If Me.txtinoltrada.Text = String.Empty Then Me.txtinoltrada.Text = "-"

                    Dim DateConsegna As Long
                    Dim DateScadenza As Long
                    Dim DateEvasione As Long

                    ' "__/__/____" is the empty input mask, stored as 0. Otherwise the date part's
                    ' OLE Automation serial is stored as a whole-day Long, so a time of day never
                    ' changes the value.
                    If DropDate.Text = "__/__/____" Then
                        DateConsegna = 0
                    Else
                        DateConsegna = CLng(DropDate.Date.Date.ToOADate)
                    End If

                    If txtDataScadenza.Text = "__/__/____" Then
                        DateScadenza = 0
                    Else
                        DateScadenza = CLng(txtDataScadenza.Date.Date.ToOADate)
                    End If

                    If txtDataEvasione.Text = "__/__/____" Then
                        DateEvasione = 0
                    Else
                        DateEvasione = CLng(txtDataEvasione.Date.Date.ToOADate)
                    End If

                    Dim Evaso As Boolean
                    Dim Informativa As Boolean
                    Dim pec As Boolean

                    ' Index 0 and no selection (-1) both give False. Any later entry gives True,
                    ' the same test UpdateIndicatorImage uses to pick its image.
                    If ComboBoxThree.SelectedIndex > 0 Then
                        Evaso = True
                    Else
                        Evaso = False
                    End If

                    If ComboBoxTwo.SelectedIndex > 0 Then
                        Informativa = True
                    Else
                        Informativa = False
                    End If

                    If CategoryComboBox.SelectedIndex > 0 Then
                        pec = True
                    Else
                        pec = False
                    End If

                    Dim Antepos1 As Integer

                    ' Indexes below 2, including -1 after the date is cleared, give 0. Indexes 2
                    ' to 7 map to 1, 2, 3, 7, 15 and 30, so index 5 is stored as 7. An index above
                    ' 7 leaves the Integer at its default 0.
                    If ComboBoxThree.SelectedIndex < 2 Then
                        Antepos1 = 0
                    Else

                        Select Case ComboBoxThree.SelectedIndex

                            Case 2
                                Antepos1 = 1
                            Case 3
                                Antepos1 = 2
                            Case 4
                                Antepos1 = 3
                            Case 5
                                Antepos1 = 7
                            Case 6
                                Antepos1 = 15
                            Case 7
                                Antepos1 = 30

                        End Select

                    End If

                    Dim Antepos2 As Integer

                    If ComboBoxTwo.SelectedIndex < 2 Then
                        Antepos2 = 0
                    Else
                        Select Case ComboBoxTwo.SelectedIndex

                            Case 2
                                Antepos2 = 1
                            Case 3
                                Antepos2 = 2
                            Case 4
                                Antepos2 = 3
                            Case 5
                                Antepos2 = 7
                            Case 6
                                Antepos2 = 15
                            Case 7
                                Antepos2 = 30

                        End Select
                    End If

                    Dim Antepos3 As Integer

                    If CategoryComboBox.SelectedIndex < 2 Then
                        Antepos3 = 0
                    Else
                        Select Case CategoryComboBox.SelectedIndex

                            Case 2
                                Antepos3 = 1
                            Case 3
                                Antepos3 = 2
                            Case 4
                                Antepos3 = 3
                            Case 5
                                Antepos3 = 7
                            Case 6
                                Antepos3 = 15
                            Case 7
                                Antepos3 = 30

                        End Select
                    End If

                    ' The connection string is the Jet provider prefix followed by the place 1
                    ' folder and the protocol database name, so FirstDatabase must end where the
                    ' file name can follow directly.
                    Dim cnString As String = strCnProt & AppSettings.FirstDatabase & ProtocolDatabase

                    conn = New OleDbConnection(cnString)
                    conn.Open()
                    cmdci.Connection = conn

                    ' The dates, flags and lead values are written into the SQL text rather than
                    ' passed as parameters. The Booleans become the words True or False through
                    ' string concatenation. CLng on LabelNine.Text throws for a non-numeric
                    ' number, and the Catch reports it.
                    cmdci.CommandText = "UPDATE Entrate SET Oggetto = ?" _
                    & ", Incaricati = ?" _
                    & ", Nota = ?" _
                    & ", Documento = ?" _
                    & ", Mittente = ?" _
                    & ", Destinatario = ?" _
                    & ", Annotazione = ?" _
                    & ", Categoria = ?" _
                    & ", Tipo_Documento = ?" _
                    & ", Classificazione = ?" _
                    & ", Mezzo_Invio = ?" _
                    & ", Cit_Pag_fasc = ?" _
                    & ", Data_Ricezione = ?" _
                    & ", Num_Prot_Ricezione = ?" _
                    & ", Prot_Mitt_Arr = ?" _
                    & ", Inoltrato_a = ?" _
                    & ", Cronologico_Classificazione = ?" _
                    & ", Tipo_Corrispondenza = ?" _
                    & ", Cronologico_Categoria = ?" _
                    & ", Cronologico_TipoDoc = ?" _
                    & ", Riferimento = ?" _
                    & ", Fascicolo = ?" _
                    & ", Pratica = ?" _
                    & ", Ufficio = ?" _
                    & ", Progr_PEC = ?" _
                    & ", Mezzo = ?" _
                    & ", Inoltrata_da = ?" _
                    & ", DataConsegna = " & DateConsegna _
                    & ", DataScadenza = " & DateScadenza _
                    & ", DataEvasione = " & DateEvasione _
                    & ", Evaso = " & Evaso _
                    & ", Informativa = " & Informativa _
                    & ", PEC = " & pec _
                    & ", Largh_Pre_Scaden = " & Antepos1 _
                    & ", Largh_Pre_Riserv = " & Antepos2 _
                    & ", Largh_Pre_Evasio = " & Antepos3 _
                    & ", Corpo = ?, Vocedest = ?" _
                    & ", Campo_Extra1 = ?" _
                    & ", Campo_Extra2 = ?" _
                    & " WHERE Progressivo = " & CLng(LabelNine.Text) _
                    & String.Empty

                    ' OleDb matches parameters by position, not by name, so these Add calls must
                    ' follow the order of the ? marks exactly. That gives 27 values, then Corpo,
                    ' then the last three. Adding or moving a column means moving its Add call to
                    ' the same place.
                    cmdci.Parameters.AddWithValue("@Oggetto", FirstHintTextBox.Text)
                    cmdci.Parameters.AddWithValue("@Incaricati", incaricati)
                    cmdci.Parameters.AddWithValue("@Nota", nota)
                    cmdci.Parameters.AddWithValue("@Documento", iptxtFileHistory.Text)
                    cmdci.Parameters.AddWithValue("@Mittente", strMittente)
                    cmdci.Parameters.AddWithValue("@Destinatario", strDestinatario)
                    cmdci.Parameters.AddWithValue("@Annotazione", txtAnnotazioneEntrata.Text)
                    cmdci.Parameters.AddWithValue("@Categoria", LabelThree.Text)
                    cmdci.Parameters.AddWithValue("@Tipo_Documento", MenuItemSeven.Text)
                    cmdci.Parameters.AddWithValue("@Classificazione", cmbCategoriaEntrata.Text)
                    cmdci.Parameters.AddWithValue("@Mezzo_Invio", MenuItemSix.Text)
                    cmdci.Parameters.AddWithValue("@Cit_Pag_fasc", LabelOne.Text)
                    cmdci.Parameters.AddWithValue("@Data_Ricezione", SecondFieldLabel.Text)
                    cmdci.Parameters.AddWithValue("@Num_Prot_Ricezione", ThirdFieldLabel.Text)
                    cmdci.Parameters.AddWithValue("@Prot_Mitt_Arr", LabelTen.Text)
                    cmdci.Parameters.AddWithValue("@Inoltrato_a", LabelSeven.Text)
                    cmdci.Parameters.AddWithValue("@Cronologico_Classificazione", cmbTiposaeEntrata.Text)
                    cmdci.Parameters.AddWithValue("@Tipo_Corrispondenza", CurrentCode)
                    cmdci.Parameters.AddWithValue("@Cronologico_Categoria", LabelFive.Text)
                    cmdci.Parameters.AddWithValue("@Cronologico_TipoDoc", LabelThirteen.Text)
                    cmdci.Parameters.AddWithValue("@Riferimento", cmbclassificazioneEntrata.Text)
                    cmdci.Parameters.AddWithValue("@Fascicolo", LabelNine.Text)
                    cmdci.Parameters.AddWithValue("@Pratica", LabelEleven.Text)
                    cmdci.Parameters.AddWithValue("@Ufficio", LabelEight.Text)
                    cmdci.Parameters.AddWithValue("@Progr_PEC", txtProgrpec.Text)
                    cmdci.Parameters.AddWithValue("@Mezzo", txtMezzo.Text)
                    cmdci.Parameters.AddWithValue("@Inoltrata_da", txtinoltrada.Text)

                    ' The body is saved as RTF, keeping its formatting, rather than as plain text.
                    oledbParameter.Value = NotesBox.Rtf
                    cmdci.Parameters.Add(oledbParameter)

                    cmdci.Parameters.AddWithValue("@Vocedest", txtAdditional1.Text)
                    cmdci.Parameters.AddWithValue("@Campo_Extra1", TextBoxThree.Text)
                    cmdci.Parameters.AddWithValue("@Campo_Extra2", TextBoxTwo.Text)
                    agg = cmdci.ExecuteNonQuery()

                    ' Any count other than 1 means no row had that Progressivo, or more than one
                    ' did; the record is then reported as not registered.
                    If agg = 1 Then

                        If conn.State <> ConnectionState.Closed Then
                            conn.Close()
                        End If

                        ' IsContactCardChanged is the unsaved-changes flag: HandleFormClosing asks for
                        ' confirmation while it is True, so it is cleared only after a successful
                        ' update.
                        AppSettings.IsContactCardChanged = False

                        MessageBox.Show("Documento salvato con successo e chiuso.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("ATTENZIONE" _
                           & vbCrLf _
                           & "Documento non registrato!" _
                           & vbCrLf _
                           & "Verificare i campi inseriti", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                Else
                    MessageBox.Show("ATTENZIONE" _
                     & vbCrLf _
                     & "Documento non registrato!" _
                     & vbCrLf _
                     & "Verificare i campi inseriti", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else

                ' The second branch logs only the cmbDestinataUscita text, because it has no
                ' FirstHintTextBox or incaricati value.
                If LabelNine.Text = String.Empty Then
                    DataAccess.DataAccess.WriteMessageW("No. di registrazione mancante" _
                   & " mittente/Destinatario: " _
                   & cmbDestinataUscita.Text _
                   & ".", QueryMode.Protocol, String.Empty)
                    LabelNine.Text = DataAccess.DataAccess.LeggiProssimoCampoW("Entrate", QueryMode.Protocol).ToString
                End If

                If LabelNine.Text <> String.Empty Then

                    Dim cnString As String = strCnProt & AppSettings.FirstDatabase & ProtocolDatabase

                    conn = New OleDbConnection(cnString)
                    conn.Open()
                    cmdci.Connection = conn

                    ' Same "Nessuno" rule as the first branch, but read from ComboBoxFive, the
                    ' combo for the second set of boxes.
                    If ComboBoxFive.Text = "Nessuno" Then
                        nota = String.Empty
                    Else
                        nota = ComboBoxFive.Text
                    End If

                    ' This statement has 17 ? marks and no values inlined except the WHERE key.
                    ' The Add calls below must match them in order, with the shared body parameter
                    ' in the Corpo position.
                    cmdci.CommandText = "UPDATE Entrate SET Oggetto = ?" _
                    & ", Incaricati = ?" _
                    & ", Nota = ?" _
                    & ", Oggetto_Uscita = ?" _
                    & ", Destinatario = ?" _
                    & ", Data_Invio = ?" _
                    & ", Inoltrato_a = ?" _
                    & ", Cronologico_Classificazione = ?" _
                    & ", Protocollo_Uscita = ?" _
                    & ", Riferimento = ?" _
                    & ", Fascicolo = ?" _
                    & ", Pratica = ?" _
                    & ", Ufficio = ?" _
                    & ", Corpo = ?, Vocedest = ?" _
                    & ", Campo_Extra1 = ?" _
                    & ", Campo_Extra2 = ?" _
                    & " WHERE Progressivo = " & CLng(LabelNine.Text) _
                    & String.Empty

                    ' Several columns here are filled from boxes whose names differ from the
                    ' column, for example Oggetto from cmbDestinataUscita and Riferimento from
                    ' CmbmezzoUscita. The pairing is by position in the Add order only.
                    cmdci.Parameters.AddWithValue("@Oggetto", cmbDestinataUscita.Text)
                    cmdci.Parameters.AddWithValue("@Incaricati", lblMittenteUscita.Text)
                    cmdci.Parameters.AddWithValue("@Nota", nota)
                    cmdci.Parameters.AddWithValue("@Oggetto_Uscita", txtAnnotazioneUscita.Text)
                    cmdci.Parameters.AddWithValue("@Destinatario", TextBoxEight.Text)
                    cmdci.Parameters.AddWithValue("@Data_Invio", TextBoxSeven.Text)
                    cmdci.Parameters.AddWithValue("@Inoltrato_a", cmbCategoriaUscita.Text)
                    cmdci.Parameters.AddWithValue("@Cronologico_Classificazione", cmbTiposaeUscita.Text)
                    cmdci.Parameters.AddWithValue("@Protocollo_Uscita", cmbclassificazioneUscita.Text)
                    cmdci.Parameters.AddWithValue("@Riferimento", CmbmezzoUscita.Text)
                    cmdci.Parameters.AddWithValue("@Fascicolo", txtcitazionepaginaUscita.Text)
                    cmdci.Parameters.AddWithValue("@Pratica", txtprognumUscita.Text)
                    cmdci.Parameters.AddWithValue("@Ufficio", txtprognumcateUscita.Text)

                    oledbParameter.Value = NotesBox2.Rtf
                    cmdci.Parameters.Add(oledbParameter)

                    cmdci.Parameters.AddWithValue("@Vocedest", TextBoxNine.Text)
                    cmdci.Parameters.AddWithValue("@Campo_Extra1", SecondDetailBox8.Text)
                    cmdci.Parameters.AddWithValue("@Campo_Extra2", TextBoxTen.Text)
                    agg = cmdci.ExecuteNonQuery()

                    If agg = 1 Then

                        If conn.State <> ConnectionState.Closed Then
                            conn.Close()
                        End If

                        AppSettings.IsContactCardChanged = False
                        Application.DoEvents()

                        MessageBox.Show("Documento salvato con successo e chiuso.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("ATTENZIONE" _
                            & vbCrLf _
                            & "Documento non registrato!" _
                            & vbCrLf _
                            & "Verificare i campi inseriti", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                Else
                    MessageBox.Show("ATTENZIONE" _
                       & vbCrLf _
                       & "Documento non registrato!" _
                       & vbCrLf _
                       & "Verificare i campi inseriti", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If

            ' The DoEvents calls let pending paint messages run so the toolbar and grid redraw
            ' before mySet and the list reload.
            Application.DoEvents()
            Me.myc1RichZgl01ToolStrip.Refresh()
            Application.DoEvents()
            Me.C1FlexGrid1.Refresh()
            Application.DoEvents()

            AppSettings.mySet()

            ' The contacts list form is reloaded only while it is open, so it shows the updated
            ' record.
            If AppSettings.IsContactsListOpen Then
                My.Forms.AgendaDraggerForm.LoadGrid()
            End If

        Catch ex As Exception

            MessageBox.Show("Rilevato Errore: " & ex.Message & String.Empty, _
                 AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally

            ' Runs on every path, including the Exit Sub returns and exceptions. Close on an
            ' already-closed OleDbConnection does nothing, so closing it again after a successful
            ' save is harmless.
            If conn IsNot Nothing Then conn.Close()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Copies the file named in iptxtFileHistory into the documents folder under FirstDatabase,
    ''' then replaces the box text with the file name alone. For example, "C:\docs\a.pdf" is copied
    ''' to FirstDatabase &amp; "/Documenti/a.pdf" and the box becomes "a.pdf". If a file with that
    ''' name is already there, Yes deletes it and copies again, No keeps it, and Cancel returns with
    ''' the text unchanged. Text with no separator must already name a file in the documents folder.
    ''' </summary>
    Public Sub CopyAttachmentToFolder()

        ' Black text means a real path was entered. Any other color is the Silver placeholder,
        ' which is cleared so SaveRecord stores an empty Documento.
        If iptxtFileHistory.ForeColor = Color.Black Then

            Dim txtPath As String = iptxtFileHistory.Text.Trim
            Dim strOrgPath As String = txtPath

            If txtPath.Contains(PathSeparator) Then

                Dim thePosition As Integer = txtPath.LastIndexOf(PathSeparator)
                Dim strFileName As String

                If thePosition = txtPath.Length Then

                    txtPath = txtPath.Remove(txtPath.Length - 1)

                Else

                    ' The file name is the text after the last PathSeparator, and the destination
                    ' path is built from that name alone.
                    strFileName = txtPath.Substring(thePosition + 1)
                    strOrgPath = strFileName

                End If

                ' The copy needs the source to exist; a missing source or a locked target throws
                ' to the caller.
                If Not File.Exists(String.Empty & AppSettings.FirstDatabase _
                    & DocumentsFolder & strOrgPath & String.Empty) Then

                    Dim strSourceFileName As String = iptxtFileHistory.Text
                    File.Copy(strSourceFileName, String.Empty & AppSettings.FirstDatabase _
                    & DocumentsFolder & strOrgPath & String.Empty)

                Else

                    Dim myResult As DialogResult = MessageBox.Show( _
                    "Selezionare 'Ok' per sovrascrivere il documento selezionato." & vbCrLf _
                    & "Selezionare 'No' per spostare il documento selezionato in: " _
                    & DocumentsFolder & " rinominandolo." & vbCrLf _
                    & "Selezionare 'Annulla' per annullare.", _
                    AppSettings.ErrorCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    ' For Cancel the method returns before the box text is changed, so the caller
                    ' still sees the full typed path.
                    If myResult = Windows.Forms.DialogResult.Cancel Then

                        Exit Sub

                    ElseIf myResult = Windows.Forms.DialogResult.Yes Then

                        File.Delete(String.Empty & AppSettings.FirstDatabase _
                       & DocumentsFolder & strOrgPath & String.Empty)

                        Dim strSourceFileName As String = iptxtFileHistory.Text

                        File.Copy(strSourceFileName, String.Empty & AppSettings.FirstDatabase _
                        & DocumentsFolder & strOrgPath & String.Empty)

                    End If

                End If

                ' Reached after a fresh copy, Yes or No; the box keeps only the name, which is
                ' what SaveRecord stores as Documento.
                iptxtFileHistory.Text = strOrgPath

            Else

                ' A bare name is accepted only if that file is already in the documents folder;
                ' otherwise the message is shown and the text is left as typed.
                If Not File.Exists(String.Empty & AppSettings.FirstDatabase _
                    & DocumentsFolder & strOrgPath & String.Empty) Then
                    MessageBox.Show( _
                    "Il percorso in cui copiare il file selezionato" & vbCrLf _
                    & "non è valido.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                End If

            End If

        Else
            iptxtFileHistory.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Returns False when more than two of the five checked labels have a PaleGreen background. It
    ''' also builds CurrentCode by joining the texts of the marked labels in a fixed order. The
    ''' labels are checked in three stages, and once the count passes 2 the rest are not looked at
    ''' and the unsaved flag is not set. For example, LabelOne and SecondFieldLabel marked give 2
    ''' and "Categoria - Mittente - "; if LabelTen is also marked the count reaches 3 and the result
    ''' is False.
    ''' </summary>
    Public Function ValidateSelections() As Boolean

        ' Reset first so texts from an earlier call never carry over into the new code.
        CurrentCode = String.Empty

        Dim blnCheckFieldCount As Boolean
        Dim intCampiAggiunti As Integer

        Dim iLoop As Integer

        blnCheckFieldCount = True

        If LabelOne.BackColor = Color.PaleGreen Then
            intCampiAggiunti = intCampiAggiunti + 1
            CurrentCode = "Categoria - "
        End If

        If SecondFieldLabel.BackColor = Color.PaleGreen Then
            intCampiAggiunti = intCampiAggiunti + 1
            CurrentCode = CurrentCode & "Mittente - "
        End If

        If ThirdFieldLabel.BackColor = Color.PaleGreen Then
            intCampiAggiunti = intCampiAggiunti + 1
            CurrentCode = CurrentCode & "Destinatario"
        End If

        ' Three labels already marked in the first group end the check here, leaving CurrentCode
        ' with all three texts.
        If intCampiAggiunti > 2 Then

            blnCheckFieldCount = False

        Else

            If LabelTen.BackColor = Color.PaleGreen Then
                intCampiAggiunti = intCampiAggiunti + 1
                CurrentCode = CurrentCode & "No Protocollo prima entrata/uscita"
            End If

            If intCampiAggiunti > 2 Then

                blnCheckFieldCount = False

            Else

                If LabelSeven.BackColor = Color.PaleGreen Then
                    intCampiAggiunti = intCampiAggiunti + 1
                    CurrentCode = CurrentCode & "No Protocollo successivi"
                End If

                If intCampiAggiunti > 2 Then
                    blnCheckFieldCount = False
                End If

                ' With no label marked, CurrentCode becomes "Mittente", the same default
                ' SaveRecord applies.
                If CurrentCode = String.Empty Then

                    CurrentCode = "Mittente"

                ElseIf CurrentCode.Length < 3 Then

                    For iLoop = CurrentCode.Length + 1 To 3

                        CurrentCode = CurrentCode & "Mittente"

                    Next iLoop

                End If

                ' Set only when the selection is accepted, so a valid choice counts as an unsaved
                ' change for HandleFormClosing.
                AppSettings.IsContactCardChanged = True

            End If

        End If

        Return blnCheckFieldCount

    End Function

#End Region 'Public Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' Asks before closing while unsaved edits are flagged. No cancels the close and keeps the form
    ''' open. Yes lets it close without saving, and the flag is left as it was.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If AppSettings.IsContactCardChanged Then
            Dim Resp As DialogResult = MessageBox.Show(MessageNonSalvato, _
                AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Resp = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Load the form and ensure that the size is set correctly.
    ''' </summary>
    Private Sub HandleFormLoad _
    (ByVal sender As Object, _
     ByVal e As EventArgs) Handles MyBase.Load

        ' Get the current monitor size
        Dim MonitorScreen As System.Drawing.Size
        ' Only the primary monitor's size is used, so on other screens the corrections below
        ' compare against that size.
        MonitorScreen = System.Windows.Forms.SystemInformation.PrimaryMonitorSize

        ' Get the last saved settings, if available

        If CInt(GetSetting(cstrNomeAgenda, _
                        cstrSezioneSettings, _
                        cstrWidthHistory1, _
                        cstrWidth)) <> 891 Then
            Me.Width = CInt(GetSetting(cstrNomeAgenda, _
                                   cstrSezioneSettings, _
                                   cstrWidthHistory1, _
                                   cstrWidth))

            ' Set the position to the top left-hand corner 
            ' if the saved size indicates that the saved
            ' location is invalid.
            If Me.Width >= MonitorScreen.Width Then
                Me.Left = 0
                Me.Top = 0
            End If
        End If

        If CInt(GetSetting(cstrNomeAgenda, _
                       cstrSezioneSettings, _
                       cstrHeightHistory1, _
                       cstrHeight)) <> 641 Then

            Me.Height = CInt(GetSetting(cstrNomeAgenda, _
                                        cstrSezioneSettings, _
                                        cstrHeightHistory1, _
                                        cstrHeight))

            ' Check the saved size, and correct it if
            ' necessary.
            If Me.Height >= MonitorScreen.Height Then
                Me.Top = 0
            End If
        End If

        Try

            Me.Cursor = Cursors.WaitCursor
            Call ApplyFonts()

            ' The boxes get their placeholder texts; SaveRecord and CopyAttachmentToFolder later
            ' tell a placeholder from a real value by its color.
            FirstHintTextBox.Text = cstrTitoloProfilo
            SecondHintTextBox.Text = strMittente
            ThirdHintTextBox.Text = cstrMittente
            FourthHintTextBox.Text = cstrDestinatario
            iptxtFileHistory.Text = strCategorie
            txtProgrpec.Text = "-"
            txtMezzo.Text = "-"
            txtinoltrada.Text = "-"

            ' "Nessuno" goes in first so it stays at index 0 ahead of the loaded names; SaveRecord
            ' turns that choice into an empty Nota.
            ComboBoxFour.Items.Add("Nessuno")
            ComboBoxFive.Items.Add("Nessuno")

            Dim iDrDestinatario As OleDbDataReader
            iDrDestinatario = DataAccess.DataAccess.ReadMessageW(ComboDestinatario, QueryMode.Protocol)

            If iDrDestinatario.HasRows Then

                Do While iDrDestinatario.Read = True

                    ' Empty names are skipped so the combos hold no blank entries; each name is
                    ' added to both combos, keeping their lists the same.
                    If CStr(iDrDestinatario("Nessuno")) <> String.Empty Then

                        ComboBoxFour.Items.Add(CStr(iDrDestinatario("Nessuno")))
                        ComboBoxFive.Items.Add(CStr(iDrDestinatario("Nessuno")))

                    End If

                Loop

            End If

            ' The readers of the Protocol mode are closed after the loop, and also in the Catch,
            ' so a failed load does not leave them open.
            DataAccess.DataAccess.CloseReadersW(QueryMode.Protocol)

            ComboBoxFour.Text = "Nessuno"
            ComboBoxFive.Text = "Nessuno"
            ' Index 0 is the image for "no choice", matching the rule in UpdateIndicatorImage.
            PictureBoxHeader.Image = ImageList.Images(0)
            PictureBoxThree.Image = ImageList.Images(0)
            PictureBoxFour.Image = ImageList.Images(0)

            ' Cleared last so the setup steps above, and any handlers they trigger, do not leave
            ' the form flagged as unsaved.
            AppSettings.IsContactCardChanged = False

        Catch ex As Exception

            DataAccess.DataAccess.CloseReadersW(QueryMode.Protocol)
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region 'Form Event Handlers

#Region "Protocollo Event Handlers"

    ''' <summary>
    ''' Keeps ComboBoxThree usable only while DropDate holds a date. Clearing the date also clears
    ''' the selection, so SaveRecord then stores Evaso False and Antepos1 0. Any date change sets
    ''' the unsaved flag, and the empty Catch ignores errors from these steps.
    ''' </summary>
    Private Sub UpdatePeriodOneState _
    (ByVal sender As Object, _
     ByVal e As EventArgs) Handles DropDate.DateChanged

        Try

            If DropDate.Text = "__/__/____" Then

                ComboBoxThree.Enabled = False
                ' Setting SelectedIndex to -1 raises SelectedIndexChanged, so UpdateIndicatorImage
                ' resets the header image to the empty state.
                ComboBoxThree.SelectedIndex = -1

            Else

                ComboBoxThree.Enabled = True

            End If

            AppSettings.IsContactCardChanged = True

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Same rule as the first period, for txtDataScadenza and ComboBoxTwo. With the mask empty,
    ''' SaveRecord stores Informativa False and Antepos2 0.
    ''' </summary>
    Private Sub UpdatePeriodTwoState _
    (ByVal sender As Object, _
     ByVal e As EventArgs) Handles txtDataScadenza.DateChanged

        Try

            If txtDataScadenza.Text = "__/__/____" Then

                ComboBoxTwo.SelectedIndex = -1
                ComboBoxTwo.Enabled = False

            Else

                ComboBoxTwo.Enabled = True

            End If

            AppSettings.IsContactCardChanged = True

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Same rule again, for txtDataEvasione and CategoryComboBox. With the mask empty, SaveRecord
    ''' stores PEC False and Antepos3 0.
    ''' </summary>
    Private Sub UpdatePeriodThreeState _
    (ByVal sender As Object, _
     ByVal e As EventArgs) Handles txtDataEvasione.DateChanged

        Try

            If txtDataEvasione.Text = "__/__/____" Then

                CategoryComboBox.SelectedIndex = -1
                CategoryComboBox.Enabled = False

            Else

                CategoryComboBox.Enabled = True

            End If

            AppSettings.IsContactCardChanged = True

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Shows image 1 when ComboBoxThree has any choice past index 0, and image 0 for index 0 or -1.
    ''' This is the same test that sets Evaso in SaveRecord, so the image shows the value that will
    ''' be saved.
    ''' </summary>
    Private Sub UpdateIndicatorImage _
    (ByVal sender As Object, _
     ByVal e As EventArgs) Handles ComboBoxThree.SelectedIndexChanged

        Try

            If ComboBoxThree.SelectedIndex > 0 Then

                PictureBoxHeader.Image = ImageList.Images(1)

            Else

                PictureBoxHeader.Image = ImageList.Images(0)

            End If

            AppSettings.IsContactCardChanged = True

        Catch

        End Try

    End Sub

#End Region 'Protocollo Event Handlers

#End Region 'Metodi

End Class
