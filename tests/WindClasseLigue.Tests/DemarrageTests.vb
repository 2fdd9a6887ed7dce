''' <summary>
''' The start window and the calls that install the .wcl file type and the desktop shortcut.
''' </summary>
Public Class DemarrageTests

    ''' <summary>
    ''' Remise closes every window except Ecran's host and resets the module state. The form work
    ''' runs inside Executer because the forms live on Ecran's message-loop thread.
    ''' </summary>
    <Fact>
    Sub LesDeuxChoixOuvrentLeurFenetre()
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                ' One Principal_choix instance takes both choices: RadioButton1 then Button1 must
                ' show LiguePrincipal, and RadioButton2 then Button1 must show NationalPrincipal.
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
        ' CreateDirectory does nothing if the desktop folder exists, so the shortcut always has a
        ' folder to go to. The earlier shortcut is deleted so that only this run's file is read
        ' back as text.
        IO.Directory.CreateDirectory(bureau)
        Dim raccourci = IO.Path.Combine(bureau, " Répertoire WindClasseLigue.lnk")
        IO.File.Delete(raccourci)
        Ecran.Executer(
            Sub()
                AssocieSufixeWCL(".wcl", "Fichier classement de Ligue WindClasseLigue", "/opt/wcl.exe")
                InstalleIconeRepertoire()
            End Sub)
        Using cle = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Fichier classement de Ligue WindClasseLigue\\shell\\open\\command")
            ' GetValue("") reads the key's default value: the path given to AssocieSufixeWCL
            ' followed by " %L".
            Assert.Equal("/opt/wcl.exe %L", cle.GetValue(""))
        End Using
        Assert.Equal("Fichier classement de Ligue WindClasseLigue", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".wcl").GetValue(""))
        Assert.Contains("TargetPath=" & My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WP-data\Classement Ligue\", IO.File.ReadAllText(raccourci))
    End Sub

    <Fact>
    Sub LesParametresSEnregistrentSansPerdreLesTitres()
        Dim reglages = WindowsApplication1.Settings.Default
        Ecran.Executer(
            Sub()
                Dim dialogue = MyProject.Forms.Dialogpersotouches
                dialogue.Show()
                dialogue.NumericCourses.Value = 3
                dialogue.OK_Button.PerformClick()
            End Sub)
        ' Read again from the saved file: the limit set, and the titles left at their default.
        Dim relus = New WindowsApplication1.Settings()
        ' Remise sizes the league and national arrays from nbMaxCourses, so Finally puts both the
        ' saved setting and the module variable back to 10, even after a failed assertion.
        Try
            Assert.Equal(3, relus.nbMaxCourses)
            Assert.StartsWith("Promo,Promo Junior,", relus.ClassesEtCategories)
        Finally
            reglages.nbMaxCourses = 10
            reglages.Save()
            nbMaxCourses = 10
        End Try
    End Sub

End Class
