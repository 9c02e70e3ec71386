' Handles one web API request on top of an HttpContext. ApiContext parses the request path into an
' ApiCommandInfo when constructed, then offers helpers that set the HTTP status, disable caching
' and write an ApiResponse envelope as JSON through MainLib.SerializeJSON. Result writes arbitrary
' data as JSON without an envelope, status change or cache headers, and GetRequestData returns the
' raw request body.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Web

Namespace WebApi

    Public Class ApiCommandInfo
        Private m_commandName As String
        Private m_parameters As New List(Of String)

        Public ReadOnly Property CommandName() As String
            Get
                Return m_commandName
            End Get
        End Property

        Public ReadOnly Property Parameters() As List(Of String)
            Get
                Return m_parameters
            End Get
        End Property

        ''' <summary>
        ''' Only PathInfo is parsed: a PathInfo of /Orders/12/Items becomes command orders with
        ''' parameters 12 and items, all lowercased. Split always returns at least one element, so
        ''' an empty path yields an empty command with no parameters, and a trailing slash adds an
        ''' empty parameter.
        ''' </summary>
        Public Sub New(request As HttpRequest)
            Dim path As String = request.PathInfo()
            Dim query As System.Collections.Specialized.NameValueCollection = request.QueryString

            If path.StartsWith("/") Then
                path = path.Substring(1)
            End If

            Dim pathParts As String() = path.ToLower().Split("/"c)

            If pathParts.Count > 0 Then
                m_commandName = pathParts(0)

                If pathParts.Count > 1 Then
                    m_parameters.AddRange(pathParts.Skip(1))
                End If
            End If
        End Sub
    End Class

    Public Class ApiContext
        Private m_context As HttpContext
        Private m_commandInfo As ApiCommandInfo

        Public ReadOnly Property CommandInfo() As ApiCommandInfo
            Get
                Return m_commandInfo
            End Get
        End Property

        Public ReadOnly Property HttpRequestMethod() As String
            Get
                Return m_context.Request.HttpMethod
            End Get
        End Property

        Public Sub New(context As HttpContext)
            m_context = context
            m_commandInfo = New ApiCommandInfo(m_context.Request)
        End Sub

        ''' <summary>
        ''' Sets the content type, then appends the serialized data to whatever the response already
        ''' holds.
        ''' </summary>
        Private Sub WriteJSON(data As Object)
            m_context.Response.ContentType = "application/json"
            m_context.Response.Write(MainLib.SerializeJSON(data))
        End Sub

        ''' <summary>
        ''' Every status helper comes through here, so the envelope's Result equals the HTTP status
        ''' code the helper set; NotFound, for example, writes status 404 and Result 404.
        ''' </summary>
        Private Sub WriteApiResponse(result As Integer, message As String, tag As Object)
            PreventCaching()
            Dim resp As New ApiResponse(result, message, tag)
            WriteJSON(resp)
        End Sub

        ''' <summary>
        ''' Combines a past expiry, no-cache, no-store and revalidation for all caches so that
        ''' clients and proxies do not reuse a status reply.
        ''' </summary>
        Private Sub PreventCaching()
            m_context.Response.Cache.SetExpires(DateTime.UtcNow.AddDays(-1))
            m_context.Response.Cache.SetValidUntilExpires(False)
            m_context.Response.Cache.SetRevalidation(HttpCacheRevalidation.AllCaches)
            m_context.Response.Cache.SetCacheability(HttpCacheability.NoCache)
            m_context.Response.Cache.SetNoStore()
        End Sub

        Public Sub BadRequest(message As String)
            BadRequest(message, Nothing)
        End Sub

        Public Sub BadRequest(message As String, tag As Object)
            ' The status is set before the body is written, since headers go out ahead of the body
            ' once output is flushed.
            m_context.Response.StatusCode = 400
            WriteApiResponse(400, message, tag)
        End Sub

        Public Sub NotFound(message As String)
            NotFound(message, Nothing)
        End Sub

        Public Sub NotFound(message As String, tag As Object)
            m_context.Response.StatusCode = 404
            WriteApiResponse(404, message, tag)
        End Sub

        Public Sub ServerError(message As String)
            ServerError(message, Nothing)
        End Sub

        Public Sub ServerError(message As String, tag As Object)
            m_context.Response.StatusCode = 500
            WriteApiResponse(500, message, tag)
        End Sub

        Public Sub ServerError(ex As Exception)
            ' The client gets a fixed message; the exception text and stack trace go to the trace.
            System.Diagnostics.Trace.TraceError(ex.ToString())
            ServerError("Fout tijdens verwerking")
        End Sub

        Public Sub Ok(message As String)
            Ok(message, Nothing)
        End Sub

        Public Sub Ok(message As String, tag As Object)
            m_context.Response.StatusCode = 200
            WriteApiResponse(200, message, tag)
        End Sub

        ''' <summary>
        ''' Unlike the status helpers, leaves the status code and cache headers as they are.
        ''' </summary>
        Public Sub Result(data As Object)
            WriteJSON(data)
        End Sub

        Public Function GetRequestData() As String
            ' Disposing the reader also closes the request input stream, so the body can be read
            ' once through this method.
            Using sr As System.IO.StreamReader = New System.IO.StreamReader(m_context.Request.InputStream)
                Return sr.ReadToEnd()
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Serialized as the body of every BadRequest, NotFound, ServerError and Ok reply from
    ''' ApiContext.
    ''' </summary>
    Public Class ApiResponse
        ''' <summary>
        ''' Resultaat. Dit komt overeen met de httpresultaat
        ''' </summary>
        Public Property Result() As Integer = 0 ' Geen antwoord (dit mag niet)

        ''' <summary>
        ''' Boodschap. Wat is het probleem geweest
        ''' </summary>
        Public Property Message() As String

        ''' <summary>
        ''' Data die eventueel teruggegeven moet worden
        ''' </summary>
        Public Property Tag() As Object

        ''' <summary>
        ''' constructor om objecten te kunnen mappen onder de api
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(result As Integer, message As String)
            Me.Result = result
            Me.Message = message
        End Sub
        Public Sub New(result As Integer, message As String, tag As Object)
            Me.Result = result
            Me.Message = message
            Me.Tag = tag
        End Sub
    End Class
End Namespace
