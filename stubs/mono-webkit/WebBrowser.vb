' A stand-in for the browser engine behind System.Windows.Forms.WebBrowser under Mono, which has no
' working engine on Debian. With MONO_BROWSER_ENGINE=webkit, Mono's Manager loads this assembly
' (mono-webkit) and creates Mono.WebKit.WebBrowser. It is no renderer: it fetches pages over http,
' https and file URLs, keeps the history, answers the document's title, URL, body and last clicked
' link, and shows each link of a page as a LinkLabel. Everything else is unsupported.

Namespace Global.Mono.WebKit

    ''' <summary>
    ''' The class Mono's Manager creates. Visual Basic cannot declare IWebBrowser's CreateNewWindow
    ''' event, whose delegate returns a value, so no Visual Basic class can implement IWebBrowser:
    ''' the EngineProxy attribute hands Mono an Engine behind a StandIn instead.
    ''' </summary>
    <EngineProxy()> _
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> _
    Friend Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New StandIn(New Engine(), serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>
    ''' Answers as an interface of Mono.WebBrowser (and the WebBrowser proxy as IWebBrowser): each
    ''' call runs the target's public member of the same name and signature. A member the target
    ''' lacks is unsupported: it does nothing and returns its type's default.
    ''' </summary>
    Friend Class StandIn
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly target As Object

        Public Sub New(ByVal target As Object, ByVal type As Type)
            MyBase.New(type)
            Me.target = target
        End Sub

        Public Shared Function [For](Of T)(ByVal target As Object) As T
            Return CType(New StandIn(target, GetType(T)).GetTransparentProxy(), T)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser)
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim called = CType(msg, IMethodCallMessage)
            Dim returnType = CType(called.MethodBase, MethodInfo).ReturnType
            Dim member = target.GetType().GetMethod(called.MethodName, CType(called.MethodSignature, Type()))
            Dim result As Object = Nothing
            If member IsNot Nothing Then
                result = member.Invoke(target, called.Args)
            ElseIf returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(returnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, called.LogicalCallContext, called)
        End Function
    End Class

    ''' <summary>The members of IWebBrowser and INavigation that Mono's WebBrowser and Form1 reach.</summary>
    Friend Class Engine
        Private Const Options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Private host As Control
        Private page As Node
        Private history As New List(Of String)
        Private index As Integer = -1
        Private newWindow As CreateNewWindowEventHandler

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler
        Public Event StatusChanged As StatusChangedEventHandler

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            host = Control.FromHandle(handle)
            Return True
        End Function

        Public ReadOnly Property Navigation As INavigation
            Get
                Return StandIn.For(Of INavigation)(Me)
            End Get
        End Property

        Public ReadOnly Property Document As IDocument
            Get
                Return If(page Is Nothing, Nothing, StandIn.For(Of IDocument)(page))
            End Get
        End Property

        Public Sub add_CreateNewWindow(ByVal handler As CreateNewWindowEventHandler)
            newWindow = CType([Delegate].Combine(newWindow, handler), CreateNewWindowEventHandler)
        End Sub

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return index > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return index < history.Count - 1
            End Get
        End Property

        Public Function Back() As Boolean
            If Not CanGoBack Then Return False
            index -= 1
            Start(history(index))
            Return True
        End Function

        Public Function Forward() As Boolean
            If Not CanGoForward Then Return False
            index += 1
            Start(history(index))
            Return True
        End Function

        ''' <summary>Loads at once: Mono's WebBrowser drops the document before it calls Reload, and
        ''' also reloads when its form is disabled or enabled around a modal dialog, so a queued load
        ''' would leave no document for the code that runs when the dialog closes.</summary>
        Public Sub Reload(ByVal reloadOption As ReloadOption)
            If index >= 0 Then Show(history(index))
        End Sub

        ''' <summary>An absolute http, https or file URL is taken as it is, an existing file path as its
        ''' file URL, and any other text as "http://" + text.</summary>
        Public Sub Go(ByVal url As String)
            If File.Exists(url) Then
                url = New Uri(Path.GetFullPath(url)).AbsoluteUri
            ElseIf Not Regex.IsMatch(url, "^(https?|file):", Options) Then
                url = "http://" & url
            End If
            history.RemoveRange(index + 1, history.Count - index - 1)
            history.Add(url)
            index = history.Count - 1
            Start(url)
        End Sub

        ''' <summary>The load runs after the caller returns, on the control's UI thread.</summary>
        Private Sub Start(ByVal url As String)
            host.BeginInvoke(New Action(Of String)(AddressOf Show), url)
        End Sub

        ''' <summary>A failed load still finishes, with the error message as the body and no title.</summary>
        Private Sub Show(ByVal url As String)
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, Nothing))
            Dim html As String
            Dim title As String = ""
            Try
                Using client As New WebClient()
                    html = client.DownloadString(url)
                End Using
                title = WebUtility.HtmlDecode(Regex.Match(html, "<title[^>]*>(.*?)</title>", Options).Groups(1).Value).Trim()
            Catch ex As Global.System.Exception
                html = "<html><body>" & WebUtility.HtmlEncode(ex.Message) & "</body></html>"
            End Try
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
            Dim body = Regex.Match(html, "<body[^>]*>(.*?)(</body>|$)", Options)
            page = New Node With {.Url = url, .Title = title,
                .DocumentElement = StandIn.For(Of IElement)(New Node With {.OuterHTML = html}),
                .Body = StandIn.For(Of IElement)(New Node With {.InnerHTML = If(body.Success, body.Groups(1).Value, html)})}
            ShowLinks(html, New Uri(url))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
            RaiseEvent StatusChanged(Me, New StatusChangedEventArgs("Done", 0))
        End Sub

        ''' <summary>The only rendering: each a element with an href becomes a LinkLabel in the control,
        ''' its href resolved against the page URL.</summary>
        Private Sub ShowLinks(ByVal html As String, ByVal baseUrl As Uri)
            host.Controls.Clear()
            For Each anchor As Match In Regex.Matches(html, "<a\s([^>]*)>(.*?)</a>", Options)
                Dim link As New Node With {.InnerHTML = anchor.Groups(2).Value}
                For Each attribute As Match In Regex.Matches(anchor.Groups(1).Value, "([\w-]+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))")
                    link.Attributes(attribute.Groups(1).Value) = WebUtility.HtmlDecode(attribute.Groups(2).Value & attribute.Groups(3).Value & attribute.Groups(4).Value)
                Next
                Dim href As Uri = Nothing
                If link.GetAttribute("href") Is Nothing OrElse Not Uri.TryCreate(baseUrl, link.GetAttribute("href"), href) Then Continue For
                link.Attributes("href") = href.AbsoluteUri
                Dim text = WebUtility.HtmlDecode(Regex.Replace(link.InnerHTML, "<[^>]*>", "")).Trim()
                Dim label As New LinkLabel With {.Text = If(text = "", href.AbsoluteUri, text), .AutoSize = True,
                    .Location = New Point(8, 8 + 22 * host.Controls.Count)}
                AddHandler label.LinkClicked, Sub() Follow(link)
                host.Controls.Add(label)
            Next
        End Sub

        ''' <summary>A clicked link becomes the active element. One with target="_blank" asks for a new
        ''' window and nothing more happens here; any other is followed.</summary>
        Private Sub Follow(ByVal link As Node)
            page.Active = StandIn.For(Of IElement)(link)
            If String.Equals(link.GetAttribute("target"), "_blank", StringComparison.OrdinalIgnoreCase) Then
                If newWindow IsNot Nothing Then newWindow(Me, New CreateNewWindowEventArgs(False))
            Else
                Go(link.GetAttribute("href"))
            End If
        End Sub
    End Class

    ''' <summary>The members of IDocument and IElement that Mono's WebBrowser and Form1 reach.</summary>
    Friend Class Node
        Public ReadOnly Attributes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property Title As String
        Public Property Url As String
        Public Property Body As IElement
        Public Property DocumentElement As IElement
        Public Property Active As IElement
        Public Property InnerHTML As String
        Public Property OuterHTML As String

        Public Function GetAttribute(ByVal name As String) As String
            Dim value As String = Nothing
            Attributes.TryGetValue(name, value)
            Return value
        End Function
    End Class
End Namespace
