Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
	
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
	Friend Class BandenSql
		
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
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Prinevia.EasyWork.Core.BandenSql", GetType(BandenSql).Assembly)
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
		
		Friend Shared ReadOnly Property GetBanden() As String
			Get
				Return ResourceManager.GetString("GetBanden", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBandenCategorie() As String
			Get
				Return ResourceManager.GetString("GetBandenCategorie", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBandenCategorieKeywords() As String
			Get
				Return ResourceManager.GetString("GetBandenCategorieKeywords", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBandenFabrikanten() As String
			Get
				Return ResourceManager.GetString("GetBandenFabrikanten", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBandenMasks() As String
			Get
				Return ResourceManager.GetString("GetBandenMasks", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetBreedtes() As String
			Get
				Return ResourceManager.GetString("GetBreedtes", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetCategorien() As String
			Get
				Return ResourceManager.GetString("GetCategorien", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetDiameters() As String
			Get
				Return ResourceManager.GetString("GetDiameters", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetFabrikanten() As String
			Get
				Return ResourceManager.GetString("GetFabrikanten", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetKlantGegevens() As String
			Get
				Return ResourceManager.GetString("GetKlantGegevens", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetSnelheidsaanduidingen() As String
			Get
				Return ResourceManager.GetString("GetSnelheidsaanduidingen", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property GetVerhoudingen() As String
			Get
				Return ResourceManager.GetString("GetVerhoudingen", resourceCulture)
			End Get
		End Property
	End Class
End Namespace
