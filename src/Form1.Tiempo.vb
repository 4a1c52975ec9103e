' Turns the span between two dates into an hours:minutes:seconds string whose hours may pass 24,
' and also stores the hour, minute and second parts as strings in horas_tiempo, minutos_tiempo and
' segundos_tiempo. The day count from diassTiempo decides whether whole days are folded into the
' hours, while minutes and seconds come only from the total seconds between the dates.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Web


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    Function sTiempo(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim di As String

        ' di is held as a String; with Option Strict Off the numeric comparisons below convert it
        ' back to a number.
        di = diassTiempo(dInicio, dFin)

        'SI ES MAYOR O IGUAL A UN DIA

        If Int(di > 0) Then
            ' Str puts a leading space before non-negative numbers, which Replace strips.
            sTiempo = Replace(Str(24 * CDbl(di) + DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "") & ":"
            horas_tiempo = Str(24 * CDbl(di) + DateDiff("s", dInicio, dFin) \ 3600 Mod 24)

        ElseIf Int(di < 0) Then
            sTiempo = Str(24 * CDbl(di) + DateDiff("s", dInicio, dFin) \ 3600 Mod 24) & ":"
            horas_tiempo = Str(24 * CDbl(di) + DateDiff("s", dInicio, dFin) \ 3600 Mod 24)

            'SI NO PASAN 24 HORAS
        ElseIf Len(Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "")) = 2 Then
            sTiempo = Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "") & ":"
            horas_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "")

        ElseIf Mid(Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", ""), 1, 1) = "-" Then
            sTiempo = Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "") & ":"
            horas_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "")
        Else
            sTiempo = "0" & Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "") & ":"
            horas_tiempo = "0" & Replace(Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24), " ", "")
        End If

        'MINUTOS

        If Len(Replace(Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60), " ", "")) >= 2 Then
            sTiempo = sTiempo & Replace(Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60), " ", "") & ":"
            minutos_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60), " ", "")
        Else
            sTiempo = sTiempo & "0" & Replace(Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60), " ", "") & ":"
            minutos_tiempo = "0" & Replace(Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60), " ", "")
        End If

        'SEGUNDOS

        If Len(Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")) >= 2 Then
            sTiempo = sTiempo & Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
            segundos_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
        Else
            If Mid(Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", ""), 1, 1) = "-" Then
                sTiempo = sTiempo & Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
                segundos_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
            Else
                sTiempo = sTiempo & "0" & Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
                segundos_tiempo = Replace(Str(DateDiff("s", dInicio, dFin) Mod 60), " ", "")
            End If
        End If

        ' Minutes and seconds of a negative span each carry their own minus sign. All of them are
        ' removed and one is put at the front, so "-1:-30:-15" becomes "-1:30:15" and "00:-30:00"
        ' becomes "-00:30:00".
        If InStr(sTiempo, "-") > 0 Then
            sTiempo = Replace(sTiempo, "-", "")
            sTiempo = "-" & sTiempo
        End If

    End Function

End Class
