''' <summary>
''' A race-timing file (.wpf) added to the league: its ranking in resultats, then "ajouter cette
''' sélection au classement de ligue".
''' </summary>
Public Class ImportCourseTests

    ''' <summary>
    ''' A .wpf's content: four pilots, group 0 (Mini 4, Classe 5) with three
    ''' races, group 1 (Standart) with none. Each passage is a lap of the pilot whose row it names.
    ''' </summary>
    Private Shared Sub RemplirEnsemble()
        Dim gens(10, 230) As String
        Dim pilotes = {"", "MARTIN|Paul|Mini 4|Junior|F101|Brest", "DURAND|Luc|Mini 4|Senior|F102|Quimper",
                       "LEROY|Anne|Classe 5|Senior|F103|Brest", "PETIT|Marc|Classe 5|Senior|F104|Vannes"}
        For r As Integer = 1 To 4
            Dim champs = pilotes(r).Split("|"c)
            For c As Integer = 1 To 6
                gens(c, r) = champs(c - 1)
            Next
        Next
        ' Race 1: 1 2 3 4. Race 2: pilot 4 missing. Race 3: pilot 3 lapped.
        Dim manches = {"1 2 3 4 1 2 3 4", "2 1 3 2 1 3", "3 1 2 4 1 2 4"}
        Dim passages(8, 3, 1) As String
        For m As Integer = 0 To 2
            Dim refs = manches(m).Split(" "c)
            For k As Integer = 0 To refs.Length - 1
                passages(k, m, 0) = refs(k)
            Next
        Next
        Dim groupes(10, 10) As String
        groupes(0, 0) = "Mini 4"
        groupes(0, 1) = "Classe 5"
        groupes(1, 0) = "Standart"
        Dim compet As New competition With {.ville = "Brest", .date1 = #6/14/2026#, .date2 = #6/14/2026#}
        serialisation.ensemble = New Object() {gens, passages, groupes, compet}
    End Sub

    ''' <summary>
    ''' Writes that race file with the program's own sauvertout, then adds it from the league window's
    ''' menu; dansResultats runs in resultats.
    ''' </summary>
    Private Shared Sub Charger(groupe As Integer, Optional dansResultats As Action(Of resultats) = Nothing)
        RemplirEnsemble()
        Dim fichier = IO.Path.Combine(IO.Path.GetTempPath(), "course")
        sauvertout(fichier)
        serialisation.ensemble = New Object(3) {}
        MyProject.Forms.LiguePrincipal.Show()
        ' The working copy left by an import that did not end does not stop the next one.
        Dim dossier = IO.Directory.CreateDirectory(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "WP-data", "Classement Ligue"))
        IO.File.WriteAllText(IO.Path.Combine(dossier.FullName, "Tempo.wpf"), "")
        Ecran.Fichiers.Enqueue(fichier & ".wpf")
        ' A read that fails shows its message in place of the class group dialog.
        Ecran.Actions.Enqueue(Sub(f)
                                  If TypeOf f Is Dialogchoixclasse Then CType(f, Dialogchoixclasse).ListBox1.SelectedIndex = groupe Else f.Close()
                              End Sub)
        ' resultats is modal: Ecran leaves it open, and the test's part runs once its Load is over.
        Dim erreur As Exception = Nothing
        Dim fenetre = MyProject.Forms.resultats
        Dim faire As EventHandler = Sub() fenetre.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Try
                                                                                       dansResultats(fenetre)
                                                                                   Catch ex As Exception
                                                                                       erreur = ex
                                                                                       fenetre.Close()
                                                                                   End Try
                                                                               End Sub))
        If dansResultats IsNot Nothing Then
            Ecran.Actions.Enqueue(Sub(f) Return)
            AddHandler fenetre.Load, faire
        End If
        MyProject.Forms.LiguePrincipal.FichierWindPointageWpfToolStripMenuItem.PerformClick()
        RemoveHandler fenetre.Load, faire
        If erreur IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(erreur).Throw()
    End Sub

    <Fact>
    Sub UneCourseEstClasseePuisAjouteeALaLigue()
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                Charger(0, Sub(fenetre)
                    Dim grille = fenetre.DataGridView1
                    ' place, sail, first name, name, races 1 to 3, total
                    Dim attendu = {"1 F101 1 2 1 4", "2 F102 2 1 2 5", "3 F103 3 3 4 10", "4 F104 4 5 3 12"}
                    For r As Integer = 0 To 3
                        Dim l = Ecran.Ligne(grille, r)
                        Assert.Equal(attendu(r), String.Join(" ", {l(0), l(1), l(4), l(5), l(6), l(24)}))
                    Next
                    ' Only Classe 5: pilot 4 now wins race 3 and scores 3 (two pilots + 1) in race 2.
                    Dim classes = fenetre.ListBox2
                    classes.ClearSelected()
                    classes.SelectedItem = "Classe 5"
                    Assert.Equal(2, grille.RowCount)
                    Assert.Equal("1 F103 1 1 2 4", String.Join(" ", Ecran.Ligne(grille, 0).Where(Function(v, i) {0, 1, 4, 5, 6, 24}.Contains(i))))
                    Assert.Equal("2 F104 2 3 1 6", String.Join(" ", Ecran.Ligne(grille, 1).Where(Function(v, i) {0, 1, 4, 5, 6, 24}.Contains(i))))
                    ' Only the Junior category: pilot 1 alone.
                    ' Counted again, each category keeps its count.
                    MyProject.Forms.Inscriptions.recensercategories()
                    Assert.Equal({"Senior", "3", "Junior", "1"}, {listCategories(0, 0), listCategories(0, 1), listCategories(1, 0), listCategories(1, 1)})
                    Dim categories = fenetre.ListBox1
                    classes.ClearSelected()
                    classes.SelectedIndex = 0
                    categories.ClearSelected()
                    categories.SelectedItem = "Junior"
                    Assert.Equal(1, grille.RowCount)
                    Assert.Equal("F101", Ecran.Ligne(grille, 0)(1))

                    categories.ClearSelected()
                    categories.SelectedIndex = 0
                    fenetre.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem.PerformClick()
                    Assert.False(fenetre.Visible)
                End Sub)
                Assert.Equal("Brest", ligueLieuxCourses(0, 0))
                Assert.Equal("3", ligueLieuxCourses(0, 2))
                Dim ligue = MyProject.Forms.LiguePrincipal.DataGridView1
                Assert.Equal({"1", "F101", "Paul", "MARTIN", "4", "1", "2", "1"}, Ecran.Ligne(ligue, 0).Skip(1).Take(8).ToArray())
                Assert.Equal({"4", "F104", "Marc", "PETIT", "12", "4", "5", "3"}, Ecran.Ligne(ligue, 3).Skip(1).Take(8).ToArray())
            End Sub)
    End Sub

    <Fact>
    Sub UnGroupeSansMancheNeSeClassePas()
        Ecran.Remise()
        Ecran.Executer(Sub() Charger(1))
        Assert.Contains("aucune manche courue sur ce fichier !", Ecran.Messages)
        Ecran.Executer(Sub() Assert.False(MyProject.Forms.resultats.Visible))
        ' A file that names a type the program does not write is refused, and nothing is ranked.
        Ecran.Executer(Sub()
                           serialisation.ensemble = New Object() {New Collections.Specialized.StringCollection()}
                           sauvertout(IO.Path.Combine(IO.Path.GetTempPath(), "autre course"))
                           Ecran.Fichiers.Enqueue(IO.Path.Combine(IO.Path.GetTempPath(), "autre course.wpf"))
                           MyProject.Forms.LiguePrincipal.FichierWindPointageWpfToolStripMenuItem.PerformClick()
                           Assert.Null(serialisation.ensemble(0))
                       End Sub)
        Assert.Contains(Ecran.Messages, Function(m) m.Contains("Type non admis"))
    End Sub

End Class
