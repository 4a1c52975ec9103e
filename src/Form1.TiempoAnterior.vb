' Formats the span between two dates as an hours:minutes:seconds string, with hours not wrapped at
' 24 and a single leading minus when the end comes before the start. sTiempo_ant reads the span as
' a seconds count from DateDiff and takes a day count from diassTiempo. It picks the hour text by
' that count, appends minutes and seconds, and then makes a final pass that gathers every minus
' sign into one prefix. Along the way it assigns horas_tiempo, minutos_tiempo and segundos_tiempo,
' which are not locals here, so their values remain after the call.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Management
Imports System.DateTime
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Function sTiempo_ant(ByVal dInicio As Date, ByVal dFin As Date) As String

        Dim stip As String
        Dim horas As String

        Dim neg As Boolean
        Dim i As Integer
        Dim N As Integer
        Dim cont1 As Integer
        stip = diassTiempo(dInicio, dFin)

        ' Each day branch accepts both the bare form and the space-prefixed form, because Str
        ' writes non-negative numbers with a leading space. Integer division binds tighter than
        ' Mod, so hours are days times 24 plus whole hours Mod 24. For 26 h 5 min 7 s (93907 s),
        ' 93907 \ 3600 = 26, Mod 24 gives 2, and day 1 yields 24 + 2 = 26.
        If stip = "1" Or stip = " 1" Then
            horas = Str(24 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(24 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24))
        ElseIf stip = "2" Or stip = " 2" Then

            horas = Str(48 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(48 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24))
        ElseIf stip = "3" Or stip = " 3" Then
            horas = Str(72 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(72 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24))
        ElseIf stip = "4" Or stip = " 4" Then
            horas = Str(96 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(96 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24))
        ElseIf stip = "5" Or stip = " 5" Then
            horas = Str(120 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(120 + (DateDiff("s", dInicio, dFin) \ 3600 Mod 24))
        ElseIf stip = "-1" Or stip = " -1" Then
            horas = "-" & Str(24 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(24 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24))
            neg = True
        ElseIf stip = "-2" Or stip = " -2" Then
            horas = "-" & Str(48 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(48 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24))
            neg = True
        ElseIf stip = "-3" Or stip = " -3" Then
            horas = "-" & Str(72 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(72 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24))
            neg = True
        ElseIf stip = "-4" Or stip = " -4" Then
            horas = "-" & Str(96 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(96 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24))
            neg = True
        ElseIf stip = "-5" Or stip = " -5" Then
            horas = "-" & Str(120 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24)) & ":"
            horas_tiempo = Str(120 + (DateDiff("s", dFin, dInicio) \ 3600 Mod 24))
            neg = True
        ElseIf Len(Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", "")) >= 2 Then
            horas = Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", "") & ":"
            horas_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", "")
        ElseIf Mid(Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", ""), 1, 1) = "-" Then
            horas = Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", "") & ":"
            horas_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) \ 3600)), " ", "")

        Else
            ' A single-digit hour count is zero-padded, so 3 h 4 min 5 s (11045 s) starts as 03:.
            horas = "0" & Replace(Str((DateDiff("s", dInicio, dFin) \ 3600 Mod 24)), " ", "") & ":"
            horas_tiempo = "0" & Replace(Str((DateDiff("s", dInicio, dFin) \ 3600 Mod 24)), " ", "")
        End If


        ' Minutes are whole minutes Mod 60, which keeps the sign of a negative span. A zero is
        ' added only when the text left after removing minus signs is one character. Because Str
        ' keeps a leading space on non-negative values, -5 becomes 05 while 5 stays 5 after the
        ' final space removal, giving 26:5:7 and 03:4:5 in the examples above.
        If Len(Replace(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), " ", "")) >= 2 Then
            minutos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), " ", "")
            If Mid(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), 1, 1) = "-" Then
                neg = True
            End If
            minutos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), "-", "")
            If Len(minutos_tiempo.ToString) < 2 Then
                horas = horas & "0" & minutos_tiempo & ":"
            Else
                horas = horas & minutos_tiempo & ":"
            End If
        Else
            If Mid(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), 1, 1) = "-" Then
                neg = True
            End If
            minutos_tiempo = "0" & Replace(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), " ", "")
            minutos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) \ 60 Mod 60)), "-", "")
            If Len(minutos_tiempo.ToString) < 2 Then
                horas = horas & "0" & minutos_tiempo & ":"
            Else
                horas = horas & minutos_tiempo & ":"
            End If
        End If

        ' Seconds follow the same pattern using the total Mod 60, and any negative part sets neg
        ' so the sign is restored once at the end.
        If Len(Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", "")) >= 2 Then
            If Mid(Str((DateDiff("s", dInicio, dFin) Mod 60)), 1, 1) = "-" Then
                neg = True
            End If
            segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", "")
            segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), "-", "")
            If Len(segundos_tiempo.ToString) < 2 Then
                horas = horas & "0" & segundos_tiempo
            Else
                horas = horas & segundos_tiempo
            End If
        Else
            If Mid(Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", ""), 1, 1) = "-" Then
                If Mid(Str((DateDiff("s", dInicio, dFin) Mod 60)), 1, 1) = "-" Then
                    neg = True
                End If

                horas = horas & Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", "")
                segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", "")
                segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), "-", "")
                If Len(segundos_tiempo.ToString) < 2 Then
                    horas = horas & "0" & segundos_tiempo
                Else
                    horas = horas & segundos_tiempo
                End If

            Else
                If Mid(Str((DateDiff("s", dInicio, dFin) Mod 60)), 1, 1) = "-" Then
                    neg = True
                End If
                segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), " ", "")
                segundos_tiempo = Replace(Str((DateDiff("s", dInicio, dFin) Mod 60)), "-", "")
                If Len(segundos_tiempo.ToString) < 2 Then
                    horas = horas & "0" & segundos_tiempo
                Else
                    horas = horas & segundos_tiempo
                End If

            End If

        End If

        ' The length is taken before the loop. Once a minus is found, Replace removes every minus,
        ' so later positions past the shorter text make Mid return empty strings. Together with
        ' the earlier flags, neg yields exactly one leading minus.
        cont1 = Len(horas)
        N = cont1
        For i = 1 To N
            If Mid(horas, i, 1) = "-" Then
                neg = True
                horas = Replace(horas, "-", "")
            End If
        Next
        If neg = True Then
            horas = "-" & horas
        End If
        ' Str's leading spaces survive in the pieces until this point, so the returned string has
        ' none while the *_tiempo values may still hold them.
        Return Replace(horas, " ", "")

    End Function

End Class
