''' <summary>
''' The program's shared state: the main window, the tab loading animation, the sniffer window and
''' the product page.
''' </summary>
Module Module1
    ''' <summary>
    ''' The main window, set in Form1_Load.
    ''' </summary>
    Public frm1 As Form1
    ''' <summary>
    ''' The eight frames of a tab's loading animation, made from Form1.ImageList1 in Form1_Load.
    ''' </summary>
    Public Icons(7) As Icon
    ''' <summary>
    ''' The open sniffer window, or Nothing.
    ''' </summary>
    Public snif As snf
    ''' <summary>
    ''' The product page, shown in the address bar as its site root.
    ''' </summary>
    Public Const HOMEPAGE As String = "http://www.software.example/a/multidoc.html"
End Module
