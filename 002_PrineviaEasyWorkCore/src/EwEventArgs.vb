''' <summary>
''' Argument classes that carry data from a sender to its handlers. ClosedEventArgs is a form-closed
''' event that also carries a Tag string. DataItemEventArgs carries an object along with an Actions
''' value. The other classes hold customer, supplier, work-order, vehicle, address and article
''' settings. They share no state: the sender fills each one and the receiver reads it. Two classes
''' do work on assignment: VoertuigGegevensEventArgs derives Meldcode when Chassisnr is set, and
''' WerkorderEventArgs clamps its numbers when it is constructed.
''' </summary>
Public Class ClosedEventArgs
    Inherits System.Windows.Forms.FormClosedEventArgs

    ''' <summary>
    ''' The close reason goes to the base class unchanged, and Tag starts as Nothing until the
    ''' sender sets it.
    ''' </summary>
    Public Sub New(ByVal reason As System.Windows.Forms.CloseReason)
        MyBase.New(reason)
    End Sub

    Public Property Tag As String
End Class

Public Class DataItemEventArgs
    Inherits EventArgs

    Public Enum Actions
        Unchanged
        Changed
        Added
        Deleted
    End Enum

    ''' <summary>
    ''' This is the only constructor, so Action and Data always take the passed values, and the
    ''' initializers on those properties are overwritten.
    ''' </summary>
    Public Sub New(ByVal [action] As Actions, ByVal data As Object)
        Me.Action = [action]
        Me.Data = data
    End Sub

    Public Property Action As Actions = Actions.Unchanged
    Public Property Data As Object = Nothing
End Class

Public Class LeverancierViewEventArgs
    Inherits EventArgs

    Public Sub New()
        Me.Leveranciernr = 0
    End Sub
    Public Property Leveranciernr As Integer
    Public Property Tag As String
End Class

Public Class KlantViewEventArgs
    Inherits EventArgs

    Public Sub New()
        Me.Klantnr = 0
    End Sub
    Public Property Klantnr As Integer
    Public Property Tag As String
End Class

Public Class VoertuigGegevensEventArgs
    Inherits EventArgs
    Private fChassisnr As String = ""

    Public Property Kenteken As String
    Public Property Duplicaatcode As String

    Public Property Chassisnr As String
        Get
            Return fChassisnr
        End Get
        Set(value As String)
            fChassisnr = value
            ' The value is stored before the lookup. Meldcode is replaced only when the value is
            ' non-empty and MeldcodeUitChassisnummer returns a non-empty code. Setting Nothing, an
            ' empty string, or a number that yields no code keeps any earlier Meldcode.
            If String.IsNullOrEmpty(value) = False Then
                Dim oFirmamerk As String = Prinevia.EasyWork.Business.Functions.GenericFunctions.MeldcodeUitChassisnummer(fChassisnr)
                If String.IsNullOrEmpty(oFirmamerk) = False Then Me.Meldcode = oFirmamerk
            End If
        End Set
    End Property

    Public Property Tellerstand As Integer
    Public Property Tellersoort As String
    Public Property Meldcode As String
End Class

Public Class WerkorderEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' A negative number is clamped to zero, so werkordernr -5 gives Werkordernr 0. Zero and
    ''' positive values are kept as given.
    ''' </summary>
    Public Sub New(ByVal werkordernr As Integer, ByVal klantnr As Integer, ByVal werkorderEinde As Enums.EwWerkorderActie)
        If werkordernr < 0 Then
            Me.Werkordernr = 0
        Else
            Me.Werkordernr = werkordernr
        End If
        If klantnr < 0 Then
            Me.Klantnr = 0
        Else
            Me.Klantnr = klantnr
        End If
        Me.OrderActie = werkorderEinde
    End Sub

    Public Property Werkordernr As Integer = 0
    Public Property Klantnr As Integer = 0

    Public Property OrderActie As Enums.EwWerkorderActie = Enums.EwWerkorderActie.Opgeslagen
End Class

Public Class EwAdres

    Public ReadOnly Property Straat() As String
        Get
            Return _Straat
        End Get
    End Property
    Private _Straat As String
    Public ReadOnly Property Nr() As String
        Get
            Return _Nr
        End Get
    End Property
    Private _Nr As String
    Public ReadOnly Property Postcode() As String
        Get
            Return _Postcode
        End Get
    End Property
    Private _Postcode As String
    Public ReadOnly Property Plaats() As String
        Get
            Return _Plaats
        End Get
    End Property
    Private _Plaats As String
    Public ReadOnly Property Land() As String
        Get
            Return _Land
        End Get
    End Property
    Private _Land As String

    Public Sub New(ByVal straat As String, ByVal nr As String, ByVal postcode As String, ByVal plaats As String, ByVal land As String)
        Me._Straat = straat
        Me._Nr = nr
        Me._Postcode = postcode
        Me._Plaats = plaats
        Me._Land = land
    End Sub

    ''' <summary>
    ''' Each read builds a new instance, so two Empty results are separate objects. Land is
    ''' "Nederland" and every other part is an empty string.
    ''' </summary>
    Public Shared ReadOnly Property Empty As EwAdres
        Get
            Return New EwAdres("", "", "", "", "Nederland")
        End Get
    End Property

End Class

Public Class EwArtikelbeheerArguments
    Public Sub New()

    End Sub
    ''' <summary>
    ''' InternArtikelnr has no initializer and starts at 0, whereas Artikelnr starts as an empty
    ''' string rather than Nothing.
    ''' </summary>
    Public Property InternArtikelnr As Integer
    Public Property Artikelnr As String = String.Empty
    Public Property LabelMode As Boolean = True
    Public Property CloseDirectly As Boolean = False
    Public Property MaakNieuwArtikel As Boolean = False
    Public Property CallingRowHandle As Integer = -1
End Class
