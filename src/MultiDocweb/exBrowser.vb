''' <summary>
''' A WebBrowser that also raises NewWindowExtended and NavigatingExtended, each with a Cancel that
''' is carried back to the browser's own notification.
''' </summary>
Public Class exBrowser
    Inherits System.Windows.Forms.WebBrowser

    Public Event NewWindowExtended As EventHandler(Of WebBrowserNewWindowExtendedEventArgs)
    Public Event NavigatingExtended As EventHandler(Of WebBrowserNavigatingExtendedEventArgs)

    Private cookie As AxHost.ConnectionPointCookie

    ''' <summary>
    ''' Connects an EventSink to the browser, whose NewWindow3 names the new window's address.
    ''' </summary>
    Protected Overrides Sub CreateSink()
        MyBase.CreateSink()
        cookie = New AxHost.ConnectionPointCookie(ActiveXInstance, New EventSink(Me), GetType(DWebBrowserEvents2))
    End Sub

    Protected Overrides Sub DetachSink()
        If cookie IsNot Nothing Then cookie.Disconnect()
        cookie = Nothing
        MyBase.DetachSink()
    End Sub

    ''' <summary>
    ''' The browser's own NewWindow names no address, so it raises NewWindowExtended only where no
    ''' sink is connected; the context is the page that asks for it.
    ''' </summary>
    Protected Overrides Sub OnNewWindow(ByVal e As System.ComponentModel.CancelEventArgs)
        If cookie Is Nothing Then
            Dim context As String = ""
            If Url IsNot Nothing Then context = Url.AbsoluteUri
            e.Cancel = e.Cancel Or NewWindowCancelled("", context)
        End If
        MyBase.OnNewWindow(e)
    End Sub

    ''' <summary>
    ''' Raises NewWindowExtended and tells whether a handler cancelled the new window.
    ''' </summary>
    Private Function NewWindowCancelled(ByVal url As String, ByVal context As String) As Boolean
        Dim ext As New WebBrowserNewWindowExtendedEventArgs(url, context)
        RaiseEvent NewWindowExtended(Me, ext)
        Return ext.Cancel
    End Function

    ''' <summary>
    ''' The browser's notifications (DWebBrowserEvents2) that the sink takes.
    ''' </summary>
    <Runtime.InteropServices.ComImport(), Runtime.InteropServices.Guid("34A715A0-6587-11D0-924A-0020AFC7AC4D"), _
     Runtime.InteropServices.InterfaceType(Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)> _
    Public Interface DWebBrowserEvents2
        <Runtime.InteropServices.DispId(273)> _
        Sub NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger, ByVal bstrUrlContext As String, ByVal bstrUrl As String)
    End Interface

    ''' <summary>
    ''' The sink: NewWindow3 raises NewWindowExtended with the address and the page that asks, and
    ''' carries its Cancel back.
    ''' </summary>
    Public Class EventSink
        Inherits Runtime.InteropServices.StandardOleMarshalObject
        Implements DWebBrowserEvents2
        Private ReadOnly browser As exBrowser
        Public Sub New(ByVal browser As exBrowser)
            Me.browser = browser
        End Sub
        Public Sub NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger, ByVal bstrUrlContext As String, ByVal bstrUrl As String) Implements DWebBrowserEvents2.NewWindow3
            Cancel = browser.NewWindowCancelled(bstrUrl, bstrUrlContext)
        End Sub
    End Class

    ''' <summary>
    ''' A navigation cancelled by a NavigatingExtended handler does not reach Navigating.
    ''' </summary>
    Protected Overrides Sub OnNavigating(ByVal e As WebBrowserNavigatingEventArgs)
        Dim address As String = ""
        If e.Url IsNot Nothing Then address = e.Url.AbsoluteUri
        Dim ext As New WebBrowserNavigatingExtendedEventArgs(address, e.TargetFrameName)
        RaiseEvent NavigatingExtended(Me, ext)
        If ext.Cancel Then
            e.Cancel = True
            Exit Sub
        End If
        MyBase.OnNavigating(e)
    End Sub

    Public Class WebBrowserNewWindowExtendedEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Url As String
        Public ReadOnly UrlContext As String
        Public Sub New(ByVal url As String, ByVal urlContext As String)
            Me.Url = url
            Me.UrlContext = urlContext
        End Sub
    End Class

    Public Class WebBrowserNavigatingExtendedEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Url As String
        Public ReadOnly Frame As String
        Public Sub New(ByVal url As String, ByVal frame As String)
            Me.Url = url
            If frame Is Nothing Then frame = ""
            Me.Frame = frame
        End Sub
    End Class
End Class
