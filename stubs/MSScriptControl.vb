' Stand-in for the Microsoft Script Control (MSScriptControl.ScriptControlClass), outside code
' that cannot be had here. Written from its callers in MultiDoc web: Form1 sets Language to
' "VBScript" and hands arithmetic such as "12*3" to Eval inside Try/Catch, showing "ERR" for any
' exception. The arithmetic is evaluated for real by System.Data.DataTable.Compute.
Namespace MSScriptControl

    Public Class ScriptControlClass

        Private mLanguage As String = ""

        ''' <summary>
        ''' The script language, such as "VBScript". Eval refuses to run while it is empty.
        ''' </summary>
        Public Property Language() As String
            Get
                Return mLanguage
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then
                    mLanguage = ""
                Else
                    mLanguage = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Evaluates an expression and returns its value: "12*3" gives 36, "2+3*4" gives 14 and
        ''' "10/4" gives 2.5. Anything that cannot be evaluated, an empty expression and a division
        ''' by zero throw.
        ''' </summary>
        Public Function Eval(ByVal expression As String) As Object
            If mLanguage = "" Then
                Throw New InvalidOperationException("The Language property must be set before Eval.")
            End If
            If expression Is Nothing OrElse expression.Trim() = "" Then
                Throw New ArgumentException("There is no expression to evaluate.")
            End If
            Dim result As Object = New System.Data.DataTable().Compute(expression, "")
            If result Is Nothing OrElse TypeOf result Is DBNull Then
                Throw New ArgumentException("The expression has no value: " & expression)
            End If
            ' Numbers with a decimal point come back as Decimal, which keeps trailing zeros
            ' ("5.0"); script numbers are Doubles, so they are returned as such ("5").
            If TypeOf result Is Decimal Then
                result = CDbl(result)
            End If
            If TypeOf result Is Double Then
                Dim d As Double = CDbl(result)
                If Double.IsInfinity(d) OrElse Double.IsNaN(d) Then
                    Throw New DivideByZeroException("Division by zero: " & expression)
                End If
            End If
            Return result
        End Function

    End Class

End Namespace
