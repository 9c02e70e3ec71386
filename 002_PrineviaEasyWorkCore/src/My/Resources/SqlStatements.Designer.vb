Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
	
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
	Friend Class SqlStatements
		
		Private Shared resourceMan As Global.System.Resources.ResourceManager
		
		Private Shared resourceCulture As Global.System.Globalization.CultureInfo
		
		<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
		Friend Sub New()
			MyBase.New
		End Sub
		
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Prinevia.EasyWork.Core.SqlStatements", GetType(SqlStatements).Assembly)
					resourceMan = temp
				End If
				Return resourceMan
			End Get
		End Property
		
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set
				resourceCulture = value
			End Set
		End Property
		
		Friend Shared ReadOnly Property CheckKlantWebLogin() As String
			Get
				Return ResourceManager.GetString("CheckKlantWebLogin", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetActiePersonen() As String
			Get
				Return ResourceManager.GetString("GetActiePersonen", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetActiepersoon() As String
			Get
				Return ResourceManager.GetString("GetActiepersoon", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetArtikelenRetour() As String
			Get
				Return ResourceManager.GetString("GetArtikelenRetour", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetArtikelenVerkochtOnderInkoopPrijs() As String
			Get
				Return ResourceManager.GetString("GetArtikelenVerkochtOnderInkoopPrijs", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetArtikelenVerkochtOnderWinstMarge() As String
			Get
				Return ResourceManager.GetString("GetArtikelenVerkochtOnderWinstMarge", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBdrnaam() As String
			Get
				Return ResourceManager.GetString("GetBdrnaam", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBdrnaamByFiliaalnr() As String
			Get
				Return ResourceManager.GetString("GetBdrnaamByFiliaalnr", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetContanteCredits() As String
			Get
				Return ResourceManager.GetString("GetContanteCredits", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetEwDataField() As String
			Get
				Return ResourceManager.GetString("GetEwDataField", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetFacturenVoorKlant() As String
			Get
				Return ResourceManager.GetString("GetFacturenVoorKlant", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetFactuurPDF() As String
			Get
				Return ResourceManager.GetString("GetFactuurPDF", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetGoedOntAfwijkingen() As String
			Get
				Return ResourceManager.GetString("GetGoedOntAfwijkingen", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetInternArtikelInfo() As String
			Get
				Return ResourceManager.GetString("GetInternArtikelInfo", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKIL() As String
			Get
				Return ResourceManager.GetString("GetKIL", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantByNr() As String
			Get
				Return ResourceManager.GetString("GetKlantByNr", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantenBovenKredietlimiet() As String
			Get
				Return ResourceManager.GetString("GetKlantenBovenKredietlimiet", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantGegevens() As String
			Get
				Return ResourceManager.GetString("GetKlantGegevens", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantGegevensBySearchText() As String
			Get
				Return ResourceManager.GetString("GetKlantGegevensBySearchText", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantnrByMGID() As String
			Get
				Return ResourceManager.GetString("GetKlantnrByMGID", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKortVerkActieByArtikelnrAndKlant() As String
			Get
				Return ResourceManager.GetString("GetKortVerkActieByArtikelnrAndKlant", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKortVerkStaffelByArtikelnrAndKlant() As String
			Get
				Return ResourceManager.GetString("GetKortVerkStaffelByArtikelnrAndKlant", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetLeverancierNrForWebservice() As String
			Get
				Return ResourceManager.GetString("GetLeverancierNrForWebservice", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetLoginByLeverancier() As String
			Get
				Return ResourceManager.GetString("GetLoginByLeverancier", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetLoginByType() As String
			Get
				Return ResourceManager.GetString("GetLoginByType", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertActivePlugins() As String
			Get
				Return ResourceManager.GetString("GetMailAlertActivePlugins", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertPluginSchedule() As String
			Get
				Return ResourceManager.GetString("GetMailAlertPluginSchedule", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertPluginSubscriptions() As String
			Get
				Return ResourceManager.GetString("GetMailAlertPluginSubscriptions", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertProgrammas() As String
			Get
				Return ResourceManager.GetString("GetMailAlertProgrammas", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertSubscriptions() As String
			Get
				Return ResourceManager.GetString("GetMailAlertSubscriptions", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertSubscriptionsByUser() As String
			Get
				Return ResourceManager.GetString("GetMailAlertSubscriptionsByUser", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetMailAlertUsers() As String
			Get
				Return ResourceManager.GetString("GetMailAlertUsers", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetNettoprijsMetKorting() As String
			Get
				Return ResourceManager.GetString("GetNettoprijsMetKorting", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetNietVerwerkteRaiBestanden() As String
			Get
				Return ResourceManager.GetString("GetNietVerwerkteRaiBestanden", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetOmzetKlant() As String
			Get
				Return ResourceManager.GetString("GetOmzetKlant", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetOmzetKlantEsStatistiek() As String
			Get
				Return ResourceManager.GetString("GetOmzetKlantEsStatistiek", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetOmzetKlantNew() As String
			Get
				Return ResourceManager.GetString("GetOmzetKlantNew", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetOpenstaandePostenDebiteur() As String
			Get
				Return ResourceManager.GetString("GetOpenstaandePostenDebiteur", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetOpenstaandVervallen() As String
			Get
				Return ResourceManager.GetString("GetOpenstaandVervallen", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetPakbonBestand() As String
			Get
				Return ResourceManager.GetString("GetPakbonBestand", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetPartsNetGegevens() As String
			Get
				Return ResourceManager.GetString("GetPartsNetGegevens", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetSalesLogin() As String
			Get
				Return ResourceManager.GetString("GetSalesLogin", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetSQLServerVersion() As String
			Get
				Return ResourceManager.GetString("GetSQLServerVersion", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVerlopenInkoopActies() As String
			Get
				Return ResourceManager.GetString("GetVerlopenInkoopActies", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVerlopenInkoopStaffel() As String
			Get
				Return ResourceManager.GetString("GetVerlopenInkoopStaffel", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVerlopenVerkoopActies() As String
			Get
				Return ResourceManager.GetString("GetVerlopenVerkoopActies", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVerlopenVerkoopStaffel() As String
			Get
				Return ResourceManager.GetString("GetVerlopenVerkoopStaffel", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVertegenwoordiger() As String
			Get
				Return ResourceManager.GetString("GetVertegenwoordiger", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetWebServiceAccess() As String
			Get
				Return ResourceManager.GetString("GetWebServiceAccess", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetWebServiceAccount() As String
			Get
				Return ResourceManager.GetString("GetWebServiceAccount", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property InsertWebServiceLog() As String
			Get
				Return ResourceManager.GetString("InsertWebServiceLog", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property UpdateMailAlertPlugin() As String
			Get
				Return ResourceManager.GetString("UpdateMailAlertPlugin", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property UpdateMailAlertSchedule() As String
			Get
				Return ResourceManager.GetString("UpdateMailAlertSchedule", resourceCulture)
			End Get
		End Property
	End Class
End Namespace
