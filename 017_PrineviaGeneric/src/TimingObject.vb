Option Explicit On
Option Infer Off
Option Strict On

Imports System.Text

'======================================================================
' TimingObject bevat timingsgegevens en is bedoeld om communicatie
' tussen client en server te volgen, en te bewaken
'======================================================================

<CLSCompliant(True)> _
Public Class TimingItem
    ''' <summary>
    ''' Tijdstempel in ticks
    ''' </summary>
    Public Property TimeStamp As Decimal

    ''' <summary>
    ''' Beschrijving van de timing
    ''' </summary>
    Public Property Omschrijving As String

    Public ReadOnly Property TimeStampTijd As Date
        Get
            ' TimeStamp holds DateTime ticks (10,000,000 per second), so this gives back the
            ' local time it was taken.
            Return New Date(Convert.ToInt64(TimeStamp))
        End Get
    End Property

    Public Sub New()
        TimeStamp = New Decimal(Now.Ticks)
    End Sub

    Public Sub New(format As String, ParamArray args() As Object)
        TimeStamp = New Decimal(Now.Ticks)
        ' The description is formatted at once, so later changes to args do not affect it.
        Omschrijving = String.Format(format, args)
    End Sub
End Class

''' <summary>
''' Collects timestamped steps in order of adding and reports them relative to the first one.
''' </summary>
<CLSCompliant(True)> _
Public Class TimingObject

    ' timing van start van de sessie tot ...
    Public Property Timings As List(Of TimingItem) = New List(Of TimingItem)

    ''' <summary>
    ''' Hou de verstreken tijd sinds de start bij
    ''' </summary>        
    Public Sub AddTiming(ByVal format As String, ByVal ParamArray args() As Object)
        Timings.Add(New TimingItem(format, args))
    End Sub

    ''' <summary>
    ''' Importeer een lijst met timingsitems en zet deze in de eigen context.
    ''' </summary>
    ''' <param name="syncTime">Tijdstip waar de waarden mee te starten</param>
    Public Sub ImportTimings(syncTime As Date, ByVal format As String, tlist As List(Of TimingItem))
        ' Zoek de timings van de oorsprong
        Dim syncticks As Decimal = tlist.First().TimeStamp

        ' Van de onderhavige sync, zet plaatsvervangende tijdstempels
        Dim timeticks As Decimal = New Decimal(syncTime.Ticks)

        ' Rebases imported stamps so the first item of tlist lands on syncTime and the rest
        ' keep their offsets. For example, stamps 100 and 150 with syncTime ticks 1000 become
        ' 1000 and 1050. tlist must not be empty, because First throws. format receives the
        ' description as {0}.
        For Each item As TimingItem In tlist
            Timings.Add(New TimingItem With {.TimeStamp = (item.TimeStamp - syncticks) + timeticks, .Omschrijving = String.Format(format, item.Omschrijving)})
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing when there are no timings. Seconden is the offset from the first timing,
    ''' e.g. 25,000,000 ticks gives "2.50" in the current culture.
    ''' </summary>
    Public Function GetTable() As DataTable
        ' nog geen timings
        If Timings.Count = 0 Then
            Return Nothing
        End If

        ' Maak een data table aan met de timings
        Dim dtTimings As New DataTable

        ' Basistijd
        Dim basetick As Decimal = Timings.First().TimeStamp

        ' The first row's delta against itself is 0.
        Dim prevtick As Decimal = Timings.First().TimeStamp

        dtTimings.Columns.Add("Omschrijving", GetType(String))
        dtTimings.Columns.Add("Seconden", GetType(String))
        dtTimings.Columns.Add("Delta", GetType(String))
        dtTimings.Columns.Add("Ticks", GetType(Decimal))

        For Each timing As TimingItem In Timings
            Dim row As DataRow = dtTimings.NewRow()

            row("Omschrijving") = timing.Omschrijving
            row("Seconden") = String.Format("{0:0.00}", (timing.TimeStamp - basetick) / New Decimal(10000000L))
            row("Delta") = String.Format("{0:0.00}", (timing.TimeStamp - prevtick) / New Decimal(10000000L))
            row("Ticks") = timing.TimeStamp

            ' Voeg de row toe
            dtTimings.Rows.Add(row)

            prevtick = timing.TimeStamp
        Next timing

        ' Zet de waarden van Delta in de waarden van de vorige stap
        prevtick = 0
        ' Shifts Delta one row up. Each row gets the time until the next timing, and the last
        ' row gets 0. The first row's original 0 is discarded. CDec parses the string written
        ' just above with the same culture.
        For i As Integer = dtTimings.Rows.Count - 1 To 0 Step -1
            Dim t As Decimal = CDec(dtTimings.Rows(i)("Delta"))
            dtTimings.Rows(i)("Delta") = prevtick
            prevtick = t
        Next

        ' Marks the generated rows as unchanged, so the table carries no pending edits.
        dtTimings.AcceptChanges()

        Return dtTimings
    End Function

    Public Function GetJavascriptString() As String
        Dim sb As New StringBuilder()
        Dim dt As DataTable = GetTable()
        If dt IsNot Nothing Then
            For Each row As DataRow In dt.Rows
                ' VB strings have no escapes, so the output holds the two-character sequences
                ' \t and \n.
                sb.AppendFormat("{0} \t {1} \t {2} \n", row("Omschrijving"), row("Seconden"), row("Delta"))
            Next
        End If
        Return sb.ToString()
    End Function
End Class
