<Serializable>
Public Class EcPropertyItem(Of t)
    Implements System.ComponentModel.INotifyPropertyChanged


    '! Event dat gefired moet worden als er een property is gewijzigd
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ' Om property changed events te fire'n MoveRecord de onderstaande code overnemen.
    ''' <summary>
    ''' Raise property changed
    ''' </summary>
    ''' <param name="method"></param>
    Private Sub NotifyPropertyChanged(method As System.Reflection.MethodBase)
        ' Called from inside a setter, the method is named "set_Description", so part 1 is
        ' "Description". A property name containing an underscore would be cut short.
        Dim newEventName As String = method.Name.Split("_"c)(1)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(newEventName))
    End Sub

    Public Sub New()
        'De lege versie van de constructor
    End Sub

    Public Sub New(description As String, value As t)
        m_description = description
        m_value = value
    End Sub

    '! Member variable
    Private m_value As t
    Private m_description As String

    ''' <summary>
    ''' Setting Value never raises PropertyChanged.
    ''' </summary>
    Public Property Value As t
        Get
            Return m_value
        End Get
        Set(value As t)
            m_value = value
        End Set
    End Property
    Public Property Description As String
        Get
            Return m_description
        End Get
        Set(value As String)
            ' VB string <> treats Nothing and "" as equal, so that change raises no event.
            Dim changed As Boolean = m_description <> value
            m_description = value
            If changed Then
                NotifyPropertyChanged(System.Reflection.MethodBase.GetCurrentMethod())
            End If
        End Set
    End Property

    Overrides Function ToString() As String
        ' Returns Nothing while no description is set.
        Return Description
    End Function

End Class
