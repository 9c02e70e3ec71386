' Describes one stored printer setup for a host: an optional layout group, a main PrinterSettings
' and an optional copy PrinterSettings. Instances come only from CreateNew or CreateFromDataRow,
' which rebuilds settings from the pc_ columns of a PrinterConfiguratie row. PrinterManager fills
' a new instance before inserting it and reads rows back through CreateFromDataRow. Any load
' failure surfaces as a PrinterConfiguratieException.
Imports System.Drawing
Imports Prinevia.Common
Imports Prinevia.Common.Logging
Imports Prinevia.Common.Data
Imports Prinevia.Common.Extensions
Imports Prinevia.Common.Printing

Namespace Printers

  Public Class PrinterConfiguratie

#Region "Public Properties"

    Public Property ID As Integer
    Public Property Hostname As String

    ''' <summary>
    ''' Nothing marks the default printer row, which PrinterManager selects with pc_LayoutGroep IS
    ''' NULL.
    ''' </summary>
    Public Property LayoutGroep As Integer?

    Public Property PrinterSettings As Printing.PrinterSettings
    Public Property PrinterSettingsKopie As Printing.PrinterSettings = Nothing

    ''' <summary>
    ''' Returns an empty string rather than Nothing when no settings were loaded.
    ''' </summary>
    Public ReadOnly Property PrinterNaam As String
      Get
        If Not PrinterSettings Is Nothing Then
          Return PrinterSettings.PrinterName
        Else
          Return String.Empty
        End If
      End Get
    End Property

    Public ReadOnly Property PrinterNaamKopie As String
      Get
        If Not PrinterSettingsKopie Is Nothing Then
          Return PrinterSettingsKopie.PrinterName
        Else
          Return String.Empty
        End If
      End Get
    End Property

#End Region

#Region "Constructors and factories"
    ''' <summary>
    ''' Private, so the factories are the only way to get an instance.
    ''' </summary>
    Private Sub New()
      ' prevent direct creation of this object
    End Sub

    Public Shared Function CreateNew() As PrinterConfiguratie
      Return New PrinterConfiguratie
    End Function

    Public Shared Function CreateFromDataRow(dr As DataRow) As PrinterConfiguratie
      Try
        Dim item As New PrinterConfiguratie
        item.ID = dr.GetInt("pc_ID", 0)
        item.Hostname = dr.GetString("pc_Hostname", Nothing)
        ' Set only for a non-null column, so a default row keeps LayoutGroep as Nothing.
        If Not dr.IsNull("pc_LayoutGroep") Then item.LayoutGroep = dr.GetInt("pc_LayoutGroep", 0)

        ' An empty or missing printer name leaves PrinterSettings as Nothing.
        If Not String.IsNullOrEmpty(dr.GetString("pc_PrinterNaam", Nothing)) Then
          item.PrinterSettings = New Printing.PrinterSettings
          item.PrinterSettings.PrinterName = dr.GetString("pc_PrinterNaam", Nothing)
          item.PrinterSettings.SetDevModeData(dr.GetByteArray("pc_PrinterSettings"), Nothing)
        End If

        If Not String.IsNullOrEmpty(dr.GetString("pc_PrinterNaamKopie", Nothing)) Then
          item.PrinterSettingsKopie = New Printing.PrinterSettings
          item.PrinterSettingsKopie.PrinterName = dr.GetString("pc_PrinterNaamKopie", Nothing)
          item.PrinterSettingsKopie.SetDevModeData(dr.GetByteArray("pc_PrinterSettingsKopie"), Nothing)
        End If

        Return item

      Catch ex As Exception
        ' Every error is rethrown with the original as inner exception.
        Throw New PrinterConfiguratieException("Fout tijdens laden van PrinterConfiguratie:" & ex.Message, ex)
      End Try

    End Function
#End Region

  End Class

  Public Class PrinterConfiguratieException
    Inherits Exception

    Public Sub New(message As String)
      MyBase.New(message)
    End Sub

    Public Sub New(message As String, innerException As Exception)
      MyBase.New(message, innerException)
    End Sub
  End Class

End Namespace
