''' <summary>
''' Messages of the tray host (MainForm2). The program's texts for them are not at hand: each value
''' spells out its name, reuses the program's own text for the same case, or (where the name
''' does not say what it is) is the name itself.
''' </summary>
Module AgUtils

    Public Const Error_Otra As String = "Se ha producido un problema: "
    Public Const Error_Menor As String = "No existe la carpeta de destino."
    Public Const Error_Menor_2 As String = "La contraseña no es correcta."
    Public Const Error_Menor_11 As String = "Error_Menor_11"
    Public Const BorrandoFichero As String = "Borrando ficheros..."
    Public Const FinBorradoFichero As String = "Fin del borrado de ficheros."
    Public Const CierreProgramaTiempoProgramado As String = "Cierre del programa a la hora programada."
    Public Const HayActualizacion As String = "Hay una actualización del programa. ¿Desea instalarla?"

End Module
