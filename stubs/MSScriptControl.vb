' Stand-in for the Microsoft Script Control (MSScriptControl.ScriptControlClass), outside code
' that cannot be had here. Written from its callers in MultiDoc web: Form1 sets Language to
' "VBScript" and hands arithmetic such as "12*3" to Eval inside Try/Catch, showing "ERR" for any
' exception. The arithmetic is evaluated for real by System.Data.DataTable.Compute.
Namespace MSScriptControl

    Public Class ScriptControlClass

        ''' <summary>
        ''' The script language, such as "VBScript".
        ''' </summary>
        Public Property Language As String = ""

        ''' <summary>
        ''' Evaluates an expression and returns its value: "12*3" gives 36, "2+3*4" gives 14 and
        ''' "10/4" gives 2.5. Anything that cannot be evaluated and a division by zero throw.
        ''' </summary>
        Public Function Eval(ByVal expression As String) As Object
            Dim result As Object = New System.Data.DataTable().Compute(expression, "")
            If TypeOf result Is DBNull Then
                Throw New ArgumentException("The expression has no value: " & expression)
            End If
            ' Numbers with a decimal point come back as Decimal, which keeps trailing zeros
            ' ("5.0"); script numbers are Doubles, so they are returned as such ("5").
            If TypeOf result Is Decimal Then result = CDbl(result)
            If TypeOf result Is Double AndAlso (Double.IsInfinity(CDbl(result)) OrElse Double.IsNaN(CDbl(result))) Then
                Throw New DivideByZeroException("Division by zero: " & expression)
            End If
            Return result
        End Function

    End Class

End Namespace
