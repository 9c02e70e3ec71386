#If _MyType <> "Empty" Then

Namespace My
    ''' <summary>
    ''' Returns an instance of the InteropToolbox object
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Module MyInteropToolbox
        ''' <summary>
        ''' Created once when the module is first used, and every property read returns that same
        ''' instance.
        ''' </summary>
        Dim _toolbox As New Microsoft.InteropFormTools.InteropToolbox
        ''' <summary>
        ''' Returns the InteropToolbox instance.
        ''' </summary>
        Public ReadOnly Property InteropToolbox() As Microsoft.InteropFormTools.InteropToolbox
            Get
                Return _toolbox
            End Get
        End Property
    End Module
End Namespace

#End If
