Imports System.Reflection
Imports NPOI.HSSF.UserModel

''' <summary>
''' The league window: a ranking pasted from a spreadsheet, the club ranking, the .wcl files, the
''' grid editing, the exports and the counts.
''' </summary>
Public Class LigueTests

    ' Place, Voile, Prénom, Nom, Total, eight races, Pénal, Catégorie, Club (an XLS export's order).
    Private Const Selection As String =
        "1" & vbTab & "F1" & vbTab & "Jean" & vbTab & "ALPHA" & vbTab & "" & vbTab & "1	1	2	1	3	1	2	1" & vbTab & "" & vbTab & "Senior" & vbTab & "Brest" & vbCrLf &
        "2" & vbTab & "F2" & vbTab & "Paul" & vbTab & "BRAVO" & vbTab & "" & vbTab & "2	3	1	2	1	2	1	3" & vbTab & "" & vbTab & "Senior" & vbTab & "Brest" & vbCrLf &
        "3" & vbTab & "F3" & vbTab & "Marc" & vbTab & "CHARLIE" & vbTab & "" & vbTab & "3	2	3	4	2	3	3	2" & vbTab & "" & vbTab & "Junior" & vbTab & "Quimper" & vbCrLf &
        "4" & vbTab & "F4" & vbTab & "Luc" & vbTab & "DELTA" & vbTab & "" & vbTab & "4	4	4	3	5	5	4	4" & vbTab & "" & vbTab & "Senior" & vbTab & "Brest" & vbCrLf &
        "5" & vbTab & "F5" & vbTab & "Eric" & vbTab & "ECHO" & vbTab & "" & vbTab & "5	5	5	5	4	4	5	5" & vbTab & "" & vbTab & "Junior" & vbTab & "Vannes" & vbCrLf

    ''' <summary>
    ''' This is the My.Forms default instance, so the tests and the program's own handlers work on
    ''' the same window. After Remise closes it, the next access gives a new one.
    ''' </summary>
    Friend Shared ReadOnly Property Fenetre As LiguePrincipal
        Get
            Return MyProject.Forms.LiguePrincipal
        End Get
    End Property

    ''' <summary>Opens the league window and pastes the selection through its import menu.</summary>
    Friend Shared Sub Importer()
        ' Remise runs first so that every import starts from empty arrays. No Actions are queued,
        ' so Ecran answers the import dialogs with their OK button.
        Ecran.Remise()
        Ecran.Executer(Sub()
                           ' Clipboard needs an STA thread; Executer's thread is STA.
                           Clipboard.SetText(Selection)
                           Fenetre.Show()
                           Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
                       End Sub)
    End Sub

    ''' <summary>Sail, total and the eight races of each row of the ranking.</summary>
    Private Shared Function Classement() As String()
        ' A grid row is skipped column, place, sail, first name, name, total, then races.
        ' Skip(1).Take(13) keeps place through race 8, and dropping indexes 2 and 3 removes the
        ' names. For example, "1 F1 7 1 1 2 1 3 1 2 1" is place 1, sail F1, total 7 and eight
        ' races. The row count comes from NombreInscritsWCL, not from the grid.
        Return Enumerable.Range(0, NombreInscritsWCL()).Select(
            Function(r) String.Join(" ", Ecran.Ligne(Fenetre.DataGridView1, r).Skip(1).Take(13).Where(Function(v, i) i <> 2 AndAlso i <> 3))).ToArray()
    End Function

    <Fact>
    Sub UneSelectionDeTableurDonneLeClassement()
        Importer()
        Ecran.Executer(
            Sub()
                Assert.Equal(2, NombreCompetitionsWCL())
                ' 8 races: the two worst results are discarded, shown in Aqua.
                Assert.Equal({"1 F1 7 1 1 2 1 3 1 2 1", "2 F2 9 2 3 1 2 1 2 1 3", "3 F3 15 3 2 3 4 2 3 3 2",
                              "4 F4 23 4 4 4 3 5 5 4 4", "5 F5 28 5 5 5 5 4 4 5 5"}, Classement())
                ' F1 scores 1 1 2 1 3 1 2 1 in columns 6 to 13, for a sum of 12. The 3 (column 10)
                ' and one 2 are discarded, giving 7. Of the two 2s, only the later one, in column
                ' 12, is marked.
                Dim aqua = Enumerable.Range(6, 8).Where(Function(c) Fenetre.DataGridView1(c, 0).Style.BackColor = Color.Aqua)
                Assert.Equal({10, 12}, aqua.ToArray())
            End Sub)
    End Sub

    ''' <summary>
    ''' With an empty clipboard, the league import and the national import each raise the "minimum
    ''' de colonnes requis" message once.
    ''' </summary>
    <Fact>
    Sub UnPressePapiersVideDonneSonMessage()
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                Clipboard.Clear()
                Fenetre.Show()
                Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
                MyProject.Forms.NationalPrincipal.Show()
                MyProject.Forms.NationalPrincipal.ImporterUneSélectionToolStripMenuItem.PerformClick()
            End Sub)
        ' Messages holds the text of every dialog that Repondre answered. That includes message
        ' boxes, whose text is read from their msgbox_text field.
        Assert.Equal(2, Ecran.Messages.Where(Function(m) m.Contains("minimum de colonnes requis")).Count())
    End Sub

    ''' <summary>
    ''' Each Action is taken by the next modal dialog that has no file box, so the queue order must
    ''' follow the dialogs. First comes LigueDialogImport, then the venues dialog.
    ''' </summary>
    <Fact>
    Sub UneDateFausseEstRefuseeUneFois()
        Dim avant As Object = Nothing, apres As Object = Nothing
        Ecran.Remise()
        Ecran.Actions.Enqueue(Sub(f) CType(f, LigueDialogImport).OK_Button.PerformClick())
        ' The venues dialog: a date typed in another format, then OK.
        Ecran.Actions.Enqueue(
            Sub(f)
                Dim villes = CType(f, LigueDialogimportVilles)
                Dim grille = villes.DataGridView1
                avant = grille(1, 0).Value
                grille.CurrentCell = grille(1, 0)
                grille.BeginEdit(True)
                grille.EditingControl.Text = "14-06-2026"
                ' EndEdit validates the typed date. The message must appear once, and the cell
                ' must keep the value it had before the edit.
                grille.EndEdit()
                Application.DoEvents()
                apres = grille(1, 0).Value
                villes.OK_Button.PerformClick()
            End Sub)
        Ecran.Executer(
            Sub()
                Clipboard.SetText(Selection)
                Fenetre.Show()
                Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal(1, Ecran.Messages.Where(Function(m) m.Contains("Format de date incorrect")).Count())
        Assert.Equal(avant, apres)
        ' The first competition is stored with today's date, since the refused date left the cell
        ' as it was.
        Assert.Equal(Today, CDate(ligueLieuxCourses(0, 1)))
    End Sub

    <Fact>
    Sub LesEgalitesSeDepartagentSurLesMeilleuresManches()
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                ' Column 2 of ligueLieuxCourses holds the competition's race count; here it is 4.
                ligueLieuxCourses(0, 0) = "Brest"
                ligueLieuxCourses(0, 1) = "14/06/2026"
                ligueLieuxCourses(0, 2) = "4"
                ' Four races, one discarded: all three total 6; F11 and F13 keep 1 2 3, F12 keeps 2 2 2.
                Dim manches = {"1 4 2 3", "2 2 2 4", "2 3 1 5"}
                For p As Integer = 0 To 2
                    ' Row 0 of ligueInscrits gets an entry number and row 5 gets the sail. Their
                    ' scores go into competition 0, races 0 to 3.
                    ligueInscrits(0, p) = CStr(p)
                    ligueInscrits(5, p) = "F1" & (p + 1)
                    Dim places = manches(p).Split(" "c)
                    For m As Integer = 0 To 3
                        ligueManches(p, 0, m) = places(m)
                    Next
                Next
                ClasserWCL("Ligue")
                Dim rangs = Enumerable.Range(0, 3).Select(Function(r) Ecran.Ligne(Fenetre.DataGridView1, r)).ToList()
                Assert.Equal({"6", "6", "6"}, rangs.Select(Function(l) l(5)).ToArray())
                ' F11 and F13 keep identical results, so both take place 1. The next place is 3,
                ' not 2. F12's 2 2 2 loses to 1 2 3 and appears third.
                Assert.Equal({"1", "1", "3"}, rangs.Select(Function(l) l(1)).ToArray())
                Assert.Equal("F12", rangs(2)(2))
            End Sub)
    End Sub

    <Fact>
    Sub ParEquipeClasseLesClubsSurTroisPilotes()
        Importer()
        Ecran.Executer(
            Sub()
                ' RadioButton2 switches the same grid to the club ranking. Each club takes five
                ' rows, which is why the asserted headers sit at rows 0, 5 and 10.
                Fenetre.RadioButton2.Checked = True
                Dim grille = Fenetre.DataGridView1
                ' Brest: 7 + 9 + 23. Quimper and Vannes: one pilot and two absents of (5 + 1) * 6.
                Assert.Equal({"1", "Brest", "39"}, Ecran.Ligne(grille, 0))
                Assert.Equal({"", "Jean ALPHA", "7"}, Ecran.Ligne(grille, 1))
                ' Quimper is 15 for F3 plus two absent rows of 36 each, giving 87. Vannes is 28 +
                ' 36 + 36 = 100.
                Assert.Equal({"2", "Quimper", "87"}, Ecran.Ligne(grille, 5))
                Assert.Equal({"", "absent", "36"}, Ecran.Ligne(grille, 7))
                Assert.Equal({"3", "Vannes", "100"}, Ecran.Ligne(grille, 10))
                Fenetre.RadioButton1.Checked = True
                Assert.Equal("F1", Ecran.Ligne(grille, 0)(2))
            End Sub)
    End Sub

    <Fact>
    Sub UnClassementEnregistreSeRouvre()
        Dim fichier = IO.Path.Combine(IO.Path.GetTempPath(), "ligue test.wcl")
        Importer()
        Dim avant As String() = Nothing
        Ecran.Executer(Sub()
                           avant = Classement()
                           ' Fichiers is filled before the click. Repondre types the path into the
                           ' save dialog only after the dialog has been seen on five ticks.
                           Ecran.Fichiers.Enqueue(fichier)
                           Fenetre.EnregistrerSousToolStripMenuItem.PerformClick()
                       End Sub)
        Ecran.Remise()
        Ecran.Executer(Sub()
                           Fenetre.Show()
                           ' An empty ranking here shows that Remise cleared the league before the
                           ' file is reopened.
                           Assert.Empty(Classement())
                           Ecran.Fichiers.Enqueue(fichier)
                           Fenetre.OuvrirToolStripMenuItem.PerformClick()
                           Assert.Equal(avant, Classement())
                       End Sub)
        ' The same file given on the command line, through the start window.
        Ecran.Remise()
        Ecran.Executer(Sub()
                           ' Splitting at the space gives {"...\ligue", "test.wcl"}, the form an
                           ' unquoted path takes on a command line. The start window must still
                           ' open the whole file.
                           Ecran.LigneDeCommande(fichier.Split(" "c))
                           MyProject.Forms.Principal_choix.Show()
                           Assert.True(Fenetre.Visible)
                           Assert.Equal(avant, Classement())
                       End Sub)
        ' Opened again once the limits are lowered below the file's (saved with 10 and 20).
        Ecran.Remise()
        Ecran.Executer(Sub()
                           nbMaxCourses = 3
                           nbMaxManchesCourse = 10
                           Try
                               Fenetre.Show()
                               Ecran.Fichiers.Enqueue(fichier)
                               Fenetre.OuvrirToolStripMenuItem.PerformClick()
                               Assert.Equal(avant, Classement())
                           Finally
                               nbMaxCourses = 10
                               nbMaxManchesCourse = 20
                           End Try
                       End Sub)
        ' A file that names a type the program does not write is refused.
        Dim autre = IO.Path.Combine(IO.Path.GetTempPath(), "autre")
        Ecran.Remise()
        Ecran.Executer(Sub()
                           serialisation.ensemble = New Object() {New Collections.Specialized.StringCollection()}
                           sauvertout(autre)
                           ' Copy overwrites, so a leftover .wcl from an earlier run does not stop
                           ' the test.
                           IO.File.Copy(autre & ".wpf", autre & ".wcl", True)
                           ' ensembleWCL is emptied so that nothing from an earlier load can fill
                           ' the ranking after the refusal.
                           ensembleWCL = New Object(3) {}
                           Fenetre.Show()
                           Ecran.Fichiers.Enqueue(autre & ".wcl")
                           Fenetre.OuvrirToolStripMenuItem.PerformClick()
                       End Sub)
        Assert.Contains(Ecran.Messages, Function(m) m.Contains("Type non admis"))
        ' After the refused file, the league must still be empty.
        Ecran.Executer(Sub() Assert.Empty(Classement()))
    End Sub

    ''' <summary>
    ''' Saisir sets the cell's value directly, with no editing control or key handling. DoEvents
    ''' then handles pending messages before the test reads the ranking.
    ''' </summary>
    Private Shared Sub Saisir(colonne As Integer, rang As Integer, valeur As Object)
        Fenetre.DataGridView1.CurrentCell = Fenetre.DataGridView1(colonne, rang)
        Fenetre.DataGridView1.CurrentCell.Value = valeur
        Application.DoEvents()
    End Sub

    <Fact>
    Sub UneModificationDeLaGrilleReclasse()
        Importer()
        Ecran.Executer(
            Sub()
                ' A penalty of 10, typed and committed with Enter, puts the first pilot behind the third.
                Ecran.Taper(Fenetre.DataGridView1, 14, 0, "10", Keys.Enter)
                ' Row 7 of ligueInscrits holds the penalty. F1's total becomes 7 + 10 = 17, which
                ' puts it behind F2 at 9 and F3 at 15.
                Assert.Equal("10", ligueInscrits(7, 0))
                Assert.Equal({"F2", "F3", "F1"}, Classement().Take(3).Select(Function(l) l.Split(" "c)(1)).ToArray())
                ' A better score for F5 in race 1: its worst two are now 5 and 5, total 24 - 1.
                Saisir(6, 4, "1")
                ' F5 had 5 5 5 5 4 4 5 5, for a sum of 38. With a 1 in race 1 the sum is 34, and
                ' dropping two 5s leaves 24.
                Assert.StartsWith("5 F5 24 1", Classement()(4))
                ' Text is refused and the ranking is drawn again from the stored scores.
                Ecran.Messages.Clear()
                Ecran.Taper(Fenetre.DataGridView1, 7, 4, "x", Keys.Enter)
                Assert.Contains(" Chiffres uniquement", Ecran.Messages)
                ' Column 7 is F5's race 2. After "x" is refused, it still shows 5.
                Assert.StartsWith("5 F5 24 1 5", Classement()(4))
                ' Place and total are not edited.
                Saisir(5, 0, "1")
                Assert.Contains(" Donnée non modifiable", Ecran.Messages)
                ' A date typed over the first competition's is its date; the town stays.
                Dim ville = ligueLieuxCourses(0, 0)
                Fenetre.DataGridView2.CurrentCell = Fenetre.DataGridView2(1, 0)
                Fenetre.DataGridView2.CurrentCell.Value = "14/06/26"
                ' The date goes into ligueLieuxCourses(0, 1) exactly as typed, and the town in (0,
                ' 0) is unchanged.
                Assert.Equal({ville, "14/06/26"}, {ligueLieuxCourses(0, 0), ligueLieuxCourses(0, 1)})
            End Sub)
    End Sub

    <Fact>
    Sub DeuxPilotesSeRegroupent()
        Importer()
        Ecran.Executer(
            Sub()
                ' In the entrants window (last entrant first), F5 goes into F4.
                Fenetre.InscritsToolStripMenuItem.PerformClick()
                Dim inscrits = MyProject.Forms.LigueInscriptions.DataGridView1
                ' A right click on a row header picks the pilot to merge. The following left click
                ' picks the pilot it merges into. Row 0 is F5 here.
                Ecran.Cliquer(inscrits, -1, 0, MouseButtons.Right)
                ' A click on the same row merges nothing.
                Ecran.Cliquer(inscrits, 1, 0, MouseButtons.Left)
                Assert.Equal(5, NombreInscritsWCL())
                Ecran.Cliquer(inscrits, 1, 1, MouseButtons.Left)
                Assert.Equal(4, NombreInscritsWCL())
                ' Then in the league window: a right click on the row header of F4, a left click on the row of F3.
                Ecran.Cliquer(Fenetre.DataGridView1, -1, 3, MouseButtons.Right)
                Ecran.Cliquer(Fenetre.DataGridView1, 2, 3, MouseButtons.Left)
                Assert.Equal(4, NombreInscritsWCL())
                Ecran.Cliquer(Fenetre.DataGridView1, 2, 2, MouseButtons.Left)
                Assert.Equal(3, NombreInscritsWCL())
                Assert.Equal("F3", ligueInscrits(5, 2))
                ' The merge keeps F3's sail in slot 2 and empties slot 3, which held F4.
                Assert.Null(ligueInscrits(5, 3))
            End Sub)
    End Sub

    <Fact>
    Sub LesExportsTiennentLaGrille()
        Dim xls = IO.Path.Combine(IO.Path.GetTempPath(), "ligue.xls")
        Dim htm = IO.Path.Combine(IO.Path.GetTempPath(), "ligue.htm")
        Dim xlsClubs = IO.Path.Combine(IO.Path.GetTempPath(), "ligue clubs.xls")
        Dim htmClubs = IO.Path.Combine(IO.Path.GetTempPath(), "ligue clubs.htm")
        Importer()
        Ecran.Executer(
            Sub()
                For Each f In {xls, htm, xlsClubs, htmClubs}
                    IO.File.Delete(f)
                Next
                ' A pilot with no first name; seven competitions named in the sheet.
                ligueInscrits(2, 4) = Nothing
                ClasserWCL("Ligue")
                For c As Integer = 2 To 6
                    ligueLieuxCourses(c, 0) = "Ville" & c
                    ligueLieuxCourses(c, 1) = "14/06/2026"
                Next
                Ecran.Fichiers.Enqueue(xls)
                Fenetre.VersFichierXLSToolStripMenuItem.PerformClick()
                ' The five extra competitions exist only for the XLS export. They are removed
                ' before the HTML export.
                For c As Integer = 2 To 6
                    ligueLieuxCourses(c, 0) = Nothing
                Next
                Ecran.Fichiers.Enqueue(htm)
                Fenetre.VersHtmlToolStripMenuItem.PerformClick()
                Fenetre.RadioButton2.Checked = True
                Ecran.Fichiers.Enqueue(xlsClubs)
                Fenetre.VersFichierXLSToolStripMenuItem.PerformClick()
                Ecran.Fichiers.Enqueue(htmClubs)
                Fenetre.VersHtmlToolStripMenuItem.PerformClick()
            End Sub)
        Using flux = IO.File.OpenRead(xls)
            Dim feuille = New HSSFWorkbook(flux).GetSheetAt(0)
            ' The data starts at sheet row 7, under the header row 6. Column 1 is the sail, column
            ' 4 the total and column 15 the club.
            Assert.Equal("F1", feuille.GetRow(7).GetCell(1).ToString())
            Assert.Equal("7", feuille.GetRow(7).GetCell(4).ToString())
            Assert.Equal("ECHO", feuille.GetRow(11).GetCell(3).ToString())
            Assert.Equal("Vannes", feuille.GetRow(11).GetCell(15).ToString())
            ' The headers stay, the seventh competition heads a second list, names are measured.
            Assert.Equal("m1", feuille.GetRow(6).GetCell(5).ToString())
            Assert.StartsWith("Ville6", feuille.GetRow(0).GetCell(11).ToString())
            ' The Worksheet in this program's Bytescout.XLS writes a column Width as Width * 256 \
            ' 7, so this checks a Width of 32.
            Assert.Equal(4 * 8 * 256 \ 7, feuille.GetColumnWidth(2))
        End Using
        Using flux = IO.File.OpenRead(xlsClubs)
            Dim feuille = New HSSFWorkbook(flux).GetSheetAt(0)
            Assert.Equal("Brest", feuille.GetRow(7).GetCell(1).ToString())
            ' The club export repeats the screen's club ranking: Brest with 39.
            Assert.Equal("39", feuille.GetRow(7).GetCell(2).ToString())
        End Using
        Dim page = IO.File.ReadAllText(htm)
        Assert.Contains("Prénom", page)
        Assert.Contains("ALPHA", page)
        Assert.Contains("ECHO", page)
        Assert.Contains("Vannes", IO.File.ReadAllText(htmClubs))
    End Sub

    <Fact>
    Sub LesComptesRepondent()
        Importer()
        Ecran.Executer(
            Sub()
                Ecran.Messages.Clear()
                Fenetre.CombienDePToolStripMenuItem.PerformClick()
                Fenetre.CombienDeManchesToolStripMenuItem1.PerformClick()
                Fenetre.CombienDePilotesToolStripMenuItem1.PerformClick()
                Fenetre.CombienToolStripMenuItem.PerformClick()
                Fenetre.VersionToolStripMenuItem.PerformClick()
            End Sub)
        ' Each count dialog is answered in the order of the clicks. Taking the first four keeps
        ' the version message out of this comparison.
        Assert.Equal({"2 compétition(s)", "8 manche(s)", "5 pilotes", "3 clubs"}, Ecran.Messages.Take(4).ToArray())
        ' Not deployed: the handler's own message.
        Assert.StartsWith("La Version n'est pas possible à obtenir", Ecran.Messages(4))
    End Sub

    <Fact>
    Sub LaRegleDesRetraitsChangeLesTotaux()
        Importer()
        Ecran.Executer(
            Sub()
                Dim parametres = MyProject.Forms.Dialogpersotouches
                parametres.Show()
                ' (8 + 2) \ 6 = 1 result discarded instead of 2.
                parametres.ComboBoxRegle.SelectedIndex = 2
                parametres.OK_Button.PerformClick()
                ' The ranking is redrawn through ReClasser after the new rule is confirmed. Remise
                ' sets optRegleChar back to 0 for the next test.
                Fenetre.ReClasserToolStripMenuItem.PerformClick()
                Assert.Equal(2, optRegleChar)
                ' With one result discarded, F1 has 12 - 3 = 9, F2 15 - 3 = 12, F3 22 - 4 = 18, F4
                ' 33 - 5 = 28 and F5 38 - 5 = 33.
                Assert.Equal({"F1 9", "F2 12", "F3 18", "F4 28", "F5 33"}, Classement().Select(Function(l) String.Join(" ", l.Split(" "c).Skip(1).Take(2))).ToArray())
            End Sub)
    End Sub

End Class
