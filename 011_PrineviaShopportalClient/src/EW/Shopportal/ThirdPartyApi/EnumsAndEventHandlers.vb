Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EW.Shopportal.ThirdPartyApi
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum ResponseItemExtraFeeKind
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        DisposalFee
        
        '''<remarks/>
        Deposit
        
        '''<remarks/>
        Lead
        
        '''<remarks/>
        Environment
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum ResponseItemDiscountKind
        
        '''<remarks/>
        None
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        PriceAgreement
        
        '''<remarks/>
        BulkPrice
        
        '''<remarks/>
        Action
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum AanbiedingImageSoort
        
        '''<remarks/>
        Geen
        
        '''<remarks/>
        Small
        
        '''<remarks/>
        Medium
        
        '''<remarks/>
        Original
        
        '''<remarks/>
        MetVanVoorOpdruk
        
        '''<remarks/>
        MetVergrootglas
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum AanbiedingSoort
        
        '''<remarks/>
        Normaal
        
        '''<remarks/>
        Mijngrossier
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum LeverModeSoort
        
        '''<remarks/>
        Afhalen
        
        '''<remarks/>
        Bezorgen
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Enum ShoppingCartItemTekstregelsPositie
        
        '''<remarks/>
        BovenArtikel
        
        '''<remarks/>
        OnderArtikel
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetShopPortalUrlCompletedEventHandler(ByVal sender As Object, ByVal e As GetShopPortalUrlCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetShopPortalSessionCompletedEventHandler(ByVal sender As Object, ByVal e As GetShopPortalSessionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetShopModulesCompletedEventHandler(ByVal sender As Object, ByVal e As GetShopModulesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub RequestAvailabilityCompletedEventHandler(ByVal sender As Object, ByVal e As RequestAvailabilityCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub UpdateShoppingCartItemCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateShoppingCartItemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetShoppingCartCompletedEventHandler(ByVal sender As Object, ByVal e As GetShoppingCartCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub DeleteShoppingCartCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteShoppingCartCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub OrderShoppingCartCompletedEventHandler(ByVal sender As Object, ByVal e As OrderShoppingCartCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetShoppingCartItemCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetShoppingCartItemCountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetAanbiedingCompletedEventHandler(ByVal sender As Object, ByVal e As GetAanbiedingCompletedEventArgs)
    
End Namespace
