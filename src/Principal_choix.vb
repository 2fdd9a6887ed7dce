' Opening form that chooses between the league screen and the national screen. On load it copies
' the saved race and heat limits into shared variables. It then lets a file given on the command
' line open the matching screen. Both national paths set compterLigue before showing the form.
Option Compare Text
Public Class Principal_choix

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If RadioButton1.Checked = True Then

            LiguePrincipal.Show()
        End If
        If RadioButton2.Checked = True Then
            compterLigue = True
            NationalPrincipal.Show()
        End If
    End Sub

    Private Sub Principal_choix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The limits saved in Paramètres.
        nbMaxCourses = My.Settings.nbMaxCourses
        nbMaxManchesCourse = My.Settings.nbMaxManchesCourse
        TexteTitre.Text = "Logiciel de calcul des classements régionaux et nationaux à partir des fichiers du logiciel WindPointage." & vbLf & "Conforme aux règlements de la F.F.C.V."
        ChargeFichierCliqué()
        RadioButton2.Checked = True
        Me.ActiveControl = Button1

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ChargeFichierCliqué()

        'En fait ce contrôle ne sert à rien (même pas le commandlineargs ... ) 
        If Not My.Application.CommandLineArgs.ToString = "" Then

            Dim Ligne As String = ""

            For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
                Ligne = Ligne & My.Application.CommandLineArgs.Item(i).ToString & " "

            Next
            If Ligne <> "" Then
                ' Joining the arguments with single spaces rebuilds a path that was split at its
                ' spaces: "C:\Mes" and "fichiers\a.wcn" give "C:\Mes fichiers\a.wcn", extension
                ' ".wcn".
                Dim exten As New IO.FileInfo(Ligne.TrimEnd(" "c))
                Dim typefichier As String
                typefichier = exten.Extension

                ' Option Compare Text makes this match ignore case; other extensions open nothing.
                Select Case typefichier
                    Case ".wcl"
                        LiguePrincipal.Show()

                    Case ".wcn"

                        compterLigue = True
                        NationalPrincipal.Show()

                End Select

            End If

        End If

    End Sub

End Class
