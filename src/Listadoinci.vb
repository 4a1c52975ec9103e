' Lets the user pick a date range with two pop-up month calendars, then builds, exports or prints
' the incident grid DataGrid4 using helpers on Form1. Button3_Click copies the grid's row and
' column counts into fields and starts a PrintDocument. Each prt_PrintPage call then draws one
' page, using the field f as a row cursor that carries over from page to page. After Print
' returns, f is set back to 0 so the next print starts from the first row. Button1 enables the
' export and print buttons once it has built the table.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing

Public Class Listadoinci
    ''' <summary>
    ''' Index of the next grid row to print. It keeps its value between PrintPage calls, so each
    ''' page picks up where the last one stopped.
    ''' </summary>
    Dim f As Integer
    Dim c As Integer
    Dim ft As Integer
    Dim ct As Integer
    ''' <summary>
    ''' Declared without a type, so these hold Object values. Button3_Click sets them, and
    ''' prt_PrintPage reads them as loop bounds.
    ''' </summary>
    Dim Filas
    Dim Columnas
    Dim datgr As DataGridView

    ''' <summary>
    ''' Replaces every typed character, so the text cannot be edited from the keyboard.
    ''' </summary>
    Private Sub usuariosempa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles usuariosempa.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub usuariosempa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuariosempa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking the date box shows calendar MC1. MC1_LostFocus hides it again.
    ''' </summary>
    Private Sub fechalistadosemp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistadosemp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp1.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub fechalistadosemp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.TextChanged

    End Sub

    Private Sub fechalistadosemp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistadosemp2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp2.KeyPress

    End Sub

    Private Sub fechalistadosemp2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.TextChanged

    End Sub

    Private Sub MC1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Dates are written year first with zero-padded month and day. Both DateChanged and
        ' DateSelected write the box, so it follows calendar browsing as well as clicks.
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateSelected
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateSelected
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The export and print buttons are enabled only after the table has been built.
        Form1.creartablatinc()
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Exportar(DataGrid4)
    End Sub

    Private Sub Listadoinci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' A printer has to be chosen on Form1 first. An empty name or "Ninguna" stops here with a
        ' message.
        If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
            MsgBox("Por favor, primero seleccione impresora")
        Else
            ' Snapshot of the grid and its size. prt_PrintPage works from these fields rather than
            ' from DataGrid4 directly.
            datgr = DataGrid4
            Filas = datgr.RowCount
            Columnas = datgr.ColumnCount
            Dim prt As New PrintDocument

            prt.PrinterSettings.PrinterName = Form1.impre.Text
            ' Each click creates a new PrintDocument, so its single handler is attached once per
            ' print run.
            AddHandler prt.PrintPage, AddressOf prt_PrintPage

            Try
                ' Print raises PrintPage once per page. Any exception raised while drawing, such
                ' as a missing logo file, lands in the Catch and is shown in full.
                prt.Print()
            Catch ex As System.Exception
                MsgBox(ex.ToString)
            End Try


            ' Reset after printing so the next run begins at row 0.
            f = 0
        End If

    End Sub
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim yPos As Single = e.MarginBounds.Top ' The top margin of the page.
        Dim leftMargin As Single = e.MarginBounds.Left ' The left margin of the page.
        Dim lineHeight As Single

        Dim pf As PointF = New PointF
        Dim newFont As New Font("Arial", 14, FontStyle.Bold)
        Dim newFont2 As New Font("Arial", 8, FontStyle.Bold)
        ' The logo is loaded from the Resources folder beside the executable on every page and
        ' disposed at the end of the page.
        Dim Imagen1 As Image = Drawing.Image.FromFile(Application.StartupPath & "\Resources\logotipo2.jpg")

        pf.X = 15
        pf.Y = 15

        e.Graphics.DrawImage(Imagen1, pf)
        e.Graphics.DrawString("VELTEVIK Retail .NET- Listado de Incidencias", newFont, Brushes.Black, 130, 120)
        yPos += newFont.GetHeight(e.Graphics)
        yPos += lineHeight
        Dim newFont3 As New Font("Arial", 8, FontStyle.Regular)


        ' Company details come from the configuracion form and are placed at fixed positions on
        ' the right, 15 units apart.
        e.Graphics.DrawString(configuracion.nempresa.Text, newFont3, Brushes.Black, 500, 35)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight
        e.Graphics.DrawString(configuracion.nif.Text, newFont3, Brushes.Black, 500, 50)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight
        e.Graphics.DrawString(configuracion.direccion.Text, newFont3, Brushes.Black, 500, 65)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight
        e.Graphics.DrawString(configuracion.telefono.Text, newFont3, Brushes.Black, 500, 80)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight

        'FIN TITULO
        Dim imp As Integer = 0
        Dim li As Integer = 175
        ' The table always starts at y = 175, whatever the header lines above added to yPos.
        yPos = 175
        Dim mar As Integer = 10

        ' Column x positions start at 10 and grow by 30 after column 0, 70 after column 1, 200
        ' after column 2 and 80 after each later column. Headers therefore land at x = 10, 40,
        ' 110, 310, 390 and so on.
        For c = 0 To Columnas - 1
            e.Graphics.DrawString(datgr.Columns(c).Name, newFont2, Brushes.Black, mar, yPos)
            If c = 0 Then
                mar += 30
            ElseIf c = 1 Then
                mar += 70
            ElseIf c = 2 Then
                mar += 200
            Else
                mar += 80
            End If
        Next
        yPos += newFont3.GetHeight(e.Graphics)
        li += 15
        mar = 10
        Dim linea As String() = Nothing

        ' Each page carries on from row f and stops when the rows run out or yPos reaches 1100.
        ' The HasMorePages check below asks for another page only while rows remain.
        Do While f < Filas And yPos < 1100
            For c = 0 To Columnas - 1
                ' Uses the same step widths as the header row, so each value lines up under its
                ' column name.
                e.Graphics.DrawString(CStr(datgr.Item(c, f).Value), newFont3, Brushes.Black, mar, yPos)
                If c = 0 Then
                    mar += 30
                ElseIf c = 1 Then
                    mar += 70
                ElseIf c = 2 Then
                    mar += 200
                Else
                    mar += 80
                End If
            Next
            yPos += newFont3.GetHeight(e.Graphics)
            imp = imp + 1
            li += 15
            linea = Nothing
            mar = 10
            ' Advancing f here is what lets the next page resume at the following row.
            f = f + 1
        Loop
        yPos += lineHeight
        yPos += lineHeight
        ' The totals text and the footer are drawn at fixed y = 1120 and 1140, just below the row
        ' limit of 1100, and they repeat on every page.
        e.Graphics.DrawString(thoras.Text, newFont3, Brushes.Black, 10, 1120)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight
        e.Graphics.DrawString("Informe Generado por VELTEVIK Retail .NET el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistadosemp1.Text & " hasta el " & fechalistadosemp2.Text, newFont3, Brushes.Black, 10, 1140)
        yPos += newFont3.GetHeight(e.Graphics)
        yPos += lineHeight
        If f < Filas Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' Fonts are created per page and released here before the next page is drawn.
        newFont.Dispose()
        newFont2.Dispose()
        newFont3.Dispose()
        Imagen1.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The form is hidden rather than closed, so its fields and selected dates stay as they are
        ' when it is shown again.
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        ' Does the same as Button5_Click.
        Me.Hide()
        Form1.Show()
    End Sub
End Class
