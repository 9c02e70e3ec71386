Imports System.Data.SqlClient
Imports Prinevia.Common.Extensions
Imports Prinevia.QuickORM

Namespace EasyBook
    ''' <summary>
    ''' One setting stored as text, keyed by branch and name. Filiaalnr -1 is the general value that
    ''' SetWaarde writes for all branches.
    ''' </summary>
    Public Class EbConfiguratie
        Public Property Filiaalnr As Integer
        Public Property Naam As String
        Public Property Waarde As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Gaat ervan uit dat de boolean waarde als Ja, True, Waar, Vrai in de database staat
        ''' </summary>
        Public Function ToBoolean() As Boolean
            Return EbShared.String2Boolean(Waarde, False)
        End Function

        ''' <summary>
        ''' The culture is fixed, so parsing does not depend on machine settings. Waarde must be
        ''' exactly two-digit day, two-digit month and four-digit year separated by dashes; anything
        ''' else throws FormatException.
        ''' </summary>
        Public Function ToDate() As DateTime
            Dim culture As New System.Globalization.CultureInfo("nl-NL")
            Return DateTime.ParseExact(Waarde, "dd-MM-yyyy", culture)
        End Function

        Public Function ToInt() As Integer
            ' Non-numeric text throws InvalidCastException, and a fractional value is rounded half
            ' to even.
            Return CInt(Waarde)
        End Function

        Public Overrides Function ToString() As String
            Return Waarde
        End Function

        ''' <summary>
        ''' Gebruik ebContext.Filiaalnr voor de filiaal parameter.
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="filiaal">Het filiaal waarvan de waarde aangepast wordt</param>
        ''' <param name="naam">Naam van de waarde welke aangepast moet worden</param>
        ''' <param name="waarde">De nieuwe waarde voor de veld</param>
        Public Shared Function SetWaardeVoorFiliaal(context As EbContext, filiaal As Integer, naam As String, waarde As String) As Integer
            ' naam is sent as NVarChar(128) and waarde as NVarChar(256). The ReturnValue parameter
            ' receives the procedure's RETURN value, but the function returns the ExecuteNonQuery
            ' count.
            Dim cmd As New ExtSqlCommand("EbConfiguratieSave", True, context.ConnectionString)
            cmd.AddSqlParameter("@filiaalnr", filiaal)
            cmd.AddSqlParameter("@naam", System.Data.SqlDbType.NVarChar, 128, naam)
            cmd.AddSqlParameter("@waarde", System.Data.SqlDbType.NVarChar, 256, waarde)
            cmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
            Dim p As New SqlParameter("@returnValue", SqlDbType.Int) With {
                .Direction = ParameterDirection.ReturnValue
            }
            cmd.Parameters.Add(p)

            Return cmd.ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' Gebruik ebContext.Filiaalnr voor de filiaal parameter.
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="filiaal">Het filiaal waarvan de waarde aangepast wordt</param>
        ''' <param name="optie">Naam van de waarde welke aangepast moet worden</param>
        ''' <param name="waarde">De nieuwe waarde voor de veld</param>
        Public Shared Function SetWaardeVoorFiliaal(context As EbContext, filiaal As Integer, optie As EbConfiguratieOptie, waarde As String) As Integer
            ' The enum member's name becomes the stored key, so renaming a member changes which
            ' setting is read or written.
            Return SetWaardeVoorFiliaal(context, filiaal, optie.ToString(), waarde)
        End Function

        ''' <summary>
        ''' Zet de waarde voor alle filialen (algemeen)
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="naam">Naam van de waarde welke aangepast moet worden</param>
        ''' <param name="waarde">De nieuwe waarde voor de veld</param>
        Public Shared Function SetWaarde(context As EbContext, naam As String, waarde As String) As Integer
            ' -1 stands for all branches.
            Return SetWaardeVoorFiliaal(context, EbShared.ALLE_FILIALEN, naam, waarde)
        End Function

        ''' <summary>
        ''' Zet de waarde voor alle filialen (algemeen)
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="optie">Naam van de waarde welke aangepast moet worden</param>
        ''' <param name="waarde">De nieuwe waarde voor de veld</param>
        Public Shared Function SetWaarde(context As EbContext, optie As EbConfiguratieOptie, waarde As String) As Integer
            Return SetWaarde(context, optie.ToString(), waarde)
        End Function

        ''' <summary>
        ''' Gebruik ebContext.Filiaalnr voor de filiaal parameter.
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="naam">Naam van de waarde welke opgehaald moet worden</param>
        ''' <returns>EbConfiguratie</returns>
        Public Shared Function GetWaardeVoorFiliaal(context As EbContext, naam As String) As EbConfiguratie
            ' The branch always comes from context.Filiaalnr. A missing setting throws EbException
            ' with ConfiguratieOptieBestaatNiet rather than returning Nothing; the message names
            ' the branch unless it is -1. A DBNull Waarde makes CStr throw.
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbConfiguratieById, False, context.ConnectionString)
            cmd.AddSqlParameter("@filiaalnr", context.Filiaalnr)
            cmd.AddSqlParameter("@naam", System.Data.SqlDbType.NVarChar, 128, naam)

            Dim co As EbConfiguratie
            Dim dr As System.Data.DataRow = cmd.GetFirstDataRow()
            If dr IsNot Nothing Then
                co = New EbConfiguratie With {.Naam = CStr(dr("Naam")), .Waarde = CStr(dr("Waarde")), .Filiaalnr = CInt(dr("Filiaalnr"))}
            Else
                Throw New EbException(EbExceptionCode.ConfiguratieOptieBestaatNiet,
                    String.Format("De configuratie optie {0} kan niet gevonden worden{1}.", naam,
                        IIf(context.Filiaalnr = EbShared.ALLE_FILIALEN, String.Empty, String.Format(" voor filiaal {0}", context.Filiaalnr))))
            End If
            Return co
        End Function

        ''' <summary>
        ''' Gebruik ebContext.Filiaalnr voor de filiaal parameter.
        ''' </summary>
        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="optie">Naam van de waarde welke opgehaald moet worden</param>
        ''' <returns>EbConfiguratie</returns>
        Public Shared Function GetWaardeVoorFiliaal(context As EbContext, optie As EbConfiguratieOptie) As EbConfiguratie
            Return GetWaardeVoorFiliaal(context, optie.ToString())
        End Function

        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="naam">Naam van de waarde welke opgehaald moet worden</param>
        ''' <returns>EbConfiguratie</returns>
        Public Shared Function GetWaarde(context As EbContext, naam As String) As EbConfiguratie
            ' Same lookup as GetWaardeVoorFiliaal, with context.Filiaalnr as the branch.
            Return GetWaardeVoorFiliaal(context, naam)
        End Function

        ''' <param name="context">De userlogin waarmee geprobeerd wordt de waarde aan te passen</param>
        ''' <param name="optie">Naam van de waarde welke opgehaald moet worden</param>
        ''' <returns>EbConfiguratie</returns>
        Public Shared Function GetWaarde(context As EbContext, optie As EbConfiguratieOptie) As EbConfiguratie
            Return GetWaarde(context, optie.ToString())
        End Function
    End Class
End Namespace
