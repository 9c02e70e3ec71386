''' <summary>
''' Result envelope for web responses. ReturnValue carries any payload, typed by the caller.
''' </summary>
Public Class IxnotiaWebResponseEx

    Public Overridable Property Success As Boolean

    ''' <summary>
    ''' Technische melding als iets fout loopt.
    ''' Kan uitgebreider en techischer zijn dan de betekenisvolle melding voor de gebruiker.
    ''' </summary>
    Public Overridable Property Message As String

    Public Overridable Property ReturnValue As Object

End Class
