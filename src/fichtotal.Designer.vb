<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fichtotal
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
        Me.usuarioslistados = New System.Windows.Forms.ComboBox()
        Me.departamento = New System.Windows.Forms.ComboBox()
        Me.seccion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fechalistadosemp1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fechalistadosemp2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGrid4 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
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
        'usuarioslistados
        '
        Me.usuarioslistados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.usuarioslistados.FormattingEnabled = True
        Me.usuarioslistados.Location = New System.Drawing.Point(368, 31)
        Me.usuarioslistados.Name = "usuarioslistados"
        Me.usuarioslistados.Size = New System.Drawing.Size(220, 21)
        Me.usuarioslistados.TabIndex = 2
        '
        'departamento
        '
        Me.departamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.departamento.FormattingEnabled = True
        Me.departamento.Location = New System.Drawing.Point(12, 31)
        Me.departamento.Name = "departamento"
        Me.departamento.Size = New System.Drawing.Size(170, 21)
        Me.departamento.TabIndex = 3
        '
        'seccion
        '
        Me.seccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seccion.FormattingEnabled = True
        Me.seccion.Location = New System.Drawing.Point(190, 31)
        Me.seccion.Name = "seccion"
        Me.seccion.Size = New System.Drawing.Size(170, 21)
        Me.seccion.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Desde el"
        '
        'fechalistadosemp1
        '
        Me.fechalistadosemp1.ReadOnly = True
        Me.fechalistadosemp1.Location = New System.Drawing.Point(12, 76)
        Me.fechalistadosemp1.Name = "fechalistadosemp1"
        Me.fechalistadosemp1.Size = New System.Drawing.Size(93, 20)
        Me.fechalistadosemp1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(120, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Hasta el"
        '
        'fechalistadosemp2
        '
        Me.fechalistadosemp2.ReadOnly = True
        Me.fechalistadosemp2.Location = New System.Drawing.Point(120, 76)
        Me.fechalistadosemp2.Name = "fechalistadosemp2"
        Me.fechalistadosemp2.Size = New System.Drawing.Size(93, 20)
        Me.fechalistadosemp2.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(620, 74)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 24)
        Me.Button1.TabIndex = 9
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
        Me.DataGrid4.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(510, 464)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 24)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Exportar a Excel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(620, 464)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 24)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Imprimir"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 500)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(102, 24)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Cerrar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'fichtotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(770, 536)
        Me.Controls.Add(Me.MC1)
        Me.Controls.Add(Me.MC2)
        Me.Controls.Add(Me.usuarioslistados)
        Me.Controls.Add(Me.departamento)
        Me.Controls.Add(Me.seccion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fechalistadosemp1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fechalistadosemp2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGrid4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fichtotal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Listado de Fichajes Totales"
        CType(Me.DataGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MC1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MC2 As System.Windows.Forms.MonthCalendar
    Friend WithEvents usuarioslistados As System.Windows.Forms.ComboBox
    Friend WithEvents departamento As System.Windows.Forms.ComboBox
    Friend WithEvents seccion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fechalistadosemp1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fechalistadosemp2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
