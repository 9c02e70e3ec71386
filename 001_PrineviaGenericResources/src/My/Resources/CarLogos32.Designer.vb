Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class CarLogos32

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Prinevia.GenericResources.CarLogos32", GetType(CarLogos32).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property AC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AC", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Acura() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Acura", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Alfa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Alfa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Aston_Martin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Aston_Martin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Audi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Audi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Bentley() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bentley", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property BMW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BMW", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Bugatti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bugatti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Buick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Buick", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Cadillac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cadillac", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Chevrolet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chevrolet", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Chrysler() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chrysler", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Citroen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Citroen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Dacia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dacia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Daewoo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Daewoo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Daihatsu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Daihatsu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Daimler() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Daimler", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Datsun() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Datsun", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property De_Lorean() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("De_Lorean", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Detomaso() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Detomaso", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Dodge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dodge", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Ducati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ducati", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Eagle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Eagle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Ferrari() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ferrari", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Fiat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fiat", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Ford() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ford", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Freightliner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Freightliner", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Geo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Geo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property GMC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GMC", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Holden() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Holden", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Honda() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Honda", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Hummer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hummer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Hyundai() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hyundai", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Infiniti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Infiniti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Innocenti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Innocenti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Isuzu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Isuzu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Iveco() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Iveco", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Jaguar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Jaguar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Jeep() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Jeep", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Kawasaki() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kawasaki", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Kenworrh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kenworrh", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Kia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lada() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lada", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lamborghini() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lamborghini", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lancia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lancia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Land_Rover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Land_Rover", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property LDV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LDV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lexus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lexus", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lincoln() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lincoln", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Lotus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lotus", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property MAN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MAN", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Maserati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Maserati", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Mazda() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mazda", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Mercedes_Benz() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mercedes_Benz", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Mercury() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mercury", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Merkur() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Merkur", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property MG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Mini() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mini", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Mitsubishi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mitsubishi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Nissan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Nissan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Oldsmobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Oldsmobile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Opel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Opel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Panoz() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Panoz", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Peterbilt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Peterbilt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Peugeot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Peugeot", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Plymouth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plymouth", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Pontiac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pontiac", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Porsche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Porsche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Ram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ram", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Renault() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Renault", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Roll_Royce() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Roll_Royce", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Rover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rover", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Saab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Saab", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Saturn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Saturn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Scania() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scania", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Scion() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scion", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Seat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Seat", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Skoda() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Skoda", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Smart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Smart", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Ssang_Yong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ssang_Yong", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Studebaker() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Studebaker", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Subaru() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Subaru", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Suzuki() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Suzuki", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Tata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tata", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Toyota() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Toyota", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Triumph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Triumph", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Vauxhall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Vauxhall", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Volkswagen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volkswagen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Volvo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volvo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Yugo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Yugo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
