Imports System.Web.UI.WebControls
Imports System.Web.UI


Namespace Web
''' <summary>
''' Biedt enkele standaard methodes voor het aanspreken van web-pagina's
''' </summary>
''' <remarks></remarks>
''' <version number="1.0" date="2005-08-02">
''' Eerste release. 
''' </version>
Public Class IxnotiaWebPage
    Inherits System.Web.UI.Page


    Public ReadOnly Property BodyControl() As System.Web.UI.HtmlControls.HtmlGenericControl
        Get
            ' Only the page's direct child controls are searched. A body or head tag is found only
            ' when it is a server control at that level.
            Return FindGenericControlByTagName("body")
        End Get
    End Property

    Public ReadOnly Property HeaderControl() As System.Web.UI.HtmlControls.HtmlGenericControl
        Get
            Return FindGenericControlByTagName("head")
        End Get
    End Property

    Public ReadOnly Property Referrer() As String
        Get
            ' UrlReferrer is Nothing when the browser sends no referrer or it cannot be parsed.
            ' Referrer then returns Nothing as well.
            If Me.Request.UrlReferrer Is Nothing Then
                Return Nothing

            Else
                Return Me.Request.UrlReferrer.ToString

            End If

        End Get
    End Property

    ''' <summary>
    ''' Haalt de afgeleide pagina op, te vinden in de eigenschap <c>SCRIPT_NAME</c>. In deze 
    ''' eigenschap van de Request.ServerVariables zit de opgeroepen URL maar we
    ''' zijn geïnteresseerd in de eigenlijke pagina (naam).
    ''' </summary>
    ''' <value>afgeleide pagina</value>
    ''' <returns>afgeleide pagina</returns>
    ''' <remarks>
    ''' De eigenschappen <c>SCRIPT_NAME</c>, <c>SCRIPT_NAME</c> en <c>APPL_PATH</c> zijn ontleend
    ''' aan de link: http://www.webcreations.nl/Tutorials/ASPNET/paden.aspx
    ''' <example>
    ''' <code>
    ''' Response.Write(IxnotiaWebPage.ShortScriptName); 
    ''' </code>
    ''' </example>
    ''' </remarks>
    Public ReadOnly Property ScriptName() As String
        Get
            Return Me.Request.ServerVariables("SCRIPT_NAME")
        End Get
    End Property

    ''' <summary>
    ''' Haalt de afgeleide pagina op alsmede kortom de extensie.
    ''' </summary>
    ''' <value>afgeleide pagina (zonder extensie)</value>
    ''' <returns>Afgeleide pagina (zonder extensie)</returns>
    ''' <remarks>
    ''' De code is ontleend aan een artikel op DevLib.net:
    ''' http://www.devlib.net/net/articles/VS_NET/ModuleCheck/
    ''' </remarks>
    Public ReadOnly Property ShortScriptName() As String
        Get
            Dim script As String = Me.ScriptName

            ' Example: "/app/sub/page.aspx" gives the text after the last slash, "page.aspx". The
            ' second step cuts it at the first dot, giving "page".
            If script.IndexOf("/") >= 0 Then
                script = script.Substring(script.LastIndexOf("/") + 1)
            End If
            If script.IndexOf(".") >= 0 Then
                script = script.Substring(0, script.IndexOf("."))
            End If

            Return script

        End Get
    End Property

    Public ReadOnly Property UrlPath() As String
        Get
            Dim path As String = Me.Request.Url.AbsoluteUri
            ' Keeps everything up to and including the last slash, which drops the page name.
            path = path.Substring(0, (path.LastIndexOf("/") + 1))
            Return path
        End Get
    End Property

    ''' <summary>
    ''' Voegt JavaScript toe aan de onLoad event van de BODY-tag.
    ''' </summary>
    ''' <param name="script">Aan te vullen script/javascript.</param>
    ''' <remarks></remarks>
    Public Sub AddScriptToOnLoad(ByVal script As String)

        If Me.BodyControl IsNot Nothing Then
            ' The script is appended without a separator, so each piece should end with ";".
            Me.BodyControl.Attributes("onLoad") &= script

        End If

    End Sub

    ''' <summary>
    ''' Voegt javascript (.js) file code toe aan de head (HeaderControls)
    ''' </summary>
    ''' <param name="script">Javascript</param>
    ''' <remarks>
    ''' Het script wordt verwerkt als:
    ''' <code>
    ''' <![CDATA[
    ''' <script language="javascript" src="{0}">
    ''' </script>
    ''' ]]>
    ''' </code></remarks>
    Public Sub IncludeJavaScriptFile(ByVal script As String)

        Dim jscript As New System.Web.UI.HtmlControls.HtmlGenericControl("script")

        jscript.Attributes.Add("language", "javascript")
        jscript.Attributes.Add("src", script)
        ' Page.Header is Nothing unless the head tag has runat="server".
        Me.Header.Controls.Add(jscript)
    End Sub

    ''' <summary>
    ''' Checkt of de aanroepende pagina req. is (source)-
    ''' </summary>
    ''' <param name="urlPart">Deel van een url</param>
    ''' <returns>True geindirect</returns>
    ''' <remarks></remarks>
    ''' <example>
    ''' If Me.CheckReferrer("default.aspx")
    ''' </example>
    Public Function CheckReferrer(ByVal urlPart As String) As Boolean

        If Me.Referrer Is Nothing Then
            Return False

        Else
            ' This is a case-sensitive substring test on the whole referrer, query string
            ' included.
            Return Me.Referrer.Contains(urlPart)

        End If

    End Function

    Public Function FindButton(ByVal id As String) As Button

        ' Page.FindControl searches only the page's own naming container. Controls inside other
        ' naming containers are not found.
        Dim frmControl As Object = FindControl(id)

        If frmControl Is Nothing Then
            Return Nothing

        ElseIf TypeOf frmControl Is Button Then
            Return DirectCast(frmControl, Button)

        Else
            Return Nothing

        End If

    End Function

    Public Function FindGenericControlByTagName(ByVal tagName As String) As System.Web.UI.HtmlControls.HtmlGenericControl

        For Each ctrl As System.Web.UI.Control In Me.Controls

            If TypeOf ctrl Is System.Web.UI.HtmlControls.HtmlGenericControl Then

                Dim htmlCtrl As System.Web.UI.HtmlControls.HtmlGenericControl = DirectCast(ctrl, System.Web.UI.HtmlControls.HtmlGenericControl)

                ' The comparison ignores case, so "BODY" matches "body".
                If htmlCtrl.TagName.ToUpper = tagName.ToUpper Then
                    Return htmlCtrl

                End If

            End If

        Next

        Return Nothing

    End Function


    Public Function FindScriptManager() As ScriptManager

        ' Only direct children of the server form are checked. Me.Form is Nothing when the page
        ' has no server form.
        For Each ctrl As Control In Me.Form.Controls

            If TypeOf ctrl Is ScriptManager Then
                Return DirectCast(ctrl, ScriptManager)

            End If

        Next

        Return Nothing

    End Function

    Public Function GetNumericParameterValue(ByVal key As String) As Integer

        Dim returnValue As Integer
        ' Request.Params merges the query string, form, cookies and server variables.
        Dim checkvalue As String = Me.Request.Params(key)

        If Integer.TryParse(checkvalue, returnValue) Then
            Return returnValue
        Else
            ' A missing or non-numeric value gives -1, so a real -1 cannot be told apart from an
            ' invalid one.
            Return -1
        End If

    End Function

End Class
End Namespace
