Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Data.SqlTypes

Imports Prinevia.Common.Data
Imports Prinevia.Generic
Imports Prinevia.EasyCore
Imports Prinevia.EasyWork.Business
Imports Prinevia.EasyWork.Business.Services
Imports Prinevia.GenericResources
Imports Prinevia.QuickORM


''' <summary>
''' Data record for one row of the Kenteken table. The typed properties read and write named columns
''' through the base mapper. The shared methods run their own queries by plate or by GUID. When no
''' row matches they return 0, an empty string or Nothing, depending on the method.
''' </summary>
<Serializable()>
Public Class DboKentekenRow
  Inherits ExtDataRowMapper(Of DboKentekenRow)

  ''' <summary>
  ''' Raised when an input to BerekenRestBPM changes. The setters of ken_DatumEersteToelating and
  ''' ken_BrutoBPMBedrag raise it. The class only raises the event; recalculating the remaining BPM
  ''' is left to the handler.
  ''' </summary>
  Public Event BPMRestwaardeMoetVeranderen(sender As Object, e As EventArgs)

#Region " Shared interface "

  ''' <summary>
  ''' Is used to retrieve the actual table type for persistence layer remote objects
  ''' </summary>
  ''' <returns>Type</returns>
  Public Overloads Shared Function EmptyType() As Type
    Return GetType(DboKentekenRow)
  End Function

  ''' <summary>
  ''' Method is used to retrieve an empty object for insert
  ''' </summary>
  ''' <returns>Empty KentekenRow</returns>
  Public Overloads Shared Function GetEmptyRow(connectionString As String) As DboKentekenRow
    ' TOP (0) fetches only the column schema. The DataRow from NewRow is detached and not part of
    ' the table, so nothing is saved until a caller adds it to a table and updates. Unlike
    ' AddKenteken, no defaults and no GUID are set here.
    Dim sqlCmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (0) * FROM Kenteken", False, connectionString)
    Dim DataTable As DataTable = sqlCmd.GetDataTable
    If DataTable IsNot Nothing Then
      Return New DboKentekenRow(DataTable.NewRow)
    End If
    ' Nothing when the schema query returned no table.
    Return Nothing
  End Function

  ''' <summary>
  ''' Method is used to retrieve 1 known object from the database
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">De gewenste kenteken</param>
  ''' <param name="filiaalnr">Het gewenste filiaal (niet gebruiken: default 0)</param>
  ''' <returns>Kentekenrij of Null</returns>
  Public Shared Function GetKenteken(connectionString As String, kenteken As String, Optional filiaalnr As Integer = 0) As DboKentekenRow
    ' The filiaal defaults to 0. A plate stored only under another filiaal is not found unless
    ' that number is passed.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken WHERE (ken_Kenteken = @kenteken) AND (ken_Filiaalnr = @filiaalnr)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If datarow Is Nothing Then
      Return Nothing
    End If
    Return New DboKentekenRow(datarow)
  End Function

  ''' <summary>
  ''' Returns requested kenteken row
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGUID">Kenteken GUID</param>
  ''' <returns>Kenteken row or null</returns>
  Public Shared Function GetKenteken(connectionString As String, kentekenGUID As Guid) As DboKentekenRow
    ' Lookup by GUID, independent of filiaal.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken WHERE (ken_GUID = @guid)", False, connectionString)
    sqlcmd.AddSqlParameter("@guid", kentekenGUID)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If datarow Is Nothing Then
      Return Nothing
    End If
    Return New DboKentekenRow(datarow)
  End Function

  ''' <summary>
  ''' Returns requested kenteken string
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGUID">Kenteken GUID</param>
  ''' <returns>Kenteken string or empty string</returns>
  Public Shared Function GetKentekenString(connectionString As String, kentekenGUID As Guid) As String
    Dim sqlcmd As ExtSqlCommand = _
      New ExtSqlCommand("SELECT TOP (1) ken_Kenteken FROM Kenteken WHERE (ken_GUID = @guid)", _
                        False, _
                        connectionString)
    sqlcmd.AddSqlParameter("@guid", kentekenGUID)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If datarow Is Nothing Then
      Return ""
    End If
    ' A missing plate and a NULL plate column both give an empty string.
    Return MainLib.FixDBNullString(datarow("ken_Kenteken"), "")
  End Function

  ''' <summary>
  ''' Method is used to retrieve 1 known object from the database. When not found, the row will be created
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">De gewenste kenteken</param>
  ''' <param name="filiaalnr">Het gewenste filiaal (niet gebruiken: default 0)</param>
  ''' <returns>Kentekenrij</returns>
  Public Shared Function AddKenteken(connectionString As String, kenteken As String, Optional filiaalnr As Integer = 0) As DboKentekenRow
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken WHERE (ken_Kenteken = @kenteken) AND (ken_Filiaalnr = @filiaalnr)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)

    ' A dataset is fetched instead of a single DataRow so that a new row can be inserted through
    ' the same table with Update.
    Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
    ' A row is created only when the query succeeded and found nothing for this plate and filiaal.
    ' An existing row is returned as it is, so repeated calls for the same plate and filiaal give
    ' back the stored row, not a new one.
    If (ds IsNot Nothing) AndAlso (ds.TableCount > 0) AndAlso (ds.Tables(0).Rows.Count = 0) Then
      Dim newRow As DboKentekenRow = New DboKentekenRow(ds.Tables(0).NewRow)
      ' Defaults are applied first. Plate, filiaal and GUID are assigned afterwards so the default
      ' pass cannot blank them.
      newRow.SetDefaultValues()
      newRow.ken_Kenteken = kenteken
      newRow.ken_Filiaalnr = filiaalnr
      ' The GUID is generated here and assigned before the insert. The returned object therefore
      ' already carries the value that the GUID-based getters and setters look up.
      newRow.ken_GUID = Guid.NewGuid
      ' The row joins the table only after all values are set. Update then persists the insert
      ' before the new row is returned.
      ds.Tables(0).Rows.Add(newRow.LinkedDataRow)
      ds.Update()
      Return newRow
    End If

    ' Existing row: wrapped and returned unchanged, with no defaults applied.
    Return New DboKentekenRow(ds.Tables(0).Rows(0))
  End Function

  ''' <summary>
  ''' Method is used to retrieve 1 known object from the database. When not found, the row will be created
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">De gewenste kenteken</param>
  ''' <param name="filiaalnr">Het gewenste filiaal (niet gebruiken: default 0)</param>
  ''' <returns>Kentekenrij</returns>
  Public Shared Function AddKentekenExt(connectionString As String, kenteken As String, Optional filiaalnr As Integer = 0) As ExtDataSet
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken WHERE (ken_Kenteken = @kenteken) AND (ken_Filiaalnr = @filiaalnr)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)

    ' Same lookup-or-insert as AddKenteken. The difference is that the whole dataset is returned.
    Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
    If (ds IsNot Nothing) AndAlso (ds.TableCount > 0) AndAlso (ds.Tables(0).Rows.Count = 0) Then
      Dim newRow As DboKentekenRow = New DboKentekenRow(ds.Tables(0).NewRow)
      newRow.SetDefaultValues()
      newRow.ken_Kenteken = kenteken
      newRow.ken_Filiaalnr = filiaalnr
      newRow.ken_GUID = Guid.NewGuid
      ds.Tables(0).Rows.Add(newRow.LinkedDataRow)
      ds.Update()
    End If

    ' Returned both after an insert and when the row already existed. Callers can edit Tables(0)
    ' and call Update on the same dataset.
    Return ds
  End Function

  ''' <summary>
  ''' Gets the current tellerstand
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kenteken">Kenteken</param>
  ''' <returns>Tellerstand or 0</returns>
  Public Shared Function GetTellerstand(connectionString As String, kenteken As String) As Integer
    ' Filters on the plate only, without filiaal and without ORDER BY. If the plate exists under
    ' several filialen, which row's reading comes back is not fixed. A missing row and a NULL
    ' reading both give 0, so a result of 0 has more than one meaning.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) ken_Tellerstand FROM Kenteken WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If datarow Is Nothing Then
      Return 0
    End If
    Return MainLib.FixDBNullInt(datarow("ken_Tellerstand"), 0)
  End Function

  ''' <summary>
  ''' Gets the current tellerstand
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken Guid</param>
  ''' <returns>Tellerstand or 0</returns>
  Public Shared Function GetTellerstand(connectionString As String, kentekenGuid As Guid) As Integer
    Dim sqlcmd As ExtSqlCommand = _
      New ExtSqlCommand("SELECT TOP (1) ken_Tellerstand FROM Kenteken WHERE (ken_GUID = @kentekenGuid)", False, connectionString)
    ' By GUID, so the filiaal question does not arise. Not found and NULL still both give 0.
    sqlcmd.AddSqlParameter("kentekenGuid", kentekenGuid)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If datarow Is Nothing Then
      Return 0
    End If
    Return MainLib.FixDBNullInt(datarow("ken_Tellerstand"), 0)
  End Function

  ''' <summary>
  ''' Sets the tellerstand
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <param name="tellerstand">De tellerstand</param>
  ''' <param name="tellersoort">De tellersoort</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetTellerstand(connectionString As String, kenteken As String, tellerstand As Integer, tellersoort As String) As Boolean
    ' An empty or null soort falls back to the overload that leaves ken_TellerSoort as it is. The
    ' stored soort is not blanked.
    If (String.IsNullOrEmpty(tellersoort)) Then
      Return SetTellerstand(connectionString, kenteken, tellerstand)
    End If

    ' Soort and registration date are written only when the stored reading differs from the new
    ' one. Writing the same reading again matches no row and returns False, so False does not
    ' always mean the plate is missing. Under SQL comparison rules, a row whose ken_Tellerstand is
    ' NULL also fails this condition and is not updated. The filter is on the plate only, so every
    ' filiaal row with this plate is changed.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Tellerstand = @tellerstand, ken_TellerSoort = @tellersoort, ken_TellerRegistratieDatum = @nu " &
                                                    "WHERE (ken_Kenteken = @kenteken) AND (ken_Tellerstand <> @tellerstand)", False, connectionString)
    sqlcmd.AddSqlParameter("tellerstand", tellerstand)
    sqlcmd.AddSqlParameter("tellersoort", tellersoort)
    sqlcmd.AddSqlParameter("nu", Now)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Sets the Tellerstand
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <param name="tellerstand">De tellerstand</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetTellerstand(connectionString As String, kenteken As String, tellerstand As Integer) As Boolean
    ' Same conditions as the overload above: no row changes, and False is returned, when the
    ' reading is unchanged or the stored reading is NULL. ken_TellerSoort is not touched.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Tellerstand = @tellerstand, ken_TellerRegistratieDatum = @nu " &
                                                    "WHERE (ken_Kenteken = @kenteken) AND (ken_Tellerstand <> @tellerstand)", False, connectionString)
    sqlcmd.AddSqlParameter("tellerstand", tellerstand)
    sqlcmd.AddSqlParameter("nu", Now)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Gets Teller registratie datum
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <returns>Tellerstand registratiedatum of Null</returns>
  Public Shared Function GetTellerRegistratieDatum(connectionString As String, kenteken As String) As DateTime?
    ' Plate only, no filiaal filter and no ordering, like GetTellerstand by plate.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) ken_TellerRegistratieDatum FROM Kenteken WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    ' A missing plate and a NULL date both give Nothing.
    If (datarow Is Nothing) OrElse (DBNull.Value.Equals(datarow("ken_TellerRegistratieDatum"))) Then
      Return Nothing
    End If
    Return datarow("ken_TellerRegistratieDatum")
  End Function

  ''' <summary>
  ''' Gets datum eerste toelating
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <returns>Datum eerste toelating of Null</returns>
  Public Shared Function GetDatumEersteToelating(connectionString As String, kenteken As String) As DateTime?
    ' Plate only, no filiaal filter and no ordering. A missing plate and a NULL date both give
    ' Nothing.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) ken_DatumEersteToelating FROM Kenteken WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If (datarow Is Nothing) OrElse (DBNull.Value.Equals(datarow("ken_DatumEersteToelating"))) Then
      Return Nothing
    End If
    Return datarow("ken_DatumEersteToelating")
  End Function

  ''' <summary>
  ''' Haalt het chassisnummer op
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <returns>Chassisnummer of Null als het kenteken niet bestaat</returns>
  Public Shared Function GetChassisnummer(connectionString As String, kenteken As String) As String
    ' Plate only, no filiaal filter and no ordering.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) ken_Chasisnr FROM Kenteken WHERE (ken_Kenteken = @kenteken)",
                                                    False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    If (datarow Is Nothing) Then
      ' Unlike the other getters, a missing plate gives Nothing while a NULL chassis number gives
      ' an empty string. Callers can tell the two cases apart.
      Return Nothing
    End If
    Return MainLib.FixDBNullString(datarow("ken_Chasisnr"), "")
  End Function

  ''' <summary>
  ''' Haalt het automerk op
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <returns>Automerk of empty</returns>
  Public Shared Function GetAutomerk(connectionString As String, kenteken As String) As String
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("SELECT TOP (1) ken_Automerk FROM Kenteken WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    ' Here a missing plate and a NULL brand both give an empty string.
    If (datarow Is Nothing) Then
      Return ""
    End If
    Return MainLib.FixDBNullString(datarow("ken_Automerk"), "")
  End Function

  ''' <summary>
  ''' Zet het chassisnummer
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <param name="chassisnr">Het chassisnummer</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetChassisnummer(connectionString As String, kenteken As String, chassisnr As String) As Boolean
    ' Matches on plate only, so every filiaal row with this plate is updated. The result is True
    ' when at least one row changed.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Chasisnr = @chassisnr " &
                                                    "WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("@chassisnr", chassisnr)
    sqlcmd.AddSqlParameter("@kenteken", kenteken)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Stelt de Ktype van een kenteken in
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <param name="ktype">De Ktype</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetKtype(connectionString As String, kenteken As String, ktype As Integer) As Boolean
    ' Plate only, like SetChassisnummer: every filiaal row with this plate gets the Ktype.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Ktype = @ktype " &
                                                    "WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("@ktype", ktype)
    sqlcmd.AddSqlParameter("@kenteken", kenteken)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Stelt de motorcode in
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <param name="motorcode">De motorcode</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetMotorCode(connectionString As String, kenteken As String, motorcode As String) As Boolean
    ' Plate only, like SetChassisnummer: every filiaal row with this plate gets the motor code.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Motorcode = @motorcode " &
                                                    "WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("@motorcode", motorcode)
    sqlcmd.AddSqlParameter("@kenteken", kenteken)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  Public Shared Function SetAPKVervalDatum(connectionString As String, kenteken As String, apkVervalDatum As Date,
                                           Optional externGekeurd As Boolean = False) As Boolean
    ' Both columns are written on every call. A call without externGekeurd sets ken_DatumAPKExtern
    ' back to False, even if an earlier call set it True. Plate only, so every filiaal row with
    ' this plate is changed.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_DatumAPK = @apkvervaldatum, ken_DatumAPKExtern = @extern " &
                                                    "WHERE (ken_Kenteken = @kenteken)", False, connectionString)
    sqlcmd.AddSqlParameter("apkvervaldatum", apkVervalDatum)
    sqlcmd.AddSqlParameter("kenteken", kenteken)
    sqlcmd.AddSqlParameter("extern", externGekeurd)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Zet een nieuwe Bestuurder Id in een bestaande kenteken-rij
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken GUID</param>
  ''' <param name="bestuurderId">Bestuurder Klant ID</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetBestuurder(connectionString As String, kentekenGuid As Guid, bestuurderId As Integer) As Boolean
    ' Keyed on ken_GUID. False means no row has this GUID.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Bestuurder = @bestuurderid " &
                                                    "WHERE (ken_GUID = @kentekenguid)", False, connectionString)
    sqlcmd.AddSqlParameter("bestuurderid", bestuurderId)
    sqlcmd.AddSqlParameter("kentekenguid", kentekenGuid)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Zet een nieuwe Eigenaar Id in een bestaande kenteken-rij
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken GUID</param>
  ''' <param name="eigenaarId">Eigenaar Klant ID</param>
  ''' <returns>True bij succes</returns>
  Public Shared Function SetEigenaar(connectionString As String, kentekenGuid As Guid, eigenaarId As Integer) As Boolean
    ' Keyed on ken_GUID. False means no row has this GUID.
    Dim sqlcmd As ExtSqlCommand = New ExtSqlCommand("UPDATE Kenteken SET ken_Eigenaar = @eigenaarid " &
                                                    "WHERE (ken_GUID = @kentekenguid)", False, connectionString)
    sqlcmd.AddSqlParameter("eigenaarid", eigenaarId)
    sqlcmd.AddSqlParameter("kentekenguid", kentekenGuid)
    Return sqlcmd.ExecuteNonQuery > 0
  End Function

  ''' <summary>
  ''' Gets kenteken guid by kenteken, or null if not found
  ''' </summary>
  ''' <param name="connectionString">Connectionstring</param>
  ''' <param name="input">The kenteken</param>
  ''' <returns>Kenteken-guid or null</returns>
  Public Shared Function GetKentekenGuid(connectionString As String, input As String) As Guid?
    ' CreateWithParams binds input to @p0. The connection string is assigned afterwards but before
    ' the query runs. Plate only, with no filiaal filter and no ordering: if the plate exists
    ' under several filialen, which GUID is returned is not fixed.
    Dim sqlcmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("select * from kenteken where (ken_kenteken = @p0)", input)
    sqlcmd.ConnectionString = connectionString
    Dim dr As DataRow = sqlcmd.GetFirstDataRow
    If dr Is Nothing Then
      Return Nothing
    End If
    Return CType(dr.Item("ken_GUID"), Guid)
  End Function

  ''' <summary>
  ''' Method is used to retrieve current Eigenaar id
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken Guid</param>
  ''' <returns>Eigenaar-id or 0</returns>
  Public Shared Function GetEigenaar(connectionString As String, kentekenGuid As Guid) As Integer
    Dim sqlcmd As ExtSqlCommand = _
      New ExtSqlCommand("SELECT TOP (1) ken_Eigenaar FROM Kenteken WHERE (ken_GUID = @guid)", False, connectionString)
    sqlcmd.AddSqlParameter("@guid", kentekenGuid)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    ' A missing row and a NULL owner both give 0.
    If datarow Is Nothing Then
      Return 0
    End If
    Return MainLib.FixDBNullInt(datarow("ken_Eigenaar"), 0)
  End Function

  ''' <summary>
  ''' Method is used to retrieve current Bestuurder id
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken Guid</param>
  ''' <returns>Bestuurder-id or 0</returns>
  Public Shared Function GetBestuurder(connectionString As String, kentekenGuid As Guid) As Integer
    Dim sqlcmd As ExtSqlCommand = _
      New ExtSqlCommand("SELECT TOP (1) ken_Bestuurder FROM Kenteken WHERE (ken_GUID = @guid)", False, connectionString)
    sqlcmd.AddSqlParameter("@guid", kentekenGuid)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    ' A missing row and a NULL driver both give 0.
    If datarow Is Nothing Then
      Return 0
    End If
    Return MainLib.FixDBNullInt(datarow("ken_Bestuurder"), 0)
  End Function

  ''' <summary>
  ''' Method is used to retrieve current Bedrijf id
  ''' </summary>
  ''' <param name="connectionString">ConnectionString</param>
  ''' <param name="kentekenGuid">Kenteken Guid</param>
  ''' <returns>Bedrijf-id or 0</returns>
  Public Shared Function GetBedrijf(connectionString As String, kentekenGuid As Guid) As Integer
    Dim sqlcmd As ExtSqlCommand = _
      New ExtSqlCommand("SELECT TOP (1) ken_Bedrijf FROM Kenteken WHERE (ken_GUID = @guid)", False, connectionString)
    sqlcmd.AddSqlParameter("@guid", kentekenGuid)
    Dim datarow As DataRow = sqlcmd.GetFirstDataRow
    ' A missing row and a NULL company both give 0.
    If datarow Is Nothing Then
      Return 0
    End If
    Return MainLib.FixDBNullInt(datarow("ken_Bedrijf"), 0)
  End Function

  ''' <summary>
  ''' Uses the connectionString argument, not the Connectionstring property. The service is created
  ''' before the Try, so exceptions from its constructor reach the caller.
  ''' </summary>
  Public Function BerekenRestBPM(connectionString As String, peildatum As DateTime) As Decimal
    Dim teBetalenBPM As Decimal = 0D
    Dim BPMBS As BPMBepalingService = New BPMBepalingService(connectionString)
    Try
      ' Without a first-admission date no amount can be computed, and 0 is returned.
      If Not ken_DatumEersteToelating.HasValue Then
        Return 0D
      End If
      'Eerst zonder de distributieriem maatregel
      'de reden: als de euro6 maatregeldatum niet bekend is, moet de elektrabil vrijstelling
      'vervallen bij vervangen of reparatie. Dit moet na toetsing aan de euro6maatregeldatum
      teBetalenBPM = BPMBS.BerekenBPMBedrag(peildatum, ken_DatumEersteToelating.Value, ken_BrutoBPMBedrag, False)
    Catch ex As Exception
      Throw
    End Try
    Return teBetalenBPM

  End Function
#End Region

#Region " Properties (not references) "
  ''' <summary>
  ''' Only the colour description properties use this. None of the shown factory methods or
  ''' constructors set it, so callers must assign it before reading colour texts.
  ''' </summary>
  Public Property Connectionstring As String = ""
#End Region

#Region " Methods "
  ''' <summary>
  ''' Reads every public read/write property and writes the value back. ReturnZeroWhenDBNull is on
  ''' meanwhile, so DBNull columns read as zero or empty and are then stored that way, leaving a
  ''' fresh row without nulls in those columns. Read-only derived properties such as the colour
  ''' texts and ken_Meldcode fail the CanRead/CanWrite test and are skipped.
  ''' </summary>
  Protected Sub SetDefaultValues()
    Dim ignorenull As Boolean = ReturnZeroWhenDBNull
    ReturnZeroWhenDBNull = True
    ' GetProperties returns properties in no guaranteed order. Setters with side effects run here
    ' as well. ken_VermogenPK writes ken_VermogenKW back through the horsepower conversion. That
    ' round trip returns the same kW for every value, because the rounding error of at most 0.5 PK
    ' is under 0.37 kW.
    For Each pi As PropertyInfo In Me.GetType.GetProperties
      If Not (pi.CanRead AndAlso pi.CanWrite) Then
        Continue For
      End If
      pi.SetValue(Me, pi.GetValue(Me, Nothing), Nothing)
    Next
    ' Set after the loop so the zero/empty write-back cannot overwrite them. Per the property
    ' descriptions, K is the kentekenregistratie origin and 1 is kentekenbewijs deel 1.
    ken_TellerSoort = "K"
    ken_Documenttype = 1
    ' Restores the caller's flag. An exception from any setter in the loop skips this line and
    ' leaves the flag True.
    ReturnZeroWhenDBNull = ignorenull
  End Sub

  Public ReadOnly Property ken_Meldcode As String
    Get
      ' Derived from ken_Chasisnr on every read and not stored. Changing the chassis number
      ' changes this value, but no notification is raised under the name ken_Meldcode.
      Return Prinevia.EasyWork.Business.Functions.GenericFunctions.MeldcodeUitChassisnummer(ken_Chasisnr)
    End Get
  End Property

  ''' <summary>
  ''' Returns an empty string when Connectionstring is unset or no DataRow is linked. Rows from the
  ''' shared Get and Add methods show no colour until Connectionstring is assigned. Code "99" also
  ''' yields an empty string, even when the colour table has an entry for it, as does a code the
  ''' table does not know. Every read calls GetKleur again.
  ''' </summary>
  Public ReadOnly Property ken_Kleur1String As String
    Get
      Dim myString As String = ""
      If (String.IsNullOrEmpty(Connectionstring) OrElse (LinkedDataRow Is Nothing)) Then
        Return myString
      End If

      Dim kleur As Dbokenteken_KleurenRow = Dbokenteken_KleurenRow.GetKleur(Connectionstring, ken_kleur1)
      If (kleur IsNot Nothing) Then
        If ken_kleur1 <> "99" Then
          myString = kleur.kenkl_Omschrijving
        End If
      End If

      Return myString
    End Get
  End Property

  ''' <summary>
  ''' Same rules as ken_Kleur1String: empty without Connectionstring, linked row, known code, or for
  ''' code "99".
  ''' </summary>
  Public ReadOnly Property ken_Kleur2String As String
    Get
      Dim myString As String = ""
      If (String.IsNullOrEmpty(Connectionstring) OrElse (LinkedDataRow Is Nothing)) Then
        Return myString
      End If

      Dim kleur As Dbokenteken_KleurenRow = Dbokenteken_KleurenRow.GetKleur(Connectionstring, ken_kleur2)
      If (kleur IsNot Nothing) Then
        If ken_kleur2 <> "99" Then
          myString = kleur.kenkl_Omschrijving
        End If
      End If

      Return myString
    End Get
  End Property

  ''' <summary>
  ''' Joins the trimmed descriptions as "first / second". If only one is present it appears alone
  ''' without the separator; with neither the result is empty. The description properties are read
  ''' more than once here, and each read calls GetKleur.
  ''' </summary>
  Public ReadOnly Property ken_KleurenString As String
    Get
      Dim myString As String = ""
      If Not String.IsNullOrEmpty(ken_Kleur1String) Then
        myString = ken_Kleur1String.Trim
      End If
      If Not String.IsNullOrEmpty(ken_Kleur2String) Then
        If Not String.IsNullOrEmpty(myString) Then
          myString = myString & " / " & ken_Kleur2String.Trim
        Else
          myString = ken_Kleur2String.Trim
        End If
      End If
      Return myString
    End Get
  End Property

  Public ReadOnly Property ken_VerbruikBuitenweg1op As String
    Get
      Dim myString As String = ""
      If ken_VerbruikBuitenweg > 0 Then
        ' Turns a consumption figure into the text "1 op N" with N = 100 / value. Example: 5.0
        ' gives "1 op 20.0" and 6.5 gives "1 op 15.4". A value of zero or below gives an empty
        ' string, which also keeps the division away from zero. ToString("0.0") follows the
        ' current culture, so the decimal separator may be a comma.
        myString = "1 op " & (100 / ken_VerbruikBuitenweg).ToString("0.0")
      End If
      Return myString
    End Get
  End Property

  Public ReadOnly Property ken_VerbruikGemiddeld1op As String
    Get
      Dim myString As String = ""
      If ken_VerbruikGemiddeld > 0 Then
        ' Same rule as ken_VerbruikBuitenweg1op: 100 divided by the value, and empty for zero or
        ' negative.
        myString = "1 op " & (100 / ken_VerbruikGemiddeld).ToString("0.0")
      End If
      Return myString
    End Get
  End Property

  Public ReadOnly Property ken_VerbruikStad1op As String
    Get
      Dim myString As String = ""
      If ken_VerbruikStad > 0 Then
        ' Same rule as ken_VerbruikBuitenweg1op: 100 divided by the value, and empty for zero or
        ' negative.
        myString = "1 op " & (100 / ken_VerbruikStad).ToString("0.0")
      End If
      Return myString
    End Get
  End Property

  ''' <summary>
  ''' Read as kW × 1.359. CShort rounds to the nearest whole number, halves to even. Example: 74 kW
  ''' × 1.359 = 100.566, which shows as 101 PK. A kW value above 24111 gives more than 32767 PK, so
  ''' CShort throws an OverflowException.
  ''' </summary>
  Public Property ken_VermogenPK As Int16
    Get
      Return CShort(ken_VermogenKW * 1.359)
    End Get
    Set(value As Int16)
      ' Converting back rounds a second time, so a typed PK value need not survive. Entering 100
      ' PK gives 100 / 1.359 = 73.58, stored as 74 kW, which reads back as 101 PK. Only
      ' ken_VermogenKW is stored.
      ken_VermogenKW = CShort(value / 1.359)
      ' This notification is raised on every assignment, even an unchanged one. ken_VermogenKW
      ' raises its own notification only when its value changes.
      NotifyPropertyChanged("ken_VermogenPK")
    End Set
  End Property

  ''' <summary>
  ''' Date.MinValue, not Nothing, signals that no warranty start is set. The term and the extra
  ''' months are added in two separate AddMonths steps. AddMonths clamps to the last day of a
  ''' shorter month, so when the month in between is shorter, a start on the 31st with 1 and 1
  ''' months ends on the 28th or 29th. A single AddMonths(2) would reach the 31st.
  ''' </summary>
  Public ReadOnly Property ken_GarantieEindDatum As Date
    Get
      Dim dt As Date = Date.MinValue
      If ken_GarantieAanvang.HasValue Then
        Dim aanvang As Date = MainLib.FixDBNullDate(ken_GarantieAanvang, Date.MinValue)
        aanvang = aanvang.AddMonths(ken_GarantietermijnMaanden)
        dt = aanvang.AddMonths(ken_AanvullendeGarantieMaanden)
      End If
      Return dt
    End Get
  End Property

  Public ReadOnly Property ken_CarLogoBrand As GlobalFunctions.CarLogoBrands
    Get
      ' A null brand skips the lookup. An empty string is still passed to GetCarLogoBrandByName.
      If ken_Automerk IsNot Nothing Then
        Return GlobalFunctions.GetCarLogoBrandByName(ken_Automerk)
      End If
      Return Nothing
    End Get
  End Property

  ''' <summary>
  ''' Shows the later of the OKR date and the registration date as dd-MM-yyyy, or an empty string
  ''' when neither is usable. Date.MinValue and SqlDateTime.MinValue count as not set. A null date
  ''' also drops out, because comparing Nothing gives Nothing and If treats that as False. The
  ''' hyphens in the format are literal, so the output does not follow the culture's date separator.
  ''' </summary>
  Public ReadOnly Property ken_TellerRegistratieDatumText As String
    Get
      Dim registratieDatum As DateTime? = Nothing
      If (ken_TellerOKRDatum <> Date.MinValue) AndAlso (ken_TellerOKRDatum <> SqlDateTime.MinValue) Then
        registratieDatum = ken_TellerOKRDatum
      End If
      If (ken_TellerRegistratieDatum <> Date.MinValue) AndAlso (ken_TellerRegistratieDatum <> SqlDateTime.MinValue) Then
        ' The registration date replaces the OKR date only when it is strictly later. On equal
        ' dates the OKR date is kept, which gives the same text.
        If (ken_TellerRegistratieDatum IsNot Nothing) AndAlso ((registratieDatum Is Nothing) OrElse (ken_TellerRegistratieDatum > registratieDatum)) Then
          registratieDatum = ken_TellerRegistratieDatum
        End If
      End If
      If registratieDatum IsNot Nothing Then
        Return registratieDatum.Value.ToString("dd-MM-yyyy")
      End If
      Return ""
    End Get
  End Property

  ''' <summary>
  ''' Shadows hides a base-class member with the same name. Code that holds this object through a
  ''' base-class reference reaches the base member, not this property. The same applies to the other
  ''' Shadows properties in this class.
  ''' </summary>
  Public Shadows Property ken_Documentnr As String
    Get
      Return GetStringValue("ken_Documentnr")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Documentnr") = Value) Then
        SetStringValue("ken_Documentnr", Value)
        NotifyPropertyChanged("ken_Documentnr")
      End If
    End Set
  End Property
#End Region

#Region "Baseklasse Uitbreiding Motorbonnen"
  ''' <summary>
  ''' Sale price minus the four cost fields, rounded to 2 decimals with Math.Round's default
  ''' round-half-to-even. Example: 12500 − 300 − 200 − 10000 − 750 = 1250.00. Computed on every read
  ''' and separate from the stored ken_Winst column. The five input setters each raise a "Winst"
  ''' notification; a new term added here needs the same in its setter.
  ''' </summary>
  Public ReadOnly Property Winst As Decimal
    Get
      Return Math.Round(ken_Verkoopprijs - ken_Overige_kosten - ken_Garantiekosten - ken_Betaalde_Inkoopprijs - ken_Gemaakte_Inkoopkosten, 2)
    End Get
  End Property

  ''' <summary>
  ''' Result of ZoekKentekenBijKlant. KentekenGevonden is derived from KentekenRow, so it cannot
  ''' disagree with it.
  ''' </summary>
  Public Class KentekenBijKlantResult
    Public Property KentekenRow As DboKentekenRow
    Public Property MatchGevonden As Boolean
    Public ReadOnly Property KentekenGevonden As Boolean
      Get
        Return KentekenRow IsNot Nothing
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Geeft een resultstructuur terug met als eerste input een kenteken, kentekenrij of chassisnr, en resultaat een aangevuld kenteken,
  ''' en in tweede instantie een klantnummer voor een bestuurder of eigenaar. Als het kenteken in beeld voorkomt onder een eigenaar, bestuurder
  ''' of bedrijfscontact, dan is de MatchGevonden true, en mag het gevonden kenteken gebruikt worden in een formulier voor deze klant.
  ''' Dit wordt ook wel in een nieuwe klant als extra object aangeboden.
  ''' </summary>
  ''' <param name="connectionString">Een connectionstring voor de database</param>
  ''' <param name="klantnr">Het klantnummer van de te onderzoeken klant</param>
  ''' <param name="kentekenIngave">Kan een kenteken, kentekenrij, klantrij, of chassisnummer zijn.</param>
  Public Shared Function ZoekKentekenBijKlant(connectionString As String, klantnr As Integer, kentekenIngave As String) As KentekenBijKlantResult
    ' The session exists only for this lookup. Using disposes it when the call returns, also when
    ' the search throws.
    Using dbSession As IDbSession = New SqlSessionFactory(connectionString).OpenSession
      Return ZoekKentekenBijKlant(dbSession, klantnr, kentekenIngave)
    End Using
  End Function

  ''' <summary>
  ''' Geeft een resultstructuur terug met als eerste input een kenteken, of registratie-nummer, en resultaat een aangevuld kenteken,
  ''' en in tweede instantie een klantnummer voor een bestuurder of eigenaar. Als het kenteken in beeld voorkomt onder een eigenaar, bestuurder
  ''' of bedrijfscontact, dan is de MatchGevonden true, en mag het gevonden kenteken gebruikt worden in een formulier voor deze klant.
  ''' Dit wordt ook wel in een nieuwe klant als extra object aangeboden.
  ''' </summary>
  ''' <param name="dbSession">Een connectionstring object voor de database</param>
  ''' <param name="klantnr">Het klantnummer van de te onderzoeken klant</param>
  ''' <param name="kentekenIngave">Kan een kenteken, kentekenrij, klantrij, of chassisnummer zijn.</param>
  Public Shared Function ZoekKentekenBijKlant(dbSession As IDbSession, klantnr As Integer, kentekenIngave As String) As KentekenBijKlantResult
    Dim result As New KentekenBijKlantResult
    Dim sql As String = "
      SELECT *
      FROM [Kenteken]
      WHERE ken_Kenteken = @p0"
    ' The lookup is an exact match on ken_Kenteken only, with no filiaal filter. The first row
    ' returned is used.
    Dim dr As DataRow = dbSession.GetFirstDataRow(sql, kentekenIngave)
    If dr IsNot Nothing Then
      result.KentekenRow = New DboKentekenRow(dr)
      ' True when klantnr is found as driver, owner or company. A klantnr of 0 matches any of
      ' these roles stored as 0. When no row is found, KentekenRow stays Nothing, so
      ' KentekenGevonden and MatchGevonden both remain False.
      result.MatchGevonden = (result.KentekenRow.ken_Bestuurder = klantnr) Or (result.KentekenRow.ken_Eigenaar = klantnr) Or (result.KentekenRow.ken_Bedrijf = klantnr)
    End If
    Return result
  End Function

  ''' <summary>
  ''' Welk filiaal is eigenaar
  ''' </summary>
  ''' <value>The ken_filiaalnr.</value>
  Public Property ken_Filiaalnr As Integer
    Get
      Return GetIntegerValue("ken_Filiaalnr")
    End Get
    Set(ByVal Value As Integer)
      If Not (GetIntegerValue("ken_Filiaalnr") = Value) Then
        SetIntegerValue("ken_Filiaalnr", Value)
        NotifyPropertyChanged("ken_Filiaalnr")
      End If
    End Set
  End Property

  Public Shadows Property ken_Kenteken As String
    Get
      Return GetStringValue("ken_Kenteken")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Kenteken") = Value) Then
        SetStringValue("ken_Kenteken", Value)
        NotifyPropertyChanged("ken_Kenteken")
      End If
    End Set
  End Property

  Public Property ken_GUID As System.Guid
    Get
      Return GetGUIDValue("ken_GUID")
    End Get
    Set(ByVal Value As System.Guid)
      If Not (GetGUIDValue("ken_GUID") = Value) Then
        SetGUIDValue("ken_GUID", Value)
        NotifyPropertyChanged("ken_GUID")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het soort documenttype, 1= kentekenbewijs deel 1, 2 = kentekenbewijs deel 2, 3 = kentekenbewijs als combi, 4 = Vrije ingave
  ''' </summary>
  Public Shadows Property ken_Documenttype As System.Int16
    Get
      Return GetShortValue("ken_Documenttype")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_Documenttype") = Value) Then
        SetShortValue("ken_Documenttype", Value)
        NotifyPropertyChanged("ken_Documenttype")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het code-deel 1, alle garageacties die hierop gebaseerd worden. Bv. Airco of lekkagetest.
  ''' </summary>
  Public Property ken_TenaamstellingsCode1 As String
    Get
      Return GetStringValue("ken_TenaamstellingsCode1")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_TenaamstellingsCode1") = Value) Then
        SetStringValue("ken_TenaamstellingsCode1", Value)
        NotifyPropertyChanged("ken_TenaamstellingsCode1")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het code-deel 2, bij voorkeur         0
  '''             wordt bij inkoop ingesteld op  1
  '''             wordt bij nazien btw ingesteld op  9
  ''' </summary>
  Public Property ken_TenaamstellingsCode2 As String
    Get
      Return GetStringValue("ken_TenaamstellingsCode2")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_TenaamstellingsCode2") = Value) Then
        SetStringValue("ken_TenaamstellingsCode2", Value)
        NotifyPropertyChanged("ken_TenaamstellingsCode2")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bestuurder uit klantbestand
  ''' </summary>
  Public Property ken_Bestuurder As System.Int32
    Get
      Return GetIntegerValue("ken_Bestuurder")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Bestuurder") = Value) Then
        SetIntegerValue("ken_Bestuurder", Value)
        NotifyPropertyChanged("ken_Bestuurder")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Eigenaar uit klantbestand
  ''' </summary>
  Public Property ken_Eigenaar As System.Int32
    Get
      Return GetIntegerValue("ken_Eigenaar")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Eigenaar") = Value) Then
        SetIntegerValue("ken_Eigenaar", Value)
        NotifyPropertyChanged("ken_Eigenaar")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bedrijfskenteken uit klantbestand
  ''' </summary>
  Public Property ken_Bedrijf As System.Int32
    Get
      Return GetIntegerValue("ken_Bedrijf")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Bedrijf") = Value) Then
        SetIntegerValue("ken_Bedrijf", Value)
        NotifyPropertyChanged("ken_Bedrijf")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Het automerk van het ingeschreven voertuig
  ''' </summary>
  Public Property ken_Automerk As String
    Get
      Return GetStringValue("ken_Automerk")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Automerk") = Value) Then
        SetStringValue("ken_Automerk", Value)
        NotifyPropertyChanged("ken_Automerk")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Gekopieerde gegevens van ken_type
  ''' </summary>
  Public Property ken_Autotype As String
    Get
      Return GetStringValue("ken_Autotype")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Autotype") = Value) Then
        SetStringValue("ken_Autotype", Value)
        NotifyPropertyChanged("ken_Autotype")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Gekopieerde gegevens van ken_Type
  ''' </summary>
  Public Property ken_Uitvoering As String
    Get
      Return GetStringValue("ken_Uitvoering")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Uitvoering") = Value) Then
        SetStringValue("ken_Uitvoering", Value)
        NotifyPropertyChanged("ken_Uitvoering")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Chassisnummer, veld is 20 posities lang.
  ''' </summary>
  Public Shadows Property ken_Chasisnr As String
    Get
      Return GetStringValue("ken_Chasisnr")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Chasisnr") = Value) Then
        SetStringValue("ken_Chasisnr", Value)
        NotifyPropertyChanged("ken_Chasisnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de specifieke carrosserievorm van het ingeschreven voertuig.
  ''' </summary>
  Public Property ken_Carrosserietype As String
    Get
      Return GetStringValue("ken_Carrosserietype")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Carrosserietype") = Value) Then
        SetStringValue("ken_Carrosserietype", Value)
        NotifyPropertyChanged("ken_Carrosserietype")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de brandstofsoort op die gekopieerd kan worden in het verkoopdocument.
  ''' </summary>
  Public Property ken_Brandstof1 As String
    Get
      Return GetStringValue("ken_Brandstof1")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Brandstof1") = Value) Then
        SetStringValue("ken_Brandstof1", Value)
        NotifyPropertyChanged("ken_Brandstof1")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Wordt bij het importeren van kenteken017/015 gevuld met informatie of een voertuig een bijzondere brandstof heeft.
  ''' </summary>
  Public Property ken_Brandstof2 As String
    Get
      Return GetStringValue("ken_Brandstof2")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Brandstof2") = Value) Then
        SetStringValue("ken_Brandstof2", Value)
        NotifyPropertyChanged("ken_Brandstof2")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Er zijn 3 soorten 
  ''' - personenauto
  ''' - bedrijfsauto
  ''' - aanhanger
  ''' </summary>
  Public Property ken_Voertuigsoort As String
    Get
      Return GetStringValue("ken_Voertuigsoort")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Voertuigsoort") = Value) Then
        SetStringValue("ken_Voertuigsoort", Value)
        NotifyPropertyChanged("ken_Voertuigsoort")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de kleurcode 1 van het voertuig, die gekoppeld is aan de kleurcodelijst in beheer.
  ''' Wordt struktureel verzonden, en geüpdate door dagelijkse import kenteken 305.
  ''' </summary>
  Public Property ken_kleur1 As String
    Get
      Return GetStringValue("ken_kleur1")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_kleur1") = Value) Then
        SetStringValue("ken_kleur1", Value)
        NotifyPropertyChanged("ken_kleur1")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de kleurcode 2 van het voertuig, die gekoppeld is aan de kleurcodelijst in beheer.
  ''' Wordt struktureel verzonden, en geüpdate door dagelijkse import kenteken 305.
  ''' </summary>
  Public Property ken_kleur2 As String
    Get
      Return GetStringValue("ken_kleur2")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_kleur2") = Value) Then
        SetStringValue("ken_kleur2", Value)
        NotifyPropertyChanged("ken_kleur2")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Eerste toelating, kolom bestaat reeds en wordt op dit moment ook gevuld met inschrijf-datum, gebruik RDW. 
  ''' </summary>
  Public Property ken_DatumEersteToelating As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_DatumEersteToelating")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      ' This test is true whenever the new value or the stored value is non-null. So any non-null
      ' assignment writes, notifies and raises BPMRestwaardeMoetVeranderen, even when the date is
      ' the same. Only assigning Nothing over Nothing is skipped: comparing two nulls gives
      ' Nothing, and If treats that as False. Handlers of the event must cope with repeated firing
      ' for an unchanged date.
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumEersteToelating") IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumEersteToelating") <> Value) Then
        SetNDateTimeValue("ken_DatumEersteToelating", Value)
        NotifyPropertyChanged("ken_DatumEersteToelating")
        ' Raised here because this date is one of the two inputs of BerekenRestBPM.
        ' ken_BrutoBPMBedrag raises the same event for the other input.
        RaiseEvent BPMRestwaardeMoetVeranderen(Me, EventArgs.Empty)
      End If
    End Set
  End Property

  ''' <summary>
  ''' Eerste inschrijving, kolom bestaat reeds en wordt op dit moment ook gevuld met inschrijf-datum, gebruik RDW. 
  ''' </summary>
  Public Property ken_DatumEersteInschrijving As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_DatumEersteInschrijving")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      ' Same nullable rule as ken_DatumEersteToelating: every non-null assignment writes and
      ' notifies, and only Nothing over Nothing is skipped. This setter raises no BPM event.
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumEersteInschrijving") IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumEersteInschrijving") <> Value) Then
        SetNDateTimeValue("ken_DatumEersteInschrijving", Value)
        NotifyPropertyChanged("ken_DatumEersteInschrijving")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Aansprakelijkheidsdatum, bevat de datum van de gesloten auto-aansprakelijkheids-verzekering, dit hoeft niet de meest
  ''' actuele of recente verzekering te zijn. Mag lege datum bevatten.
  ''' </summary>
  Public Property ken_DatumAansprakelijkheid As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_DatumAansprakelijkheid")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumAansprakelijkheid") IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumAansprakelijkheid") <> Value) Then
        SetNDateTimeValue("ken_DatumAansprakelijkheid", Value)
        NotifyPropertyChanged("ken_DatumAansprakelijkheid")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de laatste tellerstand en datum van de registratie, weergegeven in kilometers, conform waarde uit teller van de auto.
  ''' </summary>
  Public Shadows Property ken_Tellerstand As System.Int32
    Get
      Return GetIntegerValue("ken_Tellerstand")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Tellerstand") = Value) Then
        SetIntegerValue("ken_Tellerstand", Value)
        NotifyPropertyChanged("ken_Tellerstand")
        ' The registration date is stamped only inside this changed-value branch. Assigning the
        ' same reading again leaves the old date in place.
        Dim huidige_datum As DateTime = Now
        ' The stored date is compared with the current moment, which almost never matches. In
        ' practice every changed reading therefore moves the registration date to now.
        If (GetNDateTimeValue("ken_TellerRegistratieDatum") Is Nothing) OrElse (GetNDateTimeValue("ken_TellerRegistratieDatum") <> huidige_datum) Then
          SetNDateTimeValue("ken_TellerRegistratieDatum", huidige_datum)
          NotifyPropertyChanged("ken_TellerRegistratieDatum")
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de herkomst van de tellerstand  (K)entekenregistratie, (C)odering, (N)ovaplan, (O)verige
  ''' </summary>
  Public Property ken_TellerSoort As System.String
    Get
      Return GetStringValue("ken_TellerSoort")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_TellerSoort") = Value) Then
        SetStringValue("ken_TellerSoort", Value)
        NotifyPropertyChanged("ken_TellerSoort")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Deze datum bevat de datum, telkens wanneer ken_Tellerstand gewijzigd wordt. Wordt zelfstandig vastgelegd in stub.
  ''' </summary>
  Public ReadOnly Property ken_TellerRegistratieDatum As System.Nullable(Of System.DateTime)
    Get
      ' There is no setter. In memory this value changes only through the ken_Tellerstand setter.
      ' In the database it changes only through the SetTellerstand updates.
      Return GetNDateTimeValue("ken_TellerRegistratieDatum")
    End Get
  End Property

  ''' <summary>
  ''' Datum van de laatste OKR-actie, gekoppeld aan de teller. Bij de-activeren geldt als datum de laatst bekende datum
  ''' </summary>
  Public Property ken_TellerOKRDatum As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_TellerOKRDatum")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      ' Same nullable rule: every non-null assignment writes and notifies, even when the date is
      ' unchanged.
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_TellerOKRDatum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_TellerOKRDatum") <> Value) Then
        SetNDateTimeValue("ken_TellerOKRDatum", Value)
        NotifyPropertyChanged("ken_TellerOKRDatum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uiterst laatste apk gekeurd op deze datum, kan afwijken van 2 jaar na apk van vorige keuring, wijze van controleren hiervan is nog in discussie. Deze datum
  ''' mag toegevoegd worden aan der periodieke controle, als dit de laatste datum is. Er dient een huisvrouwenvalidatie gedaan te worden of de afwijking daadwerkelijk
  ''' 2 of meer dagen is.
  ''' Bij de apk na verkoop moet deze datum kunnen worden aangepast, inclusief de trigger.
  ''' </summary>
  Public Property ken_DatumAPK As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_DatumAPK")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumAPK") IsNot Nothing) OrElse (GetNDateTimeValue("ken_DatumAPK") <> Value) Then
        SetNDateTimeValue("ken_DatumAPK", Value)
        NotifyPropertyChanged("ken_DatumAPK")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Uiterst laatste apk gekeurd door externe instantie Deze datum mag toegevoegd worden aan der periodieke controle, als dit de laatste datum is.
  ''' Er dient een huisvrouwenvalidatie gedaan te worden of de afwijking daadwerkelijk 2 of meer dagen is.
  ''' </summary>
  Public Property ken_DatumAPKExtern As Boolean
    Get
      Return GetBooleanValue("ken_DatumAPKExtern")
    End Get
    Set(ByVal Value As Boolean)
      If Not (GetBooleanValue("ken_DatumAPKExtern") = Value) Then
        SetBooleanValue("ken_DatumAPKExtern", Value)
        NotifyPropertyChanged("ken_DatumAPKExtern")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Deze datum bevat de datum van de grootste resultaat-code in de OpvoerRegel, welke succesvol verwerkt is door de RDW. Dit komt na bericht 1009 en code 01 (akkoord).
  ''' </summary>
  Public Property ken_APKMeldDatum As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_APKMeldDatum")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_APKMeldDatum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_APKMeldDatum") <> Value) Then
        SetNDateTimeValue("ken_APKMeldDatum", Value)
        NotifyPropertyChanged("ken_APKMeldDatum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Deze bevat de grootste waarde op OpvoerRegel breedte 4, dus de grootste successtatus uit de informatie na toepassing uit bericht 1002. Dit komt na bericht 1002 en code 01, 14 of 30 (akkoord).
  ''' Bevat alle soorten APK_Transacties die geboekt zijn, dus inkopen, voorraad intake, verkoop, afmelding, enzovoorts.
  ''' </summary>
  Public Property ken_APKTransactieCode As String
    Get
      Return GetStringValue("ken_APKTransactieCode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_APKTransactieCode") = Value) Then
        SetStringValue("ken_APKTransactieCode", Value)
        NotifyPropertyChanged("ken_APKTransactieCode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bovenstaande teksten voor codessoorten / geldigheid: Deze datum bevat de ingangsdatum van ondernemersnummers of voertuig-uitvoeringen-kenmerken.
  ''' Communicatie ID 1002 is voor ondernemers_nummers (zowel debiteuren-crediteuren) code: REBNMMR
  ''' 1007 voor Voertuigen uitvoeringen: Benaming
  ''' 1011 voor voertuig uitvoeringen typegoedkeuring	code: TGB
  ''' </summary>
  Public Property ken_UitvoeringGeldigVanaf As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_UitvoeringGeldigVanaf")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_UitvoeringGeldigVanaf") IsNot Nothing) OrElse (GetNDateTimeValue("ken_UitvoeringGeldigVanaf") <> Value) Then
        SetNDateTimeValue("ken_UitvoeringGeldigVanaf", Value)
        NotifyPropertyChanged("ken_UitvoeringGeldigVanaf")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Vrije Velden voor toekomstig gebruik: Deze datum geeft de datum aan waarop de NT2 waarde vervalt, het betreft de datum wanneer het bericht 1007 wordt verzonden.
  ''' 
  ''' Datum tot en met wanneer kenteken ten opzichte van uitvoeringsdatum geldig is. Tot vorige methode werd dit ook wel de datum uitvoering ongeldig vanaf genoemd. 
  ''' </summary>
  Public Property ken_UitvoeringGeldigTot As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_UitvoeringGeldigTot")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_UitvoeringGeldigTot") IsNot Nothing) OrElse (GetNDateTimeValue("ken_UitvoeringGeldigTot") <> Value) Then
        SetNDateTimeValue("ken_UitvoeringGeldigTot", Value)
        NotifyPropertyChanged("ken_UitvoeringGeldigTot")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Is dit een normale (Leen-voertuig), of extra voertuig voor klanten-administratie (Huur-voertuig)
  ''' </summary>
  Public Property ken_Segment As String
    Get
      Return GetStringValue("ken_Segment")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Segment") = Value) Then
        SetStringValue("ken_Segment", Value)
        NotifyPropertyChanged("ken_Segment")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat motorcode van het ingeschreven voertuig, waar hij aan voldoet.
  ''' </summary>
  Public Property ken_Motorcode As System.String
    Get
      Return GetStringValue("ken_Motorcode")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Motorcode") = Value) Then
        SetStringValue("ken_Motorcode", Value)
        NotifyPropertyChanged("ken_Motorcode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Cilinderaantal van het ingeschreven voertuig
  ''' </summary>
  Public Property ken_Cillinderaantal As System.Int16
    Get
      Return GetShortValue("ken_Cillinderaantal")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_Cillinderaantal") = Value) Then
        SetShortValue("ken_Cillinderaantal", Value)
        NotifyPropertyChanged("ken_Cillinderaantal")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Cilinderinhoud van het ingeschreven voertuig
  ''' </summary>
  Public Property ken_CillinderInhoud As System.Int32
    Get
      Return GetIntegerValue("ken_CillinderInhoud")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_CillinderInhoud") = Value) Then
        SetIntegerValue("ken_CillinderInhoud", Value)
        NotifyPropertyChanged("ken_CillinderInhoud")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat eventueel nieuwe APK moet worden uitgevoerd. Deze indicator staat op "Ja" (2) als wordt gekeurd met een turbomotor. Deze indicator wordt automatisch op "Ja" (2) gezet via Kenteken103, maar kan via 002 worden aangepast (eventueel suppletie laden). Verder kan bij parallel importeren met Z-kenteken turbo bij de aanmelding voor de Z-tenaamstelling worden aangegeven.
  ''' </summary>
  Public Property ken_TurboAanwezig As System.Boolean
    Get
      Return GetBooleanValue("ken_TurboAanwezig")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_TurboAanwezig") = Value) Then
        SetBooleanValue("ken_TurboAanwezig", Value)
        NotifyPropertyChanged("ken_TurboAanwezig")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat bij verkoop roetfilter uitsluitend schoon verkocht mag worden. Deze indicator wordt automatisch op "Ja" (1) gezet via Kenteken103, maar kan via 002 worden aangepast (eventueel suppletie laden). Verder kan bij parallel importeren met Z-kenteken roetfilter bij de aanmelding voor de Z-tenaamstelling worden aangegeven. Alleen schoon verkopen mogelijk (behalve als er nieuw massa-imitatie (reset roetfilter) van de RDW is geweest).
  ''' </summary>
  Public Property ken_RoetfilterAanwezig As System.Boolean
    Get
      Return GetBooleanValue("ken_RoetfilterAanwezig")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_RoetfilterAanwezig") = Value) Then
        SetBooleanValue("ken_RoetfilterAanwezig", Value)
        NotifyPropertyChanged("ken_RoetfilterAanwezig")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat de voorraadauto een airconditioning heeft
  ''' </summary>
  Public Property ken_AircoAanwezig As System.Boolean
    Get
      Return GetBooleanValue("ken_AircoAanwezig")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_AircoAanwezig") = Value) Then
        SetBooleanValue("ken_AircoAanwezig", Value)
        NotifyPropertyChanged("ken_AircoAanwezig")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut cdd: Geeft de aandrijvingsmethode van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_Aandrijving As System.String
    Get
      Return GetStringValue("ken_Aandrijving")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Aandrijving") = Value) Then
        SetStringValue("ken_Aandrijving", Value)
        NotifyPropertyChanged("ken_Aandrijving")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut: Geeft de transmissie van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_Transmissie As System.String
    Get
      Return GetStringValue("ken_Transmissie")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Transmissie") = Value) Then
        SetStringValue("ken_Transmissie", Value)
        NotifyPropertyChanged("ken_Transmissie")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut aanvj: Geeft het aantal versnellingen van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_TransmissieAantalVersnellingen As System.Int16
    Get
      Return GetShortValue("ken_TransmissieAantalVersnellingen")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_TransmissieAantalVersnellingen") = Value) Then
        SetShortValue("ken_TransmissieAantalVersnellingen", Value)
        NotifyPropertyChanged("ken_TransmissieAantalVersnellingen")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut aawi: Geeft het aantal wielen van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_WielenAantal As System.Int16
    Get
      Return GetShortValue("ken_WielenAantal")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_WielenAantal") = Value) Then
        SetShortValue("ken_WielenAantal", Value)
        NotifyPropertyChanged("ken_WielenAantal")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut aado: Geeft het aantal deuren van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_DeurenAantal As System.Int16
    Get
      Return GetShortValue("ken_DeurenAantal")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_DeurenAantal") = Value) Then
        SetShortValue("ken_DeurenAantal", Value)
        NotifyPropertyChanged("ken_DeurenAantal")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut aazp: Geeft het aantal zitplaatsen van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_ZitplaatsenAantal As System.Int16
    Get
      Return GetShortValue("ken_ZitplaatsenAantal")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_ZitplaatsenAantal") = Value) Then
        SetShortValue("ken_ZitplaatsenAantal", Value)
        NotifyPropertyChanged("ken_ZitplaatsenAantal")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut awbas: Geeft de wielbasis van de betreffende carrosserie.
  ''' </summary>
  Public Property ken_Wielbasis As System.Decimal
    Get
      Return GetDecimalValue("ken_Wielbasis")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Wielbasis") = Value) Then
        SetDecimalValue("ken_Wielbasis", Value)
        NotifyPropertyChanged("ken_Wielbasis")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut LI01T103 uit kenteken103
  ''' </summary>
  Public Property ken_Emissiecode As System.String
    Get
      Return GetStringValue("ken_Emissiecode")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Emissiecode") = Value) Then
        SetStringValue("ken_Emissiecode", Value)
        NotifyPropertyChanged("ken_Emissiecode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut ENGLBL103 uit kenteken103
  ''' </summary>
  Public Property ken_Energielabel As System.String
    Get
      Return GetStringValue("ken_Energielabel")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Energielabel") = Value) Then
        SetStringValue("ken_Energielabel", Value)
        NotifyPropertyChanged("ken_Energielabel")
      End If
    End Set
  End Property


  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_MassaLedigVoertuig As System.Int32
    Get
      Return GetIntegerValue("ken_MassaLedigVoertuig")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_MassaLedigVoertuig") = Value) Then
        SetIntegerValue("ken_MassaLedigVoertuig", Value)
        NotifyPropertyChanged("ken_MassaLedigVoertuig")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_MassaRijklaar As System.Int32
    Get
      Return GetIntegerValue("ken_MassaRijklaar")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_MassaRijklaar") = Value) Then
        SetIntegerValue("ken_MassaRijklaar", Value)
        NotifyPropertyChanged("ken_MassaRijklaar")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_MassaMaximaal As System.Int32
    Get
      Return GetIntegerValue("ken_MassaMaximaal")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_MassaMaximaal") = Value) Then
        SetIntegerValue("ken_MassaMaximaal", Value)
        NotifyPropertyChanged("ken_MassaMaximaal")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_MassaAanhangerOngeremd As System.Int32
    Get
      Return GetIntegerValue("ken_MassaAanhangerOngeremd")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_MassaAanhangerOngeremd") = Value) Then
        SetIntegerValue("ken_MassaAanhangerOngeremd", Value)
        NotifyPropertyChanged("ken_MassaAanhangerOngeremd")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_MassaAanhangerGeremd As System.Int32
    Get
      Return GetIntegerValue("ken_MassaAanhangerGeremd")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_MassaAanhangerGeremd") = Value) Then
        SetIntegerValue("ken_MassaAanhangerGeremd", Value)
        NotifyPropertyChanged("ken_MassaAanhangerGeremd")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_Laadvermogen As System.Int32
    Get
      Return GetIntegerValue("ken_Laadvermogen")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Laadvermogen") = Value) Then
        SetIntegerValue("ken_Laadvermogen", Value)
        NotifyPropertyChanged("ken_Laadvermogen")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_InrichtingsCode As System.Int16
    Get
      Return GetShortValue("ken_InrichtingsCode")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_InrichtingsCode") = Value) Then
        SetShortValue("ken_InrichtingsCode", Value)
        NotifyPropertyChanged("ken_InrichtingsCode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoper: massa ledig voertuig uit portaal BMH01601 of BBP.
  ''' </summary>
  Public Property ken_G3InstallatieAanwezig As System.Boolean
    Get
      Return GetBooleanValue("ken_G3InstallatieAanwezig")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_G3InstallatieAanwezig") = Value) Then
        SetBooleanValue("ken_G3InstallatieAanwezig", Value)
        NotifyPropertyChanged("ken_G3InstallatieAanwezig")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Kleurcode 1 (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Kleurcode1 As String
    Get
      Return GetStringValue("ken_Kleurcode1")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Kleurcode1") = Value) Then
        SetStringValue("ken_Kleurcode1", Value)
        NotifyPropertyChanged("ken_Kleurcode1")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Kleurcode 2 (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Kleurcode2 As String
    Get
      Return GetStringValue("ken_Kleurcode2")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Kleurcode2") = Value) Then
        SetStringValue("ken_Kleurcode2", Value)
        NotifyPropertyChanged("ken_Kleurcode2")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bekledingscode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Bekledingscode As String
    Get
      Return GetStringValue("ken_Bekledingscode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Bekledingscode") = Value) Then
        SetStringValue("ken_Bekledingscode", Value)
        NotifyPropertyChanged("ken_Bekledingscode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Sleutelcode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Sleutelcode As String
    Get
      Return GetStringValue("ken_Sleutelcode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Sleutelcode") = Value) Then
        SetStringValue("ken_Sleutelcode", Value)
        NotifyPropertyChanged("ken_Sleutelcode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Radiocode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Radiocode As String
    Get
      Return GetStringValue("ken_Radiocode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Radiocode") = Value) Then
        SetStringValue("ken_Radiocode", Value)
        NotifyPropertyChanged("ken_Radiocode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Startcode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Startcode As String
    Get
      Return GetStringValue("ken_Startcode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Startcode") = Value) Then
        SetStringValue("ken_Startcode", Value)
        NotifyPropertyChanged("ken_Startcode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Alarmcode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Alarmcode As String
    Get
      Return GetStringValue("ken_Alarmcode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Alarmcode") = Value) Then
        SetStringValue("ken_Alarmcode", Value)
        NotifyPropertyChanged("ken_Alarmcode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Optiecode (Verkoper), afhankelijk van binnen-gekomen data
  ''' </summary>
  Public Property ken_Optiecode As String
    Get
      Return GetStringValue("ken_Optiecode")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_Optiecode") = Value) Then
        SetStringValue("ken_Optiecode", Value)
        NotifyPropertyChanged("ken_Optiecode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Vrij Veld (1) (Verkoper), veld ten behoeve van toekomst
  ''' </summary>
  Public Property ken_VrijVeld1 As String
    Get
      Return GetStringValue("ken_VrijVeld1")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_VrijVeld1") = Value) Then
        SetStringValue("ken_VrijVeld1", Value)
        NotifyPropertyChanged("ken_VrijVeld1")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Vrij Veld (2) (Verkoper), veld ten behoeve van toekomst
  ''' </summary>
  Public Property ken_VrijVeld2 As String
    Get
      Return GetStringValue("ken_VrijVeld2")
    End Get
    Set(ByVal Value As String)
      If Not (GetStringValue("ken_VrijVeld2") = Value) Then
        SetStringValue("ken_VrijVeld2", Value)
        NotifyPropertyChanged("ken_VrijVeld2")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Vermogen in kilowatt van een carrosserie (afhankelijk van kenteken-import).
  ''' </summary>
  Public Property ken_VermogenKW As Int16
    Get
      Return GetShortValue("ken_VermogenKW")
    End Get
    Set(value As Int16)
      ' Writes and notifies only on a real change. The horsepower setter relies on this to avoid
      ' extra kW notifications when its conversion gives the same value.
      If (GetShortValue("ken_VermogenKW") <> value) Then
        SetShortValue("ken_VermogenKW", value)
        NotifyPropertyChanged("ken_VermogenKW")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Vermogen in kilowatt van een carrosserie (afhankelijk van kenteken-import, voor compatibiliteit met berekening TPM).
  ''' </summary>
  Public Property ken_VermogenKWBijTPM As Int16
    Get
      Return GetShortValue("ken_VermogenKWBijTPM")
    End Get
    Set(value As Int16)
      If (GetShortValue("ken_VermogenKWBijTPM") <> value) Then
        SetShortValue("ken_VermogenKWBijTPM", value)
        NotifyPropertyChanged("ken_VermogenKWBijTPM")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Totaal Koppel van Motor (afhankelijk van kenteken-import).
  ''' </summary>
  Public Property ken_KoppelNM As Int16
    Get
      Return GetShortValue("ken_KoppelNM")
    End Get
    Set(value As Int16)
      If (GetShortValue("ken_KoppelNM") <> value) Then
        SetShortValue("ken_KoppelNM", value)
        NotifyPropertyChanged("ken_KoppelNM")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Totaal Koppel van Motor (Voor berekening TPM).
  ''' </summary>
  Public Property ken_KoppelNMBijTPM As Int16
    Get
      Return GetShortValue("ken_KoppelNMBijTPM")
    End Get
    Set(value As Int16)
      If (GetShortValue("ken_KoppelNMBijTPM") <> value) Then
        SetShortValue("ken_KoppelNMBijTPM", value)
        NotifyPropertyChanged("ken_KoppelNMBijTPM")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Maximale snelheid van het voertuig (afhankelijk van kenteken-import)
  ''' </summary>
  Public Property ken_Topsnelheid As Int16
    Get
      Return GetShortValue("ken_Topsnelheid")
    End Get
    Set(value As Int16)
      If (GetShortValue("ken_Topsnelheid") <> value) Then
        SetShortValue("ken_Topsnelheid", value)
        NotifyPropertyChanged("ken_Topsnelheid")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Acceleratie van 0 naar 100 in seconden (0-100 KM/U) van een carrosserie (afhankelijk van kenteken-import).
  ''' </summary>
  Public Property ken_Acceleratie0100S As Decimal
    Get
      Return GetDecimalValue("ken_Acceleratie0100S")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_Acceleratie0100S") <> value) Then
        SetDecimalValue("ken_Acceleratie0100S", value)
        NotifyPropertyChanged("ken_Acceleratie0100S")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Brandstofverbruik buitenweg (afhankelijk van kenteken-import018).
  ''' </summary>
  Public Property ken_VerbruikBuitenweg As Decimal
    Get
      Return GetDecimalValue("ken_VerbruikBuitenweg")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_VerbruikBuitenweg") <> value) Then
        SetDecimalValue("ken_VerbruikBuitenweg", value)
        NotifyPropertyChanged("ken_VerbruikBuitenweg")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Brandstofverbruik binnenweg (afhankelijk van kenteken-import018).
  ''' </summary>
  Public Property ken_VerbruikStad As Decimal
    Get
      Return GetDecimalValue("ken_VerbruikStad")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_VerbruikStad") <> value) Then
        SetDecimalValue("ken_VerbruikStad", value)
        NotifyPropertyChanged("ken_VerbruikStad")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Brandstofverbruik gemiddeld (afhankelijk van kenteken-import018).
  ''' </summary>
  Public Property ken_VerbruikGemiddeld As Decimal
    Get
      Return GetDecimalValue("ken_VerbruikGemiddeld")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_VerbruikGemiddeld") <> value) Then
        SetDecimalValue("ken_VerbruikGemiddeld", value)
        NotifyPropertyChanged("ken_VerbruikGemiddeld")
      End If
    End Set
  End Property

  ''' <summary>
  ''' CO2 uitstoot van voertuig (afhankelijk van kenteken-import018).
  ''' </summary>
  Public Property ken_CO2Uitstoot As Decimal
    Get
      Return GetDecimalValue("ken_CO2Uitstoot")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_CO2Uitstoot") <> value) Then
        SetDecimalValue("ken_CO2Uitstoot", value)
        NotifyPropertyChanged("ken_CO2Uitstoot")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Catalogusprijs voor TPM en rente bij terugkerend voertuig (langdurige importen)
  ''' </summary>
  Public Property ken_Catologusprijs As Decimal
    Get
      Return GetDecimalValue("ken_Catologusprijs")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_Catologusprijs") <> value) Then
        SetDecimalValue("ken_Catologusprijs", value)
        NotifyPropertyChanged("ken_Catologusprijs")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bruto BPM bedrag van het kenteken, berekend uit motorinrichting of bekend bij parallel importeren (afhankelijk van kenteken-import).
  ''' </summary>
  Public Property ken_BrutoBPMBedrag As Decimal
    Get
      Return GetDecimalValue("ken_BrutoBPMBedrag")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("ken_BrutoBPMBedrag") <> value) Then
        SetDecimalValue("ken_BrutoBPMBedrag", value)
        NotifyPropertyChanged("ken_BrutoBPMBedrag")
        ' Here the guard is a plain equality test on a non-nullable Decimal, so the event fires
        ' only on a real change of the amount.
        RaiseEvent BPMRestwaardeMoetVeranderen(Me, EventArgs.Empty)
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat het gaat om een parallelimport (ParallelImport).
  ''' </summary>
  Public Property ken_ParallelImport As System.Boolean
    Get
      Return GetBooleanValue("ken_ParallelImport")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_ParallelImport") = Value) Then
        SetBooleanValue("ken_ParallelImport", Value)
        NotifyPropertyChanged("ken_ParallelImport")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de inkoopdatum van het ingekochte voertuig:
  ''' </summary>
  Public Property ken_Inkoopdatum As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_Inkoopdatum")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_Inkoopdatum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_Inkoopdatum") <> Value) Then
        SetNDateTimeValue("ken_Inkoopdatum", Value)
        NotifyPropertyChanged("ken_Inkoopdatum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het ID-nummer weer van het filiaal waar de auto vandaan komt.
  ''' </summary>
  Public Property ken_Gekocht_Van As System.Int32
    Get
      Return GetIntegerValue("ken_Gekocht_Van")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_Gekocht_Van") = Value) Then
        SetIntegerValue("ken_Gekocht_Van", Value)
        NotifyPropertyChanged("ken_Gekocht_Van")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat de voorraadauto ingekocht (t.o.v. verkoopModel) via marge-systeem heeft plaatsgevonden
  ''' </summary>
  Public Property ken_Ingekocht_via_margesysteem As System.Boolean
    Get
      Return GetBooleanValue("ken_Ingekocht_via_margesysteem")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_Ingekocht_via_margesysteem") = Value) Then
        SetBooleanValue("ken_Ingekocht_via_margesysteem", Value)
        NotifyPropertyChanged("ken_Ingekocht_via_margesysteem")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de werkelijke inkoopprijs (korting direct verrekend), toe te voegen aan 306.
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Betaalde_Inkoopprijs As System.Decimal
    Get
      Return GetDecimalValue("ken_Betaalde_Inkoopprijs")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Betaalde_Inkoopprijs") = Value) Then
        SetDecimalValue("ken_Betaalde_Inkoopprijs", Value)
        NotifyPropertyChanged("ken_Betaalde_Inkoopprijs")
        ' Notifies Winst as well, because the computed Winst property subtracts this field.
        NotifyPropertyChanged("Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de werkelijke inkoopprijs exclusief BTW en exclusief vaste (Parallel import) 
  ''' kosten, toe te voegen aan 306 historie.
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Betaalde_inkoopprijs_excl As System.Decimal
    Get
      Return GetDecimalValue("ken_Betaalde_inkoopprijs_excl")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Betaalde_inkoopprijs_excl") = Value) Then
        SetDecimalValue("ken_Betaalde_inkoopprijs_excl", Value)
        NotifyPropertyChanged("ken_Betaalde_inkoopprijs_excl")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de totale inkoopkosten, gemaakt (opknapwerk, schadeherstel, poetsen enz.), toe te voegen aan 306.
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Gemaakte_Inkoopkosten As System.Decimal
    Get
      Return GetDecimalValue("ken_Gemaakte_Inkoopkosten")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Gemaakte_Inkoopkosten") = Value) Then
        SetDecimalValue("ken_Gemaakte_Inkoopkosten", Value)
        NotifyPropertyChanged("ken_Gemaakte_Inkoopkosten")
        NotifyPropertyChanged("Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Inschatting van de garantie-kosten, i.v.m. voorziening.
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Garantiekosten As System.Decimal
    Get
      Return GetDecimalValue("ken_Garantiekosten")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Garantiekosten") = Value) Then
        SetDecimalValue("ken_Garantiekosten", Value)
        NotifyPropertyChanged("ken_Garantiekosten")
        NotifyPropertyChanged("Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het bedrag weer van gemaakte, en verwachte overige kosten, die dus verband houden met 
  ''' vaste kosten anders dan te "Gemaakte_Inkoopkosten"
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Overige_kosten As System.Decimal
    Get
      Return GetDecimalValue("ken_Overige_kosten")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Overige_kosten") = Value) Then
        SetDecimalValue("ken_Overige_kosten", Value)
        NotifyPropertyChanged("ken_Overige_kosten")
        NotifyPropertyChanged("Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verwachte Verkoopprijs obv ingekocht, 307.valuta
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Verwachte_Verkoopprijs As System.Decimal
    Get
      Return GetDecimalValue("ken_Verwachte_Verkoopprijs")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Verwachte_Verkoopprijs") = Value) Then
        SetDecimalValue("ken_Verwachte_Verkoopprijs", Value)
        NotifyPropertyChanged("ken_Verwachte_Verkoopprijs")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de verkoopdatum aan. Als hier sprake van is registreer dan in lijsten reg 304.
  ''' </summary>
  Public Property ken_Verkoopdatum As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_Verkoopdatum")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_Verkoopdatum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_Verkoopdatum") <> Value) Then
        SetNDateTimeValue("ken_Verkoopdatum", Value)
        NotifyPropertyChanged("ken_Verkoopdatum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan dat de voorraadauto verkocht via marge-systeem mag / moet worden. Indien ja, dan wordt margeverkoop verwerkt in afschrijving, en aangeboden via
  ''' kostenspecificatie en 171 (margeverkoop).
  ''' </summary>
  Public Property ken_Verkocht_via_margesysteem As System.Boolean
    Get
      Return GetBooleanValue("ken_Verkocht_via_margesysteem")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_Verkocht_via_margesysteem") = Value) Then
        SetBooleanValue("ken_Verkocht_via_margesysteem", Value)
        NotifyPropertyChanged("ken_Verkocht_via_margesysteem")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft de werkelijke verkoopprijs weer, na gebruik van korting, zoals 307 ook werd doorgegeven.
  ''' veld is nu als 306 valuta 2 posities na de komma
  ''' </summary>
  Public Property ken_Verkoopprijs As System.Decimal
    Get
      Return GetDecimalValue("ken_Verkoopprijs")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Verkoopprijs") = Value) Then
        SetDecimalValue("ken_Verkoopprijs", Value)
        NotifyPropertyChanged("ken_Verkoopprijs")
        ' Notifies Winst as well, because the computed Winst property starts from this price.
        NotifyPropertyChanged("Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Ingevulde verkoopprijs voor annuleren kosten. Let op: Bevat de garantiedatum bij aanvang garantie.
  ''' </summary>
  Public Property ken_GarantieAanvang As System.Nullable(Of System.DateTime)
    Get
      Return GetNDateTimeValue("ken_GarantieAanvang")
    End Get
    Set(ByVal Value As System.Nullable(Of System.DateTime))
      ' Same nullable rule. Setting this start date drives ken_GarantieEindDatum, which raises no
      ' notification of its own.
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_GarantieAanvang") IsNot Nothing) OrElse (GetNDateTimeValue("ken_GarantieAanvang") <> Value) Then
        SetNDateTimeValue("ken_GarantieAanvang", Value)
        NotifyPropertyChanged("ken_GarantieAanvang")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Ingevulde verkoopprijs voor annuleren kosten.
  ''' </summary>
  Public Property ken_GarantietermijnMaanden As System.Int16
    Get
      Return GetShortValue("ken_GarantietermijnMaanden")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_GarantietermijnMaanden") = Value) Then
        SetShortValue("ken_GarantietermijnMaanden", Value)
        NotifyPropertyChanged("ken_GarantietermijnMaanden")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Aantal maanden garantie nadat om wat voor reden dan ook de garantie verlengd moet worden. Tijdens gewone verkopen ingevuld op 0.
  ''' </summary>
  Public Property ken_AanvullendeGarantieMaanden As System.Int16
    Get
      Return GetShortValue("ken_AanvullendeGarantieMaanden")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_AanvullendeGarantieMaanden") = Value) Then
        SetShortValue("ken_AanvullendeGarantieMaanden", Value)
        NotifyPropertyChanged("ken_AanvullendeGarantieMaanden")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft het soort garantie aan (code), dit kan BTW-waarborg zijn, Garant via Inkoper aangeboden, of via verkoper als leverancier.
  ''' </summary>
  Public Property ken_SoortGarantie As System.String
    Get
      Return GetStringValue("ken_SoortGarantie")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_SoortGarantie") = Value) Then
        SetStringValue("ken_SoortGarantie", Value)
        NotifyPropertyChanged("ken_SoortGarantie")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Verkoopomschrijving, ten behoeve van nieuwsteksten, zie Outlook-mail Garage.
  ''' Veld toegevoegd ten behoeve van uitdrukken naar landstal Marketing, in Prinevia-analyse
  ''' </summary>
  Public Property ken_VerkoopOmschrijving As System.String
    Get
      Return GetStringValue("ken_VerkoopOmschrijving")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_VerkoopOmschrijving") = Value) Then
        SetStringValue("ken_VerkoopOmschrijving", Value)
        NotifyPropertyChanged("ken_VerkoopOmschrijving")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de winstberekening. De winstberekening zal worden geblokkeerd na de duplicaatverkoop. Deze waarde vervalt bij de één-zijdig uitboeken en verval van
  ''' het kenteken (after deletion), maar verwijst nog wel naar deze waarde t.b.v. duplicaatverkoop na die tijd.
  ''' </summary>
  Public Property ken_Winst As System.Decimal
    Get
      Return GetDecimalValue("ken_Winst")
    End Get
    Set(ByVal Value As System.Decimal)
      If Not (GetDecimalValue("ken_Winst") = Value) Then
        SetDecimalValue("ken_Winst", Value)
        NotifyPropertyChanged("ken_Winst")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de schade bij het verkoopmoment, in te vullen bij duplicaatverkoop. Bij wijze van uitzondering wordt deze tekst bij laden van 317 of 318
  ''' weergegeven. In principe is deze slechts ten behoeve van Google-analytics.
  ''' </summary>
  Public Property ken_Schade As System.String
    Get
      Return GetStringValue("ken_Schade")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Schade") = Value) Then
        SetStringValue("ken_Schade", Value)
        NotifyPropertyChanged("ken_Schade")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Attribuut AuGls103: RDW kode = Autolarekennummer.
  ''' </summary>
  Public Property ken_RDW_kode As System.String
    Get
      Return GetStringValue("ken_RDW_kode")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_RDW_kode") = Value) Then
        SetStringValue("ken_RDW_kode", Value)
        NotifyPropertyChanged("ken_RDW_kode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft status-melding (historie-bewaking), bv. code-waarschuwing verwachte 326-melding toegevoegd.
  ''' </summary>
  Public Shadows Property ken_Historie As System.String
    Get
      Return GetStringValue("ken_Historie")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Historie") = Value) Then
        SetStringValue("ken_Historie", Value)
        NotifyPropertyChanged("ken_Historie")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de referentie actuele bouwstijl binnen merk, dit is kenteken 103.baseMerk. Deze kolom wordt tevens geveld via scherm 016 handmatig waar ontbrekend, vanwege gebruik in 306.
  ''' </summary>
  Public Property ken_HBaseMerk As System.String
    Get
      Return GetStringValue("ken_HBaseMerk")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_HBaseMerk") = Value) Then
        SetStringValue("ken_HBaseMerk", Value)
        NotifyPropertyChanged("ken_HBaseMerk")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Bevat de referentie bouwstijl binnen merk. Deze kolom wordt tevens geveld via scherm 016 handmatig waar ontbrekend, vanwege gebruik in 306.
  ''' </summary>
  Public Property ken_HBaseType As System.Int32
    Get
      Return GetIntegerValue("ken_HBaseType")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("ken_HBaseType") = Value) Then
        SetIntegerValue("ken_HBaseType", Value)
        NotifyPropertyChanged("ken_HBaseType")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Kladblok met vrije informatie
  ''' </summary>
  Public Property ken_Kladblok As System.String
    Get
      Return GetStringValue("ken_Kladblok")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Kladblok") = Value) Then
        SetStringValue("ken_Kladblok", Value)
        NotifyPropertyChanged("ken_Kladblok")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Modeljaar voor voertuig 103.MODELJAAR
  ''' </summary>
  Public Property ken_Modeljaar As System.Int16
    Get
      Return GetShortValue("ken_Modeljaar")
    End Get
    Set(ByVal Value As System.Int16)
      If Not (GetShortValue("ken_Modeljaar") = Value) Then
        SetShortValue("ken_Modeljaar", Value)
        NotifyPropertyChanged("ken_Modeljaar")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Geeft aan op welke cijfers de order van meerdere duplicaten is geplaatst. Hoe lager de order-waarde, hoe eerder de sortering.
  ''' </summary>
  Public Property ken_OrderMelding As System.String
    Get
      Return GetStringValue("ken_OrderMelding")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_OrderMelding") = Value) Then
        SetStringValue("ken_OrderMelding", Value)
        NotifyPropertyChanged("ken_OrderMelding")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Zie Design_motorbon_Tijdelijke_opslag_gegevens.doc(x)
  ''' </summary>
  Public Shadows Property Uid As System.Int32
    Get
      Return GetIntegerValue("Uid")
    End Get
    Set(ByVal Value As System.Int32)
      If Not (GetIntegerValue("Uid") = Value) Then
        SetIntegerValue("Uid", Value)
        NotifyPropertyChanged("Uid")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Zie Design_motorbon_Tijdelijke_opslag_gegevens.doc(x)
  ''' </summary>
  Public Shadows Property TmsUpdate As System.DateTime
    Get
      Return GetDateTimeValue("TmsUpdate")
    End Get
    Set(ByVal Value As System.DateTime)
      If Not (GetDateTimeValue("TmsUpdate") = Value) Then
        SetDateTimeValue("TmsUpdate", Value)
        NotifyPropertyChanged("TmsUpdate")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Zie Design_motorbon_Tijdelijke_opslag_gegevens.doc(x)
  ''' </summary>
  Public Shadows Property TmsCreate As System.DateTime
    Get
      Return GetDateTimeValue("TmsCreate")
    End Get
    Set(ByVal Value As System.DateTime)
      If Not (GetDateTimeValue("TmsCreate") = Value) Then
        SetDateTimeValue("TmsCreate", Value)
        NotifyPropertyChanged("TmsCreate")
      End If
    End Set
  End Property

  ''' <summary>
  ''' IsLeenauto is een voertuig dat geschikt is voor leenwagengebruik
  ''' </summary>
  Public Property ken_IsLeenauto() As System.Boolean
    Get
      Return GetBooleanValue("ken_IsLeenauto")
    End Get
    Set(ByVal Value As System.Boolean)
      ' Equivalent to the Not (x = Value) test in the other Boolean setters: write and notify only
      ' on a change.
      If ((GetBooleanValue("ken_IsLeenauto") = Value) = False) Then
        SetBooleanValue("ken_IsLeenauto", Value)
        NotifyPropertyChanged("ken_IsLeenauto")
      End If
    End Set
  End Property

  ''' <summary>
  ''' IsHuurauto is een voertuig dat geschikt is voor huurwagengebruik
  ''' </summary>
  Public Property ken_IsHuurauto() As System.Boolean
    Get
      Return GetBooleanValue("ken_IsHuurauto")
    End Get
    Set(ByVal Value As System.Boolean)
      If ((GetBooleanValue("ken_IsHuurauto") = Value) = False) Then
        SetBooleanValue("ken_IsHuurauto", Value)
        NotifyPropertyChanged("ken_IsHuurauto")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Definieert of een voertuig als Leenauto, Huurauto of als Rijschoolauto booked is. Dit is alleen in te vullen als het voertuig verhuurmiddel is. 
  '''
  ''' Valideerbaar:
  '''   [1]   Het mag niet leeg zijn, of ingesteld worden als ken_IsLeenauto true is, of ken_IsHuurauto true is. Als dit het geval is, dan moet de waarde 'Leenauto' zijn.
  '''   [2]   Als (en alleen als) de waarde 'Leenauto' is, mag ken_IsLeenauto true zijn.
  '''   [3]   Als (en alleen als) de waarde 'Huurauto' is, mag ken_IsHuurauto true zijn.
  '''   [4]   Als (en alleen als) de waarde 'Rijlesauto' is, mag ken_IsLeenauto false en ken_IsHuurauto false zijn.
  ''' </summary>
  Public Property ken_Huurlabel() As System.String
    Get
      ' The setter stores any string. None of the rules listed above are checked here.
      Return GetStringValue("ken_Huurlabel")
    End Get
    Set(ByVal Value As System.String)
      If Not (GetStringValue("ken_Huurlabel") = Value) Then
        SetStringValue("ken_Huurlabel", Value)
        NotifyPropertyChanged("ken_Huurlabel")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Trekhaak beschikbaar of niet.
  ''' </summary>
  Public Property ken_Trekhaak() As System.Boolean
    Get
      Return GetBooleanValue("ken_Trekhaak")
    End Get
    Set(ByVal Value As System.Boolean)
      If Not (GetBooleanValue("ken_Trekhaak") = Value) Then
        SetBooleanValue("ken_Trekhaak", Value)
        NotifyPropertyChanged("ken_Trekhaak")
      End If
    End Set
  End Property


  ''' <summary>
  ''' Ktype van het voertuig
  ''' </summary>
  Public Property ken_Ktype() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Ktype")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      ' Same nullable rule as the date setters, applied to an Integer. Only Nothing over Nothing
      ' is skipped.
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Ktype") IsNot Nothing) OrElse (GetNIntegerValue("ken_Ktype") <> Value) Then
        SetNIntegerValue("ken_Ktype", Value)
        NotifyPropertyChanged("ken_Ktype")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Datum waarop de distributie-riem voor het laatst vervangen is, deze datum kan voor de inschrijvingsdatum liggen
  ''' indien deze datum bij inkoop was en eerder is. Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave,
  ''' en alleen bij verviolatie / voorraadopname aan te passen.
  ''' </summary>
  Public Property ken_Distributieriem_Vervang_Datum() As System.Nullable(Of Date)
    Get
      Return GetNDateTimeValue("ken_Distributieriem_Vervang_Datum")
    End Get
    Set(ByVal Value As System.Nullable(Of Date))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_Distributieriem_Vervang_Datum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_Distributieriem_Vervang_Datum") <> Value) Then
        SetNDateTimeValue("ken_Distributieriem_Vervang_Datum", Value)
        NotifyPropertyChanged("ken_Distributieriem_Vervang_Datum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Tellerstand waarop de distributie-riem voor het laatst vervangen is, deze kan lager liggen dan de inschrijvingsdatum
  ''' en dan de nieuwe waarde waarop de distributie-riem vervangen moet worden. Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave,
  ''' en alleen bij verviolatie / voorraadopname aan te passen.
  ''' </summary>
  Public Property ken_Distributieriem_Vervang_Tellerstand() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Distributieriem_Vervang_Tellerstand")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Vervang_Tellerstand") IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Vervang_Tellerstand") <> Value) Then
        SetNIntegerValue("ken_Distributieriem_Vervang_Tellerstand", Value)
        NotifyPropertyChanged("ken_Distributieriem_Vervang_Tellerstand")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Interval in maanden waarin de distributie-riem vervangen moet worden, dit interval wordt berekend vanaf datum
  ''' en tellerstand bij vervanging. De tellerstand waar de aanmaning dient te verschijnen kan worden opgehaald met (Vervang-Tellerstand + Interval Tellerstand.
  ''' Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave, en alleen bij verviolatie / voorraadopname aan te passen.
  ''' De berekeningswijze hangt af van de waarde bij Kenteken103.JAARSTAND, dus komt uit de RDW-kenteken-import, of is ingevuld bij inkoop.
  ''' </summary>
  Public Property ken_Distributieriem_Interval_Maanden() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Distributieriem_Interval_Maanden")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Interval_Maanden") IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Interval_Maanden") <> Value) Then
        SetNIntegerValue("ken_Distributieriem_Interval_Maanden", Value)
        NotifyPropertyChanged("ken_Distributieriem_Interval_Maanden")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Interval in kilometers waarin de distributie-riem vervangen moet worden, dit interval wordt berekend vanaf datum
  ''' en tellerstand bij vervanging. De tellerstand waar de aanmaning dient te verschijnen kan worden opgehaald met (Vervang-Tellerstand + Interval Tellerstand.
  ''' Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave, en alleen bij verviolatie / voorraadopname aan te passen.
  ''' De berekeningswijze hangt af van de waarde bij Kenteken103.JAARSTAND, dus komt uit de RDW-kenteken-import, of is ingevuld bij inkoop.
  ''' </summary>
  Public Property ken_Distributieriem_Interval_Afstand() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Distributieriem_Interval_Afstand")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Interval_Afstand") IsNot Nothing) OrElse (GetNIntegerValue("ken_Distributieriem_Interval_Afstand") <> Value) Then
        SetNIntegerValue("ken_Distributieriem_Interval_Afstand", Value)
        NotifyPropertyChanged("ken_Distributieriem_Interval_Afstand")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Datum waarop de interieurfilter voor het laatst is vervangen.
  ''' </summary>
  Public Property ken_Interieurfilter_Vervangen() As System.Nullable(Of Date)
    Get
      Return GetNDateTimeValue("ken_Interieurfilter_Vervangen")
    End Get
    Set(ByVal Value As System.Nullable(Of Date))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_Interieurfilter_Vervangen") IsNot Nothing) OrElse (GetNDateTimeValue("ken_Interieurfilter_Vervangen") <> Value) Then
        SetNDateTimeValue("ken_Interieurfilter_Vervangen", Value)
        NotifyPropertyChanged("ken_Interieurfilter_Vervangen")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Datum waarop de motorolie voor het laatst vervangen is, deze datum kan voor de inschrijvingsdatum liggen
  ''' indien deze datum bij inkoop was en eerder is. Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave,
  ''' en alleen bij verviolatie / voorraadopname aan te passen.
  ''' </summary>
  Public Property ken_Olie_Vervang_Datum() As System.Nullable(Of Date)
    Get
      Return GetNDateTimeValue("ken_Olie_Vervang_Datum")
    End Get
    Set(ByVal Value As System.Nullable(Of Date))
      If (Value IsNot Nothing) OrElse (GetNDateTimeValue("ken_Olie_Vervang_Datum") IsNot Nothing) OrElse (GetNDateTimeValue("ken_Olie_Vervang_Datum") <> Value) Then
        SetNDateTimeValue("ken_Olie_Vervang_Datum", Value)
        NotifyPropertyChanged("ken_Olie_Vervang_Datum")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Tellerstand waarop de motorolie voor het laatst vervangen is, deze kan lager liggen dan de inschrijvingsdatum
  ''' en dan de nieuwe waarde waarop de motorolie vervangen moet worden. Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave,
  ''' en alleen bij verviolatie / voorraadopname aan te passen.
  ''' </summary>
  Public Property ken_Olie_Vervang_Tellerstand() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Olie_Vervang_Tellerstand")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Vervang_Tellerstand") IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Vervang_Tellerstand") <> Value) Then
        SetNIntegerValue("ken_Olie_Vervang_Tellerstand", Value)
        NotifyPropertyChanged("ken_Olie_Vervang_Tellerstand")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Interval in maanden waarin de motorolie vervangen moet worden, dit interval wordt berekend vanaf datum
  ''' en tellerstand bij vervanging. De tellerstand waar de aanmaning dient te verschijnen kan worden opgehaald met (Vervang-Tellerstand + Interval Tellerstand.
  ''' Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave, en alleen bij verviolatie / voorraadopname aan te passen.
  ''' De berekeningswijze hangt af van de waarde bij Kenteken103.JAARSTAND, dus komt uit de RDW-kenteken-import, of is ingevuld bij inkoop.
  ''' </summary>
  Public Property ken_Olie_Interval_Maanden() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Olie_Interval_Maanden")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Interval_Maanden") IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Interval_Maanden") <> Value) Then
        SetNIntegerValue("ken_Olie_Interval_Maanden", Value)
        NotifyPropertyChanged("ken_Olie_Interval_Maanden")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Interval in kilometers waarin de motorolie vervangen moet worden, dit interval wordt berekend vanaf datum
  ''' en tellerstand bij vervanging. De tellerstand waar de aanmaning dient te verschijnen kan worden opgehaald met (Vervang-Tellerstand + Interval Tellerstand.
  ''' Dit veld is een historisch veld, bij 18x in verkoopfase eenmalige ingave, en alleen bij verviolatie / voorraadopname aan te passen.
  ''' De berekeningswijze hangt af van de waarde bij Kenteken103.JAARSTAND, dus komt uit de RDW-kenteken-import, of is ingevuld bij inkoop.
  ''' </summary>
  Public Property ken_Olie_Interval_Afstand() As System.Nullable(Of Integer)
    Get
      Return GetNIntegerValue("ken_Olie_Interval_Afstand")
    End Get
    Set(ByVal Value As System.Nullable(Of Integer))
      If (Value IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Interval_Afstand") IsNot Nothing) OrElse (GetNIntegerValue("ken_Olie_Interval_Afstand") <> Value) Then
        SetNIntegerValue("ken_Olie_Interval_Afstand", Value)
        NotifyPropertyChanged("ken_Olie_Interval_Afstand")
      End If
    End Set
  End Property

#End Region

#Region "Constructors"
  ''' <summary>
  ''' Zie Design_motorbon_Tijdelijke_opslag_gegevens.doc(x)
  ''' </summary>
  Public Sub New()
    ' Creates a mapper without a DataRow.
    MyBase.New()
  End Sub
  ''' <summary>
  ''' Wraps an existing DataRow. The shared Get and Add methods build their results through this
  ''' constructor.
  ''' </summary>
  Public Sub New(dr As DataRow)
    MyBase.New(dr)
  End Sub
#End Region

End Class
