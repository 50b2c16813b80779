' STAND-IN, not a browser engine: Mono's WinForms WebBrowser takes this class when MONO_BROWSER_ENGINE=webkit and
' mono-webkit.dll lies beside the program. It renders nothing. Navigation.Go loads a page synchronously (about:blank,
' http(s) through WebClient and the default proxy, or a local file; a page that can't be had is empty) and raises
' LoadStarted and LoadFinished; the document gives the loaded text as DocumentElement.OuterHTML and Body.InnerHTML.
' Members no caller uses do nothing.
Namespace Mono.WebKit
    ''' <summary>
    ''' What Mono's Manager creates by name. IWebBrowser has an event whose delegate returns a value, which Visual Basic
    ''' cannot declare, so creating this class yields a proxy that hands the interface's calls to an Engine by name.
    ''' </summary>
    <EngineProxy.Attribute>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Public Class EngineProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Engine As New Engine

        Sub New()
            MyBase.New(GetType(WebBrowser))
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType.IsAssignableFrom(GetType(WebBrowser))
        End Function

        Public Overrides Function Invoke(message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(message, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim [call] = CType(message, IMethodCallMessage)
            Dim method = Engine.GetType().GetMethod([call].MethodName, CType([call].MethodSignature, Type()))
            Dim returnType = CType([call].MethodBase, MethodInfo).ReturnType
            Dim result As Object = Nothing
            If method IsNot Nothing Then
                result = method.Invoke(Engine, [call].Args)
            ElseIf returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(returnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, Nothing, [call])
        End Function

        <AttributeUsage(AttributeTargets.Class)>
        Public Class AttributeAttribute
            Inherits ProxyAttribute

            Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
                Return CType(New EngineProxy().GetTransparentProxy(), MarshalByRefObject)
            End Function
        End Class
    End Class

    ''' <summary>The members of IWebBrowser that WinForms uses, and the navigation.</summary>
    Public Class Engine
        Implements INavigation

        Private Page As New Page("", "about:blank")

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        Public ReadOnly Property Initialized As Boolean = True

        ''' <summary>
        ''' Load ignores the handle and size, creates no view and returns True, whereas the real
        ''' engine embeds its browser view in the window behind the handle.
        ''' </summary>
        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            Return True
        End Function

        Public ReadOnly Property Document As IDocument
            Get
                Return Page
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Me
            End Get
        End Property

        Public Sub Go(address As String) Implements INavigation.Go
            Dim uri As String = address
            Dim html As String = ""
            If address = "" OrElse address = "about:blank" Then
                uri = "about:blank"
            ElseIf address.StartsWith("http://") OrElse address.StartsWith("https://") Then
                Using client As New WebClient With {.Encoding = Encoding.UTF8}
                    Try
                        html = client.DownloadString(address)
                    Catch ex As WebException
                        If ex.Response IsNot Nothing Then html = New StreamReader(ex.Response.GetResponseStream(), Encoding.UTF8).ReadToEnd()
                    End Try
                End Using
            Else
                Dim file = Path.GetFullPath(address.Replace("\"c, "/"c))
                If IO.File.Exists(file) Then html = IO.File.ReadAllText(file, Encoding.UTF8)
                uri = New Uri(file).AbsoluteUri
            End If
            Dim started As New LoadStartedEventArgs(uri, "")
            RaiseEvent LoadStarted(Me, started)
            If started.Cancel Then Return
            Page = New Page(html, uri)
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(uri))
        End Sub

        Public Sub GoWithFlags(url As String, flags As LoadFlags) Implements INavigation.Go
            Go(url)
        End Sub

        ''' <summary>
        ''' Back and Forward return False and the history members give False or zero, whereas a real
        ''' WebKit engine keeps a navigation history for them to move through and report.
        ''' </summary>
        Public Function Back() As Boolean Implements INavigation.Back : End Function
        Public Function Forward() As Boolean Implements INavigation.Forward : End Function
        Public Sub GoIndex(index As Integer) Implements INavigation.Go : End Sub
        Public Sub GoRelative(index As Integer, relative As Boolean) Implements INavigation.Go : End Sub
        Public Sub Home() Implements INavigation.Home : End Sub
        Public Sub Reload() Implements INavigation.Reload : End Sub
        Public Sub ReloadWith(options As ReloadOption) Implements INavigation.Reload : End Sub
        Public Sub [Stop]() Implements INavigation.Stop : End Sub
        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
    End Class

    ''' <summary>A loaded page: the document, its root element and its body are this one node holding the text.</summary>
    Friend Class Page
        Implements IDocument, IElement

        Sub New(html As String, address As String)
            OuterHTML = html
            InnerHTML = html
            Url = address
        End Sub

        Public Property OuterHTML As String Implements IElement.OuterHTML
        Public Property InnerHTML As String Implements IElement.InnerHTML
        Public ReadOnly Property Url As String Implements IDocument.Url

        Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Body As IElement Implements IDocument.Body
            Get
                Return Me
            End Get
        End Property

        Public Function NodeEquals(obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function

        Public Function NodeHash() As Integer Implements INode.GetHashCode, IDocument.GetHashCode, IElement.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public Function CreateAttribute(name As String) As IAttribute Implements IDocument.CreateAttribute : End Function
        Public Function CreateElement(tagName As String) As IElement Implements IDocument.CreateElement : End Function
        ''' <summary>
        ''' GetElement, GetElementById and GetElementsByTagName return Nothing here, whereas a real
        ''' document finds elements in its parsed tree; the page's text is reachable only through
        ''' OuterHTML and InnerHTML.
        ''' </summary>
        Public Function GetElement(x As Integer, y As Integer) As IElement Implements IDocument.GetElement : End Function
        Public Function GetElementById(id As String) As IElement Implements IDocument.GetElementById : End Function
        Public Function GetElementsByTagName(id As String) As IElementCollection Implements IDocument.GetElementsByTagName, IElement.GetElementsByTagName : End Function
        ''' <summary>
        ''' InvokeScript runs no script and returns Nothing, whereas the real engine evaluates the
        ''' script in the page.
        ''' </summary>
        Public Function InvokeScript(script As String) As String Implements IDocument.InvokeScript : End Function
        Public Sub Write(text As String) Implements IDocument.Write : End Sub
        Public ReadOnly Property Active As IElement Implements IDocument.Active
        Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
        Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
        Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
        Public Property BackColor As String Implements IDocument.BackColor
        Public Property Background As String Implements IDocument.Background
        Public Property Charset As String = "UTF-8" Implements IDocument.Charset
        Public Property Cookie As String Implements IDocument.Cookie
        Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
        Public ReadOnly Property Domain As String Implements IDocument.Domain
        Public Property ForeColor As String Implements IDocument.ForeColor
        Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
        Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
        Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
        Public Property LinkColor As String Implements IDocument.LinkColor
        Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
        Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
        Public Property Title As String Implements IDocument.Title
        Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
        Public ReadOnly Property Window As IWindow Implements IDocument.Window
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

        Public Function AppendElement(child As IElement) As IElement Implements IElement.AppendChild : End Function
        Public Sub Blur() Implements IElement.Blur : End Sub
        Public Sub Focus() Implements IElement.Focus : End Sub
        Public Function GetAttribute(name As String) As String Implements IElement.GetAttribute : End Function
        Public Function HasAttribute(name As String) As Boolean Implements IElement.HasAttribute : End Function
        Public Sub ScrollIntoView(alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
        Public Sub SetAttribute(name As String, value As String) Implements IElement.SetAttribute : End Sub
        Public ReadOnly Property All As IElementCollection Implements IElement.All
        Public ReadOnly Property Children As IElementCollection Implements IElement.Children
        Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
        Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
        Public ReadOnly Property ContentStream As Stream Implements IElement.ContentStream
        Public Property Disabled As Boolean Implements IElement.Disabled
        Public Property InnerText As String Implements IElement.InnerText
        Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
        Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
        Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
        Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
        Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
        Public Property OuterText As String Implements IElement.OuterText
        Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
        Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
        Public Property ScrollTop As Integer Implements IElement.ScrollTop
        Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
        Public Property Style As String Implements IElement.Style
        Public Property TabIndex As Integer Implements IElement.TabIndex
        Public ReadOnly Property TagName As String = "HTML" Implements IElement.TagName

        Public Function AppendChild(child As INode) As INode Implements INode.AppendChild : End Function
        Public Sub AttachEventHandler(eventName As String, handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
        Public Sub AttachEventHandlerSimple(eventName As String, handler As EventHandler) Implements INode.AttachEventHandler : End Sub
        Public Sub DetachEventHandler(eventName As String, handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
        Public Sub DetachEventHandlerSimple(eventName As String, handler As EventHandler) Implements INode.DetachEventHandler : End Sub
        Public Sub FireEvent(eventName As String) Implements INode.FireEvent : End Sub
        Public Function InsertBefore(newChild As INode, refChild As INode) As INode Implements INode.InsertBefore : End Function
        Public Function RemoveChild(child As INode) As INode Implements INode.RemoveChild : End Function
        Public Function ReplaceChild(newChild As INode, oldChild As INode) As INode Implements INode.ReplaceChild : End Function
        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
        Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
        Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
        Public ReadOnly Property LastChild As INode Implements INode.LastChild
        Public ReadOnly Property LocalName As String = "html" Implements INode.LocalName
        Public ReadOnly Property [Next] As INode Implements INode.Next
        Public ReadOnly Property Owner As IDocument Implements INode.Owner
        Public ReadOnly Property Parent As INode Implements INode.Parent
        Public ReadOnly Property Previous As INode Implements INode.Previous
        Public ReadOnly Property Type As NodeType = NodeType.Document Implements INode.Type
        Public Property Value As String Implements INode.Value
        Public Event Click As NodeEventHandler Implements INode.Click
        Public Event DoubleClick As NodeEventHandler Implements INode.DoubleClick
        Public Event KeyDown As NodeEventHandler Implements INode.KeyDown
        Public Event KeyPress As NodeEventHandler Implements INode.KeyPress
        Public Event KeyUp As NodeEventHandler Implements INode.KeyUp
        Public Event MouseDown As NodeEventHandler Implements INode.MouseDown
        Public Event MouseEnter As NodeEventHandler Implements INode.MouseEnter
        Public Event MouseLeave As NodeEventHandler Implements INode.MouseLeave
        Public Event MouseMove As NodeEventHandler Implements INode.MouseMove
        Public Event MouseOver As NodeEventHandler Implements INode.MouseOver
        Public Event MouseUp As NodeEventHandler Implements INode.MouseUp
        Public Event OnBlur As NodeEventHandler Implements INode.OnBlur
        Public Event OnFocus As NodeEventHandler Implements INode.OnFocus
    End Class
End Namespace
