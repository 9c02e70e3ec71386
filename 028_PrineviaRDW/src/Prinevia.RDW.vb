' Holds shared helpers for converting RDW field values and the serializable event records that
' carry RDW transaction results. The helpers turn counter-unit letters into RDW_TellerstandEenheid
' values and back into short Dutch labels, strip licence plates, replace Nothing, reshape dates
' from the RDC provider and parse date and time strings. ED_RDWTransactie holds the fields common
' to every RDW service answer, and its subclasses add APK-specific and WOK-specific fields. The
' letters stored in Tellersoort are the same ones GetTellereenheid reads, so a stored counter type
' can be mapped back to the enum.
Imports Prinevia.Generic
Imports Prinevia.DataAccess
Imports Prinevia.QuickORM

Public Class GenericFunctions

    ''' <summary>
    ''' Matching ignores case because the letter is upper-cased first, and a Nothing argument throws
    ''' at ToUpper; "K", "" and any unknown letter all fall to Kilometer.
    ''' </summary>
    Public Shared Function GetTellereenheid(letter As String) As RDW_TellerstandEenheid

        Dim tmpTellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer

        Select Case letter.ToUpper
            Case "M"
                tmpTellerEenheid = RDW_TellerstandEenheid.Miles
            Case "G", "X"
                tmpTellerEenheid = RDW_TellerstandEenheid.Geen_Teller
            Case "U"
                tmpTellerEenheid = RDW_TellerstandEenheid.Uren
            Case Else
                tmpTellerEenheid = RDW_TellerstandEenheid.Kilometer
        End Select

        Return tmpTellerEenheid

    End Function

    ''' <summary>
    ''' Gives the short Dutch unit label shown next to a counter reading; an enum value outside the
    ''' four known members yields "".
    ''' </summary>
    Public Shared Function GetTellereenheidVerkort(tellereenheid As RDW_TellerstandEenheid) As String

        Select Case tellereenheid
            Case RDW_TellerstandEenheid.Geen_Teller
                Return "Geen teller"
            Case RDW_TellerstandEenheid.Kilometer
                Return "km"
            Case RDW_TellerstandEenheid.Miles
                Return "mijl"
            Case RDW_TellerstandEenheid.Uren
                Return "uur"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Removes every hyphen and then trims outer whitespace, so "XX-99-YY " becomes "XX99YY";
    ''' Nothing or "" is returned as given.
    ''' </summary>
    Public Shared Function GetKentekenVerkort(kenteken As String) As String

        If Not String.IsNullOrEmpty(kenteken) Then
            Return kenteken.Replace("-", "").Trim
        Else
            Return kenteken
        End If

    End Function

    Public Shared Function FixNothing(value As String) As String

        If value Is Nothing Then
            Return ""
        Else
            Return value
        End If

    End Function

    Public Shared Function FixNothing(value As Integer) As Integer

        If value = Nothing Then
            Return 0
        Else
            Return value
        End If

    End Function

    ''' <summary>
    ''' Changes dates only when the shared provider setting is RDC; for every other provider the
    ''' value passes through unchanged.
    ''' </summary>
    Public Shared Function FixZuluBugRDW(value As Date) As Date

        If g_RDWProvider <> RDW_Provider.RDC Then Return value

        ' Nothing for a Date is Date.MinValue, which is returned as is and never converted to UTC.
        If value = Nothing Then Return Nothing

        ' A value with Kind Local or Utc is shifted to UTC; an Unspecified value is returned as
        ' is.
        If value.Kind <> DateTimeKind.Unspecified Then
            Dim utcValue As Date = value.ToUniversalTime
            ' A date part equal to Date.MinValue means the value holds only a time, so its UTC
            ' clock time is kept.
            If value.Date = Nothing Then
                ' Building a new Date gives Kind Unspecified and drops milliseconds; for example,
                ' a Local 14:30:15.250 at UTC+2 becomes 12:30:15.
                Return New Date(utcValue.Year, utcValue.Month, utcValue.Day, utcValue.Hour, utcValue.Minute, utcValue.Second)
            Else
                If value.TimeOfDay <> TimeSpan.Zero Then
                    Return New Date(utcValue.Year, utcValue.Month, utcValue.Day, utcValue.Hour, utcValue.Minute, utcValue.Second)
                Else
                    ' A value at exactly midnight is treated as a pure date and keeps its calendar
                    ' day, so the UTC shift can't move it back to the previous day.
                    Return value.Date
                End If
            End If
        Else
            Return value
        End If

    End Function

    Public Shared Function Get32CharIndentifier() As String

        ' Format "N" writes the GUID as 32 hex digits with no hyphens or braces, and the result is
        ' then upper-cased.
        Return Guid.NewGuid.ToString("N").ToUpper

    End Function

    Public Shared Function A2SPDatestringToDate([date] As String) As Date

        Try
            ' Expects an eight-digit year, month, day string, and a Nothing provider means the
            ' current culture is used.
            Return Date.ParseExact([date], "yyyyMMdd", Nothing).Date
        Catch ex As Exception
            ' Any parse failure, including a Nothing or wrongly formatted input, yields
            ' Date.MinValue and never an exception.
            Dim emptyDate As Date = Nothing
            Return emptyDate.Date
        End Try

    End Function

    ''' <summary>
    ''' The string length picks the format: 4 is "HHmm", 5 is "HH:mm", 6 is "HHmmss" and 8 is
    ''' "HH:mm:ss". Because the formats hold no date, the parsed time falls on the current date. Any
    ''' other length, or a string that fails its format, gives Date.MinValue; for example, "9:30"
    ''' has length 4, fails "HHmm" and returns MinValue.
    ''' </summary>
    Public Shared Function A2SPTimestringToDateTime(time As String) As Date

        Try

            If String.IsNullOrEmpty(time) Then
                Return Nothing
            End If

            If time.Length = 4 Then
                Return Date.ParseExact(time, "HHmm", Nothing)
            End If

            If time.Length = 5 Then
                Return Date.ParseExact(time, "HH:mm", Nothing)
            End If

            If time.Length = 6 Then
                Return Date.ParseExact(time, "HHmmss", Nothing)
            End If

            If time.Length = 8 Then
                Return Date.ParseExact(time, "HH:mm:ss", Nothing)
            End If

            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class

Namespace EventData

    <Serializable>
    Public Class ED_RDWTransactie

        ''' <summary>
        ''' Codes are grouped per service family in blocks of hundreds. The lower-case and short
        ''' members are aliases that share a value with an earlier member, so MeldingAPK equals
        ''' EKIAPK_Melding (1), and converting such a value to text may return either name.
        ''' </summary>
        Public Enum RDW_Diensten As Integer
            EKIAPK_Melding = 1
            EKIAPK_APKRaadplegen = 2
            EKIAPK_Keuringsinstantie = 3
            EKIAPK_Keurmeester = 4
            EKIAPK_TechnischeControlepunten = 5
            EKIAPK_TechnischeGegevensTbvKeuringsinstantie = 6
            EKIAPK_WijzigenAdresKeurmeester = 7
            EKIAPK_WijzigenPincode = 8
            NAP_CorrigerenKilometerstand = 101
            NAP_Kilometerstand = 102
            NAP_NAPBepaling = 103
            OKR_TellerstandOnderhoud = 201
            ORX_Autodemontage = 301
            ORX_ExportKenteken = 302
            ORX_ExportVerklaring = 303
            ORX_OpnemenInBedrijfsvoorraad = 304
            ORX_Bedrijfsvoorraadbewijs = 305
            ORX_Vrijwaringsbewijs = 306
            ORX_Wokstatus = 307
            ORX_KentekencardOverdrachtsVerklaring = 308
            ORX_Tellerrapport = 309
            ROB_BOL_opvragenOpdrachtStatus = 401
            ROB_EF_OverzichtNietGefactureerd = 402
            ROB_IMS_InvoerenFactuur = 403
            BPM_Opvragen = 501
            DVS_Opvragen = 601
            APKRapport = EKIAPK_APKRaadplegen
            APKVoertuiggegevens = EKIAPK_TechnischeGegevensTbvKeuringsinstantie
            BPM = BPM_Opvragen
            Keuringsinstanties_APK_Werkelijke_melding = EKIAPK_Melding
            MeldingAPK = EKIAPK_Melding
            aanvragen_exportverklaring = ORX_ExportVerklaring
            kentekencard_aanvragen_overdrachtverklaring = ORX_KentekencardOverdrachtsVerklaring
            kentekencard_aanvragen_tellerrapport = ORX_Tellerrapport
            ophalen_bedrijfsvoorraadbewijs = ORX_Bedrijfsvoorraadbewijs
            ophalen_vrijwaringsbewijs = ORX_Vrijwaringsbewijs
            opname_in_de_bedrijfsvoorraad = ORX_OpnemenInBedrijfsvoorraad
            dienstEKIAPK_OpvragenTechnischeControlepunten = EKIAPK_TechnischeControlepunten
        End Enum

        Public Property Result As Diensten.Result
        Public Property Dienst As RDW_Diensten
        Public Property Kenteken As String
        Public Property Transactienummer As String = ""

        ''' <summary>
        ''' Set to the current local time when the object is created, not when the transaction is
        ''' sent.
        ''' </summary>
        Public Property Transactiedatum As Date = Now
        ''' <summary>
        ''' Each instance starts with its own empty list, so answer fields can be added without a
        ''' null check.
        ''' </summary>
        Public Property AntwoordVelden As New List(Of Generic.PropertyList)
        Public Property OpmerkingRDW As String = ""
        Public Property Document As Byte() = Nothing
        ''' <summary>
        ''' Nothing for an Integer is 0, so a transaction without a reading holds 0.
        ''' </summary>
        Public Property Tellerstand As Integer = Nothing ' 0
        Public Property Tellersoort As String = "" ' U/G/K/M/X/"" (Strings in DB)

        ''' <summary>
        ''' Untyped slot for an extra result object that the fixed fields can't hold.
        ''' </summary>
        Public Property Value As Object = Nothing

    End Class

    <Serializable>
    Public Class ED_RDWTransactieAPK
        Inherits ED_RDWTransactie
        Public Property DocumentLinkID As Guid = Guid.Empty
        Public Property APKVervalDatum As Date = Nothing
        Public Property APKGoedgekeurd As Boolean = True
        Public Property EindeQuarantaine As Date = Nothing
        ''' <summary>
        ''' True when EindeQuarantaine has been set to anything other than Date.MinValue, the
        ''' default.
        ''' </summary>
        Public ReadOnly Property Steekproef As Boolean
            Get
                Return EindeQuarantaine <> Nothing
            End Get
        End Property
    End Class

    <Serializable>
    Public Class ED_RDWTransactieWOKStatus
        Inherits ED_RDWTransactie
        ''' <summary>
        ''' Both fields start as "" so they can be read without a null check.
        ''' </summary>
        Public Property WOKstatus As String = ""
        Public Property Toelichting As String = ""
    End Class

End Namespace
