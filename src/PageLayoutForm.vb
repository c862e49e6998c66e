' Edits the layout of client label sheets: margins, label width and height, columns, labels per
' column, font, bold and font size, all kept with GetSetting/SaveSetting under
' "AgendaPim"/"Etiquetas Cliente". On load, stored lengths are divided by 3.94 for display. On
' accept, the layout is checked against fixed width and height limits, multiplied back by 3.94 and
' saved, and then the form closes. Cancel closes without writing anything.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Font

Public Class PageLayoutForm

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Private Sub frmParamconfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fontsCollection As New System.Drawing.Text.InstalledFontCollection()
        Dim LCF As System.Drawing.FontFamily

        Try
            'Fuentes
            cboFuentes.Items.Clear()
            For Each LCF In System.Drawing.FontFamily.Families
                cboFuentes.Items.Add(LCF.Name)
            Next
            ' This is only a starting choice; the stored font read further down replaces it.
            cboFuentes.SelectedItem = "Microsoft Sans Serif"

            'Tamaño fuente
            cboTamFuente.Text = "8"

            'Margenes izquierdo y superior
            txtMargenIzq.Value = CInt(CInt(GetSetting("AgendaPim", "Etiquetas Cliente", "Margen izquierdo", "0")) / 3.94)
            ' CInt rounds the margins to whole numbers, so a stored 100 shows as 25 (100 / 3.94 =
            ' 25.38). Width and height use CDec and keep their fractions.
            txtMargenSup.Value = CInt(CInt(GetSetting("AgendaPim", "Etiquetas Cliente", "Margen superior", "0")) / 3.94)
            'Ancho y alto etiqueta
            txtAnchoEt.Value = CDec(CDec(GetSetting("AgendaPim", "Etiquetas Cliente", "Ancho etiqueta", "0")) / 3.94)
            txtAltoEt.Value = CDec(CDec(GetSetting("AgendaPim", "Etiquetas Cliente", "Alto etiqueta", "0")) / 3.94)
            'Número de columnas
            cboNColumnas.Text = GetSetting("AgendaPim", "Etiquetas Cliente", "Numero de columnas", "2")
            'Numero de etiquetas por columna
            txtNEtCol.Value = CInt(GetSetting("AgendaPim", "Etiquetas Cliente", "Etiquetas por columna", "8"))
            'Fuentes
            cboNegrita.Text = GetSetting("AgendaPim", "Etiquetas Cliente", "Negrita", "Si")
            cboFuentes.Text = GetSetting("AgendaPim", "Etiquetas Cliente", "Fuente", "Microsoft Sans Serif")
            cboTamFuente.Text = GetSetting("AgendaPim", "Etiquetas Cliente", "Tamano fuente", "8")
        Catch ex As Exception
            ' If a stored value is not numeric, the conversion throws here, and every control
            ' after it keeps the value it already had.
            MessageBox.Show("Error inesperado: " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            'comprobamos que no nos salimos del area de impresion
            If (CDec(txtAnchoEt.Text) * 3.94 * CInt(cboNColumnas.Text) > 827.405) Then
                MessageBox.Show("El ancho de la etiqueta es muy grande.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf (CDec(txtAltoEt.Text) * 3.94 * CInt(txtNEtCol.Text) > 1170.185) Then
                MessageBox.Show("El alto de la etiqueta es muy grande.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Comprobamos todo
            'margen izquierdo
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Margen izquierdo", CInt(txtMargenIzq.Text) * 3.94)
            'margen superior
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Margen superior", CInt(txtMargenSup.Text) * 3.94)
            'ancho etiqueta
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Ancho etiqueta", CDec(txtAnchoEt.Text) * 3.94)
            'alto etiqueta
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Alto etiqueta", CDec(txtAltoEt.Text) * 3.94)
            'Número de columnas
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Numero de columnas", cboNColumnas.Text)
            'Numero de etiquetas por columna
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Etiquetas por columna", txtNEtCol.Text)
            'Fuentes
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Negrita", cboNegrita.Text)
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Fuente", cboFuentes.Text)
            SaveSetting("AgendaPim", "Etiquetas Cliente", "Tamano fuente", cboTamFuente.Text)
            Me.Close()
        Catch ex As Exception
            ' If a box holds non-numeric text, it throws here. Since the checks convert width,
            ' height and the counts before any save, no setting is written in that case. The
            ' margins are converted only when saved, so if the top margin is bad, the left margin
            ' has already been written.
            MessageBox.Show("Error inesperado: " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        ' Opens topic 4410 of the Ayuda.chm help file.
        System.Windows.Forms.Help.ShowHelp(Me, "Ayuda.chm", HelpNavigator.TopicId, "4410")
    End Sub

End Class
