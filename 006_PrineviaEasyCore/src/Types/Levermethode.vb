' Describes a delivery or pickup choice and turns it into text. LeverDatumTijdString gives the
' full date, adding the time only when one is set. DisplayText gives a short label built from
' date, location, a pickup or delivery prefix and a relative day marker.
Namespace Types

Public Class Levermethode
    Public Property Afhalen As Boolean = False
    Public Property LeverdatumTijd As Date = Date.MinValue
    Public Property Locatie As String
    Public Property WebshobOrderMethode As String
    Public Property Omschrijving As String = String.Empty

    Public ReadOnly Property LeverDatumTijdString As String
        Get
            Dim sResult = ""
            ' Comparing with Nothing tests for Date.MinValue, the default, so an unset date adds
            ' no text.
            If LeverdatumTijd <> Nothing Then
                If LeverdatumTijd = LeverdatumTijd.Date Then
                    sResult = LeverdatumTijd.ToString("dd-MM-yyyy")
                Else
                    sResult = LeverdatumTijd.ToString("dd-MM-yyyy HH:mm")
                End If
            End If
            ' Trim drops the leading space when no date was written, leaving just "Afhalen".
            If Afhalen Then sResult = (sResult + " Afhalen").Trim
            If String.IsNullOrEmpty(sResult) Then sResult = "Onbekend"
            Return sResult
        End Get
    End Property


    Public ReadOnly Property DisplayText As String
        Get
            ' A filled Omschrijving replaces all generated text.
            If Not String.IsNullOrEmpty(Omschrijving) Then Return Omschrijving

            Dim sResult = ""
            Dim today = Now.Date
            If LeverdatumTijd <> Nothing Then
                If LeverdatumTijd = LeverdatumTijd.Date Then
                    sResult += LeverdatumTijd.ToString("dd-MM")
                Else
                    sResult += LeverdatumTijd.ToString("dd-MM HH:mm")
                End If
            End If
            If Not String.IsNullOrEmpty(Locatie) Then
                If Not String.IsNullOrEmpty(sResult) Then sResult += " "
                sResult += Locatie
            End If
            If Afhalen Then
                If String.IsNullOrEmpty(sResult) Then
                    sResult = "Afhalen"
                Else
                    sResult = "Afhalen: " + sResult
                End If
            Else
                    ' Delivery always gets this prefix, so with no date or location the result is
                    ' just "Bezorgen: ".
                    sResult = "Bezorgen: " + sResult
            End If
            ' Only the date part is compared, so a date tomorrow at 14:30 ends in " (morgen)".
            If LeverdatumTijd.Date = today Then
                sResult += " (vandaag)"
            ElseIf LeverdatumTijd.Date = today.AddDays(1) Then
                sResult += " (morgen)"
            ElseIf LeverdatumTijd.Date = today.AddDays(2) Then
                sResult += " (overmorgen)"
            End If
            Return sResult
        End Get
    End Property

End Class

End Namespace
