' Holds an SMS text and its recipient and renders them as a small standalone HTML page. ToHtml
' puts the recipient in a one-row table and the text in a pre block, so line breaks in the message
' are kept. Both values are HTML-encoded first, so markup characters in them show as plain text.
Imports System.Net
Imports System.Text
Imports Prinevia.QuickORM

Namespace Communication

  <Serializable()>
  Public Class EcSmsMessage

    Public Property Message As String
    Public Property Destination As String

    Public Function ToHtml() As String
      Dim returnValue As New StringBuilder()

      returnValue.AppendLine("<html>")
      returnValue.AppendLine("<head>")
      returnValue.AppendLine("<style>")
      returnValue.AppendLine("body { font-family:Arial; font-size:10pt; }")
      returnValue.AppendLine("table { width:100%; }")
      returnValue.AppendLine("td { font-family:Arial; font-size:10pt; font-weight:bold; }")
      returnValue.AppendLine("</style>")
      returnValue.AppendLine("</head>")
      returnValue.AppendLine("<body>")
      returnValue.AppendLine("<table>")
      returnValue.AppendFormat("<tr><td>Ontvanger</td><td>:</td><td>{0}</td></tr>", WebUtility.HtmlEncode(Destination))
      returnValue.AppendLine("</table>")
      returnValue.AppendLine("<pre>")
      returnValue.AppendLine(WebUtility.HtmlEncode(Message))
      returnValue.AppendLine("</pre>")
      returnValue.AppendLine("</body>")
      returnValue.AppendLine("</html>")

      Return returnValue.ToString

    End Function

  End Class

End Namespace
