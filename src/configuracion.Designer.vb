<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class configuracion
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
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.nempresa = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.nif = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.direccion = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.ciudad = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.telefono = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.email = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.mac = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.phn = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.phe = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Button7 = New System.Windows.Forms.Button
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.tiempo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ruta_bd_h = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.CheckBox63 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.t_rec_huellas = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.VENT_ERR_T = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PAL_ERR_T = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TRAD_cOR_ERR_T = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Button11 = New System.Windows.Forms.Button
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.n_hora = New System.Windows.Forms.MaskedTextBox
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.n_hora_fich = New System.Windows.Forms.MaskedTextBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.departamento = New System.Windows.Forms.ComboBox
        Me.Button18 = New System.Windows.Forms.Button
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Button17 = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.comando_Entrada = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.comando_Salida = New System.Windows.Forms.TextBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Button19 = New System.Windows.Forms.Button
        Me.CheckBox85 = New System.Windows.Forms.CheckBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.cmbPort3 = New System.Windows.Forms.ComboBox
        Me.Button49 = New System.Windows.Forms.Button
        Me.Button52 = New System.Windows.Forms.Button
        Me.Button51 = New System.Windows.Forms.Button
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.tam_tarj = New System.Windows.Forms.TextBox
        Me.Button53 = New System.Windows.Forms.Button
        Me.Ult_lectura3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.sppuerto3 = New System.IO.Ports.SerialPort(Me.components)
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.nempresa)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.nif)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.direccion)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.ciudad)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.telefono)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.email)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.mac)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.phn)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.phe)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Location = New System.Drawing.Point(8, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(380, 285)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton3)
        Me.Panel3.Controls.Add(Me.RadioButton4)
        Me.Panel3.Controls.Add(Me.RadioButton5)
        Me.Panel3.Controls.Add(Me.RadioButton6)
        Me.Panel3.Controls.Add(Me.RadioButton7)
        Me.Panel3.Controls.Add(Me.RadioButton8)
        Me.Panel3.Controls.Add(Me.RadioButton9)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.tiempo)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Location = New System.Drawing.Point(8, 320)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(380, 210)
        Me.Panel3.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.CheckBox2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.ruta_bd_h)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.CheckBox63)
        Me.Panel4.Controls.Add(Me.CheckBox7)
        Me.Panel4.Controls.Add(Me.t_rec_huellas)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Button12)
        Me.Panel4.Location = New System.Drawing.Point(8, 537)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(380, 228)
        Me.Panel4.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.VENT_ERR_T)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.PAL_ERR_T)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TRAD_cOR_ERR_T)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 772)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 210)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "¿ Error de Traduccion ?"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.CheckBox9)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.n_hora)
        Me.Panel5.Controls.Add(Me.Button15)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.n_hora_fich)
        Me.Panel5.Controls.Add(Me.Button16)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.CheckBox13)
        Me.Panel5.Controls.Add(Me.departamento)
        Me.Panel5.Controls.Add(Me.Button18)
        Me.Panel5.Controls.Add(Me.CheckBox8)
        Me.Panel5.Controls.Add(Me.Button17)
        Me.Panel5.Location = New System.Drawing.Point(396, 28)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(380, 228)
        Me.Panel5.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.CheckBox6)
        Me.Panel6.Controls.Add(Me.CheckBox11)
        Me.Panel6.Controls.Add(Me.CheckBox12)
        Me.Panel6.Controls.Add(Me.CheckBox14)
        Me.Panel6.Controls.Add(Me.CheckBox10)
        Me.Panel6.Controls.Add(Me.CheckBox15)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.Button8)
        Me.Panel6.Controls.Add(Me.Button9)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.comando_Entrada)
        Me.Panel6.Controls.Add(Me.Button13)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.comando_Salida)
        Me.Panel6.Controls.Add(Me.Button14)
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Controls.Add(Me.Button19)
        Me.Panel6.Location = New System.Drawing.Point(396, 263)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(380, 366)
        Me.Panel6.TabIndex = 5
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.CheckBox85)
        Me.GroupBox28.Controls.Add(Me.Label57)
        Me.GroupBox28.Controls.Add(Me.cmbPort3)
        Me.GroupBox28.Controls.Add(Me.Button49)
        Me.GroupBox28.Controls.Add(Me.Button52)
        Me.GroupBox28.Controls.Add(Me.Button51)
        Me.GroupBox28.Controls.Add(Me.Label58)
        Me.GroupBox28.Controls.Add(Me.Label59)
        Me.GroupBox28.Controls.Add(Me.tam_tarj)
        Me.GroupBox28.Controls.Add(Me.Button53)
        Me.GroupBox28.Controls.Add(Me.Ult_lectura3)
        Me.GroupBox28.Location = New System.Drawing.Point(396, 636)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(380, 172)
        Me.GroupBox28.TabIndex = 6
        Me.GroupBox28.Text = "Lector de tarjetas serie (puerto COM)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Empresa"
        '
        'nempresa
        '
        Me.nempresa.Location = New System.Drawing.Point(110, 7)
        Me.nempresa.Name = "nempresa"
        Me.nempresa.Size = New System.Drawing.Size(255, 20)
        Me.nempresa.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "NIF"
        '
        'nif
        '
        Me.nif.Location = New System.Drawing.Point(110, 33)
        Me.nif.Name = "nif"
        Me.nif.Size = New System.Drawing.Size(255, 20)
        Me.nif.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Direccion"
        '
        'direccion
        '
        Me.direccion.Location = New System.Drawing.Point(110, 59)
        Me.direccion.Name = "direccion"
        Me.direccion.Size = New System.Drawing.Size(255, 20)
        Me.direccion.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Ciudad"
        '
        'ciudad
        '
        Me.ciudad.Location = New System.Drawing.Point(110, 85)
        Me.ciudad.Name = "ciudad"
        Me.ciudad.Size = New System.Drawing.Size(255, 20)
        Me.ciudad.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Telefono"
        '
        'telefono
        '
        Me.telefono.Location = New System.Drawing.Point(110, 111)
        Me.telefono.Name = "telefono"
        Me.telefono.Size = New System.Drawing.Size(255, 20)
        Me.telefono.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 140)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Email"
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(110, 137)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(255, 20)
        Me.email.TabIndex = 11
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(110, 163)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(255, 25)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Guardar Cambios Empresa"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 198)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "MAC"
        '
        'mac
        '
        Me.mac.AutoSize = True
        Me.mac.Location = New System.Drawing.Point(110, 198)
        Me.mac.Name = "mac"
        Me.mac.TabIndex = 14
        Me.mac.Text = "-"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 228)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Precio Hora Normal"
        '
        'phn
        '
        Me.phn.Location = New System.Drawing.Point(150, 225)
        Me.phn.Name = "phn"
        Me.phn.Size = New System.Drawing.Size(80, 20)
        Me.phn.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 254)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Precio Hora Extra"
        '
        'phe
        '
        Me.phe.Location = New System.Drawing.Point(150, 251)
        Me.phe.Name = "phe"
        Me.phe.Size = New System.Drawing.Size(80, 20)
        Me.phe.TabIndex = 18
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(240, 237)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(125, 25)
        Me.Button10.TabIndex = 19
        Me.Button10.Text = "Guardar Cambios"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Idioma"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(10, 28)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Español"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(10, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Ingles"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(10, 72)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Aleman"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(10, 94)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Catalan"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(130, 28)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Idioma 4"
        Me.RadioButton5.UseVisualStyleBackColor = True
        Me.RadioButton5.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(130, 50)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton6.TabIndex = 6
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Idioma 5"
        Me.RadioButton6.UseVisualStyleBackColor = True
        Me.RadioButton6.Visible = False
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(130, 72)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Idioma 6"
        Me.RadioButton7.UseVisualStyleBackColor = True
        Me.RadioButton7.Visible = False
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(130, 94)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Idioma 7"
        Me.RadioButton8.UseVisualStyleBackColor = True
        Me.RadioButton8.Visible = False
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(130, 116)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "Idioma 8"
        Me.RadioButton9.UseVisualStyleBackColor = True
        Me.RadioButton9.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(200, 50)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(165, 25)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "Establecer Idioma"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(10, 125)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox4.TabIndex = 11
        Me.CheckBox4.Text = "Mostrar Ventana Bienvenida"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(10, 150)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox3.TabIndex = 12
        Me.CheckBox3.Text = "Temporizar ventana"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'tiempo
        '
        Me.tiempo.Location = New System.Drawing.Point(10, 175)
        Me.tiempo.Name = "tiempo"
        Me.tiempo.Size = New System.Drawing.Size(50, 20)
        Me.tiempo.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Segundos"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(200, 173)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(165, 25)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Memorizar Tiempo"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(10, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Habilitar Identificaciones Administrador/Usuario"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(10, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(200, 25)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Cambiar Codigos de Acceso"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(10, 64)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Utiliza Hamster II"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ruta BD huellas"
        '
        'ruta_bd_h
        '
        Me.ruta_bd_h.Location = New System.Drawing.Point(10, 108)
        Me.ruta_bd_h.Name = "ruta_bd_h"
        Me.ruta_bd_h.Size = New System.Drawing.Size(260, 20)
        Me.ruta_bd_h.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(275, 106)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 25)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Examinar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 134)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(200, 25)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Guardar Cambios Ruta"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CheckBox63
        '
        Me.CheckBox63.Location = New System.Drawing.Point(10, 168)
        Me.CheckBox63.Name = "CheckBox63"
        Me.CheckBox63.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox63.TabIndex = 7
        Me.CheckBox63.Text = "Reconstruir huellas desde la base de datos al iniciar"
        Me.CheckBox63.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(10, 196)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(150, 17)
        Me.CheckBox7.TabIndex = 8
        Me.CheckBox7.Text = "Recargar huellas cada"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        't_rec_huellas
        '
        Me.t_rec_huellas.Location = New System.Drawing.Point(165, 194)
        Me.t_rec_huellas.Name = "t_rec_huellas"
        Me.t_rec_huellas.Size = New System.Drawing.Size(50, 20)
        Me.t_rec_huellas.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(220, 197)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "segundos"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(290, 192)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 25)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "Guardar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Ayudenos a Mejorar la Traduccion."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "¿ En que ventana se encuentra el error ?"
        '
        'VENT_ERR_T
        '
        Me.VENT_ERR_T.Location = New System.Drawing.Point(10, 60)
        Me.VENT_ERR_T.Name = "VENT_ERR_T"
        Me.VENT_ERR_T.Size = New System.Drawing.Size(355, 20)
        Me.VENT_ERR_T.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Palabra incorrecta:"
        '
        'PAL_ERR_T
        '
        Me.PAL_ERR_T.Location = New System.Drawing.Point(10, 104)
        Me.PAL_ERR_T.Name = "PAL_ERR_T"
        Me.PAL_ERR_T.Size = New System.Drawing.Size(355, 20)
        Me.PAL_ERR_T.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Traduccion Correcta:"
        '
        'TRAD_cOR_ERR_T
        '
        Me.TRAD_cOR_ERR_T.Location = New System.Drawing.Point(10, 148)
        Me.TRAD_cOR_ERR_T.Name = "TRAD_cOR_ERR_T"
        Me.TRAD_cOR_ERR_T.Size = New System.Drawing.Size(355, 20)
        Me.TRAD_cOR_ERR_T.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 181)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Si falla el envio mandar a: info@velnenix.com"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(290, 175)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 25)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Enviar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(10, 8)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox9.TabIndex = 0
        Me.CheckBox9.Text = "Fichaje de salida automatico"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Hora de revision"
        '
        'n_hora
        '
        Me.n_hora.Location = New System.Drawing.Point(170, 33)
        Me.n_hora.Mask = "00:00"
        Me.n_hora.Name = "n_hora"
        Me.n_hora.Size = New System.Drawing.Size(50, 20)
        Me.n_hora.TabIndex = 2
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(290, 31)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 25)
        Me.Button15.TabIndex = 3
        Me.Button15.Text = "Guardar"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Hora del fichaje de salida"
        '
        'n_hora_fich
        '
        Me.n_hora_fich.Location = New System.Drawing.Point(170, 61)
        Me.n_hora_fich.Mask = "00:00"
        Me.n_hora_fich.Name = "n_hora_fich"
        Me.n_hora_fich.Size = New System.Drawing.Size(50, 20)
        Me.n_hora_fich.TabIndex = 5
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(290, 59)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 25)
        Me.Button16.TabIndex = 6
        Me.Button16.Text = "Guardar"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Horas en formato HH:mm"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(10, 110)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox13.TabIndex = 8
        Me.CheckBox13.Text = "Limitar al departamento"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'departamento
        '
        Me.departamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.departamento.FormattingEnabled = True
        Me.departamento.Location = New System.Drawing.Point(10, 134)
        Me.departamento.Name = "departamento"
        Me.departamento.Size = New System.Drawing.Size(270, 21)
        Me.departamento.TabIndex = 9
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(290, 132)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(75, 25)
        Me.Button18.TabIndex = 10
        Me.Button18.Text = "Guardar"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(10, 166)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox8.TabIndex = 11
        Me.CheckBox8.Text = "Cerrar automaticamente las incidencias abiertas"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(10, 192)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(200, 25)
        Me.Button17.TabIndex = 12
        Me.Button17.Text = "Ver Fichajes Automaticos"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Tarjetas"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(10, 28)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox6.TabIndex = 1
        Me.CheckBox6.Text = "Usar lector de tarjetas sin contacto"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(10, 50)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox11.TabIndex = 2
        Me.CheckBox11.Text = "Usar lector emulador teclado (ventana emergente)"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(10, 72)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox12.TabIndex = 3
        Me.CheckBox12.Text = "Fichar con la tarjeta (si no, solo comprobar)"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(10, 94)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox14.TabIndex = 4
        Me.CheckBox14.Text = "Activar Ctrl+O para introducir la tarjeta"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(10, 122)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox10.TabIndex = 5
        Me.CheckBox10.Text = "Permitir fichaje manual al usuario"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(10, 144)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox15.TabIndex = 6
        Me.CheckBox15.Text = "Arrancar minimizado"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(10, 166)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox5.TabIndex = 7
        Me.CheckBox5.Text = "No enviar nada"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(10, 190)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(175, 25)
        Me.Button8.TabIndex = 8
        Me.Button8.Text = "Iniciar con Windows"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(190, 190)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(175, 25)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "No iniciar con Windows"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Comandos a ejecutar al fichar"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 247)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Entrada"
        '
        'comando_Entrada
        '
        Me.comando_Entrada.Location = New System.Drawing.Point(70, 244)
        Me.comando_Entrada.Name = "comando_Entrada"
        Me.comando_Entrada.Size = New System.Drawing.Size(210, 20)
        Me.comando_Entrada.TabIndex = 12
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(290, 242)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 25)
        Me.Button13.TabIndex = 13
        Me.Button13.Text = "Guardar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 275)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Salida"
        '
        'comando_Salida
        '
        Me.comando_Salida.Location = New System.Drawing.Point(70, 272)
        Me.comando_Salida.Name = "comando_Salida"
        Me.comando_Salida.Size = New System.Drawing.Size(210, 20)
        Me.comando_Salida.TabIndex = 15
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(290, 270)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 25)
        Me.Button14.TabIndex = 16
        Me.Button14.Text = "Guardar"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(70, 297)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Ejemplo: C:\Programa\aviso.exe"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(10, 328)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(200, 25)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "Eliminar todos los fichajes"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'CheckBox85
        '
        Me.CheckBox85.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox85.Name = "CheckBox85"
        Me.CheckBox85.Size = New System.Drawing.Size(355, 17)
        Me.CheckBox85.TabIndex = 0
        Me.CheckBox85.Text = "Usar lector de tarjetas serie"
        Me.CheckBox85.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(10, 48)
        Me.Label57.Name = "Label57"
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Puerto"
        '
        'cmbPort3
        '
        Me.cmbPort3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPort3.FormattingEnabled = True
        Me.cmbPort3.Location = New System.Drawing.Point(70, 45)
        Me.cmbPort3.Name = "cmbPort3"
        Me.cmbPort3.Size = New System.Drawing.Size(100, 21)
        Me.cmbPort3.TabIndex = 2
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(180, 43)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(120, 25)
        Me.Button49.TabIndex = 3
        Me.Button49.Text = "Guardar Puerto"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(10, 76)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(90, 25)
        Me.Button52.TabIndex = 4
        Me.Button52.Text = "Conectar"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(105, 76)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(100, 25)
        Me.Button51.TabIndex = 5
        Me.Button51.Text = "Desconectar"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(215, 81)
        Me.Label58.Name = "Label58"
        Me.Label58.TabIndex = 6
        Me.Label58.Text = "DESCONECTADO"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(10, 112)
        Me.Label59.Name = "Label59"
        Me.Label59.TabIndex = 7
        Me.Label59.Text = "Tamaño tarjeta"
        '
        'tam_tarj
        '
        Me.tam_tarj.Location = New System.Drawing.Point(110, 109)
        Me.tam_tarj.Name = "tam_tarj"
        Me.tam_tarj.Size = New System.Drawing.Size(50, 20)
        Me.tam_tarj.TabIndex = 8
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(170, 107)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(75, 25)
        Me.Button53.TabIndex = 9
        Me.Button53.Text = "Guardar"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Ult_lectura3
        '
        Me.Ult_lectura3.AutoSize = True
        Me.Ult_lectura3.Location = New System.Drawing.Point(10, 142)
        Me.Ult_lectura3.Name = "Ult_lectura3"
        Me.Ult_lectura3.TabIndex = 10
        Me.Ult_lectura3.Text = "-"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(676, 816)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 25)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(760, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "X"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50000
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'configuracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(800, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox28)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "configuracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configuracion"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nempresa As System.Windows.Forms.TextBox
    Friend WithEvents nif As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents direccion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents telefono As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents phn As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents phe As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents tiempo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ruta_bd_h As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents VENT_ERR_T As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PAL_ERR_T As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TRAD_cOR_ERR_T As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Dim trabajando_revision As Boolean
End Class
