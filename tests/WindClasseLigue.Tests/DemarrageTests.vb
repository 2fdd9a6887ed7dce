''' <summary>
''' The start window and the calls that install the .wcl file type and the desktop shortcut.
''' </summary>
Public Class DemarrageTests

    <Fact>
    Sub LesDeuxChoixOuvrentLeurFenetre()
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                Dim choix = MyProject.Forms.Principal_choix
                choix.Show()
                choix.RadioButton1.Checked = True
                choix.Button1.PerformClick()
                Assert.True(MyProject.Forms.LiguePrincipal.Visible)
                choix.RadioButton2.Checked = True
                choix.Button1.PerformClick()
                Assert.True(MyProject.Forms.NationalPrincipal.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub LeTypeWclEtLeRaccourciSInstallent()
        Dim bureau = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        IO.Directory.CreateDirectory(bureau)
        Dim raccourci = IO.Path.Combine(bureau, " Répertoire WindClasseLigue.lnk")
        IO.File.Delete(raccourci)
        Ecran.Executer(
            Sub()
                AssocieSufixeWCL(".wcl", "Fichier classement de Ligue WindClasseLigue", "/opt/wcl.exe")
                InstalleIconeRepertoire()
            End Sub)
        Using cle = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Fichier classement de Ligue WindClasseLigue\\shell\\open\\command")
            Assert.Equal("/opt/wcl.exe %L", cle.GetValue(""))
        End Using
        Assert.Equal("Fichier classement de Ligue WindClasseLigue", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".wcl").GetValue(""))
        Assert.Contains("TargetPath=", IO.File.ReadAllText(raccourci))
    End Sub

End Class
