Imports System.Reflection
Imports MultiDoc_web

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as the program does and reaches its private parts for the tests.
''' </summary>
Module Program
    ''' <summary>
    ''' The window reads multidoc.ini beside the running program, which here is the test host, so
    ''' an empty one is laid there first, as the build lays one beside MultiDocweb.exe.
    ''' </summary>
    Public Function Start() As Form1
        IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "multidoc.ini"), "")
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
End Module
