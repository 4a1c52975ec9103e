' Lets the user pick a date range and department, section and user filters, load matching records
' into DataGrid4 through Form1, then export or print that grid. The two date boxes are filled only
' from the MC1 and MC2 calendars. Printing snapshots the grid's size into fields and lets
' prt_PrintPage run once per page. Field f carries the next row to print from one page to the
' next, and Button3_Click_1 puts it back to zero after each print job.
Option Explicit On
Imports System.Drawing.Printing
Imports System.Drawing

Public Class listfich_Auto

    ''' <summary>
    ''' f is the index of the next grid row to print; it must be 0 when a print job starts and moves
    ''' forward across prt_PrintPage calls. c is the column loop variable in both loops of
    ''' prt_PrintPage.
    ''' </summary>
    Private f, c, ft, ct As Integer
    ''' <summary>
    ''' Row and column counts of datgr, taken when printing starts, so every page of one job uses
    ''' the same limits.
    ''' </summary>
    Private Filas, Columnas As Object
    Private datgr As DataGridView

    Public Function ToOADate() As Double
    End Function
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
    ''' <summary>
    ''' The calendar stays hidden until the date box is clicked, and MC1_LostFocus hides it again.
    ''' </summary>
    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados1.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub fechalistados1_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.SystemColorsChanged

    End Sub

    Private Sub fechalistados1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.TextChanged

    End Sub

    ''' <summary>
    ''' DateChanged and DateSelected both write the range start as year-month-day with zero padding,
    ''' so the third day of the fifth month shows as -05-03 after the year.
    ''' </summary>
    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub MC1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateSelected
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub


    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub


    ''' <summary>
    ''' Works the same way as fechalistados1 and MC1, but for the end date of the range.
    ''' </summary>
    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True
    End Sub


    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados2.KeyPress
        e.KeyChar = ""

    End Sub

    Private Sub fechalistados2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados2.TextChanged

    End Sub

    Private Sub MC2_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateSelected
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    ''' <summary>
    ''' The grid query lives in Form1. Export and print are enabled only after the grid has been
    ''' filled at least once.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.showgrid4_auto()
        Button2.Enabled = True
        Button3.Enabled = True

    End Sub

    Private Sub usuarioslistados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles usuarioslistados.KeyPress
        e.KeyChar = ""

    End Sub

    Private Sub usuarioslistados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuarioslistados.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Form1.Exportar receives the grid itself, so it exports whatever rows DataGrid4 shows at that
    ''' moment.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Exportar(DataGrid4)
    End Sub
    Private Sub lP_ActualizaGrid()
    End Sub

    Private Sub listfich_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim idioma As Integer
        idioma = Form1.idioma
        If idioma = 0 Then
        Else

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = ""
    End Sub

    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    ''' <summary>
    ''' Printing needs a printer name in Form1.impre. An empty name or the placeholder entry stops
    ''' here with a message.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
            MsgBox("Por favor, primero seleccione impresora")

        Else
            datgr = DataGrid4
            ' The grid size is read once, before any page is drawn.
            Filas = datgr.RowCount

            Columnas = datgr.ColumnCount
            Dim prt As New PrintDocument()
            prt.PrinterSettings.PrinterName = Form1.impre.Text
            ' Print() calls prt_PrintPage again and again, each time on the same thread, until a
            ' page sets HasMorePages to False.
            AddHandler prt.PrintPage, AddressOf Me.prt_PrintPage

            Try

                prt.Print()
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try

            ' This line runs after the Try block whether or not Print succeeded, so the next print
            ' job starts again from row 0.
            f = 0
        End If
    End Sub
    ''' <summary>
    ''' Each page draws the logo, title and company details, then the column headers, then rows
    ''' starting at f until y reaches 1100, then a footer at y 1140. Coordinates are in the page
    ''' units of the print Graphics object.
    ''' </summary>
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim yPos As Single = e.MarginBounds.Top
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim linesPerPage As Single = 0
        Dim yPosdeta As Single = 0
        Dim y As Integer
        Dim count As Integer = 0
        Dim ft As Integer
        Dim ct As Integer
        Dim ct2 As Integer = 0

        Dim espacioE As Single = 0

        Dim fuente18 As Font
        Dim fuente8 As Font
        Dim fuente10 As Font

        Dim brush As Brush = Brushes.Black
        Dim pfLines As PointF
        pfLines = New PointF

        fuente18 = New Font("Arial", 14, FontStyle.Bold)
        fuente8 = New Font("Arial", 8, FontStyle.Bold)


        'logotipo

        Dim Img As Image = Image.FromFile(Windows.Forms.Application.StartupPath & "\Resources\logotipo2.jpg")

        pfLines.X = 15
        pfLines.Y = 15
        e.Graphics.DrawImage(Img, pfLines)

        e.Graphics.DrawString("VELTEVIK Retail - Listado de Fichajes", fuente18, brush, 130, 120)
        yPos += fuente18.GetHeight(e.Graphics)
        yPos += espacioE

        'datos empresa
        fuente10 = New Font("Arial", 8, FontStyle.Regular)

        ' Company details come from the configuracion form and are drawn at x 500, one line every
        ' 15 units from y 35 to y 80.
        e.Graphics.DrawString(configuracion.nempresa.Text, fuente10, brush, 500, 35)
        yPos += fuente10.GetHeight(e.Graphics)
        yPos += espacioE

        e.Graphics.DrawString(configuracion.nif.Text, fuente10, brush, 500, 50)
        yPos += fuente10.GetHeight(e.Graphics)
        yPos += espacioE

        e.Graphics.DrawString(configuracion.direccion.Text, fuente10, brush, 500, 65)
        yPos += fuente10.GetHeight(e.Graphics)
        yPos += espacioE

        e.Graphics.DrawString(configuracion.telefono.Text, fuente10, brush, 500, 80)
        yPos += fuente10.GetHeight(e.Graphics)
        yPos += espacioE


        ft = 0
        ct = 0


        ' yPos is set to a fixed 175 here, so the heights added while drawing the header above do
        ' not move the grid.
        y = 175
        yPos = 175

        Dim de As Integer = 10

        'cabeceras grid
        For c = 0 To Columnas - 1

            e.Graphics.DrawString(datgr.Columns(c).Name, fuente8, Brushes.Black, de, yPos)
            If c = 0 Then
                de = de + 30
            ElseIf c = 1 Then
                de = de + 70
            ElseIf c = 2 Then
                de = de + 200
            Else
                de = de + 80
            End If
        Next
        yPos += fuente10.GetHeight(e.Graphics)
        y = y + 15
        de = 10


        Dim Linia As String() = Nothing
        ' Because f is a class field, a page stops once yPos reaches 1100 and the next call
        ' carries on at the first row not yet printed. With a row height h, a page holds about
        ' (1100 − 175 − h) / h rows.
        While f < Filas And yPos < 1100
            For c = 0 To Columnas - 1

                ' Items are addressed as (column, row), so c picks the column and f the row.
                e.Graphics.DrawString(datgr.Item(c, f).Value, fuente10, Brushes.Black, de, yPos)

                If c = 0 Then
                    de = de + 30
                ElseIf c = 1 Then
                    de = de + 70
                ElseIf c = 2 Then
                    de = de + 200
                Else
                    de = de + 80
                End If


            Next

            yPos += fuente10.GetHeight(e.Graphics)

            count += 1
            y = y + 15
            Linia = Nothing
            ' The x position goes back to the left edge before the next row.
            de = 10
            f = f + 1

        End While

        yPos += espacioE
        yPos += espacioE

        ' The footer has a fixed position on every page. It shows the print time and the date
        ' range taken from the two date boxes.
        e.Graphics.DrawString("Informe Generado por VELTEVIK Retail el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistados1.Text & " hasta el " & fechalistados2.Text, fuente10, brush, 10, 1140)
        yPos += fuente10.GetHeight(e.Graphics)
        yPos += espacioE


        ' A page that reached the 1100 limit with rows left asks for another page. Print keeps
        ' calling prt_PrintPage until this is False.
        If (f < Filas) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The fonts and the image are created on each page and freed here, after the last drawing
        ' call of that page.
        fuente18.Dispose()
        fuente8.Dispose()
        fuente10.Dispose()
        Img.Dispose()

    End Sub

    ''' <summary>
    ''' Closing the form only hides it, so its filters and grid are still there when it is shown
    ''' again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        Me.Hide()
        Form1.Show()
    End Sub
    ''' <summary>
    ''' Combo items hold a code and then a space. The code is the text before the first space, so an
    ''' item "A1 Name" gives "A1". If the item has no space, letrasdeptoC stays Nothing.
    ''' </summary>
    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        Dim letrasdeptoC, letrasseccionC As String

        Dim i, longitud, Laux, conta, caracteres As Integer
        Dim le, leS As String
        'en el combo llenado hay espacio delante, los recortamos primero
        longitud = Len(departamento.SelectedItem.ToString)
        For i = 1 To longitud

            le = Mid(departamento.SelectedItem.ToString, i, 1)
            If le = " " Then
                Laux = i - 1
                letrasdeptoC = Mid(departamento.SelectedItem.ToString, 1, Laux)
                Exit For
            End If
        Next

        ' Sections are refilled for the new department before the section selection is read below,
        ' so the read sees the refreshed combo.
        Form1.llenarsecciones_list_fichajes(letrasdeptoC)


        'si esta vacio porque no tiene, ponemos 0
        Try
            ' With no section selected, SelectedItem is Nothing, ToString throws, and the Catch
            ' sends "0" as the section code.
            caracteres = Len(seccion.SelectedItem.ToString)
            For i = 1 To caracteres
                leS = Mid(seccion.SelectedItem.ToString, i, 1)
                If leS = " " Then
                    conta = i - 1
                    letrasseccionC = Mid(seccion.SelectedItem.ToString, 1, conta)
                    Exit For
                End If
            Next
        Catch
            letrasseccionC = "0"
        End Try

        ' Users are refilled using both codes, so a change of department also narrows the user
        ' list.
        Form1.llenarusuarios_limitado(letrasdeptoC, letrasseccionC)

    End Sub

    ''' <summary>
    ''' Same prefix extraction as departamento_SelectedIndexChanged. Here the department read is the
    ''' one inside Try, so an empty department gives "0".
    ''' </summary>
    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged
        '//OPERARIOS POR SECCION
        'cogeremos seccion y el departamento, que ya vendra filtrado, a partir de el para ver si tiene o no
        Dim letrasdeptoC, letrasseccionC As String


        Dim i, longitud, Laux, conta, caracteres As Integer
        Dim le, leS As String
        'en el combo llenado hay espacio delante, los recortamos primero

        Try
            longitud = Len(departamento.SelectedItem.ToString)
            For i = 1 To longitud

                le = Mid(departamento.SelectedItem.ToString, i, 1)
                If le = " " Then
                    Laux = i - 1
                    letrasdeptoC = Mid(departamento.SelectedItem.ToString, 1, Laux)
                    Exit For
                End If
            Next
        Catch
            letrasdeptoC = "0"
        End Try

        ' The section code is the text before the first space of the selected section item.
        caracteres = Len(seccion.SelectedItem.ToString)
        For i = 1 To caracteres
            leS = Mid(seccion.SelectedItem.ToString, i, 1)
            If leS = " " Then
                conta = i - 1
                letrasseccionC = Mid(seccion.SelectedItem.ToString, 1, conta)
                Exit For
            End If
        Next

        Form1.llenarusuarios_limitado(letrasdeptoC, letrasseccionC)

    End Sub

End Class
