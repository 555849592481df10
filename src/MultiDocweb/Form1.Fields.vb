' Holds the form's instance state with its initial values, plus the constructor that calls
' InitializeComponent and a Dispose override that releases the designer component container.
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Fields"

#Region "Script"


    Private style As D_style = D_style.nosplit
    Private Whistory As New P_Col_Browser

    Private M_mode As D_Action = D_Action.text 'Text; Image ...


    Private sel_ch As Boolean = True
    Private tab_i As Integer = 0
    ''' <summary>
    ''' With no As clause the field is typed Object, so calls on the script control bind late.
    ''' </summary>
    Private Script = New MSScriptControl.ScriptControlClass
    Private ssn As Boolean = False

    Public last As Integer = 0
    Public curent As String = ""
    Private bod As Boolean = False

    Private F_Code_h As New Hashtable
    Private F_Code_B As Boolean = False


    Private F_Bra As New Hashtable
    Private s_tate As Integer = 0
    Private patch As Boolean = False
    Public lat As New Hashtable
    Private regx As New Hashtable
    Private addrb As Boolean = False
    Private _exit As Boolean = False

#End Region


#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on explicit disposal, not on the finalizer path, and is
        ' skipped when it is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
