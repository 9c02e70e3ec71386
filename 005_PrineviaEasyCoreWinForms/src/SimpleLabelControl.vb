Partial Public Class SimpleLabelControl

#Region "Designer-ondersteuning"
    'Haal de start-waarden  op uit de constructor, zo zijn ze desginer-onafhankelijk in te stellen.


    Private Shared _DefaultFont As New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular)

    'if it equals the defaultvalue; The designer will not serialize it.
    <ComponentModel.DefaultValue(True)>
    Public Overrides Property AutoSize As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(value As Boolean)
            MyBase.AutoSize = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning Nothing sets the shared Tahoma 9.75 default instead of the inherited font. One
    ''' Font instance is shared by every label.
    ''' </summary>
    Public Overrides Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Font)
            If value Is Nothing Then
                MyBase.Font = _DefaultFont 'If the default is resend the default value.
            Else
                MyBase.Font = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Goes through the Font setter, so a reset restores the shared default, not the parent's font.
    ''' </summary>
    Public Overrides Sub ResetFont()
        Me.Font = Nothing
    End Sub
    'if it equals the defaultvalue; The designer will not serialize it.
    Public Function ShouldSerializeFont() As Boolean
        ' The font is serialized only when it differs from the shared default.
        Dim defaultFont = _DefaultFont
        Return Not Me.Font.Equals(defaultFont)
    End Function

    Public Sub New()
        MyBase.New()
        MyBase.Font = _DefaultFont
        MyBase.AutoSize = True

    End Sub
#End Region

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

End Class
