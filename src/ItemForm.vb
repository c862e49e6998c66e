' Shows a grid of saint's-day entries read from the Santos table and lets the user change the name
' on one of them. LoadData fills the grid C1FG1 when the form loads. A mouse press on the grid
' records the row in _row, and a double-click then copies that row into the edit labels and
' txtSanto. Button1 writes the edited name back into the matching grid row and clears the editor.
' The edit labels sit above the grid columns, and resizing keeps them lined up.
Imports System.Data.OleDb

Public NotInheritable Class ItemForm
    ''' <summary>
    ''' Grid row under the last mouse press, set in C1FG1_MouseDown and read by the double-click
    ''' handler; 0 is the header row.
    ''' </summary>
    Private _row As Integer

    ''' <summary>
    ''' Opens a Jet connection, reads every Santos record and fills the grid with it. Any error is
    ''' shown in a message box instead of being thrown to the caller.
    ''' </summary>
    Public Sub LoadData()
        Dim dr As OleDbDataReader = Nothing
        Dim cnn As OleDbConnection = Nothing
        Dim cmd As New OleDbCommand
        Try
            Cursor = Cursors.WaitCursor
            Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppSettings.SixthDatabase & AuthorizationForm.gs_BD & ";Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD"
            cnn = New OleDbConnection(strConn)
            cnn.Open()
            cmd.Connection = cnn
            With C1FG1
                ' Setting the count to 1 removes earlier data rows but keeps the header row, so
                ' calling this again does not duplicate entries.
                .Rows.Count = 1
                Dim strSQL As String = "Select * from Santos"
                cmd.CommandText = strSQL
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    While dr.Read()
                        ' Each tab-separated value fills the next column: 0 holds Idesan, 1 the
                        ' full date, 2 the day number, 3 the month name and 4 the saint's name.
                        ' The later handlers rely on this column layout.
                        .AddItem(CStr(CInt(dr("Idesan"))) & vbTab & CStr(CDate(dr("Fecha"))) & vbTab & _
                                 CStr(CDate(dr("Fecha")).Day) & vbTab & _
                                 ScheduleHelpers.GetMonthName(CDate(dr("Fecha")).Month) & vbTab & _
                                 CStr(dr("Santo")))
                    End While
                End If
            End With

            If Not dr.IsClosed Then dr.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message & String.Empty, AppSettings.ErrorCaption, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The null checks are needed because a failure can happen before the reader or
            ' connection is assigned. This block also closes them on the error path.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If cnn IsNot Nothing AndAlso cnn.State = ConnectionState.Open Then cnn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ItemForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub ItemForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        With C1FG1
            ' Columns 2 and 3 each take an eighth of the grid width, and column 4 takes the rest
            ' minus the scroll bar and 4 pixels. For an 800-pixel grid and a 17-pixel scroll bar,
            ' that gives 100, 100 and 479.
            .Cols(2).Width = CInt(.Width / 8)
            .Cols(3).Width = CInt(.Width / 8)
            .Cols(4).Width = .Width - .Cols(2).Width - .Cols(3).Width - SystemInformation.VerticalScrollBarWidth - 4
            lblDia.Width = CInt(.Width / 8)
            lblMes.Width = CInt(.Width / 8)
            txtSanto.Width = .Cols(4).Width
            ' The labels and text box are laid end to end so that each one sits above its matching
            ' column.
            lblMes.Left = lblDia.Left + 0 + lblDia.Width
            txtSanto.Left = lblMes.Left + 0 + lblMes.Width
        End With
    End Sub
    Private Sub C1FG1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1FG1.MouseDoubleClick
        Try
            With C1FG1
                ' Row 0 is the header, so it is never copied into the editor.
                If _row > 0 Then
                    lblIde.Text = CStr(.Item(_row, 0))
                    lblDia.Text = CStr(.Item(_row, 2))
                    lblMes.Text = CStr(.Item(_row, 3))
                    txtSanto.Text = CStr(.Item(_row, 4))
                End If
            End With
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' The press comes before the double-click and stores the row that it then uses.
    ''' </summary>
    Private Sub C1FG1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1FG1.MouseDown
        _row = C1FG1.MouseRow
        C1FG1.Row = _row
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Cursor = Cursors.WaitCursor

            ' Leaving with Exit Try still runs the Finally block, so the cursor is reset.
            If lblIde.Text = String.Empty Then
                MessageBox.Show("No existe ningún idesan ", AppSettings.ErrorCaption, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            With C1FG1
                If txtSanto.Text = String.Empty Then
                    MessageBox.Show("No puede haber campos en blanco ", AppSettings.ErrorCaption, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtSanto.Focus()
                Else
                    Dim Tipomensaje2 As Integer = DataAccess.DataAccess.TipoMsg3("Desea de verás , realizar la modificación?" & vbNewLine & _
                                        Me.txtSanto.Text & vbNewLine & "Fecha :  " & lblIde.Text & _
                                        String.Empty, QueryMode.BotonSi_No, String.Empty)
                    ' A return value of 1 is taken as the user's confirmation.
                    If Tipomensaje2 = 1 Then
                        ' Finds the first grid row whose Idesan text equals lblIde and updates
                        ' only its name column. If no row matches, the editor fields keep their
                        ' values.
                        For i As Integer = 1 To .Rows.Count - 1
                            If CStr(.Item(i, 0)) = lblIde.Text Then
                                .Item(i, 4) = txtSanto.Text
                                lblIde.Text = String.Empty
                                lblDia.Text = String.Empty
                                lblMes.Text = String.Empty
                                txtSanto.Text = String.Empty
                                Exit For
                            End If
                        Next
                    Else
                        MessageBox.Show("No se han hecho modificaciones en éste nombre onomástico " & vbNewLine, AppSettings.ErrorCaption, _
                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message & String.Empty, AppSettings.ErrorCaption, _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Help.ShowHelp(Me, "Agenda.chm", HelpNavigator.TopicId, "129091")
    End Sub
End Class
