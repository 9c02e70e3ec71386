Namespace Web
''' <summary>
''' Builds '^'-delimited response text. The return value is always the first field.
''' </summary>
Public Class IxnotiaWebResponse


    ''' <summary>
    ''' This is 0 until it is set through ReturnValue or ToError.
    ''' </summary>
    Private m_returnValue As Integer

    ''' <summary>
    ''' Geeft de (integer waarde) van de return-waarde terug die als webResponse is teruggestuurd.
    ''' </summary>
    ''' <value>Geretourneerde waarde.</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <version number="1.0" date="2006-03-28">
    ''' Eerste release
    ''' </version>
    Public Property ReturnValue() As Integer
        Get
            Return Me.m_returnValue
        End Get
        Set(ByVal value As Integer)
            Me.m_returnValue = value
        End Set
    End Property


    ''' <summary>
    ''' Bouwt een Web-Response op, waarbij een fout-Code (-1) wordt toegekend
    ''' aan de return-waarde (m_returnValue) en waarbij het meegegeven bericht wordt teruggestuurd als 
    ''' webResponse.
    ''' </summary>
    ''' <param name="message">Bericht dat moet worden opgeslagen/geretourneerd.</param>
    ''' <returns>returnValue^message (-1^message)</returns>
    ''' <remarks>
    ''' De volgorde van de parameters kan eventueel worden omgedraaid, namelijk message^returnValue 
    ''' als methode ToError(ByVal message As String, Optional ByVal returnValue As Integer = -1) As String
    ''' </remarks>
    ''' <version number="1.0" date="2006-03-28">
    ''' Eerste release
    ''' </version>
    Public Function ToError(ByVal message As String) As String
        ' -1 is the fixed error code for responses that carry only a message.
        Return ToError(-1, message)
    End Function

    ''' <summary>
    ''' Bouwt een Web-Response op, waarbij een opgegeven retour-waarde wordt toegekend 
    ''' aan de return-waarde (m_returnValue) en tevens het meegegeven bericht wordt teruggestuurd als 
    ''' webResponse.
    ''' </summary>
    ''' <param name="returnValue">Retour waarde (integer)</param>
    ''' <param name="message">Bericht dat moet worden opgeslagen/geretourneerd.</param>
    ''' <returns>returnValue^message (123^message)</returns>
    ''' <remarks>
    ''' De volgorde van de parameters kan eventueel worden omgedraaid, namelijk message^returnValue 
    ''' als methode ToError(ByVal message As String, Optional ByVal returnValue As Integer = -1) As String
    ''' </remarks>
    ''' <version number="1.0" date="2006-03-28">
    ''' Eerste release
    ''' </version>
    Public Function ToError(ByVal returnValue As Integer, ByVal message As String) As String

        ' Stored on the instance, so a later ToString() returns this value as well.
        Me.m_returnValue = returnValue

        ' The message becomes the single item of the ParamArray overload. The text starts with the
        ' value and "^", and GetDelimitedString builds the rest.
        Return ToString(message)

    End Function

    ''' <summary>
    ''' Geeft een geformatteerde WebResponse terug.
    ''' </summary>
    ''' <returns>returnValue terug</returns>
    ''' <remarks>
    ''' </remarks>
    ''' <version number="1.0" date="2013-03-22">
    ''' Eerste release
    ''' </version>
    Public Overrides Function ToString() As String

        ' Returns only the number, with no delimiter and no items.
        ToString = Me.m_returnValue.ToString()

    End Function

    ''' <summary>
    ''' Bouwt een geformatteerde WebResponse op waarbij de opgegeven sleutels worden gegeven -
    ''' vervolgens gescheiden door het ingestelde scheidingsteken.
    ''' </summary>
    ''' <param name="items">De (array met) sleutels.</param>
    ''' <returns>Geformatteerde tekst van de array.</returns>
    ''' <remarks>
    ''' </remarks>
    ''' <version number="1.0" date="2013-03-22">
    ''' Eerste release
    ''' </version>
    Public Overloads Function ToString(ByVal ParamArray items() As Object) As String

        ' The value always leads, so readers split on the first '^'. An item that contains '^'
        ' cannot be told apart from a separator.
        Return String.Format("{0}^{1}", Me.m_returnValue.ToString(), IxnotiaShared.GetDelimitedString("^", items))

    End Function

End Class
End Namespace
