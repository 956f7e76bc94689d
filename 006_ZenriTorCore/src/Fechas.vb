' Date helpers for age, the previous day, a month's last day, the week of the month and the
' Monday-to-Sunday week around a date. Each parameterless overload passes the current moment from
' Now to its dated counterpart.
Namespace Funciones
    Public Class Fechas

        Public Shared Function GetEdad(ByVal FechaNacimiento As Date) As Integer
            Dim FechaActual As Date = Now
            ' The DateDiff count is lowered by one when FechaActual falls before this year's date
            ' with the birth month and day, so a birthday not yet reached is not counted.
            Dim Edad As Object = DateDiff(a.l.gg, FechaNacimiento, FechaActual)
            If FechaActual < DateSerial(Year(FechaActual), Month(FechaNacimiento), Day(FechaNacimiento)) Then
                Edad -= 1
            End If
            Return Edad
        End Function

        Public Shared Function GetEdad(ByVal FechaNacimiento As Date, ByVal FechaActual As Date) As Integer
            ' Same rule against a given date; DateSerial rolls a day past a month's end, such as
            ' day 29 of month 2 in a non-leap year, into the next month.
            Dim Edad As Object = DateDiff(a.l.gg, FechaNacimiento, FechaActual)
            If FechaActual < DateSerial(Year(FechaActual), Month(FechaNacimiento), Day(FechaNacimiento)) Then
                Edad -= 1
            End If
            Return Edad
        End Function

        Public Shared Function GetDíaAnterior() As Date
            Return GetDíaAnterior(Now)
        End Function

        Public Shared Function GetDíaAnterior(ByVal Fecha As Date) As Date
            ' DateSerial accepts a day of 0 and rolls it back to the last day of the previous
            ' month, and its result has no time of day.
            Return DateSerial(Year(Fecha), Month(Fecha), CInt(Format(Fecha, a.l.gh)) - 1)
        End Function

        Public Shared Function GetÚltimoDíaDelMes() As Date
            Return GetÚltimoDíaDelMes(Now.Month, Now.Year)
        End Function

        Public Shared Function GetÚltimoDíaDelMes(ByVal Mes As Integer, ByVal Año As Integer) As Date
            ' Day 0 of the following month is the last day of Mes, so Mes = 2 in a leap year gives
            ' the 29th; month 13 rolls into January, so Mes = 12 gives the 31st.
            Return DateSerial(Año, Mes + 1, 0)
        End Function

        Public Shared Function GetNúmeroSemanaDelMes() As Integer
            Return GetNúmeroSemanaDelMes(Now)
        End Function

        Public Shared Function GetNúmeroSemanaDelMes(ByVal Fecha As Date) As Integer
            Dim NúmeroSemana As Integer = 0
            Dim Día As Integer = Fecha.Day
            ' Seven-day blocks counted from day 1: days 1 to 7 give 1, day 15 gives 3, and days 29
            ' to 31 give 5.
            If Día >= 1 AndAlso Día <= 7 Then : NúmeroSemana = 1
            ElseIf Día >= 8 AndAlso Día <= 14 Then : NúmeroSemana = 2
            ElseIf Día >= 15 AndAlso Día <= 21 Then : NúmeroSemana = 3
            ElseIf Día >= 22 AndAlso Día <= 28 Then : NúmeroSemana = 4
            ElseIf Día >= 29 AndAlso Día <= 31 Then : NúmeroSemana = 5
            End If
            Return NúmeroSemana
        End Function

        Public Shared Sub GetFechaInicialYFinalSemana(ByRef FechaInicial As Date, ByRef FechaFinal As Date)
            Call GetFechaInicialYFinalSemana(Now, FechaInicial, FechaFinal)
        End Sub

        Public Shared Sub GetFechaInicialYFinalSemana(ByVal Fecha As Date, ByRef FechaInicial As Date, ByRef FechaFinal As Date)

            ' For a Wednesday, the start is two days back and the end four days ahead, and Fecha's
            ' time of day is kept on both.
            Select Case Fecha.DayOfWeek
                Case DayOfWeek.Monday
                    FechaInicial = Fecha
                    FechaFinal = Fecha.AddDays(6)
                Case DayOfWeek.Tuesday
                    FechaInicial = Fecha.AddDays(-1)
                    FechaFinal = Fecha.AddDays(5)
                Case DayOfWeek.Wednesday
                    FechaInicial = Fecha.AddDays(-2)
                    FechaFinal = Fecha.AddDays(4)
                Case DayOfWeek.Thursday
                    FechaInicial = Fecha.AddDays(-3)
                    FechaFinal = Fecha.AddDays(3)
                Case DayOfWeek.Friday
                    FechaInicial = Fecha.AddDays(-4)
                    FechaFinal = Fecha.AddDays(2)
                Case DayOfWeek.Saturday
                    FechaInicial = Fecha.AddDays(-5)
                    FechaFinal = Fecha.AddDays(1)
                Case DayOfWeek.Sunday
                    FechaInicial = Fecha.AddDays(-6)
                    FechaFinal = Fecha
            End Select

        End Sub

    End Class
End Namespace
