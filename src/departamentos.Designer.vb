<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class departamentos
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
        Me.coddepartamento = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.descdepartamento = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGrid2 = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.coddepartamenton = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.descdepartamenton = New System.Windows.Forms.TextBox
        Me.guardep = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codigo de Departamento"
        '
        'coddepartamento
        '
        Me.coddepartamento.Enabled = False
        Me.coddepartamento.Location = New System.Drawing.Point(25, 31)
        Me.coddepartamento.Name = "coddepartamento"
        Me.coddepartamento.Size = New System.Drawing.Size(79, 20)
        Me.coddepartamento.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(22, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripcion de Departamento"
        '
        'descdepartamento
        '
        Me.descdepartamento.Location = New System.Drawing.Point(25, 74)
        Me.descdepartamento.Name = "descdepartamento"
        Me.descdepartamento.Size = New System.Drawing.Size(235, 20)
        Me.descdepartamento.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(180, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Añadir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DataGrid2
        '
        Me.DataGrid2.AllowUserToAddRows = False
        Me.DataGrid2.AllowUserToDeleteRows = False
        Me.DataGrid2.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid2.Location = New System.Drawing.Point(25, 135)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.ReadOnly = True
        Me.DataGrid2.Size = New System.Drawing.Size(375, 325)
        Me.DataGrid2.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(422, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Codigo de Departamento"
        '
        'coddepartamenton
        '
        Me.coddepartamenton.Enabled = False
        Me.coddepartamenton.Location = New System.Drawing.Point(425, 151)
        Me.coddepartamenton.Name = "coddepartamenton"
        Me.coddepartamenton.Size = New System.Drawing.Size(79, 20)
        Me.coddepartamenton.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(422, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Descripcion de Departamento"
        '
        'descdepartamenton
        '
        Me.descdepartamenton.Location = New System.Drawing.Point(425, 194)
        Me.descdepartamenton.Name = "descdepartamenton"
        Me.descdepartamenton.Size = New System.Drawing.Size(235, 20)
        Me.descdepartamenton.TabIndex = 9
        '
        'guardep
        '
        Me.guardep.BackColor = System.Drawing.Color.Gainsboro
        Me.guardep.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.guardep.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.guardep.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.guardep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.guardep.Location = New System.Drawing.Point(445, 220)
        Me.guardep.Name = "guardep"
        Me.guardep.Size = New System.Drawing.Size(193, 23)
        Me.guardep.TabIndex = 10
        Me.guardep.Text = "Modificar Departamento"
        Me.guardep.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(25, 470)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 27)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'departamentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(680, 510)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.guardep)
        Me.Controls.Add(Me.descdepartamenton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.coddepartamenton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.descdepartamento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.coddepartamento)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "departamentos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Departmentos"
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents coddepartamento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents descdepartamento As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents coddepartamenton As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents descdepartamenton As System.Windows.Forms.TextBox
    Friend WithEvents guardep As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
