' Stand-in for the Windows Script Host shell object ("wscript.shell"), outside code that cannot be
' had here. Written from its callers in MultiDoc web: FileType and Form1.strtup make it with
' CreateObject("wscript.shell"), which finds this class by its ProgId, and call regwrite and
' regdelete under On Error Resume Next. The values go through Microsoft.Win32.Registry, which
' under Mono is Mono's own registry; a hive that cannot be written throws, as on Windows.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    <ProgId("wscript.shell")> _
    Public Class WshShell

        ''' <summary>
        ''' Writes a registry value. The name starts with a root key (HKEY_LOCAL_MACHINE or HKLM,
        ''' HKEY_CURRENT_USER or HKCU, HKEY_CLASSES_ROOT or HKCR). A name ending in "\" sets that
        ''' key's default value; otherwise the last part is the value name. Missing keys are made.
        ''' </summary>
        Public Sub regwrite(ByVal name As String, ByVal value As Object)
            Dim keyPath As String = ""
            Dim valueName As String = ""
            Dim root As RegistryKey = SplitName(name, keyPath, valueName)
            Dim key As RegistryKey = root
            If keyPath <> "" Then
                key = root.CreateSubKey(keyPath)
            End If
            Try
                key.SetValue(valueName, value)
                key.Flush()
            Finally
                If key IsNot root Then key.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Deletes a registry key (name ending in "\", the key must have no subkeys) or a value
        ''' (any other name). Throws when the key or value does not exist.
        ''' </summary>
        Public Sub regdelete(ByVal name As String)
            Dim keyPath As String = ""
            Dim valueName As String = ""
            Dim root As RegistryKey = SplitName(name, keyPath, valueName)
            If name.EndsWith("\") Then
                If keyPath = "" Then
                    Throw New ArgumentException("A root key cannot be deleted: " & name)
                End If
                Dim parentPath As String = ""
                Dim subKeyName As String = keyPath
                Dim cut As Integer = keyPath.LastIndexOf("\"c)
                If cut >= 0 Then
                    parentPath = keyPath.Substring(0, cut)
                    subKeyName = keyPath.Substring(cut + 1)
                End If
                Dim parent As RegistryKey = OpenWritable(root, parentPath, name)
                Try
                    parent.DeleteSubKey(subKeyName, True)
                    parent.Flush()
                Finally
                    If parent IsNot root Then parent.Close()
                End Try
            Else
                Dim key As RegistryKey = OpenWritable(root, keyPath, name)
                Try
                    key.DeleteValue(valueName, True)
                    key.Flush()
                Finally
                    If key IsNot root Then key.Close()
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Opens keyPath under root for writing; an empty path is root itself. Throws if the key
        ''' does not exist.
        ''' </summary>
        Private Function OpenWritable(ByVal root As RegistryKey, ByVal keyPath As String, ByVal name As String) As RegistryKey
            If keyPath = "" Then Return root
            Dim key As RegistryKey = root.OpenSubKey(keyPath, True)
            If key Is Nothing Then
                Throw New ArgumentException("Unable to open registry key for deletion: " & name)
            End If
            Return key
        End Function

        ''' <summary>
        ''' Splits a full name into its root key, the key path below it and the value name ("" for
        ''' a name ending in "\", the key's default value).
        ''' </summary>
        Private Function SplitName(ByVal name As String, ByRef keyPath As String, ByRef valueName As String) As RegistryKey
            If name Is Nothing OrElse name = "" Then
                Throw New ArgumentException("A registry name is required.")
            End If
            Dim first As Integer = name.IndexOf("\"c)
            If first < 0 Then
                Throw New ArgumentException("Invalid root in registry key: " & name)
            End If
            Dim root As RegistryKey
            Select Case name.Substring(0, first).ToUpperInvariant()
                Case "HKEY_LOCAL_MACHINE", "HKLM"
                    root = Registry.LocalMachine
                Case "HKEY_CURRENT_USER", "HKCU"
                    root = Registry.CurrentUser
                Case "HKEY_CLASSES_ROOT", "HKCR"
                    root = Registry.ClassesRoot
                Case Else
                    Throw New ArgumentException("Invalid root in registry key: " & name)
            End Select
            Dim rest As String = name.Substring(first + 1)
            Dim last As Integer = rest.LastIndexOf("\"c)
            If last < 0 Then
                keyPath = ""
                valueName = rest
            Else
                keyPath = rest.Substring(0, last)
                valueName = rest.Substring(last + 1)
            End If
            Return root
        End Function

    End Class

End Namespace
