''' <summary>
''' Lets the user pick a path to an existing file, typed or chosen through the open-file dialog.
''' Browse fills the text box, Accept checks it and ends the dialog with OK only when the file
''' exists, Cancel ends it with Cancel, and Help opens a help topic.
''' </summary>
Public NotInheritable Class FileSelectForm
    Public Sub New()

        ' Inicializar componentes.
        InitializeComponent()

    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Try
            OpenFileDialog.Filter = Global.ResourceStrings.cxg(-2071556606)
            ' Only an OK result overwrites the text box, so cancelling the browse dialog keeps the
            ' earlier path.
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                PathTextBox.Text = OpenFileDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(Global.ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FileSelectForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub AcceptButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcceptButton.Click
        ' The empty check comes first, so File.Exists only ever receives a non-empty path.
        If Me.PathTextBox.Text <> String.Empty Then
            If IO.File.Exists(Me.PathTextBox.Text) Then
                ' Setting DialogResult to OK closes a modally shown form and returns OK to the
                ' caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show(Global.ResourceStrings.cxg(-2071556558), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Resetting to None keeps the form open so the user can correct the path.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Else
            MessageBox.Show(Global.ResourceStrings.cxg(-2071559776), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        ' Both the help file and the topic id are read from ResourceStrings.
        Help.ShowHelp(Me, Global.ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, Global.ResourceStrings.cxg(-2071559922))
    End Sub

End Class
