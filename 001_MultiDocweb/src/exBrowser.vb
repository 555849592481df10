''' <summary>
''' A WebBrowser that also raises NewWindowExtended and NavigatingExtended, each with a Cancel that
''' is carried back to the browser's own notification.
''' </summary>
Public Class exBrowser
    Inherits System.Windows.Forms.WebBrowser

    Public Event NewWindowExtended As EventHandler(Of WebBrowserNewWindowExtendedEventArgs)
    Public Event NavigatingExtended As EventHandler(Of WebBrowserNavigatingExtendedEventArgs)

    ''' <summary>
    ''' The browser names no address for a new window; the context is the page that asks for it.
    ''' </summary>
    Protected Overrides Sub OnNewWindow(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim context As String = ""
        If Url IsNot Nothing Then context = Url.AbsoluteUri
        Dim ext As New WebBrowserNewWindowExtendedEventArgs("", context)
        RaiseEvent NewWindowExtended(Me, ext)
        e.Cancel = e.Cancel Or ext.Cancel
        MyBase.OnNewWindow(e)
    End Sub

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
