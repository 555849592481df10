''' <summary>
''' Asks about a popup (open it in a new tab, or block it) or about leaving a locked address (allow,
''' or stay). A countdown of Popup_BlockT or Nav_BlockT seconds takes the safe answer when it runs
''' out, and so does closing the window: a popup is blocked, a locked tab stays (Cancel).
''' </summary>
Public Class FrmPopup
    Public Enum Ttype
        Popup
        UrlLock
    End Enum

    ''' <summary>
    ''' Raised when a popup is blocked, with its address.
    ''' </summary>
    Public Event block(ByVal Url As String)

    Private _main As Form1
    Private _url As String
    Private _type As Ttype
    Private _left As Integer
    Private _done As Boolean = False

    ''' <summary>
    ''' A popup that wants to open url.
    ''' </summary>
    Public Sub New(ByVal main As Form1, ByVal url As String)
        Me.New(main, Nothing, "", url, Ttype.Popup, Nothing)
    End Sub

    ''' <summary>
    ''' A tab locked to lockedUrl that is about to go to url (type UrlLock), or a popup. For the
    ''' lock, ShowDialog gives OK to let it go and Cancel to stay.
    ''' </summary>
    Public Sub New(ByVal main As Form1, ByVal browserForm As FrmBrowser, ByVal lockedUrl As String, ByVal url As String, ByVal type As Ttype, ByVal browser As exBrowser)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _main = main
        _url = url
        _type = type
        If _type = Ttype.Popup Then
            _left = My.Settings.Popup_BlockT
            Me.Text = "Popup"
            Label1.Text = "This page wants to open a new window:"
            OK_Button.Text = "Open in a new tab"
            Cancel_Button.Text = "Block"
        Else
            _left = My.Settings.Nav_BlockT
            Me.Text = "URL lock"
            Label1.Text = "This tab is locked to " & lockedUrl & vbCrLf & "Leave it for:"
            OK_Button.Text = "Allow"
            Cancel_Button.Text = "Stay"
        End If
        L_Url.Text = url
        ShowLeft()
    End Sub

    Private Sub ShowLeft()
        If _type = Ttype.Popup Then
            L_Time.Text = "Blocked in " & _left & " s"
        Else
            L_Time.Text = "Staying in " & _left & " s"
        End If
    End Sub

    ''' <summary>
    ''' Gives the answer once; later calls (the closing that follows) do nothing.
    ''' </summary>
    Private Sub Answer(ByVal allow As Boolean)
        If _done Then Exit Sub
        _done = True
        Timer1.Enabled = False
        If _type = Ttype.Popup Then
            If allow Then
                _main.W_New_Create(_url, _url)
            Else
                RaiseEvent block(_url)
            End If
        Else
            If allow Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Answer(True)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Answer(False)
        Me.Close()
    End Sub

    Private Sub FrmPopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Ticks every 1000 ms; at zero the safe answer is taken.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        _left -= 1
        If _left <= 0 Then
            _left = 0
            ShowLeft()
            Answer(False)
            Me.Close()
        Else
            ShowLeft()
        End If
    End Sub

    ''' <summary>
    ''' Closing without an answer (the X, Alt+F4) takes the safe one.
    ''' </summary>
    Private Sub FrmPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Answer(False)
    End Sub
End Class
