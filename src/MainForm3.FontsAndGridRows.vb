' Sets the fonts of the form's input controls from a stored size and fills C1FlexGrid1 with
' records for one agenda id. ApplyFonts builds three Font objects from that one size and gives
' every listed control one of them. LoadGridRows removes all grid rows but the first, runs a query
' built from the id through DataAccess, and appends one grid row per record read. The two methods
' touch only the form's controls and share no other state.
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    Public Sub ApplyFonts()
        Dim fuentePequena As Font
        Dim fuenteDatosPequena As Font
        Dim fuenteMediana As Font
        ' GetSetting reads the application's stored settings; the fourth argument is the default
        ' returned when nothing is stored, and the resulting string is converted to Single so it
        ' can serve as a point size.
        Dim tamaño As Single = GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071565532), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))
        ' A stored size of 10 gives a 10-point medium font here, and 9-point fonts on the next two
        ' lines, so the small fonts always track the setting one point lower.
        fuenteMediana = New Font(ResourceStrings.GetString(-2071586585), tamaño)
        fuentePequena = New Font(ResourceStrings.GetString(-2071586585), tamaño - 1)
        ' This font uses a second family from the resources, and only the DataField and Label
        ' controls below receive it.
        fuenteDatosPequena = New Font(ResourceStrings.GetString(-2071565514), tamaño - 1)
        ' Text and detail boxes get the medium font, while combo boxes and AllLeaveTypeBox get the
        ' small one in the same family.
        Me.FirstHintTextBox.Font = fuenteMediana
        Me.SecondHintTextBox.Font = fuenteMediana
        Me.ThirdHintTextBox.Font = fuenteMediana
        Me.FourthHintTextBox.Font = fuenteMediana
        Me.ComboBoxFour.Font = fuentePequena
        Me.ImagePathTextBox.Font = fuenteMediana
        Me.GradeBox.Font = fuenteMediana
        Me.DetailBox1.Font = fuenteMediana
        Me.DetailBox2.Font = fuenteMediana
        Me.DetailBox3.Font = fuenteMediana
        Me.DetailBox4.Font = fuenteMediana
        Me.DetailBox5.Font = fuenteMediana
        Me.DetailBox6.Font = fuenteMediana
        Me.DetailBox7.Font = fuenteMediana
        Me.DetailBox8.Font = fuenteMediana
        Me.DetailBox9.Font = fuenteMediana
        Me.DetailBox10.Font = fuenteMediana
        Me.DetailBox11.Font = fuenteMediana
        Me.DetailBox12.Font = fuenteMediana
        Me.DetailBox13.Font = fuenteMediana
        Me.DetailBox14.Font = fuenteMediana
        Me.DetailBox15.Font = fuenteMediana
        Me.DetailBox16.Font = fuenteMediana
        Me.ExercisesBox.Font = fuenteMediana
        Me.AddressBox.Font = fuenteMediana
        Me.ReasonBox.Font = fuenteMediana
        Me.ComboBoxThree.Font = fuentePequena
        Me.ComboBoxTwo.Font = fuentePequena
        Me.CategoryComboBox.Font = fuentePequena
        Me.txtAdditional1.Font = fuenteMediana
        Me.TextBoxThree.Font = fuenteMediana
        Me.TextBoxTwo.Font = fuenteMediana
        Me.AllLeaveTypeBox.Font = fuentePequena
        Me.DataFieldOne.Font = fuenteDatosPequena
        Me.DataFieldTwo.Font = fuenteDatosPequena
        Me.DataFieldThree.Font = fuenteDatosPequena
        Me.DataFieldFour.Font = fuenteDatosPequena
        Me.DataFieldFive.Font = fuenteDatosPequena
        Me.DataFieldSix.Font = fuenteDatosPequena
        Me.DataFieldSeven.Font = fuenteDatosPequena
        Me.DataFieldEight.Font = fuenteDatosPequena
        Me.DataFieldNine.Font = fuenteDatosPequena
        Me.DataFieldTen.Font = fuenteDatosPequena
        Me.DataFieldEleven.Font = fuenteDatosPequena
        Me.DataFieldTwelve.Font = fuenteDatosPequena
        Me.LabelThree.Font = fuenteDatosPequena
        Me.LabelFive.Font = fuenteDatosPequena
        Me.LabelFour.Font = fuenteDatosPequena
        Me.LastNameBox2.Font = fuenteMediana
        Me.FirstNameBox2.Font = fuenteMediana
        Me.PercentageBox2.Font = fuenteMediana
        Me.TextBoxEight.Font = fuenteMediana
        Me.ComboBoxFive.Font = fuentePequena
        Me.SecondDetailBox1.Font = fuenteMediana
        Me.SecondDetailBox2.Font = fuenteMediana
        Me.SecondDetailBox3.Font = fuenteMediana
        Me.SecondDetailBox4.Font = fuenteMediana
        Me.SecondDetailBox5.Font = fuenteMediana
        Me.TextBoxSeven.Font = fuenteMediana
        Me.SecondDetailBox6.Font = fuenteMediana
        Me.SecondDetailBox7.Font = fuenteMediana
        Me.TextBoxNine.Font = fuenteMediana
        Me.SecondDetailBox8.Font = fuenteMediana
        Me.TextBoxTen.Font = fuenteMediana
        Me.LabelThirteen.Font = fuenteDatosPequena
        Me.LabelTwelve.Font = fuenteDatosPequena
        Me.LabelEleven.Font = fuenteDatosPequena
        Me.LabelTen.Font = fuenteDatosPequena
        Me.DataFieldThirteen.Font = fuenteDatosPequena
        Me.DataFieldFourteen.Font = fuenteDatosPequena
        Me.DataFieldFifteen.Font = fuenteDatosPequena
        Me.DataFieldSixteen.Font = fuenteDatosPequena
        Me.lblAdditional1Legacy.Font = fuenteDatosPequena
        Me.LabelSixteen.Font = fuenteDatosPequena
        Me.LabelFifteen.Font = fuenteDatosPequena

    End Sub

    ''' <summary>
    ''' Each call replaces the grid contents with the rows the query returns for lId_Agenda.
    ''' </summary>
    Public Sub LoadGridRows(ByVal lId_Agenda As Long)
        Dim Rs As OleDb.OleDbDataReader = Nothing
        ' Cutting the count to 1 keeps only the first row and drops every row left from an earlier
        ' call before the new ones are added.
        Me.C1FlexGrid1.Rows.Count = 1
        ' Any exception from the query or the reading is shown in a message box, and rows already
        ' added stay in the grid.
        Try
            ' The SQL text is built by placing the id between two resource strings, and the reader
            ' is opened in read mode.
            Rs = DataAccess.DesconectarDataReader(ResourceStrings.GetString(-2071565502) & lId_Agenda & ResourceStrings.GetString(-2071565461), QueryMode.Read)
            If Rs.HasRows Then
                While Rs.Read
                    ' AddItem receives one string whose column values are joined by the same
                    ' separator, so the five fields fill five columns in this order. The first
                    ' field is cast to Long and the other four to String.
                    Me.C1FlexGrid1.AddItem(CType(Rs(ResourceStrings.GetString(-2071565692)), Long) & ResourceStrings.GetString(-2071588969) & CType(Rs(ResourceStrings.GetString(-2071588715)), String) & ResourceStrings.GetString(-2071588969) & CType(Rs(ResourceStrings.GetString(-2071565673)), String) & ResourceStrings.GetString(-2071588969) & CType(Rs(ResourceStrings.GetString(-2071565669)), String) & ResourceStrings.GetString(-2071588969) & CType(Rs(ResourceStrings.GetString(-2071565664)), String))
                End While
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The check covers a failure before Rs is assigned, and closing here releases the
            ' reader whether the loop finished or threw.
            If Rs IsNot Nothing Then Rs.Close()
        End Try
    End Sub

End Class
