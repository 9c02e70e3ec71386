' Maps a stored webshop configuration to a concrete session object chosen by wsv_Type and returns
' it as IWebshopSession. A lazily created shared instance serves all callers. The shorter
' GetSession overloads supply an empty autoMerkType or a Nothing per-PC row and delegate to the
' full overload. An unrecognised type yields Nothing instead of an exception.
Namespace Webshop
Public Class WebshopSessionFactory
    Private Shared _instance As WebshopSessionFactory = Nothing
    Public Shared ReadOnly Property Instance() As WebshopSessionFactory
        Get
            ' The instance is created on first access and then reused.
            If _instance Is Nothing Then
                _instance = New WebshopSessionFactory()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Protected, so outside code cannot create instances and must go through Instance, while
    ''' subclasses still can.
    ''' </summary>
    Protected Sub New()
    End Sub

    ''' <summary>
    ''' Vraag een sessie aan. Het object dat terug gegeven wordt 
    ''' is volgens het interface IWebshopSession, zodat de werkelijk 
    ''' aangeroepen webshop is voor de klasse, welke deze gebruikt, 
    ''' verborgen blijft
    ''' </summary>
    ''' <param name="webshopGegevens"></param>
    ''' <returns></returns>
    ''' <remarks>Door de implementatie in een aparte klasse te verbergen, 
    ''' kunnen makkelijk andere typen webshops of versies daarvan 
    ''' opgenomen worden.</remarks>
    Public Overloads Function GetSession(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal webshopGegevensPerPC As DboWebshopVastGegPerPCRow, ByVal kenteken As String, ByVal autoMerkType As String) As IWebshopSession
        ' Only some session kinds receive the per-PC row, and only GrossierNu receives
        ' autoMerkType.
        Dim webshopSession As IWebshopSession
        Select Case webshopGegevens.wsv_Type
            Case Enums.WebshopTypes.Hbase
                'HBASE
                webshopSession = New HbaseWebShopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.Iwo
                'IWO
                webshopSession = New IwoWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.Aldoc
                'Aldoc
                webshopSession = New AldocWebshopSession(webshopGegevens, webshopGegevensPerPC, kenteken)
            Case Enums.WebshopTypes.PartsCat
                'PartsCat.net (BWH)
                webshopSession = New PartsCatWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.Lorlavo
                'LorlavoWebshopSession
                webshopSession = New LorlavoWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.MGv3
                'MGv3
                webshopSession = New MGv3WebShopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.GHS
                'GHSWebshopSession
                webshopSession = New GHSWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.RijsbergenCartal
                'Rijsbergen Cartal
                webshopSession = New RijsbergenCartalWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.Gamo
                'Gamo
                webshopSession = New GamoWebshopSession(webshopGegevens, kenteken)
            Case Enums.WebshopTypes.GrossierNu
                'Grossier Nu
                webshopSession = New GrossierNuWebshopSession(webshopGegevens, kenteken, autoMerkType)
            Case Enums.WebshopTypes.WMCat
                'WMC@T
                webshopSession = New WMCatWebshopSession(webshopGegevens, webshopGegevensPerPC, kenteken)
            Case Enums.WebshopTypes.Vrooam
                'Vrooam
                webshopSession = New VrooamWebshopSession(webshopGegevens, webshopGegevensPerPC, kenteken)
            ' Unknown types return Nothing, so callers have to check the result before using it.
            Case Else
                webshopSession = Nothing
        End Select
        Return webshopSession
    End Function

    Public Overloads Function GetSession(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal webshopGegevensPerPC As DboWebshopVastGegPerPCRow, ByVal kenteken As String) As IWebshopSession
        ' Passes an empty autoMerkType, which only the GrossierNu session receives.
        Return GetSession(webshopGegevens, webshopGegevensPerPC, kenteken, "")
    End Function

    Public Overloads Function GetSession(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal kenteken As String) As IWebshopSession
        ' Sessions that take a per-PC row receive Nothing through this overload.
        Return GetSession(webshopGegevens, Nothing, kenteken)
    End Function
End Class
End Namespace
