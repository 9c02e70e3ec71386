Imports System.Drawing
Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.Common.Printing


Namespace Printers

  ''' <summary>
  ''' Reads and writes printer choices for this PC, keyed by Environment.MachineName.
  ''' </summary>
  Public Class PrinterManager

#Region "Public Events"

    ' Event om aan te geven dat er geen default printer aanwezig is op deze PC.
    ' Hierop kan de applicatie een popup tonen om een printer in te stellen.
    Public Event DefaultPrinterNotFound(sender As Object, e As EventArgs)

#End Region

#Region "Public Properties"

    Public ReadOnly Property DefaultPrinterConfiguratie As PrinterConfiguratie
      Get
        Return _DefaultPrinterConfiguratie
      End Get
    End Property

#End Region

#Region "Private members"
    Private _DefaultPrinterConfiguratie As PrinterConfiguratie
    Private _InitFallback As Boolean

    Private _Db As IDbSession
    Private _Hostname As String
    Private _Logger As IPrintLogger
#End Region

#Region "Constructor"

    Public Sub New(db As IDbSession, logger As IPrintLogger)
      _Db = db
      _Hostname = Environment.MachineName
      _Logger = logger
      Log("PrinterManager invoked")

    End Sub

    Private Sub Log(message As String)
      _Logger.Log(message)
    End Sub

#End Region

#Region "Initialization Printer"

    Public Sub Init()
      ' Als er geen default printer is opgeslagen, of 
      ' als er een default printer is opgeslagen die nu niet is geinstalleerd, 
      ' dan moet er worden gekozen uit de lijst met beschikbare printers.
      InitDefaultPrinter()
    End Sub

    ''' <summary>
    ''' A stored default is used only if its printer is installed here. If there is no row, the
    ''' printer is missing or loading fails, the current Windows default is saved as a new default
    ''' row. That save re-enters this method to load it.
    ''' </summary>
    Private Sub InitDefaultPrinter()
      Log("[InitDefaultPrinter]")

      '    Laad bij opstarten de gegevens van de default printer.
      '    Als er nog geen default printer is opgeslagen, of 
      '    als er een default printer is opgeslagen die nu niet is geinstalleerd, 
      '    geef dan een melding aan de caller.
      Dim sql As String = "select * from PrinterConfiguratie where pc_Hostname = @p0 and pc_LayoutGroep IS NULL order by pc_ID desc"
      Dim dr As DataRow = _Db.GetFirstDataRow(sql, _Hostname)
      If Not dr Is Nothing Then
        Dim printerNaam As String = CType(dr("pc_PrinterNaam"), String)
        Log(String.Format("Default printer gevonden: {0}", printerNaam))
        ' Exact string match against the installed printer names.
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(printerNaam) Then
          Log(String.Format("Default printer {0} gevonden op deze PC.", printerNaam))
          Try
            _DefaultPrinterConfiguratie = PrinterConfiguratie.CreateFromDataRow(dr)
            Log("Default printer geladen.")
          Catch ex As Exception
            Log(ex.Message)
            Log(ex.StackTrace)
            GoTo Fout
          End Try
          ' Leaves before the fallback, so the fallback runs only when no usable default was
          ' loaded.
          Exit Sub
        Else
          Log(String.Format("Default printer {0} niet gevonden op deze PC.", printerNaam))
        End If
      End If
Fout:
      If _InitFallback Then
        Log("Opgeslagen Windows default printer kon niet worden geladen.")
        RaiseEvent DefaultPrinterNotFound(Me, EventArgs.Empty)
        Exit Sub
      End If
      ' Geen default printer gevonden of fout tijdens laden.
      ' Gebruik default Windows printer.
      Log("Default printer niet gevonden of fout tijdens laden. Gebruik default Windows printer.")
      ' A PrinterSettings created without a name refers to the Windows default printer.
      Dim printerSettings As New Drawing.Printing.PrinterSettings
      Log(String.Format("Default Windows printer: {0}", printerSettings.PrinterName))
      _InitFallback = True
      Try
        SavePrinterConfiguratie(printerSettings, Nothing)
      Finally
        _InitFallback = False
      End Try
    End Sub

    ''' <summary>
    ''' The left joins give rows without a layout kind a NULL plls_Soort. With the descending sort,
    ''' a row whose kind matches soortLayout comes before those NULL rows, so it wins over the
    ''' fallback.
    ''' </summary>
    Public Function GetPrinterVoorLayout(soortLayout As String) As PrinterConfiguratie
      Dim sql = <xml>
                  SELECT
	                  *
                  FROM PrinterConfiguratie P
                  LEFT OUTER JOIN PLijstlayoutGroep G ON G.pllg_ID = P.pc_LayoutGroep
                  LEFT OUTER JOIN PLijstlayoutSoort S ON S.plls_Groep = G.pllg_ID
                  WHERE P.pc_Hostname = @p0
                  AND (S.plls_Soort = @p1 OR S.plls_Soort IS NULL)
                  ORDER BY S.plls_Soort DESC                
                </xml>
      Dim dr As DataRow = _Db.GetFirstDataRow(sql.Value, _Hostname, soortLayout)
      Return PrinterConfiguratie.CreateFromDataRow(dr)
    End Function

    ''' <summary>
    ''' Returns Nothing when this host has no row for the group.
    ''' </summary>
    Public Function GetPrinterVoorLayoutgroep(layoutgroep As Integer) As PrinterConfiguratie
      Dim sql = <xml>
                  SELECT
	                  *
                  FROM PrinterConfiguratie P
                  WHERE P.pc_Hostname = @p0 AND P.pc_LayoutGroep = @p1
                </xml>
      Dim dr As DataRow = _Db.GetFirstDataRow(sql.Value, _Hostname, layoutgroep)
      If dr Is Nothing Then
        Return Nothing
      Else
        Return PrinterConfiguratie.CreateFromDataRow(dr)
      End If
    End Function
#End Region

#Region "Select Printer"

    ''' <summary>
    ''' Always inserts a new row under a new sequence ID and never updates earlier rows.
    ''' printerSettings must not be Nothing. The copy columns are filled only when
    ''' printerSettingsKopie is given.
    ''' </summary>
    Public Sub SavePrinterConfiguratie(printerSettings As Drawing.Printing.PrinterSettings, printerSettingsKopie As Drawing.Printing.PrinterSettings, Optional layoutGroep As Integer? = Nothing)
      Log("[SavePrinterConfiguratie]")

      Dim seq As New Sequence(_Db, "PrinterConfiguratie")

      Dim p As PrinterConfiguratie = PrinterConfiguratie.CreateNew
      p.ID = seq.GetNext       ' Haal nieuw ID op
      p.Hostname = _Hostname
      p.LayoutGroep = layoutGroep
      p.PrinterSettings = printerSettings
      p.PrinterSettingsKopie = printerSettingsKopie

      ' Sla de gegevens op
      Dim sql As String = ""

      If printerSettingsKopie Is Nothing Then
        sql = "insert into PrinterConfiguratie(pc_ID, pc_Hostname, pc_LayoutGroep, pc_PrinterNaam, pc_PrinterSettings, pc_PrinterSettingsVersion) VALUES (@p0, @p1, @p2, @p3, @p4, 2)"
      Else
        sql = "insert into PrinterConfiguratie(pc_ID, pc_Hostname, pc_LayoutGroep, pc_PrinterNaam, pc_PrinterSettings, pc_PrinterNaamKopie, pc_PrinterSettingsKopie, pc_PrinterSettingsVersion) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 2)"
      End If


      Dim cmd As New DataCommand
      cmd.CommandText = sql


      cmd.AddParameter("p0", p.ID)
      cmd.AddParameter("p1", p.Hostname)
      If Not p.LayoutGroep.HasValue Then
        ' A typed NULL marks the row as the default printer, which InitDefaultPrinter selects with
        ' IS NULL.
        cmd.AddParameter("p2", System.Data.SqlDbType.Int, 4, DBNull.Value)
      Else
        cmd.AddParameter("p2", p.LayoutGroep.Value)
      End If
      cmd.AddParameter("p3", p.PrinterSettings.PrinterName)
      cmd.AddParameter("p4", p.PrinterSettings.GetDevModeData())
      If printerSettingsKopie IsNot Nothing Then
        cmd.AddParameter("p5", p.PrinterSettingsKopie.PrinterName)
        cmd.AddParameter("p6", p.PrinterSettingsKopie.GetDevModeData())
      End If

      _Db.ExecuteNonQuery(cmd)

      ' Als de default printer is gewijzigd, laad deze dan ook opnieuw.
      If Not layoutGroep.HasValue Then
        InitDefaultPrinter()
      End If
    End Sub

#End Region

  End Class

End Namespace
