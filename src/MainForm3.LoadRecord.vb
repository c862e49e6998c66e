' MainForm3's LoadRecord fills the form with one record, chosen by its number, from the main
' query. The record type picks which set of controls is filled, holder or substitute, and both
' radio buttons are locked once that choice is made. A second query for the same number then fills
' one pair of name and reason lists, and which pair it fills depends on the radio checked earlier.
' Both readers run in the Main query mode and are closed before CloseReader is called for that
' mode. A scalar query at the end turns the all-leave controls on or off.
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' recordNumber is joined straight into the text of both queries. recordType is compared with a
    ''' single resource string, and any other value takes the substitute path.
    ''' </summary>
    Public Sub LoadRecord(ByVal recordNumber As Long, ByVal recordType As String)

        ' One reader variable serves two queries in turn, and the first reader is closed before
        ' the second is opened.
        Dim adSqlLegajo As System.Data.OleDb.OleDbDataReader

        ' These hold the first, second and third characters of the day code read further down.
        Dim c1, c2, c3 As String

        Try

            ' The Finally block puts the default cursor back, so the wait cursor is cleared even
            ' when loading fails.
            Cursor = Cursors.WaitCursor

            If recordType = ResourceStrings.cxg(-2071584012) Then

                ' Both radios are disabled so the user cannot switch sets for the loaded record.
                ' The list filling near the end reads HolderRadio.Checked to pick its list pair.
                HolderRadio.Checked = True
                Me.HolderRadio.Enabled = False
                Me.SubstituteRadio.Enabled = False

                ' The query text is a resource prefix followed by the record number, and the same
                ' text is used on the substitute path.
                adSqlLegajo = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565643) & recordNumber & String.Empty, QueryMode.Main)

                ' With no matching row the holder controls are left as they were, but the list
                ' query and the all-leave check still run.
                If adSqlLegajo.HasRows Then

                    ' Only the first row is read, so any further rows with the same number are
                    ' ignored.
                    adSqlLegajo.Read()

                    LabelNine.Text = recordNumber

                    ' This column is assigned with no null test. A null here raises an error,
                    ' which the Catch reports, and every field after it stays unloaded.
                    FirstHintTextBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588715))

                    ' A field is turned black only when it receives a value, so a field that is
                    ' skipped keeps whatever colour it already had.
                    FirstHintTextBox.ForeColor = Color.Black

                    ' ToString gives an empty string for a null column, so this test passes over
                    ' both a null and an empty first name.
                    If adSqlLegajo.Item(ResourceStrings.cxg(-2071588704)).ToString <> String.Empty Then

                        SecondHintTextBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588704))
                        SecondHintTextBox.ForeColor = Color.Black

                    End If

                    ' This test and the three like it use CStr and pass over only an empty value.
                    ' The later fields use IsDBNull, which passes over only a null.
                    If CStr(adSqlLegajo.Item(ResourceStrings.cxg(-2071565334))) <> String.Empty Then

                        ComboBoxFour.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565334))
                        ComboBoxFour.ForeColor = Color.Black

                    End If

                    If CStr(adSqlLegajo.Item(ResourceStrings.cxg(-2071565603))) <> String.Empty Then

                        ImagePathTextBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565603))
                        ImagePathTextBox.ForeColor = Color.Black

                        ' The picture path is built from the FirstDatabase setting, a resource
                        ' separator and the stored file name. If that file is missing,
                        ' Image.FromFile throws, the Catch reports it, and the fields below are
                        ' not loaded.
                        ImagePictureBox.Image = Image.FromFile(String.Empty &
                        AppSettings.FirstDatabase & ResourceStrings.cxg(-2071571265) & ImagePathTextBox.Text & String.Empty)

                    End If

                    If CStr(adSqlLegajo.Item(ResourceStrings.cxg(-2071565598))) <> String.Empty Then

                        ThirdHintTextBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565598))
                        ThirdHintTextBox.ForeColor = Color.Black

                    End If

                    If CStr(adSqlLegajo.Item(ResourceStrings.cxg(-2071564219))) <> String.Empty Then

                        FourthHintTextBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564219))
                        FourthHintTextBox.ForeColor = Color.Black

                    End If

                    ' A null column leaves the box with the text it already held, because none of
                    ' these boxes is cleared before loading.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565578))) = False Then

                        GradeBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565578))

                    End If

                    ' DetailBox1 through DetailBox16 are filled from sixteen columns, each
                    ' following the same null-guarded pattern.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565819))) = False Then

                        DetailBox1.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565819))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565801))) = False Then

                        DetailBox2.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565801))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565795))) = False Then

                        DetailBox3.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565795))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565780))) = False Then

                        DetailBox4.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565780))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565762))) = False Then

                        DetailBox5.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565762))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565758))) = False Then

                        DetailBox6.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565758))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565738))) = False Then

                        DetailBox7.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565738))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565734))) = False Then

                        DetailBox8.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565734))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565717))) = False Then

                        DetailBox9.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565717))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565702))) = False Then

                        DetailBox10.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565702))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564916))) = False Then

                        DetailBox11.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564916))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564910))) = False Then

                        DetailBox12.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564910))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564895))) = False Then

                        DetailBox13.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564895))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564877))) = False Then

                        DetailBox14.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564877))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564857))) = False Then

                        DetailBox15.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564857))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564853))) = False Then

                        DetailBox16.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564853))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564833))) = False Then

                        ' CurrentCode is a form field and keeps this record's day code after the
                        ' method returns.
                        CurrentCode = adSqlLegajo.Item(ResourceStrings.cxg(-2071564833))

                    Else
                        ' Storing an empty text for a null code lets the Mid calls below run
                        ' without a null check.
                        CurrentCode = String.Empty
                    End If

                    ' These five boxes are reset to white before any marking, so marks left by a
                    ' record loaded earlier do not remain.
                    DetailBox5.BackColor = Color.White
                    DetailBox6.BackColor = Color.White
                    DetailBox7.BackColor = Color.White
                    DetailBox14.BackColor = Color.White
                    DetailBox15.BackColor = Color.White

                    ' Mid gives an empty text past the end of the code, so a null or shorter code
                    ' marks no day for its missing characters and the fields after it still load.
                    c1 = Mid(CurrentCode, 1, 1)

                    ' Each character is compared with six resource strings. Five of them colour
                    ' one box pale green, and the sixth jumps to EsLunes, skipping the characters
                    ' still unchecked. For example, if the second character matches the DetailBox6
                    ' value and the third matches the jump value, only DetailBox6 turns green. A
                    ' character that matches none of them marks nothing.
                    Select Case c1
                        Case ResourceStrings.cxg(-2071588045)
                            GoTo EsLunes
                        Case ResourceStrings.cxg(-2071588053)
                            DetailBox5.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071587910)
                            DetailBox6.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071592649)
                            DetailBox7.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564827)
                            DetailBox14.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564819)
                            DetailBox15.BackColor = Color.PaleGreen
                    End Select


                    ' The second character follows the same rules, and a repeat of an earlier
                    ' character simply colours the same box again.
                    c2 = Mid(CurrentCode, 2, 1)

                    Select Case c2
                        Case ResourceStrings.cxg(-2071588045)
                            GoTo EsLunes
                        Case ResourceStrings.cxg(-2071588053)
                            DetailBox5.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071587910)
                            DetailBox6.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071592649)
                            DetailBox7.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564827)
                            DetailBox14.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564819)
                            DetailBox15.BackColor = Color.PaleGreen
                    End Select


                    ' Only the first three characters are examined, so any characters past the
                    ' third never affect the colours.
                    c3 = Mid(CurrentCode, 3, 1)

                    Select Case c3
                        Case ResourceStrings.cxg(-2071588045)
                            GoTo EsLunes
                        Case ResourceStrings.cxg(-2071588053)
                            DetailBox5.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071587910)
                            DetailBox6.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071592649)
                            DetailBox7.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564827)
                            DetailBox14.BackColor = Color.PaleGreen
                        Case ResourceStrings.cxg(-2071564819)
                            DetailBox15.BackColor = Color.PaleGreen
                    End Select

' Every path through the day code reaches this point, so the fields below load whatever the code
' contained.
EsLunes:

                    ' These three text boxes follow the same rule as the others: a null column
                    ' keeps the box's previous text.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588665))) = False Then

                        ExercisesBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588665))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588839))) = False Then

                        AddressBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588839))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588741))) = False Then

                        ReasonBox.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588741))

                    End If


                    ' Dates are stored as OLE Automation numbers, with 0 or null meaning unset, in
                    ' which case the picker keeps its current date. For example, 2.0 converts to 1
                    ' January 1900.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588494))) = False AndAlso CLng(adSqlLegajo.Item(ResourceStrings.cxg(-2071588494))) <> 0 Then

                        DropDate.Date = Date.FromOADate(CDbl(adSqlLegajo.Item(ResourceStrings.cxg(-2071588494))))

                    End If


                    ' CLng rounds the stored number before the zero test. A value such as 0.4
                    ' rounds to 0 and is treated as unset, even though FromOADate would read it as
                    ' a time of day.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588858))) = False AndAlso CLng(adSqlLegajo.Item(ResourceStrings.cxg(-2071588858))) <> 0 Then

                        txtDataScadenza.Date = Date.FromOADate(CDbl(adSqlLegajo.Item(ResourceStrings.cxg(-2071588858))))

                    End If


                    ' This third picker follows the same unset rule as the two pickers above.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588776))) = False AndAlso CLng(adSqlLegajo.Item(ResourceStrings.cxg(-2071588776))) <> 0 Then

                        txtDataEvasione.Date = Date.FromOADate(CDbl(adSqlLegajo.Item(ResourceStrings.cxg(-2071588776))))

                    End If

                    ' When the flag column is true, the numeric column picks one of seven texts
                    ' for the values 0, 1, 2, 3, 7, 15 and 30. For example, a stored 15 selects
                    ' the sixth text. Any other number leaves the combo's text unchanged, and a
                    ' false flag gives one fixed text instead.
                    If CBool(adSqlLegajo.Item(ResourceStrings.cxg(-2071564811))) = True Then

                        Select Case CInt(adSqlLegajo.Item(ResourceStrings.cxg(-2071588731)))
                            Case 0
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562442)
                            Case 1
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562420)
                            Case 2
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562397)
                            Case 3
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562375)
                            Case 7
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562593)
                            Case 15
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562573)
                            Case 30
                                ComboBoxThree.Text = ResourceStrings.cxg(-2071562552)
                        End Select

                    Else
                        ComboBoxThree.Text = ResourceStrings.cxg(-2071565051)

                    End If

                    ' This combo uses the same flag-then-number mapping and the same seven texts,
                    ' but reads its own pair of columns.
                    If CBool(adSqlLegajo.Item(ResourceStrings.cxg(-2071565035))) = True Then

                        Select Case CInt(adSqlLegajo.Item(ResourceStrings.cxg(-2071588855)))
                            Case 0
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562442)
                            Case 1
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562420)
                            Case 2
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562397)
                            Case 3
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562375)
                            Case 7
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562593)
                            Case 15
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562573)
                            Case 30
                                ComboBoxTwo.Text = ResourceStrings.cxg(-2071562552)
                        End Select

                    Else
                        ComboBoxTwo.Text = ResourceStrings.cxg(-2071565051)

                    End If

                    ' The category combo also shares the seven texts and reads its own flag and
                    ' number columns.
                    If CBool(adSqlLegajo.Item(ResourceStrings.cxg(-2071565019))) = True Then

                        Select Case CInt(adSqlLegajo.Item(ResourceStrings.cxg(-2071588757)))
                            Case 0
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562442)
                            Case 1
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562420)
                            Case 2
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562397)
                            Case 3
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562375)
                            Case 7
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562593)
                            Case 15
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562573)
                            Case 30
                                CategoryComboBox.Text = ResourceStrings.cxg(-2071562552)
                        End Select

                    Else
                        CategoryComboBox.Text = ResourceStrings.cxg(-2071565051)

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565003))) = False Then

                        txtAdditional1.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564999))

                    End If


                    ' Like the text boxes above, these two boxes keep their earlier text when the
                    ' column is null.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564979))) = False Then

                        TextBoxThree.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564975))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564955))) = False Then

                        TextBoxTwo.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564951))

                    End If


                    ' The column is loaded as RTF, so text that is not valid RTF makes RichTextBox
                    ' throw, and the Catch reports it.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564931))) = False Then

                        NotesBox.Rtf = adSqlLegajo.Item(ResourceStrings.cxg(-2071564931))

                    End If

                End If

            Else


                ' The substitute set has fewer fields than the holder set, with no picture, no day
                ' colours, no dates and no mapped combos. It reads many of the same columns into
                ' different boxes.
                SubstituteRadio.Checked = True
                Me.HolderRadio.Enabled = False
                Me.SubstituteRadio.Enabled = False

                adSqlLegajo = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565643) & recordNumber & String.Empty, QueryMode.Main)

                If adSqlLegajo.HasRows Then

                    adSqlLegajo.Read()

                    LabelNine.Text = recordNumber

                    ' Like the holder last name, this column has no null test.
                    LastNameBox2.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588715))

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071588704))) = False Then

                        FirstNameBox2.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071588704))

                    End If


                    ' This test uses the same CStr check on the same column that fills
                    ' ComboBoxFour on the holder path.
                    If CStr(adSqlLegajo.Item(ResourceStrings.cxg(-2071565334))) <> String.Empty Then

                        ComboBoxFive.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565334))

                    End If


                    ' From here on, every substitute field uses an IsDBNull guard, so a null
                    ' leaves the box's previous text in place.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565598))) = False Then

                        PercentageBox2.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565598))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564219))) = False Then

                        TextBoxEight.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564219))

                    End If


                    ' SecondDetailBox1 through SecondDetailBox7 take the columns that fill
                    ' DetailBox9 through DetailBox16 on the holder path, except the column that
                    ' goes to TextBoxSeven.
                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565717))) = False Then

                        SecondDetailBox1.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565717))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565702))) = False Then

                        SecondDetailBox2.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071565702))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564916))) = False Then

                        SecondDetailBox3.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564916))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564910))) = False Then

                        SecondDetailBox4.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564910))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564895))) = False Then

                        SecondDetailBox5.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564895))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564877))) = False Then

                        TextBoxSeven.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564877))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564857))) = False Then

                        SecondDetailBox6.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564857))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564853))) = False Then

                        SecondDetailBox7.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564853))
                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071565003))) = False Then

                        TextBoxNine.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564999))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564979))) = False Then

                        SecondDetailBox8.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564975))

                    End If


                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564955))) = False Then

                        TextBoxTen.Text = adSqlLegajo.Item(ResourceStrings.cxg(-2071564951))

                    End If

                    If IsDBNull(adSqlLegajo.Item(ResourceStrings.cxg(-2071564931))) = False Then

                        ' As with NotesBox, text that is not valid RTF raises an error that the
                        ' Catch reports.
                        NotesBox2.Rtf = adSqlLegajo.Item(ResourceStrings.cxg(-2071564931))

                    End If

                    ' LabelNine was set just above, so the grid loads for this record number. Only
                    ' the substitute path calls LoadGridRows.
                    If LabelNine.Text <> String.Empty Then

                        Call LoadGridRows(CLng(Me.LabelNine.Text))

                    End If

                End If

            End If

            ' The first reader must be closed before the list query opens another reader in the
            ' same Main mode.
            adSqlLegajo.Close()

            ' The list query text is a resource prefix, the record number and a resource suffix.
            adSqlLegajo = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) & recordNumber & ResourceStrings.cxg(-2071565461), QueryMode.Main)

            ' The lists are emptied first, so a record loaded before leaves none of its leaves in
            ' them.
            HolderNameList.Items.Clear()
            HolderReasonList.Items.Clear()
            SubstituteNameList.Items.Clear()
            SubstituteReasonList.Items.Clear()

            ' When the query returns no rows, all four lists stay empty, with not even the blank
            ' first item.
            If adSqlLegajo.HasRows Then

                ' The list pair follows the radio checked at the start of this method: the holder
                ' lists for a holder record, the substitute lists otherwise.
                If HolderRadio.Checked = True Then

                    ' A blank first item goes into both lists before any rows are added. For
                    ' example, three rows give four items in each list, with the rows at indexes 1
                    ' to 3 and the two lists aligned item by item.
                    HolderNameList.Items.Add(String.Empty)
                    HolderReasonList.Items.Add(String.Empty)


                    While adSqlLegajo.Read

                        ' ToString turns a null into empty text, so both lists always gain one
                        ' item per row and stay the same length.
                        HolderNameList.Items.Add(adSqlLegajo.Item(ResourceStrings.cxg(-2071588715)).ToString)

                        HolderReasonList.Items.Add(adSqlLegajo.Item(ResourceStrings.cxg(-2071565130)).ToString)

                    End While

                Else

                    ' The substitute pair receives the same blank first item, so it is aligned in
                    ' the same way as the holder pair.
                    SubstituteNameList.Items.Add(String.Empty)

                    SubstituteReasonList.Items.Add(String.Empty)
                    While adSqlLegajo.Read

                        SubstituteNameList.Items.Add(adSqlLegajo.Item(ResourceStrings.cxg(-2071588715)).ToString)
                        SubstituteReasonList.Items.Add(adSqlLegajo.Item(ResourceStrings.cxg(-2071565130)).ToString)

                    End While

                End If

            End If

            ' The reader is closed whether or not any rows came back, and this happens before
            ' CloseReader is called for the mode.
            If adSqlLegajo.IsClosed = False Then

                adSqlLegajo.Close()

            End If

            DataAccess.DataAccess.CloseReader(QueryMode.Main)

            ' The change flag is cleared once the loaded values are in place, so loading does not
            ' count as an edit. Any error earlier in the Try skips this line and leaves the flag
            ' as it was.
            AppSettings.IsContactCardChanged = False

        Catch ex As Exception

            ' The message shows a resource prefix followed by the exception text. After it, the
            ' method still goes on to the all-leave check.
            MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally

            Cursor = Cursors.Default

        End Try

        ' The starting value is replaced whenever GetScalar returns. If the query fails, the
        ' method exits before this value is read.
        Dim LicenciaParaTodos As String = ResourceStrings.cxg(-2071588045)

        Try

            LicenciaParaTodos = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071565125), QueryMode.Main)

        Catch ex As Exception

            ' Exiting here leaves the all-leave checkbox, label, type box and menu item in
            ' whatever state they already had.
            MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End Try

        ' A result of six or more characters turns all-leave mode on: the checkbox is checked, the
        ' label and type box are shown, and MenuItemTwo is disabled. A shorter result, for example
        ' five characters, reverses all four.
        If LicenciaParaTodos.Length >= 6 Then

            AllLeaveCheckBox.Checked = True
            StatusLabel.Visible = True
            AllLeaveTypeBox.Visible = True
            MenuItemTwo.Enabled = False

        Else

            AllLeaveCheckBox.Checked = False
            StatusLabel.Visible = False
            AllLeaveTypeBox.Visible = False
            MenuItemTwo.Enabled = True

        End If

    End Sub

End Class
