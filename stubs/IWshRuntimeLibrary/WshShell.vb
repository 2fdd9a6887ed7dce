' Stand-in for the Windows Script Host object library (WScript.Shell): registry writes go to Microsoft.Win32.Registry, shortcuts are plain text files. Only the members this program calls.
Namespace IWshRuntimeLibrary

    ''' <summary>The Guid is the CLSID the program passes to Type.GetTypeFromCLSID.</summary>
    <System.Runtime.InteropServices.ProgId("WScript.Shell")>
    <System.Runtime.InteropServices.Guid("72C24DD5-D70A-438B-8A42-98424B88AFB8")>
    Public Class WshShell

        ''' <summary>
        ''' A path ending with a backslash names a key and sets its default value; otherwise its last
        ''' part is a value name under the key before it. Missing keys are created.
        ''' </summary>
        Public Sub RegWrite(name As String, value As Object)
            Dim keyPath As String = Nothing, valueName As String = Nothing
            Dim root As RegistryKey = SplitPath(name, keyPath, valueName)
            Using key As RegistryKey = root.CreateSubKey(keyPath)
                key.SetValue(valueName, value)
            End Using
        End Sub

        ''' <summary>
        ''' A path ending with a backslash deletes the key with everything under it; otherwise the
        ''' value of that name. Something missing raises an exception.
        ''' </summary>
        Public Sub RegDelete(name As String)
            Dim keyPath As String = Nothing, valueName As String = Nothing
            Dim root As RegistryKey = SplitPath(name, keyPath, valueName)
            If name.EndsWith("\") Then
                root.DeleteSubKeyTree(keyPath, True)
            Else
                Using key As RegistryKey = root.OpenSubKey(keyPath, True)
                    If key Is Nothing Then Throw New ArgumentException("Registry key not found: " & name)
                    key.DeleteValue(valueName, True)
                End Using
            End If
        End Sub

        Public Function CreateShortcut(pathLink As String) As Object
            Return New WshShortcut(pathLink)
        End Function

        ''' <summary>Splits "HKCU\a\b\c" into the root key, "a\b" and "c" ("a\b\c" and "" when it ends with "\").</summary>
        Private Shared Function SplitPath(name As String, ByRef keyPath As String, ByRef valueName As String) As RegistryKey
            Dim first As Integer = name.IndexOf("\"c)
            If first < 0 Then Throw New ArgumentException("Invalid registry path: " & name)
            Dim rest As String = name.Substring(first + 1)
            Dim last As Integer = rest.LastIndexOf("\"c)
            keyPath = If(last < 0, "", rest.Substring(0, last))
            valueName = rest.Substring(last + 1)
            Select Case name.Substring(0, first).ToUpperInvariant()
                Case "HKCR", "HKEY_CLASSES_ROOT" : Return Registry.ClassesRoot
                Case "HKCU", "HKEY_CURRENT_USER" : Return Registry.CurrentUser
                Case "HKLM", "HKEY_LOCAL_MACHINE" : Return Registry.LocalMachine
                Case "HKU", "HKEY_USERS" : Return Registry.Users
                Case Else : Throw New ArgumentException("Invalid registry root: " & name)
            End Select
        End Function

    End Class

End Namespace
