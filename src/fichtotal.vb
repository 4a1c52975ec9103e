''' <summary>
''' Clocking report over a date range with the same filter, export and print flow as the
''' per-employee listing. Department and section choices pass leading ids to Form1, which refills
''' sections and then the user list. Button1 has Form1.creartablatempfichajestotales build the
''' result and enables export and print afterwards. PrintPage draws DataGrid4 page by page to the
''' printer named in Form1.impre, with the company block from configuracion and a footer carrying
''' the date filter; f holds the next row between pages and returns to 0 after each print.
''' </summary>
Public Class fichtotal
    ''' <summary>
    ''' f is the row cursor shared across PrintPage calls, so each page resumes at the first row
    ''' not yet printed.
    ''' </summary>
    Dim f As Integer

    Private Sub fechalistadosemp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistadosemp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click
        MC2.Visible = True
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged, MC1.DateSelected
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged, MC2.DateSelected
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus, MC2.LostFocus
        sender.Visible = False
    End Sub

    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        ' The items read "id - descripcion"; the id is the text before the first space.
        Form1.llenarsecciones_list_fichajes(Split(CStr(departamento.SelectedItem), " ")(0))
        ' Refilling the sections also runs the other listings' section handlers, which refill
        ' every user list, so this form's users are filled again last, as listfich does.
        seccion_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged
        ' Index 0 (or nothing chosen) is sent as "0", which llenarusuarios_limitado reads as all.
        Dim nDep As String = "0"
        Dim nSec As String = "0"
        ' The chosen item "7 - Oficina" gives nDep "7"; index 0 keeps the default "0".
        If departamento.SelectedIndex > 0 Then nDep = Split(CStr(departamento.SelectedItem), " ")(0)
        If seccion.SelectedIndex > 0 Then nSec = Split(CStr(seccion.SelectedItem), " ")(0)
        Form1.llenarusuarios_limitado(nDep, nSec)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.creartablatempfichajestotales()
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Exportar(DataGrid4)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Printing is refused while Form1.impre is empty or shows "Ninguna".
        If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
            MsgBox("Por favor, primero seleccione impresora")
        Else
            ' Each click builds a fresh document and attaches prt_PrintPage, which is called once
            ' per page.
            Dim prt As New Printing.PrintDocument()
            prt.PrinterSettings.PrinterName = Form1.impre.Text
            AddHandler prt.PrintPage, AddressOf prt_PrintPage
            Try
                prt.Print()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            ' Runs after Print returns or fails, so a later print begins again at the first row.
            f = 0
        End If
    End Sub

    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim font As New Font("Arial", 8, FontStyle.Regular)
        Dim font2 As New Font("Arial", 8, FontStyle.Bold)
        ' The columns share the 800 units of the line equally.
        Dim ancho As Single = 800 / DataGrid4.ColumnCount
        ' Header row at y 175 sits below the title at 120 and the company lines ending at 80.
        Dim ypos As Single = 175
        Dim c As Integer
        ' Logo read from the Resources folder next to the executable, once per page.
        e.Graphics.DrawImage(Image.FromFile(Application.StartupPath & "\Resources\logotipo2.jpg"), New PointF(15, 15))
        e.Graphics.DrawString("VELTEVIK Retail - " & Me.Text, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, 130, 120)
        e.Graphics.DrawString(configuracion.nempresa.Text, font, Brushes.Black, 500, 35)
        e.Graphics.DrawString(configuracion.nif.Text, font, Brushes.Black, 500, 50)
        e.Graphics.DrawString(configuracion.direccion.Text, font, Brushes.Black, 500, 65)
        e.Graphics.DrawString(configuracion.telefono.Text, font, Brushes.Black, 500, 80)
        For c = 0 To DataGrid4.ColumnCount - 1
            ' Column c is drawn at x = 10 + c * ancho; 4 columns give ancho 200 and starts 10,
            ' 210, 410, 610.
            e.Graphics.DrawString(DataGrid4.Columns(c).Name, font2, Brushes.Black, 10 + c * ancho, ypos)
        Next
        ypos += font.GetHeight(e.Graphics)
        ' Rows stop at y 1100, which leaves room for the footer.
        Do While f < DataGrid4.RowCount And ypos < 1100
            For c = 0 To DataGrid4.ColumnCount - 1
                ' FormattedValue keeps the grid's own display format for each cell.
                e.Graphics.DrawString(CStr(DataGrid4.Item(c, f).FormattedValue), font, Brushes.Black, 10 + c * ancho, ypos)
            Next
            ypos += font.GetHeight(e.Graphics)
            ' f persists across calls, so the next page resumes at the first undrawn row.
            f = f + 1
        Loop
        ' Only the footer follows the rows here, at y 1140, on every page.
        e.Graphics.DrawString("Informe Generado por VELTEVIK Retail el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistadosemp1.Text & " hasta el " & fechalistadosemp2.Text, font, Brushes.Black, 10, 1140)
        ' More pages are requested while rows remain; at a line height of 13 each page holds 71
        ' rows.
        e.HasMorePages = f < DataGrid4.RowCount
    End Sub

    ''' <summary>
    ''' Hides the form and brings Form1 back, keeping this form's filters and grid.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
