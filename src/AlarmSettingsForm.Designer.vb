<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlarmSettingsForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboVistaPred = New System.Windows.Forms.ComboBox()
        Me.cboDiasVisib = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNPeriodos = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboJornadaIni = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboJornadaFin = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMaxTodoDia = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboNTexto = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboMomento = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboPropias = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboVisible = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboSuena = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboSonido = New System.Windows.Forms.ComboBox()
        Me.lblSonAlarma = New System.Windows.Forms.Label()
        Me.lblArchivoSon = New System.Windows.Forms.Label()
        Me.txtAudio = New System.Windows.Forms.TextBox()
        Me.btnAudio = New System.Windows.Forms.Button()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboTextCampos = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Propuesta de Menú que se abre:"
        '
        'cboVistaPred
        '
        Me.cboVistaPred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVistaPred.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVistaPred.FormattingEnabled = True
        Me.cboVistaPred.Items.AddRange(New Object() {"Día", "7 días", "Mes", "Años", "Lista"})
        Me.cboVistaPred.Location = New System.Drawing.Point(389, 42)
        Me.cboVistaPred.Margin = New System.Windows.Forms.Padding(2)
        Me.cboVistaPred.Name = "cboVistaPred"
        Me.cboVistaPred.Size = New System.Drawing.Size(140, 23)
        Me.cboVistaPred.TabIndex = 0
        '
        'cboDiasVisib
        '
        Me.cboDiasVisib.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiasVisib.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDiasVisib.FormattingEnabled = True
        Me.cboDiasVisib.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cboDiasVisib.Location = New System.Drawing.Point(467, 73)
        Me.cboDiasVisib.Margin = New System.Windows.Forms.Padding(2)
        Me.cboDiasVisib.Name = "cboDiasVisib"
        Me.cboDiasVisib.Size = New System.Drawing.Size(62, 23)
        Me.cboDiasVisib.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 76)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(235, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Días en vista en modo ""7 días"":"
        '
        'cboNPeriodos
        '
        Me.cboNPeriodos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNPeriodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNPeriodos.FormattingEnabled = True
        Me.cboNPeriodos.Items.AddRange(New Object() {"1", "2", "4", "6", "12"})
        Me.cboNPeriodos.Location = New System.Drawing.Point(467, 104)
        Me.cboNPeriodos.Margin = New System.Windows.Forms.Padding(2)
        Me.cboNPeriodos.Name = "cboNPeriodos"
        Me.cboNPeriodos.Size = New System.Drawing.Size(62, 23)
        Me.cboNPeriodos.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 107)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Número mínimo de períodos horarios visibles:"
        '
        'cboJornadaIni
        '
        Me.cboJornadaIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJornadaIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJornadaIni.FormattingEnabled = True
        Me.cboJornadaIni.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cboJornadaIni.Location = New System.Drawing.Point(467, 134)
        Me.cboJornadaIni.Margin = New System.Windows.Forms.Padding(2)
        Me.cboJornadaIni.Name = "cboJornadaIni"
        Me.cboJornadaIni.Size = New System.Drawing.Size(62, 23)
        Me.cboJornadaIni.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 137)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(178, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Jornada laboral: Inicio hora:"
        '
        'cboJornadaFin
        '
        Me.cboJornadaFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJornadaFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJornadaFin.FormattingEnabled = True
        Me.cboJornadaFin.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.cboJornadaFin.Location = New System.Drawing.Point(467, 165)
        Me.cboJornadaFin.Margin = New System.Windows.Forms.Padding(2)
        Me.cboJornadaFin.Name = "cboJornadaFin"
        Me.cboJornadaFin.Size = New System.Drawing.Size(62, 23)
        Me.cboJornadaFin.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 167)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Jornada laboral: Fin hora:"
        '
        'cboMaxTodoDia
        '
        Me.cboMaxTodoDia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxTodoDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaxTodoDia.FormattingEnabled = True
        Me.cboMaxTodoDia.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.cboMaxTodoDia.Location = New System.Drawing.Point(467, 195)
        Me.cboMaxTodoDia.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMaxTodoDia.Name = "cboMaxTodoDia"
        Me.cboMaxTodoDia.Size = New System.Drawing.Size(62, 23)
        Me.cboMaxTodoDia.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 197)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Número de Citas a día completo mostradas:"
        '
        'cboNTexto
        '
        Me.cboNTexto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNTexto.FormattingEnabled = True
        Me.cboNTexto.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14"})
        Me.cboNTexto.Location = New System.Drawing.Point(467, 226)
        Me.cboNTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboNTexto.Name = "cboNTexto"
        Me.cboNTexto.Size = New System.Drawing.Size(62, 23)
        Me.cboNTexto.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(23, 230)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Nº de Texto mostrado en el cuadro de la cita:"
        '
        'cboMomento
        '
        Me.cboMomento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMomento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMomento.FormattingEnabled = True
        Me.cboMomento.Items.AddRange(New Object() {"Si", "No"})
        Me.cboMomento.Location = New System.Drawing.Point(467, 286)
        Me.cboMomento.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMomento.Name = "cboMomento"
        Me.cboMomento.Size = New System.Drawing.Size(62, 23)
        Me.cboMomento.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 290)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(336, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Momento que aparece la alarma de nuevas citas recibidas:"
        '
        'cboPropias
        '
        Me.cboPropias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPropias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPropias.FormattingEnabled = True
        Me.cboPropias.Items.AddRange(New Object() {"Si", "No"})
        Me.cboPropias.Location = New System.Drawing.Point(467, 316)
        Me.cboPropias.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPropias.Name = "cboPropias"
        Me.cboPropias.Size = New System.Drawing.Size(62, 23)
        Me.cboPropias.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 320)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(261, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "¿Crear citas en modo Busy / Ocupado?"
        '
        'cboVisible
        '
        Me.cboVisible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVisible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVisible.FormattingEnabled = True
        Me.cboVisible.Items.AddRange(New Object() {"No", "Si"})
        Me.cboVisible.Location = New System.Drawing.Point(467, 346)
        Me.cboVisible.Margin = New System.Windows.Forms.Padding(2)
        Me.cboVisible.Name = "cboVisible"
        Me.cboVisible.Size = New System.Drawing.Size(62, 23)
        Me.cboVisible.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 350)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(236, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Visible para los contactos en las redes:"
        '
        'cboSuena
        '
        Me.cboSuena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSuena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSuena.FormattingEnabled = True
        Me.cboSuena.Items.AddRange(New Object() {"Si", "No"})
        Me.cboSuena.Location = New System.Drawing.Point(467, 376)
        Me.cboSuena.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSuena.Name = "cboSuena"
        Me.cboSuena.Size = New System.Drawing.Size(62, 23)
        Me.cboSuena.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 380)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 15)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Suena la alarma sonora:"
        '
        'cboSonido
        '
        Me.cboSonido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSonido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSonido.FormattingEnabled = True
        Me.cboSonido.Items.AddRange(New Object() {"Nuevo que toque uno", "¿8-Bits? por defecto"})
        Me.cboSonido.Location = New System.Drawing.Point(389, 406)
        Me.cboSonido.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSonido.Name = "cboSonido"
        Me.cboSonido.Size = New System.Drawing.Size(140, 23)
        Me.cboSonido.TabIndex = 12
        '
        'lblSonAlarma
        '
        Me.lblSonAlarma.AutoSize = True
        Me.lblSonAlarma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSonAlarma.Location = New System.Drawing.Point(23, 410)
        Me.lblSonAlarma.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSonAlarma.Name = "lblSonAlarma"
        Me.lblSonAlarma.Size = New System.Drawing.Size(118, 15)
        Me.lblSonAlarma.TabIndex = 23
        Me.lblSonAlarma.Text = "Fichero de sonido:"
        '
        'lblArchivoSon
        '
        Me.lblArchivoSon.AutoSize = True
        Me.lblArchivoSon.Enabled = False
        Me.lblArchivoSon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArchivoSon.Location = New System.Drawing.Point(50, 440)
        Me.lblArchivoSon.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblArchivoSon.Name = "lblArchivoSon"
        Me.lblArchivoSon.Size = New System.Drawing.Size(46, 15)
        Me.lblArchivoSon.TabIndex = 25
        Me.lblArchivoSon.Text = "Ruta:"
        Me.lblArchivoSon.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAudio
        '
        Me.txtAudio.Enabled = False
        Me.txtAudio.Location = New System.Drawing.Point(105, 436)
        Me.txtAudio.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAudio.Name = "txtAudio"
        Me.txtAudio.Size = New System.Drawing.Size(378, 21)
        Me.txtAudio.TabIndex = 13
        '
        'btnAudio
        '
        Me.btnAudio.Enabled = False
        Me.btnAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAudio.Location = New System.Drawing.Point(488, 436)
        Me.btnAudio.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAudio.Name = "btnAudio"
        Me.btnAudio.Size = New System.Drawing.Size(40, 22)
        Me.btnAudio.TabIndex = 14
        Me.btnAudio.Text = "..."
        Me.btnAudio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAudio.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        Me.btnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColor.Location = New System.Drawing.Point(488, 464)
        Me.btnColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(40, 22)
        Me.btnColor.TabIndex = 16
        Me.btnColor.Text = "..."
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(23, 467)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(305, 15)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Color de fondo de las fichas de búsqueda de citas:"
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Location = New System.Drawing.Point(401, 464)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(81, 22)
        Me.lblColor.TabIndex = 15
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(322, 515)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 28)
        Me.btnCancelar.TabIndex = 19
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(231, 515)
        Me.btnAyuda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(86, 28)
        Me.btnAyuda.TabIndex = 18
        Me.btnAyuda.Text = "A&yuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(139, 515)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 28)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboTextCampos
        '
        Me.cboTextCampos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextCampos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTextCampos.FormattingEnabled = True
        Me.cboTextCampos.Items.AddRange(New Object() {"7", "8", "9", "10"})
        Me.cboTextCampos.Location = New System.Drawing.Point(467, 256)
        Me.cboTextCampos.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTextCampos.Name = "cboTextCampos"
        Me.cboTextCampos.Size = New System.Drawing.Size(62, 23)
        Me.cboTextCampos.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(23, 260)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(227, 15)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Fuente de los cuadros de nueva cita:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AlarmSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 564)
        Me.Controls.Add(Me.cboTextCampos)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.btnAudio)
        Me.Controls.Add(Me.txtAudio)
        Me.Controls.Add(Me.lblArchivoSon)
        Me.Controls.Add(Me.cboSonido)
        Me.Controls.Add(Me.lblSonAlarma)
        Me.Controls.Add(Me.cboSuena)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboVisible)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboPropias)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboMomento)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboNTexto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboMaxTodoDia)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboJornadaFin)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboJornadaIni)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboNPeriodos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboDiasVisib)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboVistaPred)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "AlarmSettingsForm"
        Me.Text = "Opciones de Agenda de Obreren para Outlook"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents cboVistaPred As ComboBox
    Friend WithEvents cboDiasVisib As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboNPeriodos As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cboJornadaIni As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cboJornadaFin As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cboMaxTodoDia As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cboNTexto As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cboMomento As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cboPropias As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cboVisible As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cboSuena As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cboSonido As ComboBox
    Friend WithEvents lblSonAlarma As Label
    Friend WithEvents lblArchivoSon As Label
    Friend WithEvents txtAudio As TextBox
    Friend WithEvents btnAudio As Button
    Friend WithEvents btnColor As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents lblColor As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAyuda As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents cboTextCampos As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
