<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bienv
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
        Me.components = New System.ComponentModel.Container
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.entrada = New System.Windows.Forms.Label
        Me.salida = New System.Windows.Forms.Label
        Me.nombre = New System.Windows.Forms.Label
        Me.apellidos = New System.Windows.Forms.Label
        Me.cod = New System.Windows.Forms.Label
        Me.n_tarjeta = New System.Windows.Forms.Label
        Me.telefono = New System.Windows.Forms.Label
        Me.email = New System.Windows.Forms.Label
        Me.falta = New System.Windows.Forms.Label
        Me.cargo = New System.Windows.Forms.Label
        Me.anacimiento = New System.Windows.Forms.Label
        Me.infoextra = New System.Windows.Forms.Label
        Me.ca = New System.Windows.Forms.Label
        Me.ci = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'entrada
        '
        Me.entrada.AutoSize = True
        Me.entrada.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.entrada.ForeColor = System.Drawing.Color.Green
        Me.entrada.Location = New System.Drawing.Point(250, 12)
        Me.entrada.Name = "entrada"
        Me.entrada.TabIndex = 1
        Me.entrada.Text = "ENTRADA"
        '
        'salida
        '
        Me.salida.AutoSize = True
        Me.salida.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.salida.ForeColor = System.Drawing.Color.Red
        Me.salida.Location = New System.Drawing.Point(250, 12)
        Me.salida.Name = "salida"
        Me.salida.TabIndex = 2
        Me.salida.Text = "SALIDA"
        '
        'nombre
        '
        Me.nombre.AutoSize = True
        Me.nombre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nombre.Location = New System.Drawing.Point(250, 50)
        Me.nombre.Name = "nombre"
        Me.nombre.TabIndex = 3
        '
        'apellidos
        '
        Me.apellidos.AutoSize = True
        Me.apellidos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.apellidos.Location = New System.Drawing.Point(250, 70)
        Me.apellidos.Name = "apellidos"
        Me.apellidos.TabIndex = 4
        '
        'cod
        '
        Me.cod.AutoSize = True
        Me.cod.Location = New System.Drawing.Point(250, 94)
        Me.cod.Name = "cod"
        Me.cod.TabIndex = 5
        '
        'n_tarjeta
        '
        Me.n_tarjeta.AutoSize = True
        Me.n_tarjeta.Location = New System.Drawing.Point(250, 114)
        Me.n_tarjeta.Name = "n_tarjeta"
        Me.n_tarjeta.TabIndex = 6
        '
        'telefono
        '
        Me.telefono.AutoSize = True
        Me.telefono.Location = New System.Drawing.Point(250, 134)
        Me.telefono.Name = "telefono"
        Me.telefono.TabIndex = 7
        '
        'email
        '
        Me.email.AutoSize = True
        Me.email.Location = New System.Drawing.Point(250, 154)
        Me.email.Name = "email"
        Me.email.TabIndex = 8
        '
        'falta
        '
        Me.falta.AutoSize = True
        Me.falta.Location = New System.Drawing.Point(250, 174)
        Me.falta.Name = "falta"
        Me.falta.TabIndex = 9
        '
        'cargo
        '
        Me.cargo.AutoSize = True
        Me.cargo.Location = New System.Drawing.Point(250, 194)
        Me.cargo.Name = "cargo"
        Me.cargo.TabIndex = 10
        '
        'anacimiento
        '
        Me.anacimiento.AutoSize = True
        Me.anacimiento.Location = New System.Drawing.Point(250, 214)
        Me.anacimiento.Name = "anacimiento"
        Me.anacimiento.TabIndex = 11
        '
        'infoextra
        '
        Me.infoextra.AutoSize = True
        Me.infoextra.Location = New System.Drawing.Point(250, 234)
        Me.infoextra.Name = "infoextra"
        Me.infoextra.TabIndex = 12
        '
        'ca
        '
        Me.ca.AutoSize = True
        Me.ca.ForeColor = System.Drawing.Color.Green
        Me.ca.Location = New System.Drawing.Point(12, 240)
        Me.ca.Name = "ca"
        Me.ca.TabIndex = 13
        Me.ca.Text = "Activo"
        '
        'ci
        '
        Me.ci.AutoSize = True
        Me.ci.ForeColor = System.Drawing.Color.Red
        Me.ci.Location = New System.Drawing.Point(12, 240)
        Me.ci.Name = "ci"
        Me.ci.TabIndex = 14
        Me.ci.Text = "Inactivo"
        '
        'Timer1
        '
        '
        'bienv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 262)
        Me.Controls.Add(Me.ci)
        Me.Controls.Add(Me.ca)
        Me.Controls.Add(Me.infoextra)
        Me.Controls.Add(Me.anacimiento)
        Me.Controls.Add(Me.cargo)
        Me.Controls.Add(Me.falta)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.telefono)
        Me.Controls.Add(Me.n_tarjeta)
        Me.Controls.Add(Me.cod)
        Me.Controls.Add(Me.apellidos)
        Me.Controls.Add(Me.nombre)
        Me.Controls.Add(Me.salida)
        Me.Controls.Add(Me.entrada)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "bienv"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Bienvenido"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents entrada As System.Windows.Forms.Label
    Friend WithEvents salida As System.Windows.Forms.Label
    Friend WithEvents nombre As System.Windows.Forms.Label
    Friend WithEvents apellidos As System.Windows.Forms.Label
    Friend WithEvents cod As System.Windows.Forms.Label
    Friend WithEvents n_tarjeta As System.Windows.Forms.Label
    Friend WithEvents telefono As System.Windows.Forms.Label
    Friend WithEvents email As System.Windows.Forms.Label
    Friend WithEvents falta As System.Windows.Forms.Label
    Friend WithEvents cargo As System.Windows.Forms.Label
    Friend WithEvents anacimiento As System.Windows.Forms.Label
    Friend WithEvents infoextra As System.Windows.Forms.Label
    Friend WithEvents ca As System.Windows.Forms.Label
    Friend WithEvents ci As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
