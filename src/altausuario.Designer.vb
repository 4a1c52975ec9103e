<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class altausuario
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
        Me.Label1b = New System.Windows.Forms.Label
        Me.codalta = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nombrealta = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.apellidosalta = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.telefonoalta = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.emailalta = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.dni = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.n_socio = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.n_tarjeta = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.faltaalta = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.f_baja = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ANACIMIENTOALTA = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CARGOALTA = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.INFOEXTRAALTA = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.departamentoALTA = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.seccionalta = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.horarioALTA = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.imagenred = New System.Windows.Forms.PictureBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.nom2 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.imagenred, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1b
        '
        Me.Label1b.AutoSize = True
        Me.Label1b.Location = New System.Drawing.Point(12, 15)
        Me.Label1b.Name = "Label1b"
        Me.Label1b.TabIndex = 0
        Me.Label1b.Text = "Codigo"
        '
        'codalta
        '
        Me.codalta.Location = New System.Drawing.Point(130, 12)
        Me.codalta.Name = "codalta"
        Me.codalta.ReadOnly = True
        Me.codalta.Size = New System.Drawing.Size(200, 20)
        Me.codalta.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nombre (*)"
        '
        'nombrealta
        '
        Me.nombrealta.Location = New System.Drawing.Point(130, 38)
        Me.nombrealta.Name = "nombrealta"
        Me.nombrealta.Size = New System.Drawing.Size(200, 20)
        Me.nombrealta.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Apellido"
        '
        'apellidosalta
        '
        Me.apellidosalta.Location = New System.Drawing.Point(130, 64)
        Me.apellidosalta.Name = "apellidosalta"
        Me.apellidosalta.Size = New System.Drawing.Size(200, 20)
        Me.apellidosalta.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Telefono"
        '
        'telefonoalta
        '
        Me.telefonoalta.Location = New System.Drawing.Point(130, 90)
        Me.telefonoalta.Name = "telefonoalta"
        Me.telefonoalta.Size = New System.Drawing.Size(200, 20)
        Me.telefonoalta.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Email"
        '
        'emailalta
        '
        Me.emailalta.Location = New System.Drawing.Point(130, 116)
        Me.emailalta.Name = "emailalta"
        Me.emailalta.Size = New System.Drawing.Size(200, 20)
        Me.emailalta.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 145)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "DNI"
        '
        'dni
        '
        Me.dni.Location = New System.Drawing.Point(130, 142)
        Me.dni.Name = "dni"
        Me.dni.Size = New System.Drawing.Size(200, 20)
        Me.dni.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 171)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Nº Socio"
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
        'faltaalta
        '
        Me.faltaalta.Location = New System.Drawing.Point(130, 220)
        Me.faltaalta.Name = "faltaalta"
        Me.faltaalta.Size = New System.Drawing.Size(200, 20)
        Me.faltaalta.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 249)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Fecha Baja"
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
        'ANACIMIENTOALTA
        '
        Me.ANACIMIENTOALTA.Location = New System.Drawing.Point(130, 272)
        Me.ANACIMIENTOALTA.Name = "ANACIMIENTOALTA"
        Me.ANACIMIENTOALTA.Size = New System.Drawing.Size(200, 20)
        Me.ANACIMIENTOALTA.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 301)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Cargo"
        '
        'CARGOALTA
        '
        Me.CARGOALTA.Location = New System.Drawing.Point(130, 298)
        Me.CARGOALTA.Name = "CARGOALTA"
        Me.CARGOALTA.Size = New System.Drawing.Size(200, 20)
        Me.CARGOALTA.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 327)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Informacion Extra"
        '
        'INFOEXTRAALTA
        '
        Me.INFOEXTRAALTA.Location = New System.Drawing.Point(130, 324)
        Me.INFOEXTRAALTA.Name = "INFOEXTRAALTA"
        Me.INFOEXTRAALTA.Size = New System.Drawing.Size(200, 20)
        Me.INFOEXTRAALTA.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 353)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Departamento (*)"
        '
        'departamentoALTA
        '
        Me.departamentoALTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.departamentoALTA.FormattingEnabled = True
        Me.departamentoALTA.Location = New System.Drawing.Point(130, 350)
        Me.departamentoALTA.Name = "departamentoALTA"
        Me.departamentoALTA.Size = New System.Drawing.Size(200, 21)
        Me.departamentoALTA.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 379)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Seccion (*)"
        '
        'seccionalta
        '
        Me.seccionalta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seccionalta.FormattingEnabled = True
        Me.seccionalta.Location = New System.Drawing.Point(130, 376)
        Me.seccionalta.Name = "seccionalta"
        Me.seccionalta.Size = New System.Drawing.Size(200, 21)
        Me.seccionalta.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 405)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Horario (*)"
        '
        'horarioALTA
        '
        Me.horarioALTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.horarioALTA.FormattingEnabled = True
        Me.horarioALTA.Location = New System.Drawing.Point(130, 402)
        Me.horarioALTA.Name = "horarioALTA"
        Me.horarioALTA.Size = New System.Drawing.Size(200, 21)
        Me.horarioALTA.TabIndex = 31
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Checked = True
        Me.CheckBox1.Location = New System.Drawing.Point(130, 428)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "Activo"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'imagenred
        '
        Me.imagenred.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imagenred.Location = New System.Drawing.Point(350, 12)
        Me.imagenred.Name = "imagenred"
        Me.imagenred.Size = New System.Drawing.Size(220, 220)
        Me.imagenred.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imagenred.TabIndex = 33
        Me.imagenred.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(350, 238)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(220, 25)
        Me.Button4.TabIndex = 34
        Me.Button4.Text = "Seleccionar Imagen"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(350, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Ruta Imagen"
        '
        'Label15
        '
        Me.Label15.AutoSize = False
        Me.Label15.Location = New System.Drawing.Point(350, 286)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(220, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "---"
        '
        'nom2
        '
        Me.nom2.Location = New System.Drawing.Point(350, 302)
        Me.nom2.Name = "nom2"
        Me.nom2.ReadOnly = True
        Me.nom2.Size = New System.Drawing.Size(220, 20)
        Me.nom2.TabIndex = 37
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(350, 330)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 25)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Tomar Huella Dactilar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(350, 361)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(60, 20)
        Me.Text1.TabIndex = 39
        Me.Text1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = False
        Me.Label13.Location = New System.Drawing.Point(350, 387)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(220, 40)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "No se podra guardar hasta haber tomado la huella del empleado o cancelado su operacion."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 458)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "( * ) = Campos obligatorios"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(350, 453)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 27)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "Guardar Usuario"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(465, 453)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 27)
        Me.Button3.TabIndex = 43
        Me.Button3.Text = "Cancelar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Imagenes|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        '
        'altausuario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 492)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.nom2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.imagenred)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.horarioALTA)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.seccionalta)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.departamentoALTA)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.INFOEXTRAALTA)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CARGOALTA)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ANACIMIENTOALTA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.f_baja)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.faltaalta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.n_tarjeta)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.n_socio)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.dni)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.emailalta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.telefonoalta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.apellidosalta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nombrealta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.codalta)
        Me.Controls.Add(Me.Label1b)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "altausuario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alta de Usuario"
        CType(Me.imagenred, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1b As System.Windows.Forms.Label
    Friend WithEvents codalta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nombrealta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents apellidosalta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents telefonoalta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents emailalta As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dni As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents n_socio As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents n_tarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents faltaalta As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents f_baja As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ANACIMIENTOALTA As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CARGOALTA As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents INFOEXTRAALTA As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents departamentoALTA As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents seccionalta As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents horarioALTA As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents imagenred As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nom2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
