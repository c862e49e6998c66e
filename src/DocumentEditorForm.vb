Partial Public NotInheritable Class DocumentEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents menu items, timer and tool strip controls declared from here can be wired to
    ''' event handlers through Handles clauses elsewhere in this partial class.
    ''' </summary>
    Friend WithEvents privateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents yesPrivateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents noPrivateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timer As System.Windows.Forms.Timer
    Friend WithEvents separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents helpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents saveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents printButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents copyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents pasteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fontButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents textColorButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents backColorButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Shadows is needed because Visual Basic names are case-insensitive, so this field hides the
    ''' inherited Form.HelpButton property; code that reaches the form through a Form reference
    ''' still gets that property, not this button.
    ''' </summary>
    Friend Shadows WithEvents helpButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents undoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents redoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator9 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' The label that holds the note's date and time; the forms that open a new note set its text.
    ''' </summary>
    Friend Function GetStatusLabel() As System.Windows.Forms.Label
        Return Me.statusLabel
    End Function

    ''' <summary>
    ''' Returns True only when the value stored for sIdOferta differs from dblPuntos and is not -1.
    ''' For example, with dblPuntos 5, a stored 5 or a stored -1 gives False, and a stored 7 gives
    ''' True.
    ''' </summary>
    Private Function CheckConfigValue(ByVal iTipo As Integer, ByVal sIdOferta As String, ByVal dblPuntos As Double) As Boolean
        Dim dblPoints As Double

        ' Presetting False means an exception caught below still returns False.
        CheckConfigValue = False

        Try
            ' Each iTipo from 1 to 15 chooses its own query prefix, with sIdOferta and one shared
            ' suffix appended. Any other iTipo runs no query and leaves dblPoints at 0, so the
            ' comparison below is made against 0.
            Select Case iTipo
                Case 1
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498747) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 2
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498698) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 3
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498649) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 4
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497848) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 5
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497799) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 6
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497750) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 7
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497957) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 8
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497908) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 9
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497859) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 10
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498066) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 11
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498018) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 12
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498226) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 13
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498178) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 14
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071498130) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
                Case 15
                    dblPoints = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071497314) & sIdOferta & ResourceStrings.cxg(-2071547274), QueryMode.cGetSingleValue)
            End Select
            ' An exact Double comparison, so both values must match exactly to count as equal.
            If dblPuntos = dblPoints Then
                CheckConfigValue = False
                Exit Function
            ElseIf dblPoints = -1 Then
                CheckConfigValue = False
            Else
                CheckConfigValue = True
            End If

        Catch ex As Exception
            ' The error is only shown to the user and not rethrown, so callers see a plain False.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Builds a title of at most 50 characters from the start of text. Certain leading characters
    ''' are stripped first, then the text is cut at the first line break or at an earlier tab.
    ''' </summary>
    Private Function GetTitleSnippet(ByVal text As String) As String
        Dim sText As String
        Dim lLen As Integer
        sText = String.Empty

        Try
            ' The loop removes one prefix per pass and stops at the first character that matches
            ' neither resource string. Because it runs at most text.Length + 1 times, it cannot
            ' loop forever.
            For i As Integer = 0 To text.Length
                If text.Length = 0 Then
                    Exit For
                ElseIf text.Substring(0, 1) = ResourceStrings.cxg(-2071497266) Then
                    ' A match on this character removes two characters, the matched one and the
                    ' character after it.
                    text = text.Substring(2, text.Length - 2)
                ElseIf text.Substring(0, 1) = ResourceStrings.cxg(-2071588969) Then
                    text = text.Substring(1, text.Length - 1)
                Else
                    Exit For
                End If
            Next

            ' IndexOf returns -1 when there is no line feed. The tab test below then fails, since
            ' no index is below -1, so a tab is ignored unless a line feed follows it.
            lLen = text.IndexOf(ControlChars.Lf)
            ' For "Hello" + Tab + "World" + Lf, the line feed is at 11 and the tab at 5, so lLen
            ' becomes 5 and the result is "Hello".
            If text.IndexOf(ControlChars.Tab) < lLen And text.IndexOf(ControlChars.Tab) > 0 Then lLen = text.IndexOf(ControlChars.Tab)

            If lLen > 50 Then
                lLen = 50
            ElseIf lLen <= 0 Then
                If text.Length <= 50 Then
                    lLen = text.Length
                Else
                    lLen = 50
                End If
            End If

            sText = text.Substring(0, lLen)

        Catch ex As Exception
            ' Failures, including a Nothing argument, which throws on text.Length, show a message
            ' and return String.Empty.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return sText
    End Function

End Class
