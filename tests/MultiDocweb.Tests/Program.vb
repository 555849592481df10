Imports System.Linq
Imports System.Reflection
Imports MultiDoc_web

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as the program does, reaches its private parts, waits on it and answers
''' its dialogs, for the tests.
''' </summary>
Module Program
    ''' <summary>
    ''' The window reads multidoc.ini beside the running program, which here is the test host, so
    ''' an empty one is laid there first, as the build lays one beside MultiDocweb.exe. Every http
    ''' address but 127.0.0.1 goes to a proxy on a closed port, so the home page each start opens
    ''' fails at once and no name lookup leaves the machine.
    ''' </summary>
    Public Function Start() As Form1
        IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "multidoc.ini"), "")
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & FreePort() & "/", True)
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Quit(ByVal f As Form1)
        f.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls a private member of the main window, as its own handlers do.
    ''' </summary>
    Public Function Run(ByVal f As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return f.GetType().InvokeMember(name, BindingFlags.InvokeMethod Or BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, f, args)
    End Function

    Public Function Field(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f)
    End Function

    Public Function Until(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until done() OrElse sw.ElapsedMilliseconds > ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ' Acts on the next window of type T (and title) once it is open, as a user answering a dialog.
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T), Optional ByVal title As String = Nothing)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (title Is Nothing OrElse x.Text = title))
                                If d Is Nothing Then Exit Sub
                                tm.Dispose()
                                act(d)
                            End Sub
        tm.Start()
    End Sub
End Module
