<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fich_man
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
        Me.MC3 = New System.Windows.Forms.MonthCalendar()
        Me.MC4 = New System.Windows.Forms.MonthCalendar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.usuarioslistados = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.estadoact = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.linci = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fechalistados1 = New System.Windows.Forms.TextBox()
        Me.fechalistados2 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.DataGrid4 = New System.Windows.Forms.DataGridView()
        Me.fechalistados3 = New System.Windows.Forms.TextBox()
        Me.fechalistados4 = New System.Windows.Forms.TextBox()
        Me.linci2 = New System.Windows.Forms.ComboBox()
        Me.DGinci = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        CType(Me.DataGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGinci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MC1
        '
        Me.MC1.Location = New System.Drawing.Point(12, 156)
        Me.MC1.Name = "MC1"
        Me.MC1.TabIndex = 0
        Me.MC1.Visible = False
        '
        'MC2
        '
        Me.MC2.Location = New System.Drawing.Point(120, 156)
        Me.MC2.Name = "MC2"
        Me.MC2.TabIndex = 1
        Me.MC2.Visible = False
        '
        'MC3
        '
        Me.MC3.Location = New System.Drawing.Point(12, 342)
        Me.MC3.Name = "MC3"
        Me.MC3.TabIndex = 2
        Me.MC3.Visible = False
        '
        'MC4
        '
        Me.MC4.Location = New System.Drawing.Point(120, 342)
        Me.MC4.Name = "MC4"
        Me.MC4.TabIndex = 3
        Me.MC4.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Fichajes e Incidencias Manuales"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Usuario"
        '
        'usuarioslistados
        '
        Me.usuarioslistados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.usuarioslistados.FormattingEnabled = True
        Me.usuarioslistados.Location = New System.Drawing.Point(12, 51)
        Me.usuarioslistados.Name = "usuarioslistados"
        Me.usuarioslistados.Size = New System.Drawing.Size(250, 21)
        Me.usuarioslistados.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(280, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Estado Actual"
        '
        'estadoact
        '
        Me.estadoact.ReadOnly = True
        Me.estadoact.Location = New System.Drawing.Point(280, 51)
        Me.estadoact.Name = "estadoact"
        Me.estadoact.Size = New System.Drawing.Size(100, 20)
        Me.estadoact.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(400, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 24)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Fichar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'linci
        '
        Me.linci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.linci.FormattingEnabled = True
        Me.linci.Location = New System.Drawing.Point(12, 85)
        Me.linci.Name = "linci"
        Me.linci.Size = New System.Drawing.Size(250, 21)
        Me.linci.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 83)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 24)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Incidencia"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Desde Dia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(120, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Hasta Dia"
        '
        'fechalistados1
        '
        Me.fechalistados1.ReadOnly = True
        Me.fechalistados1.Location = New System.Drawing.Point(12, 134)
        Me.fechalistados1.Name = "fechalistados1"
        Me.fechalistados1.Size = New System.Drawing.Size(93, 20)
        Me.fechalistados1.TabIndex = 14
        '
        'fechalistados2
        '
        Me.fechalistados2.ReadOnly = True
        Me.fechalistados2.Location = New System.Drawing.Point(120, 134)
        Me.fechalistados2.Name = "fechalistados2"
        Me.fechalistados2.Size = New System.Drawing.Size(93, 20)
        Me.fechalistados2.TabIndex = 15
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(230, 132)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 24)
        Me.Button6.TabIndex = 16
        Me.Button6.Text = "Cargar Fichajes"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'DataGrid4
        '
        Me.DataGrid4.AllowUserToAddRows = False
        Me.DataGrid4.AllowUserToDeleteRows = False
        Me.DataGrid4.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid4.Location = New System.Drawing.Point(12, 162)
        Me.DataGrid4.Name = "DataGrid4"
        Me.DataGrid4.ReadOnly = True
        Me.DataGrid4.Size = New System.Drawing.Size(616, 150)
        Me.DataGrid4.TabIndex = 17
        '
        'fechalistados3
        '
        Me.fechalistados3.ReadOnly = True
        Me.fechalistados3.Location = New System.Drawing.Point(12, 320)
        Me.fechalistados3.Name = "fechalistados3"
        Me.fechalistados3.Size = New System.Drawing.Size(93, 20)
        Me.fechalistados3.TabIndex = 18
        '
        'fechalistados4
        '
        Me.fechalistados4.ReadOnly = True
        Me.fechalistados4.Location = New System.Drawing.Point(120, 320)
        Me.fechalistados4.Name = "fechalistados4"
        Me.fechalistados4.Size = New System.Drawing.Size(93, 20)
        Me.fechalistados4.TabIndex = 19
        '
        'linci2
        '
        Me.linci2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.linci2.FormattingEnabled = True
        Me.linci2.Location = New System.Drawing.Point(230, 320)
        Me.linci2.Name = "linci2"
        Me.linci2.Size = New System.Drawing.Size(250, 21)
        Me.linci2.TabIndex = 20
        '
        'DGinci
        '
        Me.DGinci.AllowUserToAddRows = False
        Me.DGinci.AllowUserToDeleteRows = False
        Me.DGinci.BackgroundColor = System.Drawing.Color.White
        Me.DGinci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGinci.Location = New System.Drawing.Point(12, 348)
        Me.DGinci.Name = "DGinci"
        Me.DGinci.ReadOnly = True
        Me.DGinci.Size = New System.Drawing.Size(616, 150)
        Me.DGinci.TabIndex = 21
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(12, 510)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 24)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Guardar Cambios"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(140, 510)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 24)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Eliminar Fichaje"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(508, 510)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 24)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Cerrar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'fich_man
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(640, 546)
        Me.Controls.Add(Me.MC1)
        Me.Controls.Add(Me.MC2)
        Me.Controls.Add(Me.MC3)
        Me.Controls.Add(Me.MC4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.usuarioslistados)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.estadoact)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.linci)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fechalistados1)
        Me.Controls.Add(Me.fechalistados2)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.DataGrid4)
        Me.Controls.Add(Me.fechalistados3)
        Me.Controls.Add(Me.fechalistados4)
        Me.Controls.Add(Me.linci2)
        Me.Controls.Add(Me.DGinci)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fich_man"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Fichajes e Incidencias Manuales"
        CType(Me.DataGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGinci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MC1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MC2 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MC3 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MC4 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents usuarioslistados As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents estadoact As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents linci As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fechalistados1 As System.Windows.Forms.TextBox
    Friend WithEvents fechalistados2 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DataGrid4 As System.Windows.Forms.DataGridView
    Friend WithEvents fechalistados3 As System.Windows.Forms.TextBox
    Friend WithEvents fechalistados4 As System.Windows.Forms.TextBox
    Friend WithEvents linci2 As System.Windows.Forms.ComboBox
    Friend WithEvents DGinci As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
