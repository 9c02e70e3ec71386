Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Een sterk getypte resourceklasse voor het zoeken naar gelokaliseerde tekenreeksen enz.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourneert de in de cache opgeslagen ResourceManager-instantie die wordt gebruikt door deze klasse.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Prinevia.GenericResources.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overschrijft de CurrentUICulture-eigenschap van de huidige thread voor alle
        '''  resourcetoewijzingen die gebruik maken van deze sterk getypte resourceklasse.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property bg_calendar_7_192x192() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bg_calendar_7_192x192", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property calendar_1_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_1_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property calendar_5_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_5_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property calendar_52_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_52_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property calendar_7_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_7_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property elements4_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("elements4_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property nav_car_blue_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nav_car_blue_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property nav_car_green_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nav_car_green_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property nav_car_plus_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nav_car_plus_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property nav_car_red_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nav_car_red_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property nav_undo_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nav_undo_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property navigate_left_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("navigate_left_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property navigate_left2_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("navigate_left2_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property navigate_right_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("navigate_right_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property navigate_right2_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("navigate_right2_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
    
    '''<summary>
    '''  Een sterk getypte resourceklasse voor het zoeken naar gelokaliseerde tekenreeksen enz.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Partial Public Class Tiles
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Retourneert de in de cache opgeslagen ResourceManager-instantie die wordt gebruikt door deze klasse.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Prinevia.GenericResources.Tiles", GetType(Tiles).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overschrijft de CurrentUICulture-eigenschap van de huidige thread voor alle
        '''  resourcetoewijzingen die gebruik maken van deze sterk getypte resourceklasse.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property book_blue_open_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book_blue_open_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property books_blue_edit_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("books_blue_edit_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property box_closed_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_closed_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property box_into_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_into_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property box_white_surprise_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_white_surprise_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property businessman3_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("businessman3_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property cabinet_warning_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cabinet_warning_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property calendar_31_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_31_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property calendar_clock2_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_clock2_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property car_compact_grey_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("car_compact_grey_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property car_convertible_blue_airmail_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("car_convertible_blue_airmail_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property car_sedan_blue_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("car_sedan_blue_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property cash_register_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cash_register_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property chart_bar_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_bar_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property chart_column_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_column_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property chart_pie_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_pie_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property clock2_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clock2_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property cloud_computing_updown_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud_computing_updown_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property cubes_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cubes_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property cubes_blue_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cubes_blue_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property data_table_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_table_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_calendar_31_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_calendar_31_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_chart_pie2_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_chart_pie2_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_clock2_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_clock2_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_edit_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_edit_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder_document_view_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_document_view_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property folder2_blue_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder2_blue_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property form_blue_3D_104x104___Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("form_blue_3D_104x104___Copy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property funnel_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("funnel_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property gears_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gears_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property haynes_pro_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haynes_pro_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property IconClock_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IconClock_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property ideal_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ideal_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property index_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("index_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property invoice_euro_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("invoice_euro_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property klantenvertellen_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klantenvertellen_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property location_pin_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("location_pin_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property logo_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property mail_server_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mail_server_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property memorystick_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("memorystick_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property notebook3_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notebook3_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property notebook3_calendar_31_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notebook3_calendar_31_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property notebook3_into_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notebook3_into_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property notebook3_out_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notebook3_out_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property office_building_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("office_building_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property office_buildings_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("office_buildings_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property pencil_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pencil_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property presentation_chart_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("presentation_chart_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property printer_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property rdw_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rdw_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property safe_into_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("safe_into_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property safe_out_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("safe_out_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property shopping_cart_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("shopping_cart_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property symbol_euro_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("symbol_euro_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property tile_clock_cancel_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tile_clock_cancel_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property tile_clock_ok_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tile_clock_ok_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property users_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("users_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property users_airmail_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("users_airmail_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property wheel_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wheel_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Zoekt een gelocaliseerde resource van het type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property wrench_104x104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wrench_104x104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
