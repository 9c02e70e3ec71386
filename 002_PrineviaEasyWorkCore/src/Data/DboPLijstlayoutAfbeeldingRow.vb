Imports Prinevia.Generic
Imports Prinevia.QuickORM

Namespace Data

    ''' <summary>
    ''' Typed wrapper around one PLijstlayoutAfbeelding DataRow, with an id and a name column plus
    ''' two shared helpers.
    ''' </summary>
    <Serializable()>
    Public Class DboPLijstlayoutAfbeeldingRow
        Inherits ExtDataRowMapper(Of DboPLijstlayoutAfbeeldingRow)

        ''' <summary>
        ''' Returns the Type object of this class itself, without needing an instance.
        ''' </summary>
        Shared Function EmptyType() As Type
            Return GetType(DboPLijstlayoutAfbeeldingRow)
        End Function

        ''' <summary>
        ''' The next id is derived as MAX(pla_id) + 1. If the table holds ids 3 and 7, the query
        ''' returns 7 and the method returns 8. On an empty table ISNULL yields 1, so the result is
        ''' 2. Only when no row comes back at all is 1 returned.
        ''' </summary>
        Shared Function GetNewID(connectionString As String) As Integer
            Dim dr As DataRow = New ExtSqlCommand("SELECT ISNULL(MAX(pla_id),1) FROM PLijstlayoutAfbeelding", False, connectionString).GetFirstDataRow
            If dr Is Nothing Then
                Return 1
            End If
            Return CInt(dr(0)) + 1
        End Function

        Public Property pla_ID As Integer
            Get
                Return MyBase.GetIntegerValue("pla_ID")
            End Get
            Set(value As Integer)
                ' Unlike the PLijstSoorten setters there is no OverwriteMode check here, so
                ' assigning an equal id never re-writes or notifies.
                If MyBase.GetIntegerValue("pla_ID") <> value Then
                    MyBase.SetIntegerValue("pla_ID", value)
                    MyBase.NotifyPropertyChanged("pla_ID")
                End If
            End Set
        End Property

        Public Property pla_Naam As String
            Get
                Return MyBase.GetStringValue("pla_Naam")
            End Get
            Set(value As String)
                ' VB's <> on strings treats Nothing and "" as equal, so changing between those two
                ' writes nothing and raises no change.
                If MyBase.GetStringValue("pla_Naam") <> value Then
                    MyBase.SetStringValue("pla_Naam", value)
                    MyBase.NotifyPropertyChanged("pla_Naam")
                End If
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(dr As DataRow)
            MyBase.New(dr)
        End Sub

    End Class


End Namespace
