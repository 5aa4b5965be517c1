' Stand-in for the WebKit engine that Mono's WebBrowser control loads when MONO_BROWSER_ENGINE=webkit:
' it keeps the page's HTML exactly as set and shows the page as plain text in the control's window.
Imports System.Net
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace Mono.WebKit

    ' Mono makes the engine with Assembly.CreateInstance("Mono.WebKit.WebBrowser") and casts it to
    ' IWebBrowser. The attribute hands back an Engine proxy in place of this empty object.
    <EngineProxy()>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New Engine(GetType(Global.Mono.WebBrowser.IWebBrowser), New Page).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ' Answers the calls Mono's control makes on the engine (IWebBrowser), its document (IDocument),
    ' the document's root element (IElement) and its navigation (INavigation). All share one page.
    Friend Class Engine
        Inherits RealProxy

        Private ReadOnly uPage As Page

        Public Sub New(ByVal tInterface As Type, ByVal uOwnPage As Page)
            MyBase.New(tInterface)
            uPage = uOwnPage
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            ' Creating the engine sends its constructor here too; it answers with the proxy itself.
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If

            Dim uCall As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Dim oResult As Object = Nothing

            Select Case uCall.MethodName
                Case "Load"             ' (window handle, width, height)
                    uPage.Load(CType(uCall.Args(0), IntPtr), CInt(uCall.Args(1)), CInt(uCall.Args(2)))
                    oResult = True
                Case "Resize"           ' (width, height)
                    uPage.Resize(CInt(uCall.Args(0)), CInt(uCall.Args(1)))
                Case "get_Document"
                    oResult = New Engine(GetType(Global.Mono.WebBrowser.DOM.IDocument), uPage).GetTransparentProxy()
                Case "get_DocumentElement"
                    oResult = New Engine(GetType(Global.Mono.WebBrowser.DOM.IElement), uPage).GetTransparentProxy()
                Case "get_Navigation"
                    oResult = New Engine(GetType(Global.Mono.WebBrowser.DOM.INavigation), uPage).GetTransparentProxy()
                Case "get_OuterHTML"
                    oResult = uPage.Html
                Case "set_OuterHTML"
                    uPage.Show(CStr(uCall.Args(0)))
                Case "Activate", "Deactivate", "FocusOut", "Shutdown", "Reload"
                    ' Nothing to do: the text box lives and dies with the control's window, and it
                    ' keeps showing the page. (The control calls Refresh, hence Reload, whenever its
                    ' form is disabled or enabled, e.g. around a dialog.)
                Case Else
                    ' The control hooks up its event handlers; a plain page never raises them.
                    If Not (uCall.MethodName.StartsWith("add_") Or uCall.MethodName.StartsWith("remove_")) Then
                        Return New ReturnMessage(New NotImplementedException(uCall.MethodName), uCall)
                    End If
            End Select

            Return New ReturnMessage(oResult, Nothing, 0, uCall.LogicalCallContext, uCall)
        End Function
    End Class

    ' The page: its HTML as set, shown as plain text in a read-only text box that fills the
    ' control's window.
    Friend Class Page
        Public Html As String = ""
        Private txtPage As TextBox

        Public Sub Load(ByVal hWindow As IntPtr, ByVal iWidth As Integer, ByVal iHeight As Integer)
            txtPage = New TextBox
            With txtPage
                .Multiline = True
                .ReadOnly = True
                .BackColor = Drawing.Color.White
                .ScrollBars = ScrollBars.Vertical
                .Size = New Drawing.Size(iWidth, iHeight)
            End With
            Control.FromHandle(hWindow).Controls.Add(txtPage)
        End Sub

        Public Sub Resize(ByVal iWidth As Integer, ByVal iHeight As Integer)
            txtPage.Size = New Drawing.Size(iWidth, iHeight)
        End Sub

        Public Sub Show(ByVal sHtml As String)
            Html = sHtml
            txtPage.Text = PlainText(sHtml)
        End Sub

        ' Drops the tags and decodes the entities. Table cells are set apart by tabs; rows, tables
        ' and paragraphs start a new line, and each <br> breaks a line. For example
        ' "<tr><td>Код</td><td>A&amp;B</td></tr><tr><td>Вес</td><td>5</td></tr>" gives the lines
        ' "Код<tab>A&B" and "Вес<tab>5".
        Private Function PlainText(ByVal sHtml As String) As String
            Dim sText As String
            Dim sLine As String
            Dim sLines As New List(Of String)

            ' White space in the source, line ends included, counts as one space in HTML.
            sText = Regex.Replace(sHtml, "\s+", " ")
            sText = Regex.Replace(sText, "<(head|script|style)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase)
            sText = Regex.Replace(sText, "</t[dh]\s*>", vbTab, RegexOptions.IgnoreCase)
            ' A block's edge is a soft break (vbCr): several in a row, or one next to a <br>
            ' (vbLf), make a single line break.
            sText = Regex.Replace(sText, "</?(p|div|tr|table|center|h\d|li|ul|ol)\b[^>]*>", vbCr, RegexOptions.IgnoreCase)
            sText = Regex.Replace(sText, "<br\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
            sText = Regex.Replace(sText, "<[^>]*>", "")
            sText = Regex.Replace(sText, "\r[\r \t]*", vbCr)
            sText = Regex.Replace(sText, "\r(?=[ \t]*\n)|(?<=\n[ \t]*)\r", "")
            sText = WebUtility.HtmlDecode(sText.Replace(vbCr, vbLf))

            ' Spaces around the cells and at the line ends go.
            For Each sLine In sText.Split(CChar(vbLf))
                sLines.Add(Regex.Replace(sLine, " *\t *", vbTab).TrimStart(" "c).TrimEnd(" "c, CChar(vbTab)))
            Next

            Return String.Join(vbCrLf, sLines).Trim(CChar(vbCr), CChar(vbLf))
        End Function
    End Class

End Namespace
