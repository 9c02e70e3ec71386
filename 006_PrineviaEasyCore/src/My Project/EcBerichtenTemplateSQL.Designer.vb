Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The SQL of the message templates (EcBerichtenTemplate), from EcBerichtenTemplateSQL.resx.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module EcBerichtenTemplateSQL

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Prinevia.EasyCore.EcBerichtenTemplateSQL", GetType(EcBerichtenTemplateSQL).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GetBerichtenTemplatesData() As String
            Get
                Return ResourceManager.GetString("GetBerichtenTemplatesData")
            End Get
        End Property

        Friend ReadOnly Property GetBerichtenTemplatesDataFields() As String
            Get
                Return ResourceManager.GetString("GetBerichtenTemplatesDataFields")
            End Get
        End Property
    End Module
End Namespace
