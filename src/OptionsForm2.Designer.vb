Partial NotInheritable Class OptionsForm2
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT MAY BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm2))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox74 = New System.Windows.Forms.GroupBox()
        Me.RadioButton75 = New System.Windows.Forms.RadioButton()
        Me.CreaAvisoRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton29 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.RadioButton35 = New System.Windows.Forms.RadioButton()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.RadioButton39 = New System.Windows.Forms.RadioButton()
        Me.RadioButton40 = New System.Windows.Forms.RadioButton()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.RadioButton44 = New System.Windows.Forms.RadioButton()
        Me.RadioButton45 = New System.Windows.Forms.RadioButton()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.RadioButton49 = New System.Windows.Forms.RadioButton()
        Me.RadioButton50 = New System.Windows.Forms.RadioButton()
        Me.GroupBox51 = New System.Windows.Forms.GroupBox()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.RadioButton54 = New System.Windows.Forms.RadioButton()
        Me.RadioButton55 = New System.Windows.Forms.RadioButton()
        Me.RadioButton56 = New System.Windows.Forms.RadioButton()
        Me.RadioButton57 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox58 = New System.Windows.Forms.GroupBox()
        Me.ComboBox59 = New System.Windows.Forms.ComboBox()
        Me.ComboBox60 = New System.Windows.Forms.ComboBox()
        Me.ComboBox61 = New System.Windows.Forms.ComboBox()
        Me.ComboBox62 = New System.Windows.Forms.ComboBox()
        Me.ComboBox63 = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.GroupBox69 = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox71 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBox73 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox74.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.GroupBox69.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(5, 12)
        Me.TabControl1.Name = ResourceStrings.cxg(-2071530674)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(649, 439)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox74)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.CheckBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = ResourceStrings.cxg(-2071530660)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(641, 413)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = ResourceStrings.cxg(-2071530643)
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox74
        '
        Me.GroupBox74.Controls.Add(Me.RadioButton75)
        Me.GroupBox74.Controls.Add(Me.CreaAvisoRadio)
        Me.GroupBox74.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox74.Location = New System.Drawing.Point(29, 311)
        Me.GroupBox74.Name = ResourceStrings.cxg(-2071530627)
        Me.GroupBox74.Size = New System.Drawing.Size(260, 74)
        Me.GroupBox74.TabIndex = 4
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = ResourceStrings.cxg(-2071530867)
        '
        'RadioButton75
        '
        Me.RadioButton75.AutoSize = True
        Me.RadioButton75.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton75.Location = New System.Drawing.Point(35, 45)
        Me.RadioButton75.Name = ResourceStrings.cxg(-2071530837)
        Me.RadioButton75.Size = New System.Drawing.Size(110, 19)
        Me.RadioButton75.TabIndex = 12
        Me.RadioButton75.Text = ResourceStrings.cxg(-2071530824)
        Me.RadioButton75.UseVisualStyleBackColor = True
        '
        'CreaAvisoRadio
        '
        Me.CreaAvisoRadio.AutoSize = True
        Me.CreaAvisoRadio.Checked = True
        Me.CreaAvisoRadio.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreaAvisoRadio.Location = New System.Drawing.Point(35, 20)
        Me.CreaAvisoRadio.Name = ResourceStrings.cxg(-2071530797)
        Me.CreaAvisoRadio.Size = New System.Drawing.Size(100, 19)
        Me.CreaAvisoRadio.TabIndex = 11
        Me.CreaAvisoRadio.TabStop = True
        Me.CreaAvisoRadio.Text = ResourceStrings.cxg(-2071530784)
        Me.CreaAvisoRadio.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RadioButton21)
        Me.GroupBox19.Controls.Add(Me.RadioButton22)
        Me.GroupBox19.Controls.Add(Me.RadioButton23)
        Me.GroupBox19.Controls.Add(Me.RadioButton24)
        Me.GroupBox19.Controls.Add(Me.RadioButton25)
        Me.GroupBox19.Controls.Add(Me.RadioButton26)
        Me.GroupBox19.Controls.Add(Me.RadioButton27)
        Me.GroupBox19.Controls.Add(Me.RadioButton28)
        Me.GroupBox19.Controls.Add(Me.RadioButton29)
        Me.GroupBox19.Controls.Add(Me.RadioButton30)
        Me.GroupBox19.Controls.Add(Me.Label20)
        Me.GroupBox19.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(321, 31)
        Me.GroupBox19.Name = ResourceStrings.cxg(-2071530756)
        Me.GroupBox19.Size = New System.Drawing.Size(293, 354)
        Me.GroupBox19.TabIndex = 3
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = ResourceStrings.cxg(-2071530996)
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton21.Location = New System.Drawing.Point(31, 305)
        Me.RadioButton21.Name = ResourceStrings.cxg(-2071530975)
        Me.RadioButton21.Size = New System.Drawing.Size(114, 19)
        Me.RadioButton21.TabIndex = 10
        Me.RadioButton21.Text = ResourceStrings.cxg(-2071574180)
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton22.Location = New System.Drawing.Point(31, 280)
        Me.RadioButton22.Name = ResourceStrings.cxg(-2071530952)
        Me.RadioButton22.Size = New System.Drawing.Size(86, 19)
        Me.RadioButton22.TabIndex = 9
        Me.RadioButton22.Text = ResourceStrings.cxg(-2071574194)
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton23.Location = New System.Drawing.Point(31, 252)
        Me.RadioButton23.Name = ResourceStrings.cxg(-2071530924)
        Me.RadioButton23.Size = New System.Drawing.Size(120, 19)
        Me.RadioButton23.TabIndex = 8
        Me.RadioButton23.Text = ResourceStrings.cxg(-2071574218)
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton24.Location = New System.Drawing.Point(31, 227)
        Me.RadioButton24.Name = ResourceStrings.cxg(-2071530897)
        Me.RadioButton24.Size = New System.Drawing.Size(109, 19)
        Me.RadioButton24.TabIndex = 7
        Me.RadioButton24.Text = ResourceStrings.cxg(-2071574244)
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton25.Location = New System.Drawing.Point(31, 202)
        Me.RadioButton25.Name = ResourceStrings.cxg(-2071530105)
        Me.RadioButton25.Size = New System.Drawing.Size(88, 19)
        Me.RadioButton25.TabIndex = 6
        Me.RadioButton25.Text = ResourceStrings.cxg(-2071574257)
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton26.Location = New System.Drawing.Point(31, 177)
        Me.RadioButton26.Name = ResourceStrings.cxg(-2071530094)
        Me.RadioButton26.Size = New System.Drawing.Size(91, 19)
        Me.RadioButton26.TabIndex = 5
        Me.RadioButton26.Text = ResourceStrings.cxg(-2071574030)
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton27.Location = New System.Drawing.Point(31, 152)
        Me.RadioButton27.Name = ResourceStrings.cxg(-2071530067)
        Me.RadioButton27.Size = New System.Drawing.Size(89, 19)
        Me.RadioButton27.TabIndex = 4
        Me.RadioButton27.Text = ResourceStrings.cxg(-2071568457)
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton28.Location = New System.Drawing.Point(31, 127)
        Me.RadioButton28.Name = ResourceStrings.cxg(-2071530050)
        Me.RadioButton28.Size = New System.Drawing.Size(112, 19)
        Me.RadioButton28.TabIndex = 3
        Me.RadioButton28.Text = ResourceStrings.cxg(-2071568484)
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Checked = True
        Me.RadioButton29.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton29.Location = New System.Drawing.Point(31, 102)
        Me.RadioButton29.Name = ResourceStrings.cxg(-2071530037)
        Me.RadioButton29.Size = New System.Drawing.Size(91, 19)
        Me.RadioButton29.TabIndex = 2
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.Text = ResourceStrings.cxg(-2071582404)
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton30.Location = New System.Drawing.Point(31, 77)
        Me.RadioButton30.Name = ResourceStrings.cxg(-2071530021)
        Me.RadioButton30.Size = New System.Drawing.Size(129, 19)
        Me.RadioButton30.TabIndex = 1
        Me.RadioButton30.Text = ResourceStrings.cxg(-2071569298)
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 34)
        Me.Label20.Name = ResourceStrings.cxg(-2071585898)
        Me.Label20.Size = New System.Drawing.Size(259, 40)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = ResourceStrings.cxg(-2071530005)
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ComboBox17)
        Me.GroupBox16.Controls.Add(Me.Label18)
        Me.GroupBox16.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(29, 252)
        Me.GroupBox16.Name = ResourceStrings.cxg(-2071530172)
        Me.GroupBox16.Size = New System.Drawing.Size(260, 50)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = ResourceStrings.cxg(-2071530156)
        '
        'ComboBox17
        '
        Me.ComboBox17.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(198, 21)
        Me.ComboBox17.Name = ResourceStrings.cxg(-2071530141)
        Me.ComboBox17.Size = New System.Drawing.Size(55, 23)
        Me.ComboBox17.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 28)
        Me.Label18.Name = ResourceStrings.cxg(-2071585846)
        Me.Label18.Size = New System.Drawing.Size(156, 15)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = ResourceStrings.cxg(-2071530125)
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton12)
        Me.GroupBox9.Controls.Add(Me.RadioButton13)
        Me.GroupBox9.Controls.Add(Me.RadioButton14)
        Me.GroupBox9.Controls.Add(Me.RadioButton15)
        Me.GroupBox9.Controls.Add(Me.RadioButton10)
        Me.GroupBox9.Controls.Add(Me.CheckBox11)
        Me.GroupBox9.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(29, 56)
        Me.GroupBox9.Name = ResourceStrings.cxg(-2071530350)
        Me.GroupBox9.Size = New System.Drawing.Size(260, 187)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = ResourceStrings.cxg(-2071530334)
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Enabled = False
        Me.RadioButton12.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton12.Location = New System.Drawing.Point(35, 155)
        Me.RadioButton12.Name = ResourceStrings.cxg(-2071530298)
        Me.RadioButton12.Size = New System.Drawing.Size(100, 19)
        Me.RadioButton12.TabIndex = 10
        Me.RadioButton12.Text = ResourceStrings.cxg(-2071530284)
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Enabled = False
        Me.RadioButton13.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton13.Location = New System.Drawing.Point(35, 130)
        Me.RadioButton13.Name = ResourceStrings.cxg(-2071530272)
        Me.RadioButton13.Size = New System.Drawing.Size(134, 19)
        Me.RadioButton13.TabIndex = 9
        Me.RadioButton13.Text = ResourceStrings.cxg(-2071530243)
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Enabled = False
        Me.RadioButton14.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton14.Location = New System.Drawing.Point(35, 105)
        Me.RadioButton14.Name = ResourceStrings.cxg(-2071530477)
        Me.RadioButton14.Size = New System.Drawing.Size(123, 19)
        Me.RadioButton14.TabIndex = 8
        Me.RadioButton14.Text = ResourceStrings.cxg(-2071530451)
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Enabled = False
        Me.RadioButton15.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton15.Location = New System.Drawing.Point(35, 80)
        Me.RadioButton15.Name = ResourceStrings.cxg(-2071530427)
        Me.RadioButton15.Size = New System.Drawing.Size(102, 19)
        Me.RadioButton15.TabIndex = 7
        Me.RadioButton15.Text = ResourceStrings.cxg(-2071530414)
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Enabled = False
        Me.RadioButton10.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton10.Location = New System.Drawing.Point(35, 55)
        Me.RadioButton10.Name = ResourceStrings.cxg(-2071530387)
        Me.RadioButton10.Size = New System.Drawing.Size(105, 19)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.Text = ResourceStrings.cxg(-2071530374)
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(16, 30)
        Me.CheckBox11.Name = ResourceStrings.cxg(-2071529579)
        Me.CheckBox11.Size = New System.Drawing.Size(157, 19)
        Me.CheckBox11.TabIndex = 6
        Me.CheckBox11.Text = ResourceStrings.cxg(-2071529564)
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(29, 22)
        Me.CheckBox5.Name = ResourceStrings.cxg(-2071529530)
        Me.CheckBox5.Size = New System.Drawing.Size(237, 19)
        Me.CheckBox5.TabIndex = 0
        Me.CheckBox5.Text = ResourceStrings.cxg(-2071529518)
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox31)
        Me.TabPage3.Controls.Add(Me.GroupBox36)
        Me.TabPage3.Controls.Add(Me.GroupBox41)
        Me.TabPage3.Controls.Add(Me.GroupBox46)
        Me.TabPage3.Controls.Add(Me.GroupBox51)
        Me.TabPage3.Controls.Add(Me.RadioButton56)
        Me.TabPage3.Controls.Add(Me.RadioButton57)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = ResourceStrings.cxg(-2071529722)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(641, 413)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = ResourceStrings.cxg(-2071529705)
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Button32)
        Me.GroupBox31.Controls.Add(Me.TextBox33)
        Me.GroupBox31.Controls.Add(Me.RadioButton34)
        Me.GroupBox31.Controls.Add(Me.RadioButton35)
        Me.GroupBox31.Enabled = False
        Me.GroupBox31.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox31.Location = New System.Drawing.Point(41, 332)
        Me.GroupBox31.Name = ResourceStrings.cxg(-2071529694)
        Me.GroupBox31.Size = New System.Drawing.Size(554, 63)
        Me.GroupBox31.TabIndex = 6
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = ResourceStrings.cxg(-2071569546)
        '
        'Button32
        '
        Me.Button32.Enabled = False
        Me.Button32.Location = New System.Drawing.Point(508, 34)
        Me.Button32.Name = ResourceStrings.cxg(-2071529666)
        Me.Button32.Size = New System.Drawing.Size(28, 23)
        Me.Button32.TabIndex = 21
        Me.Button32.Text = ResourceStrings.cxg(-2071554210)
        Me.Button32.UseVisualStyleBackColor = True
        '
        'TextBox33
        '
        Me.TextBox33.Enabled = False
        Me.TextBox33.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox33.Location = New System.Drawing.Point(119, 36)
        Me.TextBox33.Name = ResourceStrings.cxg(-2071529652)
        Me.TextBox33.Size = New System.Drawing.Size(382, 20)
        Me.TextBox33.TabIndex = 20
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton34.Location = New System.Drawing.Point(22, 38)
        Me.RadioButton34.Name = ResourceStrings.cxg(-2071529638)
        Me.RadioButton34.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton34.TabIndex = 19
        Me.RadioButton34.Text = ResourceStrings.cxg(-2071529624)
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Checked = True
        Me.RadioButton35.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton35.Location = New System.Drawing.Point(22, 18)
        Me.RadioButton35.Name = ResourceStrings.cxg(-2071529605)
        Me.RadioButton35.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton35.TabIndex = 18
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = ResourceStrings.cxg(-2071529833)
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Button37)
        Me.GroupBox36.Controls.Add(Me.TextBox38)
        Me.GroupBox36.Controls.Add(Me.RadioButton39)
        Me.GroupBox36.Controls.Add(Me.RadioButton40)
        Me.GroupBox36.Enabled = False
        Me.GroupBox36.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox36.Location = New System.Drawing.Point(41, 264)
        Me.GroupBox36.Name = ResourceStrings.cxg(-2071529829)
        Me.GroupBox36.Size = New System.Drawing.Size(554, 63)
        Me.GroupBox36.TabIndex = 5
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = ResourceStrings.cxg(-2071577892)
        '
        'Button37
        '
        Me.Button37.Enabled = False
        Me.Button37.Location = New System.Drawing.Point(508, 34)
        Me.Button37.Name = ResourceStrings.cxg(-2071529802)
        Me.Button37.Size = New System.Drawing.Size(28, 23)
        Me.Button37.TabIndex = 17
        Me.Button37.Text = ResourceStrings.cxg(-2071554210)
        Me.Button37.UseVisualStyleBackColor = True
        '
        'TextBox38
        '
        Me.TextBox38.Enabled = False
        Me.TextBox38.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox38.Location = New System.Drawing.Point(119, 36)
        Me.TextBox38.Name = ResourceStrings.cxg(-2071529789)
        Me.TextBox38.Size = New System.Drawing.Size(382, 20)
        Me.TextBox38.TabIndex = 16
        '
        'RadioButton39
        '
        Me.RadioButton39.AutoSize = True
        Me.RadioButton39.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton39.Location = New System.Drawing.Point(22, 38)
        Me.RadioButton39.Name = ResourceStrings.cxg(-2071529776)
        Me.RadioButton39.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton39.TabIndex = 15
        Me.RadioButton39.Text = ResourceStrings.cxg(-2071529624)
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton40
        '
        Me.RadioButton40.AutoSize = True
        Me.RadioButton40.Checked = True
        Me.RadioButton40.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton40.Location = New System.Drawing.Point(22, 18)
        Me.RadioButton40.Name = ResourceStrings.cxg(-2071529747)
        Me.RadioButton40.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton40.TabIndex = 14
        Me.RadioButton40.TabStop = True
        Me.RadioButton40.Text = ResourceStrings.cxg(-2071529833)
        Me.RadioButton40.UseVisualStyleBackColor = True
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Button42)
        Me.GroupBox41.Controls.Add(Me.TextBox43)
        Me.GroupBox41.Controls.Add(Me.RadioButton44)
        Me.GroupBox41.Controls.Add(Me.RadioButton45)
        Me.GroupBox41.Enabled = False
        Me.GroupBox41.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox41.Location = New System.Drawing.Point(41, 196)
        Me.GroupBox41.Name = ResourceStrings.cxg(-2071529736)
        Me.GroupBox41.Size = New System.Drawing.Size(554, 63)
        Me.GroupBox41.TabIndex = 4
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = ResourceStrings.cxg(-2071569626)
        '
        'Button42
        '
        Me.Button42.Enabled = False
        Me.Button42.Location = New System.Drawing.Point(508, 34)
        Me.Button42.Name = ResourceStrings.cxg(-2071529968)
        Me.Button42.Size = New System.Drawing.Size(28, 23)
        Me.Button42.TabIndex = 13
        Me.Button42.Text = ResourceStrings.cxg(-2071554210)
        Me.Button42.UseVisualStyleBackColor = True
        '
        'TextBox43
        '
        Me.TextBox43.Enabled = False
        Me.TextBox43.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox43.Location = New System.Drawing.Point(119, 36)
        Me.TextBox43.Name = ResourceStrings.cxg(-2071529942)
        Me.TextBox43.Size = New System.Drawing.Size(382, 20)
        Me.TextBox43.TabIndex = 12
        '
        'RadioButton44
        '
        Me.RadioButton44.AutoSize = True
        Me.RadioButton44.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton44.Location = New System.Drawing.Point(22, 38)
        Me.RadioButton44.Name = ResourceStrings.cxg(-2071529916)
        Me.RadioButton44.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton44.TabIndex = 11
        Me.RadioButton44.Text = ResourceStrings.cxg(-2071529624)
        Me.RadioButton44.UseVisualStyleBackColor = True
        '
        'RadioButton45
        '
        Me.RadioButton45.AutoSize = True
        Me.RadioButton45.Checked = True
        Me.RadioButton45.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton45.Location = New System.Drawing.Point(22, 18)
        Me.RadioButton45.Name = ResourceStrings.cxg(-2071529890)
        Me.RadioButton45.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton45.TabIndex = 10
        Me.RadioButton45.TabStop = True
        Me.RadioButton45.Text = ResourceStrings.cxg(-2071529833)
        Me.RadioButton45.UseVisualStyleBackColor = True
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.Button47)
        Me.GroupBox46.Controls.Add(Me.TextBox48)
        Me.GroupBox46.Controls.Add(Me.RadioButton49)
        Me.GroupBox46.Controls.Add(Me.RadioButton50)
        Me.GroupBox46.Enabled = False
        Me.GroupBox46.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox46.Location = New System.Drawing.Point(41, 128)
        Me.GroupBox46.Name = ResourceStrings.cxg(-2071529866)
        Me.GroupBox46.Size = New System.Drawing.Size(554, 63)
        Me.GroupBox46.TabIndex = 3
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = ResourceStrings.cxg(-2071584768)
        '
        'Button47
        '
        Me.Button47.Enabled = False
        Me.Button47.Location = New System.Drawing.Point(508, 34)
        Me.Button47.Name = ResourceStrings.cxg(-2071533183)
        Me.Button47.Size = New System.Drawing.Size(28, 23)
        Me.Button47.TabIndex = 9
        Me.Button47.Text = ResourceStrings.cxg(-2071554210)
        Me.Button47.UseVisualStyleBackColor = True
        '
        'TextBox48
        '
        Me.TextBox48.Enabled = False
        Me.TextBox48.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox48.Location = New System.Drawing.Point(119, 36)
        Me.TextBox48.Name = ResourceStrings.cxg(-2071533154)
        Me.TextBox48.Size = New System.Drawing.Size(382, 20)
        Me.TextBox48.TabIndex = 8
        '
        'RadioButton49
        '
        Me.RadioButton49.AutoSize = True
        Me.RadioButton49.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton49.Location = New System.Drawing.Point(22, 38)
        Me.RadioButton49.Name = ResourceStrings.cxg(-2071533141)
        Me.RadioButton49.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton49.TabIndex = 7
        Me.RadioButton49.Text = ResourceStrings.cxg(-2071529624)
        Me.RadioButton49.UseVisualStyleBackColor = True
        '
        'RadioButton50
        '
        Me.RadioButton50.AutoSize = True
        Me.RadioButton50.Checked = True
        Me.RadioButton50.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton50.Location = New System.Drawing.Point(22, 18)
        Me.RadioButton50.Name = ResourceStrings.cxg(-2071533128)
        Me.RadioButton50.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton50.TabIndex = 6
        Me.RadioButton50.TabStop = True
        Me.RadioButton50.Text = ResourceStrings.cxg(-2071529833)
        Me.RadioButton50.UseVisualStyleBackColor = True
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.Button52)
        Me.GroupBox51.Controls.Add(Me.TextBox53)
        Me.GroupBox51.Controls.Add(Me.RadioButton54)
        Me.GroupBox51.Controls.Add(Me.RadioButton55)
        Me.GroupBox51.Enabled = False
        Me.GroupBox51.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox51.Location = New System.Drawing.Point(41, 60)
        Me.GroupBox51.Name = ResourceStrings.cxg(-2071533101)
        Me.GroupBox51.Size = New System.Drawing.Size(554, 63)
        Me.GroupBox51.TabIndex = 2
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = ResourceStrings.cxg(-2071587930)
        '
        'Button52
        '
        Me.Button52.Enabled = False
        Me.Button52.Location = New System.Drawing.Point(508, 34)
        Me.Button52.Name = ResourceStrings.cxg(-2071533074)
        Me.Button52.Size = New System.Drawing.Size(28, 23)
        Me.Button52.TabIndex = 5
        Me.Button52.Text = ResourceStrings.cxg(-2071554210)
        Me.Button52.UseVisualStyleBackColor = True
        '
        'TextBox53
        '
        Me.TextBox53.Enabled = False
        Me.TextBox53.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox53.Location = New System.Drawing.Point(119, 36)
        Me.TextBox53.Name = ResourceStrings.cxg(-2071533061)
        Me.TextBox53.Size = New System.Drawing.Size(382, 20)
        Me.TextBox53.TabIndex = 4
        '
        'RadioButton54
        '
        Me.RadioButton54.AutoSize = True
        Me.RadioButton54.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton54.Location = New System.Drawing.Point(22, 38)
        Me.RadioButton54.Name = ResourceStrings.cxg(-2071533304)
        Me.RadioButton54.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton54.TabIndex = 3
        Me.RadioButton54.Text = ResourceStrings.cxg(-2071529624)
        Me.RadioButton54.UseVisualStyleBackColor = True
        '
        'RadioButton55
        '
        Me.RadioButton55.AutoSize = True
        Me.RadioButton55.Checked = True
        Me.RadioButton55.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton55.Location = New System.Drawing.Point(22, 18)
        Me.RadioButton55.Name = ResourceStrings.cxg(-2071533275)
        Me.RadioButton55.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton55.TabIndex = 2
        Me.RadioButton55.TabStop = True
        Me.RadioButton55.Text = ResourceStrings.cxg(-2071529833)
        Me.RadioButton55.UseVisualStyleBackColor = True
        '
        'RadioButton56
        '
        Me.RadioButton56.AutoSize = True
        Me.RadioButton56.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton56.Location = New System.Drawing.Point(18, 36)
        Me.RadioButton56.Name = ResourceStrings.cxg(-2071533264)
        Me.RadioButton56.Size = New System.Drawing.Size(425, 19)
        Me.RadioButton56.TabIndex = 1
        Me.RadioButton56.Text = ResourceStrings.cxg(-2071533234)
        Me.RadioButton56.UseVisualStyleBackColor = True
        '
        'RadioButton57
        '
        Me.RadioButton57.AutoSize = True
        Me.RadioButton57.Checked = True
        Me.RadioButton57.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton57.Location = New System.Drawing.Point(18, 16)
        Me.RadioButton57.Name = ResourceStrings.cxg(-2071533424)
        Me.RadioButton57.Size = New System.Drawing.Size(251, 19)
        Me.RadioButton57.TabIndex = 0
        Me.RadioButton57.TabStop = True
        Me.RadioButton57.Text = ResourceStrings.cxg(-2071533396)
        Me.RadioButton57.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox58)
        Me.TabPage4.Controls.Add(Me.GroupBox69)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = ResourceStrings.cxg(-2071533346)
        Me.TabPage4.Size = New System.Drawing.Size(641, 413)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = ResourceStrings.cxg(-2071533329)
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.ComboBox59)
        Me.GroupBox58.Controls.Add(Me.ComboBox60)
        Me.GroupBox58.Controls.Add(Me.ComboBox61)
        Me.GroupBox58.Controls.Add(Me.ComboBox62)
        Me.GroupBox58.Controls.Add(Me.ComboBox63)
        Me.GroupBox58.Controls.Add(Me.Label64)
        Me.GroupBox58.Controls.Add(Me.Label65)
        Me.GroupBox58.Controls.Add(Me.Label66)
        Me.GroupBox58.Controls.Add(Me.Label67)
        Me.GroupBox58.Controls.Add(Me.Label68)
        Me.GroupBox58.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox58.Location = New System.Drawing.Point(95, 162)
        Me.GroupBox58.Name = ResourceStrings.cxg(-2071533314)
        Me.GroupBox58.Size = New System.Drawing.Size(420, 206)
        Me.GroupBox58.TabIndex = 1
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = ResourceStrings.cxg(-2071533554)
        '
        'ComboBox59
        '
        Me.ComboBox59.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox59.FormattingEnabled = True
        Me.ComboBox59.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.ComboBox59.Location = New System.Drawing.Point(271, 156)
        Me.ComboBox59.Name = ResourceStrings.cxg(-2071533496)
        Me.ComboBox59.Size = New System.Drawing.Size(63, 23)
        Me.ComboBox59.TabIndex = 28
        '
        'ComboBox60
        '
        Me.ComboBox60.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox60.FormattingEnabled = True
        Me.ComboBox60.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.ComboBox60.Location = New System.Drawing.Point(271, 127)
        Me.ComboBox60.Name = ResourceStrings.cxg(-2071533467)
        Me.ComboBox60.Size = New System.Drawing.Size(63, 23)
        Me.ComboBox60.TabIndex = 27
        '
        'ComboBox61
        '
        Me.ComboBox61.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox61.FormattingEnabled = True
        Me.ComboBox61.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.ComboBox61.Location = New System.Drawing.Point(271, 98)
        Me.ComboBox61.Name = ResourceStrings.cxg(-2071533455)
        Me.ComboBox61.Size = New System.Drawing.Size(63, 23)
        Me.ComboBox61.TabIndex = 26
        '
        'ComboBox62
        '
        Me.ComboBox62.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox62.FormattingEnabled = True
        Me.ComboBox62.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.ComboBox62.Location = New System.Drawing.Point(271, 69)
        Me.ComboBox62.Name = ResourceStrings.cxg(-2071532662)
        Me.ComboBox62.Size = New System.Drawing.Size(63, 23)
        Me.ComboBox62.TabIndex = 25
        '
        'ComboBox63
        '
        Me.ComboBox63.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox63.FormattingEnabled = True
        Me.ComboBox63.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.ComboBox63.Location = New System.Drawing.Point(271, 40)
        Me.ComboBox63.Name = ResourceStrings.cxg(-2071532634)
        Me.ComboBox63.Size = New System.Drawing.Size(63, 23)
        Me.ComboBox63.TabIndex = 24
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(48, 159)
        Me.Label64.Name = ResourceStrings.cxg(-2071575490)
        Me.Label64.Size = New System.Drawing.Size(98, 15)
        Me.Label64.TabIndex = 6
        Me.Label64.Text = ResourceStrings.cxg(-2071532622)
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(48, 130)
        Me.Label65.Name = ResourceStrings.cxg(-2071575344)
        Me.Label65.Size = New System.Drawing.Size(132, 15)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = ResourceStrings.cxg(-2071532596)
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(48, 101)
        Me.Label66.Name = ResourceStrings.cxg(-2071575390)
        Me.Label66.Size = New System.Drawing.Size(121, 15)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = ResourceStrings.cxg(-2071532576)
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(48, 72)
        Me.Label67.Name = ResourceStrings.cxg(-2071575183)
        Me.Label67.Size = New System.Drawing.Size(100, 15)
        Me.Label67.TabIndex = 3
        Me.Label67.Text = ResourceStrings.cxg(-2071532794)
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(48, 43)
        Me.Label68.Name = ResourceStrings.cxg(-2071587746)
        Me.Label68.Size = New System.Drawing.Size(145, 15)
        Me.Label68.TabIndex = 2
        Me.Label68.Text = ResourceStrings.cxg(-2071532769)
        '
        'GroupBox69
        '
        Me.GroupBox69.Controls.Add(Me.Label70)
        Me.GroupBox69.Controls.Add(Me.TextBox71)
        Me.GroupBox69.Controls.Add(Me.Label72)
        Me.GroupBox69.Controls.Add(Me.TextBox73)
        Me.GroupBox69.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox69.Location = New System.Drawing.Point(95, 45)
        Me.GroupBox69.Name = ResourceStrings.cxg(-2071532752)
        Me.GroupBox69.Size = New System.Drawing.Size(420, 80)
        Me.GroupBox69.TabIndex = 0
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = ResourceStrings.cxg(-2071532736)
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(48, 54)
        Me.Label70.Name = ResourceStrings.cxg(-2071587665)
        Me.Label70.Size = New System.Drawing.Size(81, 15)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = ResourceStrings.cxg(-2071532690)
        '
        'TextBox71
        '
        Me.TextBox71.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox71.Location = New System.Drawing.Point(174, 51)
        Me.TextBox71.MaxLength = 20
        Me.TextBox71.Name = ResourceStrings.cxg(-2071532678)
        Me.TextBox71.Size = New System.Drawing.Size(160, 21)
        Me.TextBox71.TabIndex = 23
        Me.TextBox71.UseSystemPasswordChar = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(48, 27)
        Me.Label72.Name = ResourceStrings.cxg(-2071587479)
        Me.Label72.Size = New System.Drawing.Size(38, 15)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = ResourceStrings.cxg(-2071548204)
        '
        'TextBox73
        '
        Me.TextBox73.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox73.Location = New System.Drawing.Point(174, 24)
        Me.TextBox73.MaxLength = 20
        Me.TextBox73.Name = ResourceStrings.cxg(-2071532920)
        Me.TextBox73.Size = New System.Drawing.Size(160, 21)
        Me.TextBox73.TabIndex = 22
        Me.TextBox73.UseSystemPasswordChar = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(213, 458)
        Me.Button6.Name = ResourceStrings.cxg(-2071575621)
        Me.Button6.Size = New System.Drawing.Size(75, 25)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = ResourceStrings.cxg(-2071587682)
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(294, 458)
        Me.Button7.Name = ResourceStrings.cxg(-2071586801)
        Me.Button7.Size = New System.Drawing.Size(75, 25)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = ResourceStrings.cxg(-2071586800)
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(375, 458)
        Me.Button8.Name = ResourceStrings.cxg(-2071575700)
        Me.Button8.Size = New System.Drawing.Size(75, 25)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = ResourceStrings.cxg(-2071575686)
        Me.Button8.UseVisualStyleBackColor = True
        '
        'OptionsForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 496)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(ResourceStrings.cxg(-2071586092)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.cxg(-2071532903)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.cxg(-2071579814)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox58.PerformLayout()
        Me.GroupBox69.ResumeLayout(False)
        Me.GroupBox69.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton40 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox46 As System.Windows.Forms.GroupBox
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton49 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton50 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox51 As System.Windows.Forms.GroupBox
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton54 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton55 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton56 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton57 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox58 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox59 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox60 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox61 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox62 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox63 As System.Windows.Forms.ComboBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents GroupBox69 As System.Windows.Forms.GroupBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox74 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton75 As System.Windows.Forms.RadioButton
    Friend WithEvents CreaAvisoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
