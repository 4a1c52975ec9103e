''' <summary>
''' Help window; Importar_desde_excel fills tema and explicacion before ShowDialog.
''' </summary>
Public Class Ayuda

End Class
