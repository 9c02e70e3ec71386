' Holds one business relation's contact, address, bank and payment-term data as a bindable object.
' Each editable property has a private field, and its setter raises PropertyChanged with the
' property name, which is taken by reflection from the setter itself. An instance is either built
' empty and filled through setters, or built from a DataRow, which writes the fields directly and
' so raises no events. Creditors and debtors are looked up through delegates stored on an
' EbContext, so whoever sets those delegates supplies the data access. Each shared getter throws
' EbException when its delegate is missing.
Imports System.ComponentModel
Imports System.Reflection

Namespace EasyBook
    Public Class EbRelatie
        Implements INotifyPropertyChanged
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Derives the property name from the calling setter's method name. A property setter
        ''' compiles to a method such as "set_Naam", so splitting on the underscore and taking
        ''' element 1 yields "Naam". It only works when given the setter's own MethodBase; a method
        ''' name without an underscore would make index 1 throw IndexOutOfRangeException.
        ''' </summary>
        Private Sub NotifyPropertyChanged(ByVal method As MethodBase)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(method.Name.Split("_"c)(1)))
        End Sub

        Private m_relatienr As Integer = 0
        Private m_naam As String = ""
        Public Property Relatienr As Integer
            Get
                Return m_relatienr
            End Get
            Set(ByVal value As Integer)
                ' The event is raised only when the value actually changes; most setters below
                ' repeat this guard.
                If value <> m_relatienr Then
                    m_relatienr = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Public Property Naam As String
            Get
                Return m_naam
            End Get
            Set(ByVal value As String)
                ' VB string comparison treats Nothing and "" as equal, so assigning Nothing while
                ' the name is "" raises no event and the field keeps "".
                If value <> m_naam Then
                    m_naam = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unlike most string fields here, this one and m_contactpersoon have no initializer, so
        ''' they start as Nothing.
        ''' </summary>
        Private m_naamVerkort As String
        Public Property NaamVerkort As String
            Get
                Return m_naamVerkort
            End Get
            Set(ByVal value As String)
                ' Unlike the guarded setters, this one stores and notifies on every assignment,
                ' even when the value is unchanged.
                m_naamVerkort = value
                NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
            End Set
        End Property

        Private m_contactpersoon As String
        Public Property Contactpersoon As String
            Get
                Return m_contactpersoon
            End Get
            Set(ByVal value As String)
                ' Also notifies on every assignment, with no change check.
                m_contactpersoon = value
                NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
            End Set
        End Property

        Private m_straat As String = ""
        Public Property Straat As String
            Get
                Return m_straat
            End Get
            Set(ByVal value As String)
                If value <> m_straat Then
                    m_straat = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_huisnr As String = ""
        Public Property Huisnr As String
            Get
                Return m_huisnr
            End Get
            Set(ByVal value As String)
                If value <> m_huisnr Then
                    m_huisnr = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        ''' <summary>
        ''' Joins street and house number with one space, e.g. "Kerkstraat" and "12a" give
        ''' "Kerkstraat 12a"; with both empty the result is a single space. Changing Straat or
        ''' Huisnr raises no PropertyChanged for this property.
        ''' </summary>
        Public ReadOnly Property StraatHuisnr As String
            Get
                Return m_straat & " " & m_huisnr
            End Get
        End Property

        Private m_postcode As String = ""
        Public Property Postcode As String
            Get
                Return m_postcode
            End Get
            Set(ByVal value As String)
                If value <> m_postcode Then
                    m_postcode = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_plaats As String = ""
        Public Property Plaats As String
            Get
                Return m_plaats
            End Get
            Set(ByVal value As String)
                If value <> m_plaats Then
                    m_plaats = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as StraatHuisnr: "1234 AB" and "Utrecht" give "1234 AB Utrecht".
        ''' </summary>
        Public ReadOnly Property PostcodePlaats As String
            Get
                Return m_postcode & " " & m_plaats
            End Get
        End Property

        Private m_land As String = ""
        Public Property Land As String
            Get
                Return m_land
            End Get
            Set(ByVal value As String)
                If value <> m_land Then
                    m_land = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_banknr As String = ""
        Public Property Banknr As String
            Get
                Return m_banknr
            End Get
            Set(ByVal value As String)
                If value <> m_banknr Then
                    m_banknr = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_gironr As String = ""
        Public Property Gironr As String
            Get
                Return m_gironr
            End Get
            Set(ByVal value As String)
                If value <> m_gironr Then
                    m_gironr = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        ''' <summary>
        ''' Builds a label from whichever numbers are non-blank after trimming, treating Nothing as
        ''' empty. Bank " 123 " with a blank giro gives "B: 123"; both set gives "B: 123 / G: 456";
        ''' only a giro gives "G: 456"; neither gives "".
        ''' </summary>
        Public ReadOnly Property BankGiro As String
            Get
                Dim bg As String = ""
                If If(Banknr, "").Trim() <> "" Then
                    bg = "B: " & If(Banknr, "").Trim()
                End If
                If If(Gironr, "").Trim() <> "" Then
                    If bg <> "" Then
                        bg &= " / G: " & If(Gironr, "").Trim()
                    Else
                        bg = "G: " & If(Gironr, "").Trim()
                    End If
                End If
                Return bg
            End Get
        End Property

        Private m_telefoonnummer As String = ""
        Public Property Telefoonnummer As String
            Get
                Return m_telefoonnummer
            End Get
            Set(ByVal value As String)
                If value <> m_telefoonnummer Then
                    m_telefoonnummer = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_betaaltermijn As Integer = 0
        Public Property Betaaltermijn As Integer
            Get
                Return m_betaaltermijn
            End Get
            Set(ByVal value As Integer)
                If value <> m_betaaltermijn Then
                    m_betaaltermijn = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_krediettermijn As Integer = 0
        ''' <summary>
        ''' The raised property name is "krediettermijn" in lower case, because it comes from this
        ''' setter's method name; listeners must match that casing.
        ''' </summary>
        Public Property krediettermijn As Integer
            Get
                Return m_krediettermijn
            End Get
            Set(ByVal value As Integer)
                If value <> m_krediettermijn Then
                    m_krediettermijn = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_betalingskorting As Double = 0.0
        Public Property Betalingskorting As Double
            Get
                Return m_betalingskorting
            End Get
            Set(ByVal value As Double)
                ' The Double comparison is exact, so any difference, however small, raises an
                ' event.
                If value <> m_betalingskorting Then
                    m_betalingskorting = value
                    NotifyPropertyChanged(MethodInfo.GetCurrentMethod())
                End If
            End Set
        End Property

        Private m_grootboekNummer As Integer = 0
        Public Property GrootboekNummer As Integer
            Get
                Return m_grootboekNummer
            End Get
            Set(ByVal value As Integer)
                ' This setter raises no PropertyChanged, so bindings are not told when
                ' GrootboekNummer changes.
                m_grootboekNummer = value
            End Set
        End Property

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Passing Nothing leaves every field at its initializer default.
        ''' </summary>
        Public Sub New(ByVal dr As DataRow)
            FillByDatarow(dr)
        End Sub

        ''' <summary>
        ''' Copies columns straight into the fields and bypasses the setters, so no PropertyChanged
        ''' is raised. Each value is converted implicitly by late binding. Every named column must
        ''' therefore exist in the row and hold a value convertible to its field's type, or an
        ''' exception is thrown.
        ''' </summary>
        Private Sub FillByDatarow(ByVal dr As DataRow)
            If dr IsNot Nothing Then
                m_relatienr = dr("Relatienr")
                m_naam = dr("Naam")
                m_naamVerkort = dr("NaamVerkort")
                m_contactpersoon = dr("Contactpersoon")
                m_straat = dr("Straat")
                m_huisnr = dr("Huisnr")
                m_postcode = dr("Postcode")
                m_plaats = dr("Plaats")
                m_land = dr("Land")
                m_banknr = dr("Banknr")
                m_gironr = dr("Gironr")
                m_telefoonnummer = dr("Telefoonnummer")
                m_betaaltermijn = dr("Betaaltermijn")
                ' The "Krediettermijn" column fills the field behind the lower-case krediettermijn
                ' property.
                m_krediettermijn = dr("Krediettermijn")
                m_betalingskorting = dr("Betalingskorting")
                m_grootboekNummer = dr("Grootboeknummer")
            End If
        End Sub

        ''' <summary>
        ''' Returns whatever the context's GetCrediteur delegate returns for the number; this class
        ''' does no data access itself. Throws EbException when the delegate has not been set.
        ''' </summary>
        Public Shared Function GetCrediteur(ByVal context As EbContext, ByVal crediteurnr As Integer) As EbRelatie
            If context.Delegates.GetCrediteur Is Nothing Then
                Throw New EbException("Delegate voor GetCrediteur is niet gezet!")
            End If
            Return context.Delegates.GetCrediteur.Invoke(crediteurnr)
        End Function

        Public Shared Function GetDebiteur(ByVal context As EbContext, ByVal debiteurnr As Integer) As EbRelatie
            If context.Delegates.GetDebiteur Is Nothing Then
                Throw New EbException("Delegate voor GetDebiteur is niet gezet!")
            End If
            Return context.Delegates.GetDebiteur.Invoke(debiteurnr)
        End Function

        ''' <summary>
        ''' Batch form: the delegate receives the whole list and returns relations keyed by number.
        ''' How missing numbers are represented is up to the delegate.
        ''' </summary>
        Public Shared Function GetCrediteuren(ByVal context As EbContext, ByVal crediteurnrs As List(Of Integer)) As Dictionary(Of Integer, EbRelatie)
            If context.Delegates.GetCrediteuren Is Nothing Then
                Throw New EbException("Delegate voor GetCrediteur is niet gezet!")
            End If
            Return context.Delegates.GetCrediteuren.Invoke(crediteurnrs)
        End Function

        ''' <summary>
        ''' Debtor counterpart of GetCrediteuren, with the same missing-delegate check.
        ''' </summary>
        Public Shared Function GetDebiteuren(ByVal context As EbContext, ByVal debiteurnrs As List(Of Integer)) As Dictionary(Of Integer, EbRelatie)
            If context.Delegates.GetDebiteuren Is Nothing Then
                Throw New EbException("Delegate voor GetDebiteur is niet gezet!")
            End If
            Return context.Delegates.GetDebiteuren.Invoke(debiteurnrs)
        End Function

    End Class

End Namespace
