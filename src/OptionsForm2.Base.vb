Partial Class OptionsForm2
    Inherits System.Windows.Forms.Form

End Class
