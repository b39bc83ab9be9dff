Imports CefSharp

''' <summary>
''' Keeps CefSharp from opening popup windows and passes their URLs on to the host instead.
''' </summary>
Public Class LifeSpanHandler
    Implements ILifeSpanHandler

    ''' <summary>
    ''' Event handler for intercepting a popup request.
    ''' </summary>
    Public Event PopupRequest As Action(Of String)

    Public Sub OnAfterCreated(browserControl As IWebBrowser, browser As IBrowser) Implements ILifeSpanHandler.OnAfterCreated

    End Sub

    Public Sub OnBeforeClose(browserControl As IWebBrowser, browser As IBrowser) Implements ILifeSpanHandler.OnBeforeClose
    End Sub

    ''' <summary>
    ''' Intercepts the popup request and passes its URL on through the PopupRequest event.
    ''' By returning true the popup window is cancelled.
    ''' </summary>
    ''' <param name="browserControl">The browser control.</param>
    ''' <param name="browser">The browser.</param>
    ''' <param name="frame">The frame.</param>
    ''' <param name="targetUrl">The target URL.</param>
    ''' <param name="targetFrameName">Name of the target frame.</param>
    ''' <param name="targetDisposition">The target disposition.</param>
    ''' <param name="userGesture">if set to <c>true</c> [user gesture].</param>
    ''' <param name="popupFeatures">The popup features.</param>
    ''' <param name="windowInfo">The window information.</param>
    ''' <param name="browserSettings">The browser settings.</param>
    ''' <param name="noJavascriptAccess">if set to <c>true</c> [no javascript access].</param>
    ''' <param name="newBrowser">The new browser.</param>
    ''' <returns>
    ''' true to cancel the popup window creation and handle it yourself, false to allow the new popup Window to be created
    ''' </returns>
    Public Function OnBeforePopup(browserControl As IWebBrowser, browser As IBrowser, frame As IFrame, targetUrl As String, targetFrameName As String, targetDisposition As WindowOpenDisposition, userGesture As Boolean, popupFeatures As IPopupFeatures, windowInfo As IWindowInfo, browserSettings As IBrowserSettings, ByRef noJavascriptAccess As Boolean, ByRef newBrowser As IWebBrowser) As Boolean Implements ILifeSpanHandler.OnBeforePopup
        ' A subscriber to PopupRequest decides what to do with the URL. With no subscriber the
        ' popup is dropped.
        RaiseEvent PopupRequest(targetUrl)

        ' Return true to handle this in our control, false if you want to allow a popup window
        Return True
    End Function

    ''' <summary>
    ''' The function returns the default False, which lets the browser close normally.
    ''' </summary>
    Public Function DoClose(browserControl As IWebBrowser, browser As IBrowser) As Boolean Implements ILifeSpanHandler.DoClose
    End Function


End Class
