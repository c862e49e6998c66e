''' <summary>
''' Shows a text of the reminders view at full size (My.Forms.frmFrameZoomModal); cadena_ser is the
''' text.
''' </summary>
Public Class ZoomForm

    Public Property cadena_ser() As String
        Get
            Return TextBox1.Text
        End Get
        Set(ByVal value As String)
            TextBox1.Text = value
        End Set
    End Property

End Class
