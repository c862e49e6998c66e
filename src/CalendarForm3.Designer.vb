<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarForm3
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarForm3))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.DbiMonth1 = New Dbi.WinControl.Month.dbiMonth()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuIrAlDíaDeHoy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNuevaCitaOTarea = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuevoAviso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1Sizer1.Controls.Add(Me.DbiMonth1)
        Me.C1Sizer1.GridDefinition = resources.GetString("resource.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(25, 27)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(965, 650)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'DbiMonth1
        '
        Me.DbiMonth1.AppointmentBorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DbiMonth1.AppointmentFillType = CType(1, Dbi.enumFillType)
        Me.DbiMonth1.AppointmentMargin = New System.Windows.Forms.Padding(3, 18, 3, 1)
        Me.DbiMonth1.BorderType = Dbi.enumBorderType.Flat3D
        Me.DbiMonth1.ButtonBackColor = System.Drawing.SystemColors.AppWorkspace
        Me.DbiMonth1.ButtonBackColorTo = System.Drawing.SystemColors.ButtonFace
        Me.DbiMonth1.ButtonBorderDown = CType(6, Dbi.enumBorderType)
        Me.DbiMonth1.ButtonBorderType = Dbi.enumBorderType.Solid1px
        Me.DbiMonth1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DbiMonth1.Date = New Date(2012, 12, 20, 0, 0, 0, 0)
        Me.DbiMonth1.DateAlign = System.Drawing.ContentAlignment.TopRight
        Me.DbiMonth1.DateFont = New System.Drawing.Font("Verdana", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiMonth1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbiMonth1.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DbiMonth1.Font = New System.Drawing.Font("Verdana", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiMonth1.HeaderBackColor = System.Drawing.Color.Silver
        Me.DbiMonth1.HeaderBackColorTo = System.Drawing.SystemColors.ButtonFace
        Me.DbiMonth1.HeaderHeight = 20
        Me.DbiMonth1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.DbiMonth1.ImageList = Me.ImageList1
        Me.DbiMonth1.Location = New System.Drawing.Point(0, 0)
        Me.DbiMonth1.MonthEvenColor = System.Drawing.Color.Lavender
        Me.DbiMonth1.MonthOddColor = System.Drawing.Color.Lavender
        Me.DbiMonth1.Name = "DbiMonth1"
        Me.DbiMonth1.SelectedBackColor = System.Drawing.Color.Bisque
        Me.DbiMonth1.SelectedBackColorTo = System.Drawing.Color.BurlyWood
        Me.DbiMonth1.SelectedBorder = CType(1, Dbi.enumBorderType)
        Me.DbiMonth1.SelectedFillType = CType(0, Dbi.enumFillType)
        Me.DbiMonth1.SelectedForeColor = System.Drawing.Color.SteelBlue
        Me.DbiMonth1.ShowDate = New Date(2012, 12, 20, 0, 0, 0, 0)
        Me.DbiMonth1.Size = New System.Drawing.Size(965, 650)
        Me.DbiMonth1.TabIndex = 0
        Me.DbiMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DbiMonth1.TitleBackColor = System.Drawing.Color.LightSteelBlue
        Me.DbiMonth1.TitleBorder = Dbi.enumBorderType.Solid1px
        Me.DbiMonth1.TitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiMonth1.TitleHeight = 27
        Me.DbiMonth1.TitleType = Dbi.WinControl.Month.enumTitleType.TitleDayOfWeek
        Me.DbiMonth1.TodayBackColor = System.Drawing.Color.PeachPuff
        Me.DbiMonth1.TodayBackColorTo = System.Drawing.Color.Orange
        Me.DbiMonth1.TodayFillType = Dbi.enumFillType.RightDiagonal
        Me.DbiMonth1.TodayForeColor = System.Drawing.SystemColors.ControlText
        Me.DbiMonth1.TrailingDates = True
        Me.DbiMonth1.WeekNumbersAlign = Dbi.WinControl.Month.enumWeekNumberAlignment.MiddleCenter
        Me.DbiMonth1.WeekNumbersBackColor = System.Drawing.SystemColors.ButtonFace
        Me.DbiMonth1.WeekNumbersBackColorTo = System.Drawing.SystemColors.ButtonFace
        Me.DbiMonth1.WeekNumbersFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIrAlDíaDeHoy, Me.ToolStripSeparator1, Me.mnuNuevaCitaOTarea, Me.mnuNuevoAviso})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 76)
        '
        'mnuIrAlDíaDeHoy
        '
        Me.mnuIrAlDíaDeHoy.Name = "mnuIrAlDíaDeHoy"
        Me.mnuIrAlDíaDeHoy.Size = New System.Drawing.Size(174, 22)
        Me.mnuIrAlDíaDeHoy.Text = "Ir al dìa de hoy"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'mnuNuevaCitaOTarea
        '
        Me.mnuNuevaCitaOTarea.Name = "mnuNuevaCitaOTarea"
        Me.mnuNuevaCitaOTarea.Size = New System.Drawing.Size(174, 22)
        Me.mnuNuevaCitaOTarea.Text = "Nueva Anotación"
        '
        'mnuNuevoAviso
        '
        Me.mnuNuevoAviso.Name = "mnuNuevoAviso"
        Me.mnuNuevoAviso.Size = New System.Drawing.Size(174, 22)
        Me.mnuNuevoAviso.Text = "Nuevo Aviso"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "bell.bmp")
        Me.ImageList1.Images.SetKeyName(1, "tarea.bmp")
        '
        't2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 701)
        Me.Controls.Add(Me.C1Sizer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "t2"
        Me.ShowIcon = False
        Me.Text = " Visor Mensual de Agenda"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents DbiMonth1 As Dbi.WinControl.Month.dbiMonth
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuIrAlDíaDeHoy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNuevaCitaOTarea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNuevoAviso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
