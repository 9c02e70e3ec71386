Option Explicit On
Option Strict On
''' <summary>
''' Een eenvoudige stopwatch
''' </summary>
Public Class StopWatch

    ''' <summary>
    ''' Set in the constructor and by Reset; Now is local time, so a clock change in between
    ''' shifts the measured span.
    ''' </summary>
    Private m_timeStart As Date

    Public Sub New()
        Reset()
    End Sub

    ''' <summary>
    ''' Reset de stopwatch, zodat de volgende keer weer de tijd vanaf nul wordt gemeten
    ''' </summary>
    Public Sub Reset()
        m_timeStart = Now
    End Sub


    ''' <summary>
    ''' Geeft de verlopen tijd vanaf laatste reset in dagen, uren, minuten en seconden
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim ts As TimeSpan = Now.Subtract(m_timeStart)

        Dim s As String = If(ts.Days > 0, If(ts.Days = 1, "1 dag, ", String.Format("{0} dagen, ", ts.Days)), String.Empty)
        s &= If(ts.Hours > 0, If(ts.Hours = 1, "1 uur, ", String.Format("{0} uren, ", ts.Hours)), String.Empty)
        s &= If(ts.Minutes > 0, If(ts.Minutes = 1, "1 minuut, ", String.Format("{0} minuten, ", ts.Minutes)), String.Empty)
        ' Seconds always take the plural form. Under one full second every part is zero and
        ' the result is an empty string.
        s &= If(ts.Seconds > 0, String.Format("{0} seconden", ts.Seconds), String.Empty)

        ' Drops the trailing separator left when later parts are zero, e.g. "1 uur, " becomes
        ' "1 uur".
        If (s.EndsWith(", ")) Then
            s = s.Substring(0, s.Length - 2)
        End If

        ' Replaces only the last comma with " en", e.g. "2 uren, 5 minuten, 3 seconden"
        ' becomes "2 uren, 5 minuten en 3 seconden".
        If s.IndexOf(",") >= 0 Then
            s = String.Format("{0} en{1}", s.Substring(0, s.LastIndexOf(",")), s.Substring(s.LastIndexOf(",") + 1))
        End If

        Return s
    End Function
End Class
