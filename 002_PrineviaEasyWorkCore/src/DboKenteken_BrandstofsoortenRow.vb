' Maps rows of the Kenteken_Brandstofsoorten table to typed objects with four string columns. Two
' shared lookups return at most one row, matched either by kenbs_ID or by kenbs_Omschrijving, and
' skip the database entirely for null or empty input. Each setter writes and raises a change
' notification when the new string differs from the stored one, or when the base OverwriteMode
' flag is on. In that case, even an identical value is rewritten and announced.
Imports Prinevia.QuickORM

''' <summary>
''' Class that extends the default Mapper class
''' 
''' Further customizing can be done in this class.
''' </summary>
<Serializable> _
Public Class DboKenteken_BrandstofsoortenRow
    Inherits ExtDataRowMapper(Of DboKenteken_BrandstofsoortenRow)

    ''' <summary>
    ''' Shadows hides the base class's shared EmptyType, so a call made through this class name
    ''' returns this row type.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As Type
        Return GetType(DboKenteken_BrandstofsoortenRow)
    End Function

    ''' <summary>
    ''' A null or empty code returns Nothing without building a command. Otherwise TOP (1) limits
    ''' the result to one row, and Nothing comes back when no row matches.
    ''' </summary>
    Public Shared Function GetBrandstofByCode(connectionString As String, code As String) As DboKenteken_BrandstofsoortenRow
        Dim retval As DboKenteken_BrandstofsoortenRow
        If Not String.IsNullOrEmpty(code) Then
            Dim Sql As String = "SELECT TOP (1) * FROM Kenteken_Brandstofsoorten WHERE (kenbs_ID = @code)"

            Dim cmd As New ExtSqlCommand(Sql, False, connectionString)
            cmd.AddSqlParameter("@code", code)
            Dim dr As DataRow = cmd.GetFirstDataRow
            If dr IsNot Nothing Then
                retval = New DboKenteken_BrandstofsoortenRow(dr)
            Else
                retval = Nothing
            End If
        Else
            retval = Nothing
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Follows the same rules as GetBrandstofByCode, but matches on the description column instead
    ''' of the ID.
    ''' </summary>
    Public Shared Function GetBrandstofByOmschrijving(connectionString As String, omschrijving As String) As DboKenteken_BrandstofsoortenRow
        Dim retval As DboKenteken_BrandstofsoortenRow
        If Not String.IsNullOrEmpty(omschrijving) Then
            Dim Sql As String = "SELECT TOP (1) * FROM Kenteken_Brandstofsoorten WHERE (kenbs_Omschrijving = @omschrijving)"

            Dim cmd As New ExtSqlCommand(Sql, False, connectionString)
            cmd.AddSqlParameter("@omschrijving", omschrijving)
            Dim dr As DataRow = cmd.GetFirstDataRow
            If dr IsNot Nothing Then
                retval = New DboKenteken_BrandstofsoortenRow(dr)
            Else
                retval = Nothing
            End If
        Else
            retval = Nothing
        End If
        Return retval
    End Function

    Public Property kenbs_ID As String
        Get
            Return MyBase.GetStringValue("kenbs_ID")
        End Get
        Set(value As String)
            ' String.Equals compares ordinally, so "Diesel" over "diesel" counts as a change, and
            ' Nothing over Nothing does not. Because Or evaluates both operands, OverwriteMode is
            ' read on every set. When it is on, the value is written and notified even if nothing
            ' changed.
            If Not String.Equals(MyBase.GetStringValue("kenbs_ID"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("kenbs_ID", value)
                MyBase.NotifyPropertyChanged("kenbs_ID")
            End If
        End Set
    End Property

    Public Property kenbs_Omschrijving As String
        Get
            Return MyBase.GetStringValue("kenbs_Omschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(MyBase.GetStringValue("kenbs_Omschrijving"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("kenbs_Omschrijving", value)
                MyBase.NotifyPropertyChanged("kenbs_Omschrijving")
            End If
        End Set
    End Property

    Public Property kenbs_Toelichting As String
        Get
            Return MyBase.GetStringValue("kenbs_Toelichting")
        End Get
        Set(value As String)
            If Not String.Equals(MyBase.GetStringValue("kenbs_Toelichting"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("kenbs_Toelichting", value)
                MyBase.NotifyPropertyChanged("kenbs_Toelichting")
            End If
        End Set
    End Property

    Public Property kenbs_HEN As String
        Get
            Return MyBase.GetStringValue("kenbs_HEN")
        End Get
        Set(value As String)
            If Not String.Equals(MyBase.GetStringValue("kenbs_HEN"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("kenbs_HEN", value)
                MyBase.NotifyPropertyChanged("kenbs_HEN")
            End If
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Both lookups wrap the DataRow they find through this constructor.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class
