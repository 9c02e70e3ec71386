Imports System.Runtime.CompilerServices

Namespace Extensions
    ''' <summary>ToInt(default) on text and enum values, handing on to EcGlobalFunctions.ToInt.</summary>
    Public Module ToIntExtension
        ''' <summary>
        ''' Called as text.ToInt(0); parsing and when defaultValue is returned are left entirely to
        ''' EcGlobalFunctions.ToInt.
        ''' </summary>
        <Extension()>
        Public Function ToInt(value As String, defaultValue As Integer) As Integer
            Return Prinevia.EasyCore.EcGlobalFunctions.ToInt(value, defaultValue)
        End Function

        ''' <summary>
        ''' Accepts any enum value boxed as [Enum], so enum fields can call ToInt without a cast.
        ''' </summary>
        <Extension()>
        Public Function ToInt(value As [Enum], defaultValue As Integer) As Integer
            Return Prinevia.EasyCore.EcGlobalFunctions.ToInt(value, defaultValue)
        End Function
    End Module
End Namespace
