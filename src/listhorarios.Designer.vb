<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listhorarios
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.snhorario = New System.Windows.Forms.ComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.hentr1_0 = New System.Windows.Forms.TextBox
        Me.hsal1_0 = New System.Windows.Forms.TextBox
        Me.hentr2_0 = New System.Windows.Forms.TextBox
        Me.hsal2_0 = New System.Windows.Forms.TextBox
        Me.labo_0 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.hentr1_1 = New System.Windows.Forms.TextBox
        Me.hsal1_1 = New System.Windows.Forms.TextBox
        Me.hentr2_1 = New System.Windows.Forms.TextBox
        Me.hsal2_1 = New System.Windows.Forms.TextBox
        Me.labo_1 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.hentr1_2 = New System.Windows.Forms.TextBox
        Me.hsal1_2 = New System.Windows.Forms.TextBox
        Me.hentr2_2 = New System.Windows.Forms.TextBox
        Me.hsal2_2 = New System.Windows.Forms.TextBox
        Me.labo_2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.hentr1_3 = New System.Windows.Forms.TextBox
        Me.hsal1_3 = New System.Windows.Forms.TextBox
        Me.hentr2_3 = New System.Windows.Forms.TextBox
        Me.hsal2_3 = New System.Windows.Forms.TextBox
        Me.labo_3 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.hentr1_4 = New System.Windows.Forms.TextBox
        Me.hsal1_4 = New System.Windows.Forms.TextBox
        Me.hentr2_4 = New System.Windows.Forms.TextBox
        Me.hsal2_4 = New System.Windows.Forms.TextBox
        Me.labo_4 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.hentr1_5 = New System.Windows.Forms.TextBox
        Me.hsal1_5 = New System.Windows.Forms.TextBox
        Me.hentr2_5 = New System.Windows.Forms.TextBox
        Me.hsal2_5 = New System.Windows.Forms.TextBox
        Me.labo_5 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.hentr1_6 = New System.Windows.Forms.TextBox
        Me.hsal1_6 = New System.Windows.Forms.TextBox
        Me.hentr2_6 = New System.Windows.Forms.TextBox
        Me.hsal2_6 = New System.Windows.Forms.TextBox
        Me.labo_6 = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.snhorario)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 285)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Seleccione"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(20, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Seleccione Horario"
        '
        'snhorario
        '
        Me.snhorario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.snhorario.FormattingEnabled = True
        Me.snhorario.ForeColor = System.Drawing.Color.Black
        Me.snhorario.Location = New System.Drawing.Point(23, 48)
        Me.snhorario.Name = "snhorario"
        Me.snhorario.Size = New System.Drawing.Size(200, 21)
        Me.snhorario.TabIndex = 2
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(143, 80)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 25)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Siguiente"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.hentr1_0)
        Me.GroupBox2.Controls.Add(Me.hsal1_0)
        Me.GroupBox2.Controls.Add(Me.hentr2_0)
        Me.GroupBox2.Controls.Add(Me.hsal2_0)
        Me.GroupBox2.Controls.Add(Me.labo_0)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.hentr1_1)
        Me.GroupBox2.Controls.Add(Me.hsal1_1)
        Me.GroupBox2.Controls.Add(Me.hentr2_1)
        Me.GroupBox2.Controls.Add(Me.hsal2_1)
        Me.GroupBox2.Controls.Add(Me.labo_1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.hentr1_2)
        Me.GroupBox2.Controls.Add(Me.hsal1_2)
        Me.GroupBox2.Controls.Add(Me.hentr2_2)
        Me.GroupBox2.Controls.Add(Me.hsal2_2)
        Me.GroupBox2.Controls.Add(Me.labo_2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.hentr1_3)
        Me.GroupBox2.Controls.Add(Me.hsal1_3)
        Me.GroupBox2.Controls.Add(Me.hentr2_3)
        Me.GroupBox2.Controls.Add(Me.hsal2_3)
        Me.GroupBox2.Controls.Add(Me.labo_3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.hentr1_4)
        Me.GroupBox2.Controls.Add(Me.hsal1_4)
        Me.GroupBox2.Controls.Add(Me.hentr2_4)
        Me.GroupBox2.Controls.Add(Me.hsal2_4)
        Me.GroupBox2.Controls.Add(Me.labo_4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.hentr1_5)
        Me.GroupBox2.Controls.Add(Me.hsal1_5)
        Me.GroupBox2.Controls.Add(Me.hentr2_5)
        Me.GroupBox2.Controls.Add(Me.hsal2_5)
        Me.GroupBox2.Controls.Add(Me.labo_5)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.hentr1_6)
        Me.GroupBox2.Controls.Add(Me.hsal1_6)
        Me.GroupBox2.Controls.Add(Me.hentr2_6)
        Me.GroupBox2.Controls.Add(Me.hsal2_6)
        Me.GroupBox2.Controls.Add(Me.labo_6)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Visible = False
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(545, 285)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "Informacion del Horario"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(12, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Horario Nº"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(102, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Primera Entrada"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(192, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Primera Salida"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(282, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Segunda Entrada"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(372, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Segunda Salida"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(462, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Dia Laborable"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Lunes"
        '
        'hentr1_0
        '
        Me.hentr1_0.ForeColor = System.Drawing.Color.Black
        Me.hentr1_0.Location = New System.Drawing.Point(105, 47)
        Me.hentr1_0.Name = "hentr1_0"
        Me.hentr1_0.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_0.TabIndex = 12
        '
        'hsal1_0
        '
        Me.hsal1_0.ForeColor = System.Drawing.Color.Black
        Me.hsal1_0.Location = New System.Drawing.Point(195, 47)
        Me.hsal1_0.Name = "hsal1_0"
        Me.hsal1_0.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_0.TabIndex = 13
        '
        'hentr2_0
        '
        Me.hentr2_0.ForeColor = System.Drawing.Color.Black
        Me.hentr2_0.Location = New System.Drawing.Point(285, 47)
        Me.hentr2_0.Name = "hentr2_0"
        Me.hentr2_0.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_0.TabIndex = 14
        '
        'hsal2_0
        '
        Me.hsal2_0.ForeColor = System.Drawing.Color.Black
        Me.hsal2_0.Location = New System.Drawing.Point(375, 47)
        Me.hsal2_0.Name = "hsal2_0"
        Me.hsal2_0.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_0.TabIndex = 15
        '
        'labo_0
        '
        Me.labo_0.AutoSize = True
        Me.labo_0.BackColor = System.Drawing.Color.Transparent
        Me.labo_0.Location = New System.Drawing.Point(490, 50)
        Me.labo_0.Name = "labo_0"
        Me.labo_0.Size = New System.Drawing.Size(15, 14)
        Me.labo_0.TabIndex = 16
        Me.labo_0.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Martes"
        '
        'hentr1_1
        '
        Me.hentr1_1.ForeColor = System.Drawing.Color.Black
        Me.hentr1_1.Location = New System.Drawing.Point(105, 75)
        Me.hentr1_1.Name = "hentr1_1"
        Me.hentr1_1.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_1.TabIndex = 18
        '
        'hsal1_1
        '
        Me.hsal1_1.ForeColor = System.Drawing.Color.Black
        Me.hsal1_1.Location = New System.Drawing.Point(195, 75)
        Me.hsal1_1.Name = "hsal1_1"
        Me.hsal1_1.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_1.TabIndex = 19
        '
        'hentr2_1
        '
        Me.hentr2_1.ForeColor = System.Drawing.Color.Black
        Me.hentr2_1.Location = New System.Drawing.Point(285, 75)
        Me.hentr2_1.Name = "hentr2_1"
        Me.hentr2_1.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_1.TabIndex = 20
        '
        'hsal2_1
        '
        Me.hsal2_1.ForeColor = System.Drawing.Color.Black
        Me.hsal2_1.Location = New System.Drawing.Point(375, 75)
        Me.hsal2_1.Name = "hsal2_1"
        Me.hsal2_1.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_1.TabIndex = 21
        '
        'labo_1
        '
        Me.labo_1.AutoSize = True
        Me.labo_1.BackColor = System.Drawing.Color.Transparent
        Me.labo_1.Location = New System.Drawing.Point(490, 78)
        Me.labo_1.Name = "labo_1"
        Me.labo_1.Size = New System.Drawing.Size(15, 14)
        Me.labo_1.TabIndex = 22
        Me.labo_1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Miercoles"
        '
        'hentr1_2
        '
        Me.hentr1_2.ForeColor = System.Drawing.Color.Black
        Me.hentr1_2.Location = New System.Drawing.Point(105, 103)
        Me.hentr1_2.Name = "hentr1_2"
        Me.hentr1_2.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_2.TabIndex = 24
        '
        'hsal1_2
        '
        Me.hsal1_2.ForeColor = System.Drawing.Color.Black
        Me.hsal1_2.Location = New System.Drawing.Point(195, 103)
        Me.hsal1_2.Name = "hsal1_2"
        Me.hsal1_2.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_2.TabIndex = 25
        '
        'hentr2_2
        '
        Me.hentr2_2.ForeColor = System.Drawing.Color.Black
        Me.hentr2_2.Location = New System.Drawing.Point(285, 103)
        Me.hentr2_2.Name = "hentr2_2"
        Me.hentr2_2.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_2.TabIndex = 26
        '
        'hsal2_2
        '
        Me.hsal2_2.ForeColor = System.Drawing.Color.Black
        Me.hsal2_2.Location = New System.Drawing.Point(375, 103)
        Me.hsal2_2.Name = "hsal2_2"
        Me.hsal2_2.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_2.TabIndex = 27
        '
        'labo_2
        '
        Me.labo_2.AutoSize = True
        Me.labo_2.BackColor = System.Drawing.Color.Transparent
        Me.labo_2.Location = New System.Drawing.Point(490, 106)
        Me.labo_2.Name = "labo_2"
        Me.labo_2.Size = New System.Drawing.Size(15, 14)
        Me.labo_2.TabIndex = 28
        Me.labo_2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Jueves"
        '
        'hentr1_3
        '
        Me.hentr1_3.ForeColor = System.Drawing.Color.Black
        Me.hentr1_3.Location = New System.Drawing.Point(105, 131)
        Me.hentr1_3.Name = "hentr1_3"
        Me.hentr1_3.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_3.TabIndex = 30
        '
        'hsal1_3
        '
        Me.hsal1_3.ForeColor = System.Drawing.Color.Black
        Me.hsal1_3.Location = New System.Drawing.Point(195, 131)
        Me.hsal1_3.Name = "hsal1_3"
        Me.hsal1_3.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_3.TabIndex = 31
        '
        'hentr2_3
        '
        Me.hentr2_3.ForeColor = System.Drawing.Color.Black
        Me.hentr2_3.Location = New System.Drawing.Point(285, 131)
        Me.hentr2_3.Name = "hentr2_3"
        Me.hentr2_3.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_3.TabIndex = 32
        '
        'hsal2_3
        '
        Me.hsal2_3.ForeColor = System.Drawing.Color.Black
        Me.hsal2_3.Location = New System.Drawing.Point(375, 131)
        Me.hsal2_3.Name = "hsal2_3"
        Me.hsal2_3.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_3.TabIndex = 33
        '
        'labo_3
        '
        Me.labo_3.AutoSize = True
        Me.labo_3.BackColor = System.Drawing.Color.Transparent
        Me.labo_3.Location = New System.Drawing.Point(490, 134)
        Me.labo_3.Name = "labo_3"
        Me.labo_3.Size = New System.Drawing.Size(15, 14)
        Me.labo_3.TabIndex = 34
        Me.labo_3.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(12, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Viernes"
        '
        'hentr1_4
        '
        Me.hentr1_4.ForeColor = System.Drawing.Color.Black
        Me.hentr1_4.Location = New System.Drawing.Point(105, 159)
        Me.hentr1_4.Name = "hentr1_4"
        Me.hentr1_4.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_4.TabIndex = 36
        '
        'hsal1_4
        '
        Me.hsal1_4.ForeColor = System.Drawing.Color.Black
        Me.hsal1_4.Location = New System.Drawing.Point(195, 159)
        Me.hsal1_4.Name = "hsal1_4"
        Me.hsal1_4.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_4.TabIndex = 37
        '
        'hentr2_4
        '
        Me.hentr2_4.ForeColor = System.Drawing.Color.Black
        Me.hentr2_4.Location = New System.Drawing.Point(285, 159)
        Me.hentr2_4.Name = "hentr2_4"
        Me.hentr2_4.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_4.TabIndex = 38
        '
        'hsal2_4
        '
        Me.hsal2_4.ForeColor = System.Drawing.Color.Black
        Me.hsal2_4.Location = New System.Drawing.Point(375, 159)
        Me.hsal2_4.Name = "hsal2_4"
        Me.hsal2_4.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_4.TabIndex = 39
        '
        'labo_4
        '
        Me.labo_4.AutoSize = True
        Me.labo_4.BackColor = System.Drawing.Color.Transparent
        Me.labo_4.Location = New System.Drawing.Point(490, 162)
        Me.labo_4.Name = "labo_4"
        Me.labo_4.Size = New System.Drawing.Size(15, 14)
        Me.labo_4.TabIndex = 40
        Me.labo_4.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Sabado"
        '
        'hentr1_5
        '
        Me.hentr1_5.ForeColor = System.Drawing.Color.Black
        Me.hentr1_5.Location = New System.Drawing.Point(105, 187)
        Me.hentr1_5.Name = "hentr1_5"
        Me.hentr1_5.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_5.TabIndex = 42
        '
        'hsal1_5
        '
        Me.hsal1_5.ForeColor = System.Drawing.Color.Black
        Me.hsal1_5.Location = New System.Drawing.Point(195, 187)
        Me.hsal1_5.Name = "hsal1_5"
        Me.hsal1_5.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_5.TabIndex = 43
        '
        'hentr2_5
        '
        Me.hentr2_5.ForeColor = System.Drawing.Color.Black
        Me.hentr2_5.Location = New System.Drawing.Point(285, 187)
        Me.hentr2_5.Name = "hentr2_5"
        Me.hentr2_5.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_5.TabIndex = 44
        '
        'hsal2_5
        '
        Me.hsal2_5.ForeColor = System.Drawing.Color.Black
        Me.hsal2_5.Location = New System.Drawing.Point(375, 187)
        Me.hsal2_5.Name = "hsal2_5"
        Me.hsal2_5.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_5.TabIndex = 45
        '
        'labo_5
        '
        Me.labo_5.AutoSize = True
        Me.labo_5.BackColor = System.Drawing.Color.Transparent
        Me.labo_5.Location = New System.Drawing.Point(490, 190)
        Me.labo_5.Name = "labo_5"
        Me.labo_5.Size = New System.Drawing.Size(15, 14)
        Me.labo_5.TabIndex = 46
        Me.labo_5.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(12, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Domingo"
        '
        'hentr1_6
        '
        Me.hentr1_6.ForeColor = System.Drawing.Color.Black
        Me.hentr1_6.Location = New System.Drawing.Point(105, 215)
        Me.hentr1_6.Name = "hentr1_6"
        Me.hentr1_6.Size = New System.Drawing.Size(60, 20)
        Me.hentr1_6.TabIndex = 48
        '
        'hsal1_6
        '
        Me.hsal1_6.ForeColor = System.Drawing.Color.Black
        Me.hsal1_6.Location = New System.Drawing.Point(195, 215)
        Me.hsal1_6.Name = "hsal1_6"
        Me.hsal1_6.Size = New System.Drawing.Size(60, 20)
        Me.hsal1_6.TabIndex = 49
        '
        'hentr2_6
        '
        Me.hentr2_6.ForeColor = System.Drawing.Color.Black
        Me.hentr2_6.Location = New System.Drawing.Point(285, 215)
        Me.hentr2_6.Name = "hentr2_6"
        Me.hentr2_6.Size = New System.Drawing.Size(60, 20)
        Me.hentr2_6.TabIndex = 50
        '
        'hsal2_6
        '
        Me.hsal2_6.ForeColor = System.Drawing.Color.Black
        Me.hsal2_6.Location = New System.Drawing.Point(375, 215)
        Me.hsal2_6.Name = "hsal2_6"
        Me.hsal2_6.Size = New System.Drawing.Size(60, 20)
        Me.hsal2_6.TabIndex = 51
        '
        'labo_6
        '
        Me.labo_6.AutoSize = True
        Me.labo_6.BackColor = System.Drawing.Color.Transparent
        Me.labo_6.Location = New System.Drawing.Point(490, 218)
        Me.labo_6.Name = "labo_6"
        Me.labo_6.Size = New System.Drawing.Size(15, 14)
        Me.labo_6.TabIndex = 52
        Me.labo_6.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(320, 250)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 25)
        Me.Button4.TabIndex = 53
        Me.Button4.Text = "Atras"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(410, 250)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 25)
        Me.Button2.TabIndex = 54
        Me.Button2.Text = "Guardar Cambios"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(477, 305)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 25)
        Me.Button3.TabIndex = 55
        Me.Button3.Text = "Cancelar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'listhorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(570, 340)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "listhorarios"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Listado de Horarios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents snhorario As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hentr1_0 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_0 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_0 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_0 As System.Windows.Forms.TextBox
    Friend WithEvents labo_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents hentr1_1 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_1 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_1 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_1 As System.Windows.Forms.TextBox
    Friend WithEvents labo_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents hentr1_2 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_2 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_2 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_2 As System.Windows.Forms.TextBox
    Friend WithEvents labo_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents hentr1_3 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_3 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_3 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_3 As System.Windows.Forms.TextBox
    Friend WithEvents labo_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents hentr1_4 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_4 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_4 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_4 As System.Windows.Forms.TextBox
    Friend WithEvents labo_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents hentr1_5 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_5 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_5 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_5 As System.Windows.Forms.TextBox
    Friend WithEvents labo_5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents hentr1_6 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_6 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_6 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_6 As System.Windows.Forms.TextBox
    Friend WithEvents labo_6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
