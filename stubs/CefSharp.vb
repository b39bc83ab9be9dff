' Stand-in for CefSharp, the embedded Chromium browser (a renderer, not rebuilt here). It renders
' no page: the browser control keeps the address it was last asked to load and shows it, so a
' user sees which page would be rendered.
Namespace Global.CefSharp

    Public Class CefSettings
    End Class

    Public NotInheritable Class Cef
        Private Shared initialisiert As Boolean

        Public Shared ReadOnly Property IsInitialized As Boolean
            Get
                Return initialisiert
            End Get
        End Property

        Public Shared Function Initialize(settings As CefSettings) As Boolean
            initialisiert = True
            Return True
        End Function
    End Class

    Public Interface IWebBrowser
    End Interface

    Public Interface IBrowser
    End Interface

    Public Interface IFrame
    End Interface

    Public Interface IPopupFeatures
    End Interface

    Public Interface IWindowInfo
    End Interface

    Public Interface IBrowserSettings
    End Interface

    Public Enum WindowOpenDisposition
        Unknown = 0
    End Enum

    Public Interface ILifeSpanHandler
        Sub OnAfterCreated(browserControl As IWebBrowser, browser As IBrowser)
        Sub OnBeforeClose(browserControl As IWebBrowser, browser As IBrowser)
        Function OnBeforePopup(browserControl As IWebBrowser, browser As IBrowser, frame As IFrame, targetUrl As String, targetFrameName As String, targetDisposition As WindowOpenDisposition, userGesture As Boolean, popupFeatures As IPopupFeatures, windowInfo As IWindowInfo, browserSettings As IBrowserSettings, ByRef noJavascriptAccess As Boolean, ByRef newBrowser As IWebBrowser) As Boolean
        Function DoClose(browserControl As IWebBrowser, browser As IBrowser) As Boolean
    End Interface

End Namespace

Namespace Global.CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits Control
        Implements IWebBrowser

        Public Property LifeSpanHandler As ILifeSpanHandler

        Public Sub New(address As String, Optional requestContext As Object = Nothing)
            Dock = DockStyle.Fill
            Load(address)
        End Sub

        ''' <summary>
        ''' The address last asked for; the stand-in shows it in place of the page.
        ''' </summary>
        Public ReadOnly Property Address As String
            Get
                Return Text
            End Get
        End Property

        Public Sub Load(url As String)
            Text = url
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub
    End Class

End Namespace
