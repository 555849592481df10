' Declares the form's designer-created controls, two Win32 functions (one for window z-order, one
' for disk volume information), the SetWindowPos flag and position constants, and the private
' fields that hold the form's state.
#Region "Imports"
Imports System.Media
Imports System.DateTime
Imports System.threading
Imports System.Security.Cryptography.RSACryptoServiceProvider
Imports System.Net.NetworkInformation
Imports MdiTabControl
#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents W_AdressBar As System.Windows.Forms.RichTextBox
    Friend WithEvents SavenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavenameAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveWithPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This tab control comes from the MdiTabControl library imported above, not from
    ''' System.Windows.Forms, so its pages are MdiTabControl.TabPage objects like the W_n field.
    ''' </summary>
    Friend WithEvents TabControl1 As MdiTabControl.TabControl
    Friend WithEvents nTimer As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolboxImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Handles are passed as Integer, so the declaration fits 32-bit window handles. The constants
    ''' below supply hWndInsertAfter and wFlags.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal _
  hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As  _
  Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' The ANSI entry point takes ByVal String buffers for the volume and file-system names, and
    ''' returns the serial number, maximum component length and flags through the ByRef Integers.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, _
  ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, _
  ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, _
  ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' These flags can be combined with Or: SWP_NOSIZE Or SWP_NOMOVE gives 3, which keeps the
    ''' window's size and position and changes only its z-order.
    ''' </summary>
    Const SWP_NOSIZE = 1
    Const SWP_NOMOVE = 2
    ''' <summary>
    ''' Special hWndInsertAfter values: -1 puts the window above all non-topmost windows, -2 drops
    ''' it behind the topmost ones, and 0 moves it to the top.
    ''' </summary>
    Const HWND_NOTOPMOST = -2
    Const HWND_TOPMOST = -1
    Const HWND_TOP = 0

    Private t_t As Boolean
    Private Text_type As Text_type_enum

    Private M_Style As D_style


    Private W_curent As exBrowser

    Private modify_color As Boolean
    Private docs As Var
    Private sav As Var

    Private F_Code_last As S_Code ' The last copy code in the tree of the multidoc  
    Private preset As Var

    Private W_ed As exBrowser
    Private W_n As MdiTabControl.TabPage
    Private turl As String
    Private W_First As exBrowser
    Private ntab As exBrowser
    Private nurl As String
    Private Hlast As String
    Private htitle As String
    Private t_Url As String
    Private t_browser As exBrowser
    ''' <summary>
    ''' At class level Dim means Private access, the same as the fields around it.
    ''' </summary>
    Dim FAV_curent As String
    Private lurl As String

End Class
