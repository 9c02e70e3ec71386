''' <summary>
''' Loads one SMS or e-mail message template together with the placeholder fields of its data query,
''' then fills the template for a customer and licence plate. The constructor runs two queries. The
''' first gets the template row, which also carries the data SQL and its ID. The second gets the
''' field rows for that data ID, each wrapped in an EcBerichtenTemplateDataField. RenderTemplate
''' runs the stored SQL and swaps each field's placeholder text for its column value.
''' EcBerichtenTemplateManager filters an already loaded list of templates by kind or ID.
''' </summary>
Public Class EcBerichtenTemplate

  Public Enum BerichtenTemplateSoort
    SMS
    Email
  End Enum

  Public Enum SpecialFieldFormat
    None
    KentekenGeformateerd
    KentekenBare
  End Enum

  Private m_iD As Integer
  Private m_soort As BerichtenTemplateSoort
  Private m_naam As String
  Private m_omschrijving As String
  Private m_template As String
  Private m_templateQuery As String
  Private m_templateDataID As Integer
  Private m_templateDataFields As List(Of EcBerichtenTemplateDataField)
  Private m_connectionString As String

  Public ReadOnly Property ID As Integer
    Get
      Return m_iD
    End Get
  End Property

  Public ReadOnly Property Soort As BerichtenTemplateSoort
    Get
      Return m_soort
    End Get
  End Property

  Public ReadOnly Property Naam As String
    Get
      Return m_naam
    End Get
  End Property

  Public ReadOnly Property Omschrijving As String
    Get
      Return m_omschrijving
    End Get
  End Property

  Public ReadOnly Property Template As String
    Get
      Return m_template
    End Get
  End Property

  Private ReadOnly Property TemplateQuery As String
    Get
      Return m_templateQuery
    End Get
  End Property

  Private ReadOnly Property TemplateDataID As Integer
    Get
      Return m_templateDataID
    End Get
  End Property

  Public ReadOnly Property TemplateDataFields As List(Of EcBerichtenTemplateDataField)
    Get
      Return m_templateDataFields
    End Get
  End Property

  Private ReadOnly Property ConnectionString As String
    Get
      Return m_connectionString
    End Get
  End Property

  Public Sub New(connString As String, berichtenTemplateID As Integer)

    m_connectionString = connString
    ' -1 marks that no template row was found; while it stays -1 the data field list is not loaded
    ' and stays Nothing.
    m_templateDataID = -1

    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(My.Resources.EcBerichtenTemplateSQL.GetBerichtenTemplatesData, False, ConnectionString)
    cmd.AddSqlParameter("@id", berichtenTemplateID)

    Dim dr As DataRow = cmd.GetFirstDataRow
    ' If no row matches the ID, every other field keeps its default. Each column is converted
    ' implicitly, so a DBNull in any of them throws.
    If dr IsNot Nothing Then
      m_iD = dr.Item("bt_ID")
      ' The numeric column maps onto the enum: 0 is SMS and 1 is Email.
      m_soort = dr.Item("bt_Soort")
      m_naam = dr.Item("bt_Naam")
      m_omschrijving = dr.Item("bt_Omschrijving")
      m_template = dr.Item("bt_Template")
      m_templateQuery = dr.Item("btd_SQL")
      m_templateDataID = dr.Item("bt_TemplateData")
    End If

    If m_templateDataID <> -1 Then
      cmd = New Prinevia.QuickORM.ExtSqlCommand(My.Resources.EcBerichtenTemplateSQL.GetBerichtenTemplatesDataFields, False, ConnectionString)
      cmd.AddSqlParameter("@id", m_templateDataID)
      m_templateDataFields = New List(Of EcBerichtenTemplateDataField)
      ' For Each reuses dr as its loop variable, so after this loop dr no longer holds the
      ' template row.
      For Each dr In cmd.GetDataTable.Rows
        m_templateDataFields.Add(New EcBerichtenTemplateDataField(dr))
      Next
    End If

  End Sub

  Public Function RenderTemplate(klantnr As Integer, kenteken As String) As String
    Dim returnValue As String = Template

    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(TemplateQuery, False, ConnectionString)
    cmd.AddSqlParameter("@klantnr", klantnr)
    ' A Nothing plate is sent as an empty string, so the parameter always has a value.
    cmd.AddSqlParameter("@kenteken", CStr(IIf(kenteken Is Nothing, String.Empty, kenteken)))
    Dim dr As DataRow = cmd.GetFirstDataRow

    For Each deField As EcBerichtenTemplateDataField In TemplateDataFields
      Dim deValue As String
      If dr Is Nothing OrElse dr.IsNull(deField.DataField) Then
        deValue = String.Empty
      Else
        deValue = dr.Item(deField.DataField)
      End If

      ' The plate formatting runs after the value is read, so an empty value also passes through
      ' the formatting function.
      If deField.SpecialDisplayFormat = SpecialFieldFormat.KentekenGeformateerd Then
        deValue = Common.KentekenFunctions.Format(deValue)
      ElseIf deField.SpecialDisplayFormat = SpecialFieldFormat.KentekenBare Then
        deValue = Common.KentekenFunctions.BareFormat(deValue)
      End If

      ' Replace changes every occurrence. Fields are applied in list order, so a value that
      ' contains a later field's placeholder text is replaced as well.
      returnValue = returnValue.Replace(deField.TemplateField, deValue)
    Next

    Return returnValue

  End Function

End Class

''' <summary>
''' Describes one placeholder: the text to find in the template, the result column that fills it,
''' and an optional plate format.
''' </summary>
Public Class EcBerichtenTemplateDataField

  Private m_iD As Integer
  Private m_templateField As String
  Private m_dataField As String
  Private m_omschrijving As String
  Private m_verkorteNaam As String
  Private m_specialDisplayFormat As EcBerichtenTemplate.SpecialFieldFormat

  Public ReadOnly Property ID As Integer
    Get
      Return m_iD
    End Get
  End Property

  Public ReadOnly Property TemplateField As String
    Get
      Return m_templateField
    End Get
  End Property

  Public ReadOnly Property DataField As String
    Get
      Return m_dataField
    End Get
  End Property

  Public ReadOnly Property Omschrijving As String
    Get
      Return m_omschrijving
    End Get
  End Property

  Public ReadOnly Property VerkorteNaam As String
    Get
      Return m_verkorteNaam
    End Get
  End Property

  Public ReadOnly Property SpecialDisplayFormat As EcBerichtenTemplate.SpecialFieldFormat
    Get
      Return m_specialDisplayFormat
    End Get
  End Property

  ''' <summary>
  ''' Reads the row by column name. The format comes from an integer column: 0 is None, 1 is the
  ''' formatted plate and 2 is the bare plate.
  ''' </summary>
  Public Sub New(dr As DataRow)
    m_iD = dr.Item("btf_ID")
    m_templateField = dr.Item("btf_TemplateField")
    m_dataField = dr.Item("btf_DataField")
    m_omschrijving = dr.Item("btf_Omschrijving")
    m_verkorteNaam = dr.Item("btf_VerkorteNaam")
    m_specialDisplayFormat = dr.Item("btf_SpecialDisplayFormat")
  End Sub

End Class

Public Class EcBerichtenTemplateManager

  ''' <summary>
  ''' Returns a new list and leaves the caller's list unchanged; an empty input gives an empty list.
  ''' </summary>
  Public Shared Function GetBySoort(templates As List(Of EcBerichtenTemplate), soort As EcBerichtenTemplate.BerichtenTemplateSoort) As List(Of EcBerichtenTemplate)
    Dim returnList As New List(Of EcBerichtenTemplate)
    For Each template In templates
      If template.Soort = soort Then returnList.Add(template)
    Next
    Return returnList
  End Function

  ''' <summary>
  ''' Single throws both when no template has the ID and when more than one does, and both cases
  ''' return Nothing. Example: IDs 3, 5, 3 with index 3 give Nothing.
  ''' </summary>
  Public Shared Function GetByID(templates As List(Of EcBerichtenTemplate), index As Integer) As EcBerichtenTemplate
    Try
      Return (From t As EcBerichtenTemplate In templates Where t.ID = index Select t).Single
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

End Class
