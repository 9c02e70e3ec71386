Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Prinevia.QuickORM
Imports Prinevia.Common.Data

<Serializable()> _
Public Partial Class DboDocumentenRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboDocumentenRow)

    ''' <summary>
    ''' Returns the mapped type without touching the database or needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As System.Type
        Return GetType(DboDocumentenRow)
    End Function


#Region " Generated Properties for the [Documenten] table... "
    ''' <summary>
    ''' Gets or sets the value of the 'Documentlink id' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_LinkID]() As System.Guid
        Get
            Return Me.GetGUIDValue("doc_LinkID")
        End Get

        Set(ByVal Value As System.Guid)
            ' The setters write and notify only when the value differs, so assigning the
            ' current value leaves the row unchanged and raises no change notification.
            If Me.GetGUIDValue("doc_LinkID") <> Value Then
                Me.SetGUIDValue("doc_LinkID", Value)
                Me.NotifyPropertyChanged("doc_LinkID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Document id' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_ID]() As Integer
        Get
            Return Me.GetIntegerValue("doc_ID")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("doc_ID") <> Value Then
                Me.SetIntegerValue("doc_ID", Value)
                Me.NotifyPropertyChanged("doc_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Bestandsnaam' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_Bestandsnaam]() As String
        Get
            Return Me.GetStringValue("doc_Bestandsnaam")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("doc_Bestandsnaam") <> Value Then
                Me.SetStringValue("doc_Bestandsnaam", Value)
                Me.NotifyPropertyChanged("doc_Bestandsnaam")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Documentcategorie' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_Categorie]() As Integer
        Get
            Return Me.GetIntegerValue("doc_Categorie")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("doc_Categorie") <> Value Then
                Me.SetIntegerValue("doc_Categorie", Value)
                Me.NotifyPropertyChanged("doc_Categorie")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Extensie' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_Extentie]() As String
        Get
            Return Me.GetStringValue("doc_Extentie")
        End Get

        Set(ByVal Value As String)
            ' The extension is stored without dots and in upper case, so ".pdf" becomes "PDF"
            ' and "tar.gz" becomes "TARGZ". A Nothing value throws here, because Replace is
            ' called on it.
            Value = Value.Replace(".", "").ToUpper()
            ' The comparison uses the normalised value, so assigning ".pdf" over a stored
            ' "PDF" counts as no change.
            If Me.GetStringValue("doc_Extentie") <> Value Then
                Me.SetStringValue("doc_Extentie", Value)
                Me.NotifyPropertyChanged("doc_Extentie")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Omschrijving' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_Omschrijving]() As String
        Get
            Return Me.GetStringValue("doc_Omschrijving")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("doc_Omschrijving") <> Value Then
                Me.SetStringValue("doc_Omschrijving", Value)
                Me.NotifyPropertyChanged("doc_Omschrijving")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the value of the 'Data' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_Data]() As byte()
        Get
            Return Me.GetByteArrayValue("doc_Data")
        End Get

        Set(ByVal Value As Byte())
            ' The <> operator is not defined for arrays in Visual Basic, so every assignment
            ' writes and notifies, even when the bytes are the same.
            Me.SetByteArrayValue("doc_Data", Value)
            Me.NotifyPropertyChanged("doc_Data")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Opslagdatum' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_OpslagDatum]() As DateTime
        Get
            Return Me.GetDateTimeValue("doc_OpslagDatum")
        End Get

        Set(ByVal Value As DateTime)
            ' DateTime comparison includes the time of day, so the same date with a different
            ' time counts as a change.
            If Me.GetDateTimeValue("doc_OpslagDatum") <> Value Then
                Me.SetDateTimeValue("doc_OpslagDatum", Value)
                Me.NotifyPropertyChanged("doc_OpslagDatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Alleen Lezen' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_AlleenLezen]() As Boolean
        Get
            Return Me.GetBooleanValue("doc_AlleenLezen")
        End Get

        Set(ByVal Value As Boolean)
            Dim changed As Boolean = Me.GetBooleanValue("doc_AlleenLezen") <> Value
            Me.SetBooleanValue("doc_AlleenLezen", Value)
            If changed Then Me.NotifyPropertyChanged("doc_AlleenLezen")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'niet verwijderen' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_NietVerwijderen]() As Boolean
        Get
            Return Me.GetBooleanValue("doc_NietVerwijderen")
        End Get

        Set(ByVal Value As Boolean)
            Dim changed As Boolean = Me.GetBooleanValue("doc_NietVerwijderen") <> Value
            Me.SetBooleanValue("doc_NietVerwijderen", Value)
            If changed Then Me.NotifyPropertyChanged("doc_NietVerwijderen")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'Hoofddocument' column in the <i>[Documenten]</i> table.
    ''' </summary>
    Public Property [doc_HoofdDocument]() As Boolean
        Get
            Return Me.GetBooleanValue("doc_HoofdDocument")
        End Get

        Set(ByVal Value As Boolean)
            Dim changed As Boolean = Me.GetBooleanValue("doc_HoofdDocument") <> Value
            Me.SetBooleanValue("doc_HoofdDocument", Value)
            If changed Then Me.NotifyPropertyChanged("doc_HoofdDocument")
        End Set
    End Property
#End Region


#Region " RowMapper Constructor(s) "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The lookup methods use this to wrap a fetched row or a fresh NewRow from the Documenten
    ''' table.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

End Class
