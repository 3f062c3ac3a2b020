' Stand-in for Microsoft's WebView2 control (Edge, Windows only) and its CoreWebView2, with only what
' VelbeFen uses. AngleSharp with the Jint engine builds each page and runs its scripts and the program's.
' The network is the folder web/ beside this assembly: http(s)://HOST/PATH is answered from web/HOST/PATH
' (index.html for "/"); what is not there is an empty page. The control paints the address, the page's
' visible text and the focused element (between » and «), and takes Tab, Ctrl+V and Enter.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports AngleSharp
Imports AngleSharp.Dom
Imports AngleSharp.Html.Dom
Imports AngleSharp.Html.Dom.Events
Imports AngleSharp.Html.Parser
Imports AngleSharp.Io
Imports AngleSharp.Scripting
Imports Jint.Native
Imports Jint.Native.Json

Namespace Microsoft.Web.WebView2.Core

    ''' <summary>
    ''' Carries no IsSuccess or WebErrorStatus, unlike WebView2's event arguments, so a handler here
    ''' cannot tell a failed load from a good one.
    ''' </summary>
    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class CoreWebView2
        Private ReadOnly _owner As WinForms.WebView2
        Private ReadOnly _context As IBrowsingContext
        Private Focused As IElement

        Friend Sub New(owner As WinForms.WebView2)
            _owner = owner
            Dim config = Configuration.Default.With(New FolderRequester()) _
                .WithDefaultLoader(New LoaderOptions With {.IsResourceLoadingEnabled = True}) _
                .WithDefaultCookies().WithJs()
            _context = BrowsingContext.[New](config)
            ' AngleSharp has no outerText, which VelbeFen reads: each page gets it before its scripts run.
            AddHandler _context.GetService(Of IHtmlParser)().Parsing,
                Sub(sender, e) Jint(DirectCast(e, HtmlParseEvent).Document).Execute(
                    "Object.defineProperty(EventTarget.prototype, 'outerText', {get: function () { return this.textContent; }});")
        End Sub

        Friend ReadOnly Property Document As IDocument
            Get
                Return _context.Active
            End Get
        End Property

        Private Function Jint(document As IDocument) As Global.Jint.Engine
            Return _context.GetService(Of JsScriptingService)().GetOrCreateJint(document)
        End Function

        Public Sub Navigate(uri As String)
            ' The page is loaded before Navigate returns, unlike WebView2, whose Navigate only
            ' starts the navigation and reports its end later.
            _context.OpenAsync(uri).GetAwaiter().GetResult()
            Focused = Nothing
            _owner.Loaded()
        End Sub

        ''' <summary>Runs the script in the page and gives its value as JSON, "null" for undefined.</summary>
        Public Function ExecuteScriptAsync(script As String) As Task(Of String)
            ' The script runs at once on the calling thread and the task comes back already
            ' complete, unlike WebView2, which runs it in the browser process and completes the
            ' task later.
            Dim engine = Jint(Document)
            Dim json As JsValue = New JsonSerializer(engine).Serialize(engine.Evaluate(script), JsValue.Undefined, JsValue.Undefined)
            _owner.Invalidate()
            Return Task.FromResult(If(json Is JsValue.Undefined, "null", json.ToString()))
        End Function

        ''' <summary>Moves the focus to the next visible input, button or link, in document order.</summary>
        Friend Sub FocusNext()
            Dim stops = Document.QuerySelectorAll("input, button, a[href]").Where(Function(el) el.Closest("[hidden]") Is Nothing).ToList()
            If stops.Count = 0 Then Return
            Focused = stops((stops.IndexOf(Focused) + 1) Mod stops.Count)
        End Sub

        Friend Sub Paste(text As String)
            Dim input = TryCast(Focused, IHtmlInputElement)
            If input IsNot Nothing Then input.Value &= text
        End Sub

        Friend Sub ClickFocused()
            Dim element = TryCast(Focused, IHtmlElement)
            If element IsNot Nothing Then element.DoClick()
        End Sub

        ''' <summary>The page's visible text, a line for each block, inputs and buttons in brackets.</summary>
        Friend Function VisibleText() As String
            Dim text As New StringBuilder()
            If Document?.Body IsNot Nothing Then AddText(Document.Body, text)
            Return String.Join(vbLf, text.ToString().Split(ChrW(10)).Select(Function(line) line.Trim()).Where(Function(line) line <> ""))
        End Function

        Private Sub AddText(node As INode, text As StringBuilder)
            If node.NodeType = NodeType.Text Then
                text.Append(Regex.Replace(node.TextContent, "\s+", " "))
                Return
            End If
            Dim element = TryCast(node, IElement)
            If element Is Nothing OrElse element.HasAttribute("hidden") Then Return
            Select Case element.LocalName
                Case "script", "style"
                    Return
                Case "div", "p", "h1", "h2", "h3", "br", "li", "tr", "form"
                    text.Append(vbLf)
            End Select
            If element Is Focused Then text.Append(" » ")
            Dim input = TryCast(element, IHtmlInputElement)
            If input IsNot Nothing Then
                text.Append("[" & If(input.Type = "password", New String("*"c, input.Value.Length), input.Value) & "]")
            Else
                If element.LocalName = "button" Then text.Append("[")
                For Each child In element.ChildNodes
                    AddText(child, text)
                Next
                If element.LocalName = "button" Then text.Append("]")
            End If
            If element Is Focused Then text.Append(" « ")
        End Sub

        ''' <summary>Answers http and https from the folder web/ beside this assembly.</summary>
        Private Class FolderRequester
            Inherits BaseRequester

            Public Overrides Function SupportsProtocol(protocol As String) As Boolean
                Return protocol = "http" OrElse protocol = "https"
            End Function

            Protected Overrides Function PerformRequestAsync(request As Request, cancel As Threading.CancellationToken) As Task(Of IResponse)
                Dim page = request.Address.Path
                If page = "" OrElse page.EndsWith("/") Then page &= "index.html"
                Dim local = Path.Combine(Path.GetDirectoryName(GetType(FolderRequester).Assembly.Location), "web", request.Address.HostName, page)
                Dim response As New DefaultResponse With {.Address = request.Address, .StatusCode = Net.HttpStatusCode.NotFound, .Content = New MemoryStream()}
                If File.Exists(local) Then
                    response.StatusCode = Net.HttpStatusCode.OK
                    response.Content = New MemoryStream(File.ReadAllBytes(local))
                    response.Headers("Content-Type") = If(local.EndsWith(".js"), "text/javascript", "text/html; charset=utf-8")
                End If
                Return Task.FromResult(Of IResponse)(response)
            End Function
        End Class
    End Class
End Namespace

Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits Control

        Private _completedPending As Boolean

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)

        Public Property CreationProperties As Object
        ''' <summary>
        ''' Stored only and read nowhere here, unlike WebView2, which zooms the page by it.
        ''' </summary>
        Public Property ZoomFactor As Double = 1.0R
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public Sub New()
            ' CoreWebView2 exists from construction, unlike WebView2, where it stays Nothing until
            ' EnsureCoreWebView2Async finishes.
            CoreWebView2 = New Core.CoreWebView2(Me)
            SetStyle(ControlStyles.Selectable Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>The page's address; setting it navigates.</summary>
        Public Property Source As Uri
            Get
                Return New Uri(CoreWebView2.Document.Url)
            End Get
            Set(value As Uri)
                CoreWebView2.Navigate(value.AbsoluteUri)
            End Set
        End Property

        ' NavigationCompleted comes on the UI thread once the window exists, as WebView2's does.
        Friend Sub Loaded()
            Invalidate()
            If IsHandleCreated Then
                BeginInvoke(New Action(AddressOf RaiseCompleted))
            Else
                _completedPending = True
            End If
        End Sub

        Private Sub RaiseCompleted()
            RaiseEvent NavigationCompleted(Me, New Core.CoreWebView2NavigationCompletedEventArgs())
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _completedPending Then
                _completedPending = False
                BeginInvoke(New Action(AddressOf RaiseCompleted))
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return keyData = Keys.Tab OrElse keyData = Keys.Enter OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyData
                Case Keys.Tab
                    CoreWebView2.FocusNext()
                Case Keys.Control Or Keys.V
                    CoreWebView2.Paste(Clipboard.GetText())
                Case Keys.Enter
                    CoreWebView2.ClickFocused()
                Case Else
                    Return
            End Select
            e.Handled = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(Color.White)
            e.Graphics.DrawString(CoreWebView2.Document?.Url, Font, Brushes.Gray, 6, 6)
            Using pageFont As New Font(Font.FontFamily, 11)
                e.Graphics.DrawString(CoreWebView2.VisibleText(), pageFont, Brushes.Black, New RectangleF(6, 30, Width - 12, Height - 36))
            End Using
        End Sub
    End Class
End Namespace
