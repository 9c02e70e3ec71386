Imports Prinevia.QuickORM

''' <summary>
''' Deze klasse bevat statische functies voor het omgaan met de OptieSettings
''' </summary>
Public Class EwOptieSettings

    '*********************************************************************************
    ' GetSetting
    '*********************************************************************************
#Region "GetSetting"

    ''' <summary>
    ''' Geef de waarde van een gegeven setting.
    ''' </summary>
    Public Shared Function GetSetting(filiaalnr As Integer, setting As String, connectionString As String) As String
        ' Matches only on branch and setting name. User, device and date columns are ignored,
        ' and with no ORDER BY any matching row can come first.
        Dim sql As String = "select * from OptieSettings s where s.os_Filiaal = @filiaalnr and s.os_Setting = @setting"

        Dim esc As ExtSqlCommand = New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
        esc.AddSqlParameter("filiaalnr", filiaalnr)
        esc.AddSqlParameter("setting", setting)

        Dim dr As DataRow
        dr = esc.GetFirstDataRow()

        ' Nothing means no row exists, which callers can tell apart from a stored empty value.
        If dr Is Nothing Then
            Return Nothing
        End If

        ' A NULL os_Value would make this cast throw.
        Return CType(dr!os_Value, String)
    End Function

#End Region

    '*********************************************************************************
    ' SaveSetting
    '*********************************************************************************
#Region "SaveSetting"

    ''' <summary>
    ''' Sla de waarde op van de gegeven setting, of maak een nieuwe setting aan als deze nog niet vorhanden is.
    ''' </summary>
    Public Shared Sub SaveSetting(filiaalnr As Integer, setting As String, value As String, connectionString As String)
        Dim sql As String

        ' Tries an update first, and this updates every row with this branch and setting. The
        ' insert below runs only when no row was affected.
        sql = "update OptieSettings set os_Value = @value where os_Filiaal = @filiaalnr and os_Setting = @setting"
        Dim esc As ExtSqlCommand = New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
        esc.AddSqlParameter("filiaalnr", filiaalnr)
        esc.AddSqlParameter("setting", setting)
        esc.AddSqlParameter("value", value)

        Dim updated As Integer = esc.ExecuteNonQuery()

        ' Als de setting nog niet bestond is updated 0
        If updated = 0 Then
            ' Maak een nieuwe setting aan.
            sql = "
				INSERT INTO dbo.OptieSettings (
					os_UserID,
					os_Filiaal,
					os_DeviceNaam,
					os_Setting,
					os_Value,
					os_DatumVan,
					os_DatumTot
				) VALUES (
					@user,
					@filiaalnr,
					@deviceNaam,
					@setting,
					@value,
					@datumVan,
					@datumTot
				)"
            esc = New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
            ' New rows get user 0, an empty device name and a fixed, wide date range. Only
            ' branch, setting and value come from the caller.
            esc.AddSqlParameter("user", 0)
            esc.AddSqlParameter("filiaalnr", filiaalnr)
            esc.AddSqlParameter("deviceNaam", "")
            esc.AddSqlParameter("setting", setting)
            esc.AddSqlParameter("value", value)
            esc.AddSqlParameter("datumVan", New DateTime(1980, 01, 01))
            esc.AddSqlParameter("datumTot", New DateTime(2345, 12, 31))
            esc.ExecuteNonQuery()
        End If

    End Sub


#End Region
End Class
