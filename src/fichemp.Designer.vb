<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fichemp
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
        Me.MC1 = New System.Windows.Forms.MonthCalendar()
        Me.MC2 = New System.Windows.Forms.MonthCalendar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.usuariosempa = New System.Windows.Forms.ComboBox()
        Me.departamento = New System.Windows.Forms.ComboBox()
        Me.seccion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fechalistadosemp1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fechalistadosemp2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.n_hora = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGrid4 = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.imphn = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.imphe = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.thoras = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tretraso = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tanticipo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MC1
        '
        Me.MC1.Location = New System.Drawing.Point(12, 98)
        Me.MC1.Name = "MC1"
        Me.MC1.TabIndex = 0
        Me.MC1.Visible = False
        '
        'MC2
        '
        Me.MC2.Location = New System.Drawing.Point(120, 98)
        Me.MC2.Name = "MC2"
        Me.MC2.TabIndex = 1
        Me.MC2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(368, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Mostrar Fichajes de"
        '
        'usuariosempa
        '
        Me.usuariosempa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.usuariosempa.FormattingEnabled = True
        Me.usuariosempa.Location = New System.Drawing.Point(368, 31)
        Me.usuariosempa.Name = "usuariosempa"
        Me.usuariosempa.Size = New System.Drawing.Size(220, 21)
        Me.usuariosempa.TabIndex = 3
        '
        'departamento
        '
        Me.departamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.departamento.FormattingEnabled = True
        Me.departamento.Location = New System.Drawing.Point(12, 31)
        Me.departamento.Name = "departamento"
        Me.departamento.Size = New System.Drawing.Size(170, 21)
        Me.departamento.TabIndex = 4
        '
        'seccion
        '
        Me.seccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seccion.FormattingEnabled = True
        Me.seccion.Location = New System.Drawing.Point(190, 31)
        Me.seccion.Name = "seccion"
        Me.seccion.Size = New System.Drawing.Size(170, 21)
        Me.seccion.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Desde el"
        '
        'fechalistadosemp1
        '
        Me.fechalistadosemp1.ReadOnly = True
        Me.fechalistadosemp1.Location = New System.Drawing.Point(12, 76)
        Me.fechalistadosemp1.Name = "fechalistadosemp1"
        Me.fechalistadosemp1.Size = New System.Drawing.Size(93, 20)
        Me.fechalistadosemp1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(120, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Hasta el"
        '
        'fechalistadosemp2
        '
        Me.fechalistadosemp2.ReadOnly = True
        Me.fechalistadosemp2.Location = New System.Drawing.Point(120, 76)
        Me.fechalistadosemp2.Name = "fechalistadosemp2"
        Me.fechalistadosemp2.Size = New System.Drawing.Size(93, 20)
        Me.fechalistadosemp2.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(230, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Horas laborables (HH:MM:SS)"
        '
        'n_hora
        '
        Me.n_hora.Location = New System.Drawing.Point(230, 76)
        Me.n_hora.Name = "n_hora"
        Me.n_hora.Size = New System.Drawing.Size(93, 20)
        Me.n_hora.TabIndex = 11
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(620, 74)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 24)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Buscar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGrid4
        '
        Me.DataGrid4.AllowUserToAddRows = False
        Me.DataGrid4.AllowUserToDeleteRows = False
        Me.DataGrid4.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid4.Location = New System.Drawing.Point(12, 110)
        Me.DataGrid4.Name = "DataGrid4"
        Me.DataGrid4.ReadOnly = True
        Me.DataGrid4.Size = New System.Drawing.Size(746, 330)
        Me.DataGrid4.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 450)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Importe horas normales"
        '
        'imphn
        '
        Me.imphn.ReadOnly = True
        Me.imphn.Location = New System.Drawing.Point(12, 466)
        Me.imphn.Name = "imphn"
        Me.imphn.Size = New System.Drawing.Size(100, 20)
        Me.imphn.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(200, 450)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Importe horas extra"
        '
        'imphe
        '
        Me.imphe.ReadOnly = True
        Me.imphe.Location = New System.Drawing.Point(200, 466)
        Me.imphe.Name = "imphe"
        Me.imphe.Size = New System.Drawing.Size(100, 20)
        Me.imphe.TabIndex = 17
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(510, 464)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 24)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Exportar a Excel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(620, 464)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 24)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Imprimir"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 500)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(102, 24)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Cerrar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.thoras, Me.tretraso, Me.tanticipo})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 21
        '
        'thoras
        '
        Me.thoras.Name = "thoras"
        Me.thoras.Text = "Total Horas Trabajadas:"
        '
        'tretraso
        '
        Me.tretraso.Name = "tretraso"
        Me.tretraso.Text = "Total Horas perdidas del horario:"
        '
        'tanticipo
        '
        Me.tanticipo.Name = "tanticipo"
        Me.tanticipo.Text = "Total Horas Añadidas al Horario:"
        '
        'fichemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(770, 550)
        Me.Controls.Add(Me.MC1)
        Me.Controls.Add(Me.MC2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.usuariosempa)
        Me.Controls.Add(Me.departamento)
        Me.Controls.Add(Me.seccion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fechalistadosemp1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fechalistadosemp2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.n_hora)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGrid4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.imphn)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.imphe)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fichemp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Listado de Fichajes Emparejados"
        CType(Me.DataGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MC1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MC2 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents usuariosempa As System.Windows.Forms.ComboBox
    Friend WithEvents departamento As System.Windows.Forms.ComboBox
    Friend WithEvents seccion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fechalistadosemp1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fechalistadosemp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents n_hora As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents imphn As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents imphe As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents thoras As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tretraso As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tanticipo As System.Windows.Forms.ToolStripStatusLabel
End Class
