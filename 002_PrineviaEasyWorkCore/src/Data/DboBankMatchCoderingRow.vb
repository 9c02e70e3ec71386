' Maps one row of the BankMatchCodering table onto typed properties, each read and written by
' column name through helpers of the ExtDataRowMapper base class. Every setter compares the stored
' value with the new one. It writes the value and raises a change notification only when the two
' differ or OverwriteMode is set, so assigning an unchanged value does nothing. The shared Exists
' method queries the database by name and needs no row instance. SetDefaultValues fills the
' match-related columns of the linked DataRow directly.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM


Namespace Data
''' <summary>
''' Data-rowclass voor koppeling met de datastore voor de tabel "BankMatchCodering"
''' </summary>
<Serializable>
Public Class DboBankMatchCoderingRow
    Inherits ExtDataRowMapper(Of DboBankMatchCoderingRow)

    ''' <summary>
    ''' Exists searches on this column, so its value is what the existence check compares against.
    ''' </summary>
    Public Property bmc_Naam As String
        Get
            Return GetStringValue("bmc_Naam")
        End Get
        Set(value As String)
            ' String.Equals compares ordinally and case-sensitively, so changing only letter case,
            ' e.g. "abc" to "ABC", counts as a change, and Nothing versus an empty string also
            ' counts as different. VB's Or evaluates both operands, so the getter still runs when
            ' OverwriteMode is on.
            If Not String.Equals(GetStringValue("bmc_Naam"), value) Or OverwriteMode Then
                SetStringValue("bmc_Naam", value)
                NotifyPropertyChanged("bmc_Naam")
            End If
        End Set
    End Property

    Public Property bmc_Omschrijving As String
        Get
            Return GetStringValue("bmc_Omschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("bmc_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("bmc_Omschrijving", value)
                NotifyPropertyChanged("bmc_Omschrijving")
            End If
        End Set
    End Property

    Public Property bmc_Grootboeknr As Integer
        Get
            Return GetIntegerValue("bmc_Grootboeknr")
        End Get
        Set(value As Integer)
            ' Plain integer comparison: setting 0 when the getter already yields 0 writes nothing
            ' and raises no notification unless OverwriteMode is on.
            If Not (GetIntegerValue("bmc_Grootboeknr") = value) Or OverwriteMode Then
                SetIntegerValue("bmc_Grootboeknr", value)
                NotifyPropertyChanged("bmc_Grootboeknr")
            End If
        End Set
    End Property

    Public Property bmc_BtwCode As Integer
        Get
            Return GetIntegerValue("bmc_BtwCode")
        End Get
        Set(value As Integer)
            If Not (GetIntegerValue("bmc_BtwCode") = value) Or OverwriteMode Then
                SetIntegerValue("bmc_BtwCode", value)
                NotifyPropertyChanged("bmc_BtwCode")
            End If
        End Set
    End Property

    Public Property bmc_OpTegenrekening As String
        Get
            Return GetStringValue("bmc_OpTegenrekening")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("bmc_OpTegenrekening"), value) Or OverwriteMode Then
                SetStringValue("bmc_OpTegenrekening", value)
                NotifyPropertyChanged("bmc_OpTegenrekening")
            End If
        End Set
    End Property

    Public Property bmc_OpTegenrekeningMatchen As Boolean
        Get
            Return GetBooleanValue("bmc_OpTegenrekeningMatchen")
        End Get
        Set(value As Boolean)
            If Not (GetBooleanValue("bmc_OpTegenrekeningMatchen") = value) Or OverwriteMode Then
                SetBooleanValue("bmc_OpTegenrekeningMatchen", value)
                NotifyPropertyChanged("bmc_OpTegenrekeningMatchen")
            End If
        End Set
    End Property

    Public Property bmc_OpNaam As String
        Get
            Return GetStringValue("bmc_OpNaam")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("bmc_OpNaam"), value) Or OverwriteMode Then
                SetStringValue("bmc_OpNaam", value)
                NotifyPropertyChanged("bmc_OpNaam")
            End If
        End Set
    End Property

    Public Property bmc_OpNaamMatchen As Boolean
        Get
            Return GetBooleanValue("bmc_OpNaamMatchen")
        End Get
        Set(value As Boolean)
            If Not (GetBooleanValue("bmc_OpNaamMatchen") = value) Or OverwriteMode Then
                SetBooleanValue("bmc_OpNaamMatchen", value)
                NotifyPropertyChanged("bmc_OpNaamMatchen")
            End If
        End Set
    End Property

    Public Property bmc_OpOmschrijving As String
        Get
            Return GetStringValue("bmc_OpOmschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("bmc_OpOmschrijving"), value) Or OverwriteMode Then
                SetStringValue("bmc_OpOmschrijving", value)
                NotifyPropertyChanged("bmc_OpOmschrijving")
            End If
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Hands an existing DataRow to the base class; SetDefaultValues later writes to the row
    ''' exposed as LinkedDataRow.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Returns this row exists in Dbo.BankMatchCodering
    ''' </summary>
    ''' <param name="dbSession"></param>
    ''' <param name="naam"></param>
    ''' <returns></returns>
    Public Shared Function Exists(dbSession As IDbSession, naam As String) As Boolean
        ' COUNT(*) already yields 0 when nothing matches, so ISNULL only guards a NULL that cannot
        ' come from it. @p0 is bound from the first element of the object array. Two rows named
        ' "A" give a count of 2 and True; none give 0 and False.
        Dim cmdText As String = "SELECT ISNULL(COUNT(*), 0) FROM BankMatchCodering WHERE bmc_Naam = @p0"
        Dim count As Integer = dbSession.ExecuteScalar(Of Integer)(cmdText, New Object() {naam})
        Return count > 0
    End Function

    ''' <summary>
    ''' Writes straight into LinkedDataRow and bypasses the property setters, so no change
    ''' notifications are raised and OverwriteMode plays no part. bmc_Naam, bmc_Omschrijving,
    ''' bmc_Grootboeknr and bmc_BtwCode are left as they are.
    ''' </summary>
    Public Sub SetDefaultValues()
        Me.LinkedDataRow("bmc_OpTegenrekening") = String.Empty
        Me.LinkedDataRow("bmc_OpTegenrekeningMatchen") = False
        Me.LinkedDataRow("bmc_OpNaam") = String.Empty
        Me.LinkedDataRow("bmc_OpNaamMatchen") = False
        Me.LinkedDataRow("bmc_OpOmschrijving") = String.Empty
    End Sub

End Class

End Namespace
