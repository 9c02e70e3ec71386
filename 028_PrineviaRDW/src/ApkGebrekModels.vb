''' <summary>
''' Maps rows from two tables into plain objects: ApkGebrekInfo holds a defect entry and
''' ApkGebrekNiveau holds a category level. Each class has a shared factory that reads the table's
''' prefixed columns by name. The niveau factory turns a null or empty parent code into "ROOT", so
''' IsRootNiveau can recognise top-level categories by comparing against that one marker.
''' </summary>
Public Class ApkGebrekInfo
  Public Property Code As String
  Public Property CodeRdw As String
  Public Property Omschrijving As String
  Public Property ParentCodeRdw As String
  Public Property Artikelnummer As String
  Public Property Voertuigsoorten As String
  Public Property ActieBijGoedkeur As String
  Public Property ActieBijAfkeur As String
  Public Property DatumIngang As DateTime
  Public Property DatumExpiratie As DateTime
  ''' <summary>
  ''' Reads each agi_ column by name and assigns it straight to the property, so a renamed or
  ''' missing column fails when the factory runs, not later.
  ''' </summary>
  Public Shared Function CreateFromDataRow(ByVal dr As DataRow) As ApkGebrekInfo
    Return New ApkGebrekInfo With {
      .Code = dr("agi_Code"),
      .CodeRdw = dr("agi_CodeRdw"),
      .Omschrijving = dr("agi_Omschrijving"),
      .ParentCodeRdw = dr("agi_ParentCodeRdw"),
      .Artikelnummer = dr("agi_Artikelnummer"),
      .Voertuigsoorten = dr("agi_Voertuigsoorten"),
      .ActieBijGoedkeur = dr("agi_ActieBijGoedkeur"),
      .ActieBijAfkeur = dr("agi_ActieBijAfkeur"),
      .DatumIngang = dr("agi_DatumIngang"),
      .DatumExpiratie = dr("agi_DatumExpiratie")
      }
  End Function
End Class

Public Class ApkGebrekNiveau
  Public Property CodeRdw As String
  Public Property Omschrijving As String
  Public Property ParentCodeRdw As String
  ''' <summary>
  ''' True only for the "ROOT" marker, which CreateFromDataRow sets whenever the stored parent code
  ''' was null or empty.
  ''' </summary>
  ReadOnly Property IsRootNiveau As Boolean
    Get
      Return ParentCodeRdw = "ROOT"
    End Get
  End Property
  Public Shared Function CreateFromDataRow(ByVal dr As DataRow) As ApkGebrekNiveau
    Dim niveau As New ApkGebrekNiveau
    niveau.CodeRdw = dr("agn_CodeRdw")
    niveau.Omschrijving = dr("agn_Omschrijving")
    niveau.ParentCodeRdw = dr("agn_ParentCodeRdw")
    ' Example: a row with agn_ParentCodeRdw = "" gets ParentCodeRdw = "ROOT", and IsRootNiveau
    ' then returns True.
    If String.IsNullOrEmpty(niveau.ParentCodeRdw) Then niveau.ParentCodeRdw = "ROOT"
    Return niveau
  End Function
End Class
