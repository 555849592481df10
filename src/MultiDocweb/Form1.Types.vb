' Declares the nested types of Form1: a window placement record, a parameterless event delegate,
' an export text kind enum, and a start and length pair for find and replace.
Option Explicit On
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Structure WINDOWPLACEMENT
        Public Length As Integer
        Public flags As Integer
        Public showCmd As Integer
        Public ptMinPosition As POINTAPI
        Public ptMaxPosition As POINTAPI
        Public rcNormalPosition As RECT
    End Structure

    Public Delegate Sub window_changeEventHandler()

    'Export'
    Public Enum Text_type_enum
        text = 0
        code = 1
        html = 2
    End Enum

    'Find / Replace'
    Structure pos
        ''' <summary>
        ''' Start and lengh together mark one span of text; for example, start 4 and lengh 3 cover
        ''' offsets 4 to 6.
        ''' </summary>
        Dim start As Integer
        Dim lengh As Integer
    End Structure
End Class
