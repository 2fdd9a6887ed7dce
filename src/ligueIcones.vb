' Sets up Windows shell integration: a desktop link to the installed application, a desktop
' shortcut to the data folder, a custom folder icon and a registry file-extension association. The
' subs are independent; shortcuts and registry writes go through the WScript.Shell COM object.
Option Compare Text
Option Infer Off
Imports Bytescout.XLS
Imports IWshRuntimeLibrary
Module LigueIcones
    Dim IconeWcl As String = "wclico.ico"
    Public Sub InstalleIconeProgramme()
        ' Overwrites any desktop copy; a failure such as a missing source is silently ignored.
        Try
            Dim lienBureau As String = My.Computer.FileSystem.SpecialDirectories.Desktop & _
                                                 "\WindClasseLigue.appref-ms"
            My.Computer.FileSystem.CopyFile( _
                                        My.Computer.FileSystem.SpecialDirectories.Programs & "\Ixnotec Valmelor\WindClasseLigue.appref-ms", _
                                        lienBureau, True)
        Catch
        End Try
    End Sub
    Public Sub InstalleIconeRepertoire()
        Dim shell As WshShell
        Dim oLink As WshShortcut
        Dim IwshType As Type
        Dim iwshGuid As Guid
        iwshGuid = New Guid("72C24DD5-D70A-438B-8A42-98424B88AFB8")
        IwshType = Type.GetTypeFromCLSID(iwshGuid)
        shell = CreateObject("WScript.Shell")
        ' CreateShortcut builds the shortcut in memory only; Save writes the .lnk file.
        oLink = CType(shell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop + "\ Répertoire WindClasseLigue.lnk"), IWshRuntimeLibrary.WshShortcut)
        oLink.TargetPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\WP-data\Classement Ligue\"
        oLink.IconLocation = Application.StartupPath & "\wclicorep.ico"
        oLink.Save()
    End Sub
Public Sub AffecteIconeDossier(chemin As String)
        ' chemin must end with a separator because desktop.ini is appended directly. Clearing the
        ' hidden and system attributes lets the StreamWriter overwrite it.
        If My.Computer.FileSystem.FileExists(chemin & "desktop.ini") Then
            SetAttr(chemin & "desktop.ini", 0)
        End If
        Dim TW As New System.IO.StreamWriter(chemin & "desktop.ini")
        TW.WriteLine("[.ShellClassInfo]")
        TW.WriteLine("IconFile=" & Application.StartupPath & "\wclicorep.ico")
        TW.WriteLine("IconIndex=" & "0")
        TW.WriteLine("ConfirmFileOp=" & "0")
        TW.WriteLine("InfoTip=" & "DossierClassement Ligue")
        TW.Close()
        ' Explorer reads a folder's desktop.ini only when the folder carries the system or
        ' read-only attribute.
        SetAttr(chemin, vbSystem) ' répertoire système
        SetAttr(chemin & "desktop.ini", vbSystem + vbHidden) ' fichier caché
    End Sub
    Public Sub AssocieSufixeWCL(ByVal EXT As String, ByVal FileType As String, ByVal FileName As String)
        Dim WSC As WshShell = CreateObject("wscript.shell")

        ' The first failing call skips every later write and nothing is reported; a value or key
        ' to delete that is not there yet skips nothing.
        Try

            ' A trailing backslash writes the key's default value; the open command passes the
            ' file path through %L.
            WSC.RegWrite("HKCR\" & EXT & "\", FileType)
            WSC.RegWrite("HKCR\" & FileType & "\", FileType)
            WSC.RegWrite("HKCR\" & FileType & "\" & IconeWcl, FileName)
            WSC.RegWrite("HKCR\" & FileType & Application.StartupPath & "\wcl", FileName)
            WSC.RegWrite("HKCR\" & FileType & "\shell\open\command\", FileName & " %L")
            ' Per-user Explorer choices override the class keys, so they are deleted first; the
            ' inner Try keeps a missing value from aborting the rest.
            Try
                WSC.RegDelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application")
            Catch
            End Try
            WSC.RegWrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application", FileName)
            Try
                WSC.RegDelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\")
            Catch
            End Try
            WSC.RegWrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\a", FileName)
        Catch
        End Try
    End Sub
End Module
