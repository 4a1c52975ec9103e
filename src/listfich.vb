' A Windows Forms screen for listing time-clock records. The user fills two date boxes only by
' picking days on the pop-up calendars MC1 and MC2. The department and section choices narrow the
' user list through Form1. Button1 loads DataGrid4 through Form1, which enables exporting
' (Button2) and printing (Button3). Printing shares the fields below with prt_PrintPage, so a long
' grid can be spread over several pages.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices.Marshal

Partial Public Class listfich
    Public Function ToOADate() As Double

    End Function
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        ' MC1 appears under the date box on click and hides again when it loses focus, in
        ' MC1_LostFocus.
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados1.KeyPress
        ' Setting the key to ChrW(0) drops every typed character, so the text can only come from
        ' the calendar.
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub fechalistados1_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.SystemColorsChanged

    End Sub

    Private Sub fechalistados1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados1.TextChanged

    End Sub



    Private Sub MC1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' The date is written as year-month-day with zero padding, the same text the print footer
        ' later shows as the start of the range.
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateSelected
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        ' MC2 fills the second (end) date box in the same format as MC1 fills the first.
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub fechalistados2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados2.TextChanged

    End Sub

    Private Sub MC2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateSelected
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Export and print stay disabled until the grid has been filled here at least once.
        Form1.showgrid4()
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub usuarioslistados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles usuarioslistados.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub usuarioslistados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuarioslistados.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The export goes through Form1.Exportar with the grid itself.
        Form1.Exportar(DataGrid4)
    End Sub
    Private Sub lP_ActualizaGrid()

    End Sub

    Private Sub listfich_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Form1.idioma
            Case 0

        End Select

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = ChrW(0)
    End Sub


    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    ''' <summary>
    ''' Filas and Columnas hold the grid size captured when printing starts, and f is the next row
    ''' to print; f keeps its value between PrintPage calls so each page resumes where the last
    ''' stopped.
    ''' </summary>
    Dim Filas, Columnas As Object
    Dim f, c As Integer
    Dim datgr As DataGridView
    Dim ft, ct As Integer

    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' A printer must be chosen in Form1.impre; an empty name or "Ninguna" stops here with a
        ' message.
        If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
            MsgBox("Por favor, primero seleccione impresora")
        Else
            datgr = DataGrid4
            Filas = datgr.RowCount
            Columnas = datgr.ColumnCount

            Dim prt As New Printing.PrintDocument()
            prt.PrinterSettings.PrinterName = Form1.impre.Text

            ' PrintDocument.Print raises PrintPage once per page until a handler sets HasMorePages
            ' to False.
            AddHandler prt.PrintPage, AddressOf prt_PrintPage
            Try
                prt.Print()
            Catch ex As Exception
                ' Any printing error, such as an unknown printer name, is shown as the full
                ' exception text.
                MsgBox(ex.ToString)
            End Try
            ' f is reset after the job, including after an error, so the next print starts at the
            ' first row.
            f = 0
        End If
    End Sub

    ''' <summary>
    ''' Draws one page: logo, title, company details from configuracion, a header of column names,
    ''' as many grid rows as fit, and a footer with the date filter.
    ''' </summary>
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim font As Font
        Dim ypos, xpos As Single
        Dim aux As PointF
        Dim imagen1 As Image
        Dim cad() As String
        Dim vertical As Integer

        ypos = e.MarginBounds.Top
        xpos = e.MarginBounds.Left
        Dim font1, font2 As Font
        Dim alt As Single
        aux = New PointF()
        font1 = New Font("Arial", 14, FontStyle.Bold)
        font2 = New Font("Arial", 8, FontStyle.Bold)
        ' The logo is read from the Resources folder beside the executable on every page and
        ' released at the end of this method.
        imagen1 = Image.FromFile(Application.StartupPath + "\Resources\logotipo2.jpg")
        aux.X = 15
        aux.Y = 15
        e.Graphics.DrawImage(imagen1, aux)
        e.Graphics.DrawString("VELTEVIK Retail - Listado de Fichajes", font1, Brushes.Black, 130, 120)
        ypos += font1.GetHeight(e.Graphics)
        ypos += alt
        'cabeceras
        font = New Font("Arial", 8, FontStyle.Regular)
        ' The company name, tax number, address and phone from configuracion are stacked at x=500,
        ' 15 units apart (y 35, 50, 65, 80).
        e.Graphics.DrawString(configuracion.nempresa.Text, font, Brushes.Black, 500, 35)
        ypos += font.GetHeight(e.Graphics)
        ypos += alt
        e.Graphics.DrawString(configuracion.nif.Text, font, Brushes.Black, 500, 50)
        ypos += font.GetHeight(e.Graphics)
        ypos += alt
        e.Graphics.DrawString(configuracion.direccion.Text, font, Brushes.Black, 500, 65)
        ypos += font.GetHeight(e.Graphics)
        ypos += alt
        e.Graphics.DrawString(configuracion.telefono.Text, font, Brushes.Black, 500, 80)
        ypos += font.GetHeight(e.Graphics)
        ypos += alt

        Dim h, w As Integer
        h = 0
        vertical = 175
        ' The table always starts at y=175 on each page, whatever the heading lines above added to
        ' ypos.
        ypos = 175
        w = 10

        ' The first column gets 240 units and every other column 70, starting at x=10; with four
        ' columns the headers sit at x 10, 250, 320 and 390.
        For c = 0 To Columnas - 1
            e.Graphics.DrawString(datgr.Columns(c).Name, font2, Brushes.Black, w, ypos)
            If c = 0 Then
                w = w + 240
            ElseIf c = 1 Then
                w = w + 70
            ElseIf c = 2 Then
                w = w + 70
            Else
                w = w + 70
            End If
        Next
        ypos += font.GetHeight(e.Graphics)
        vertical += 15
        w = 10

        cad = Nothing

        ' Rows are drawn until the grid runs out or ypos reaches 1100; each row moves down one
        ' line of the 8-point font.
        Do While f < Filas And ypos < 1100

            For c = 0 To Columnas - 1
                ' Item takes the column index first, then the row.
                e.Graphics.DrawString(datgr.Item(c, f).Value, font, Brushes.Black, w, ypos)
                If c = 0 Then
                    w = w + 240
                ElseIf c = 1 Then
                    w = w + 70
                ElseIf c = 2 Then
                    w = w + 70
                Else
                    w = w + 70
                End If
            Next
            ypos += font.GetHeight(e.Graphics)
            h = h + 1

            vertical += 15
            cad = Nothing
            ' The x position goes back to the left margin for the next row.
            w = 10
            f = f + 1
        Loop

        ypos += alt
        ypos += alt
        ' The footer sits at a fixed y=1140 on every page, with the print time and both filter
        ' dates.
        e.Graphics.DrawString("Informe Generado por VELTEVIK Retail el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistados1.Text & " hasta el " & fechalistados2.Text, font, Brushes.Black, 10, 1140)
        ypos += font.GetHeight(e.Graphics)
        ypos += alt
        ' A page that stopped at 1100 with rows left asks for another page. PrintPage is then
        ' called again and continues from f.
        If f < Filas Then
            e.HasMorePages = True
        Else


            e.HasMorePages = False
        End If
        ' The fonts and logo are created again on each page, so they are disposed on each page
        ' too.
        font.Dispose()
        font1.Dispose()
        font2.Dispose()
        imagen1.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Closing this screen only hides it and brings Form1 back.
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        Me.Hide()
        Form1.Show()
    End Sub


    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        Dim Len1 As Integer
        Dim Wrd1 As String
        ' The department code is the text before the first space of the selected item; for "12
        ' Ventas" the loop stops at r=3, giving h=2 and nDep="12". With no space, nDep stays
        ' Nothing.
        Len1 = Len(departamento.SelectedItem.ToString())
        Dim r As Integer
        Dim nDep As String
        Dim nSec As String
        Dim h As Integer
        For r = 1 To Len1

            Wrd1 = Mid((departamento.SelectedItem.ToString), r, 1)
            If Wrd1 = " " Then
                h = r - 1
                nDep = Mid((departamento.SelectedItem.ToString), 1, h)
                Exit For
            End If
        Next
        ' The section list is refilled for the chosen department before the section code is read.
        Form1.llenarsecciones_list_fichajes(nDep)
        Try
            ' If no section is selected, SelectedItem is Nothing and ToString throws, so the catch
            ' sends "0" as the section.
            Len1 = Len(seccion.SelectedItem.ToString())
            For r = 1 To Len1

                Wrd1 = Mid((seccion.SelectedItem.ToString), r, 1)
                If Wrd1 = " " Then
                    h = r - 1
                    nSec = Mid((seccion.SelectedItem.ToString), 1, h)
                    Exit For
                End If
            Next
        Catch
            nSec = "0"

        End Try
        ' The user list is then refilled for this department and section.
        Form1.llenarusuarios_limitado(nDep, nSec)
    End Sub

    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged
        Dim Len1 As Integer
        Dim Wrd1 As String
        Dim r As Integer
        Dim nDep As String
        Dim nSec As String
        Dim h As Integer
        ' Here the department is the part that may be missing: if none is selected, the failed
        ' read falls back to "0".
        Try
            Len1 = Len(departamento.SelectedItem.ToString())

            For r = 1 To Len1

                Wrd1 = Mid((departamento.SelectedItem.ToString), r, 1)
                If Wrd1 = " " Then
                    h = r - 1
                    nDep = Mid((departamento.SelectedItem.ToString), 1, h)
                    Exit For
                End If
            Next
        Catch
            nDep = "0"
        End Try


        ' The section code is taken from the text before its first space, as for the department.
        Len1 = Len(seccion.SelectedItem.ToString())
        For r = 1 To Len1

            Wrd1 = Mid((seccion.SelectedItem.ToString), r, 1)
            If Wrd1 = " " Then
                h = r - 1
                nSec = Mid((seccion.SelectedItem.ToString), 1, h)
                Exit For
            End If
        Next
        Form1.llenarusuarios_limitado(nDep, nSec)

    End Sub

  
End Class
