<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listusu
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cod = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nombre = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.apellidos = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.telefono = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.email = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.dni = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.n_socio = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.n_tarjeta = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.falta = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.f_baja = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ANACIMIENTO = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CARGO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.INFOEXTRA = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.departamento = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.seccion = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.horario = New System.Windows.Forms.ComboBox
        Me.Activo = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.imagenred = New System.Windows.Forms.PictureBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.nom2 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.modi = New System.Windows.Forms.Button
        Me.guar = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.imagenred, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codigo"
        '
        'cod
        '
        Me.cod.Location = New System.Drawing.Point(130, 12)
        Me.cod.Name = "cod"
        Me.cod.ReadOnly = True
        Me.cod.Size = New System.Drawing.Size(200, 20)
        Me.cod.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nombre"
        '
        'nombre
        '
        Me.nombre.Location = New System.Drawing.Point(130, 38)
        Me.nombre.Name = "nombre"
        Me.nombre.Size = New System.Drawing.Size(200, 20)
        Me.nombre.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Apellido"
        '
        'apellidos
        '
        Me.apellidos.Location = New System.Drawing.Point(130, 64)
        Me.apellidos.Name = "apellidos"
        Me.apellidos.Size = New System.Drawing.Size(200, 20)
        Me.apellidos.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Telefono"
        '
        'telefono
        '
        Me.telefono.Location = New System.Drawing.Point(130, 90)
        Me.telefono.Name = "telefono"
        Me.telefono.Size = New System.Drawing.Size(200, 20)
        Me.telefono.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Email"
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(130, 116)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(200, 20)
        Me.email.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 145)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "DNI"
        '
        'dni
        '
        Me.dni.Location = New System.Drawing.Point(130, 142)
        Me.dni.Name = "dni"
        Me.dni.Size = New System.Drawing.Size(200, 20)
        Me.dni.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Nº Socio"
        '
        'n_socio
        '
        Me.n_socio.Location = New System.Drawing.Point(130, 168)
        Me.n_socio.Name = "n_socio"
        Me.n_socio.Size = New System.Drawing.Size(200, 20)
        Me.n_socio.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 197)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Tarjeta Nº"
        '
        'n_tarjeta
        '
        Me.n_tarjeta.Location = New System.Drawing.Point(130, 194)
        Me.n_tarjeta.Name = "n_tarjeta"
        Me.n_tarjeta.Size = New System.Drawing.Size(200, 20)
        Me.n_tarjeta.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Fecha Alta"
        '
        'falta
        '
        Me.falta.Location = New System.Drawing.Point(130, 220)
        Me.falta.Name = "falta"
        Me.falta.Size = New System.Drawing.Size(200, 20)
        Me.falta.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 249)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Fecha Baja"
        '
        'f_baja
        '
        Me.f_baja.Location = New System.Drawing.Point(130, 246)
        Me.f_baja.Name = "f_baja"
        Me.f_baja.Size = New System.Drawing.Size(200, 20)
        Me.f_baja.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 275)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Año nacimiento"
        '
        'ANACIMIENTO
        '
        Me.ANACIMIENTO.Location = New System.Drawing.Point(130, 272)
        Me.ANACIMIENTO.Name = "ANACIMIENTO"
        Me.ANACIMIENTO.Size = New System.Drawing.Size(200, 20)
        Me.ANACIMIENTO.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 301)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Cargo"
        '
        'CARGO
        '
        Me.CARGO.Location = New System.Drawing.Point(130, 298)
        Me.CARGO.Name = "CARGO"
        Me.CARGO.Size = New System.Drawing.Size(200, 20)
        Me.CARGO.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 327)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Informacion Extra"
        '
        'INFOEXTRA
        '
        Me.INFOEXTRA.Location = New System.Drawing.Point(130, 324)
        Me.INFOEXTRA.Name = "INFOEXTRA"
        Me.INFOEXTRA.Size = New System.Drawing.Size(200, 20)
        Me.INFOEXTRA.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 353)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Departamento"
        '
        'departamento
        '
        Me.departamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.departamento.FormattingEnabled = True
        Me.departamento.Location = New System.Drawing.Point(130, 350)
        Me.departamento.Name = "departamento"
        Me.departamento.Size = New System.Drawing.Size(200, 21)
        Me.departamento.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 379)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Seccion"
        '
        'seccion
        '
        Me.seccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seccion.FormattingEnabled = True
        Me.seccion.Location = New System.Drawing.Point(130, 376)
        Me.seccion.Name = "seccion"
        Me.seccion.Size = New System.Drawing.Size(200, 21)
        Me.seccion.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 405)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Horario"
        '
        'horario
        '
        Me.horario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.horario.FormattingEnabled = True
        Me.horario.Location = New System.Drawing.Point(130, 402)
        Me.horario.Name = "horario"
        Me.horario.Size = New System.Drawing.Size(200, 21)
        Me.horario.TabIndex = 31
        '
        'Activo
        '
        Me.Activo.AutoSize = True
        Me.Activo.Location = New System.Drawing.Point(130, 428)
        Me.Activo.Name = "Activo"
        Me.Activo.TabIndex = 32
        Me.Activo.Text = "Activo"
        Me.Activo.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(250, 428)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'imagenred
        '
        Me.imagenred.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imagenred.Location = New System.Drawing.Point(350, 12)
        Me.imagenred.Name = "imagenred"
        Me.imagenred.Size = New System.Drawing.Size(220, 220)
        Me.imagenred.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imagenred.TabIndex = 34
        Me.imagenred.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(350, 238)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(220, 25)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "Seleccionar Imagen"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(350, 270)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Ruta Imagen"
        '
        'nom2
        '
        Me.nom2.Location = New System.Drawing.Point(350, 286)
        Me.nom2.Name = "nom2"
        Me.nom2.ReadOnly = True
        Me.nom2.Size = New System.Drawing.Size(220, 20)
        Me.nom2.TabIndex = 37
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(350, 314)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(220, 25)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Tomar Huella"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 458)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "( * ) = Campos obligatorios"
        '
        'modi
        '
        Me.modi.Location = New System.Drawing.Point(12, 483)
        Me.modi.Name = "modi"
        Me.modi.Size = New System.Drawing.Size(130, 27)
        Me.modi.TabIndex = 40
        Me.modi.Text = "Modificar Usuario"
        Me.modi.UseVisualStyleBackColor = True
        '
        'guar
        '
        Me.guar.Enabled = False
        Me.guar.Location = New System.Drawing.Point(148, 483)
        Me.guar.Name = "guar"
        Me.guar.Size = New System.Drawing.Size(130, 27)
        Me.guar.TabIndex = 41
        Me.guar.Text = "Guardar Usuario"
        Me.guar.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(284, 483)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 27)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "Borrar Usuario"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(390, 483)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 27)
        Me.Button5.TabIndex = 43
        Me.Button5.Text = "Exportar Listado"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(496, 483)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 27)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Imagenes|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        '
        'listusu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 522)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.guar)
        Me.Controls.Add(Me.modi)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.nom2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.imagenred)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Activo)
        Me.Controls.Add(Me.horario)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.seccion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.departamento)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.INFOEXTRA)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CARGO)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ANACIMIENTO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.f_baja)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.falta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.n_tarjeta)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.n_socio)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.dni)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.telefono)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.apellidos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cod)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "listusu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuario"
        CType(Me.imagenred, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents apellidos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents telefono As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dni As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents n_socio As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents n_tarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents falta As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents f_baja As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ANACIMIENTO As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CARGO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents INFOEXTRA As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents departamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents seccion As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents horario As System.Windows.Forms.ComboBox
    Friend WithEvents Activo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents imagenred As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nom2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents modi As System.Windows.Forms.Button
    Friend WithEvents guar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
