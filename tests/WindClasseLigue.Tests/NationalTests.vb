Imports System.Reflection
Imports NPOI.HSSF.UserModel

''' <summary>
''' The national window: league rankings added to it, the club ranking, the .wcn files, the import
''' of a spreadsheet selection, the exports, the find/replace and the entrants.
''' </summary>
Public Class NationalTests

    ' A second league: F3 (third of the first league) is second here.
    Private Const SelectionLigueB As String =
        "1	F6	Anna	FOX	1	1			Lorient" & vbCrLf &
        "2	F3	Marc	CHARLIE	2	2			Quimper" & vbCrLf &
        "3	F7	Yves	HOTEL	3	3			Lorient" & vbCrLf

    ''' <summary>
    ''' Every test reaches the national window through the project's default form instance, so the
    ''' grid read here is the one the menu clicks act on.
    ''' </summary>
    Private Shared ReadOnly Property Fenetre As NationalPrincipal
        Get
            Return MyProject.Forms.NationalPrincipal
        End Get
    End Property

    ''' <summary>Sail and total of each row of the national ranking, in order.</summary>
    Private Shared Function Classement() As String()
        ' The row count comes from NombreInscritsWCN rather than the grid's RowCount, so the
        ' result only matches the grid while both agree. Column 2 and column 5 are joined by a
        ' space, giving entries such as "F3 4".
        Return Enumerable.Range(0, NombreInscritsWCN()).Select(
            Function(r) Ecran.Ligne(Fenetre.DataGridView1, r)(2) & " " & Ecran.Ligne(Fenetre.DataGridView1, r)(5)).ToArray()
    End Function

    ''' <summary>
    ''' Saves whatever the league window currently holds to a path in the temp folder. The path is
    ''' returned so the caller can queue it again when the national window asks for a league file.
    ''' </summary>
    Private Shared Function Enregistrer(nom As String) As String
        Dim fichier = IO.Path.Combine(IO.Path.GetTempPath(), nom)
        ' The path is queued before the click, because the Save As click is what uses it.
        Ecran.Executer(Sub()
                           Ecran.Fichiers.Enqueue(fichier)
                           MyProject.Forms.LiguePrincipal.EnregistrerSousToolStripMenuItem.PerformClick()
                       End Sub)
        Return fichier
    End Function

    ''' <summary>Two league rankings saved by the league window, both added to the national ranking.</summary>
    Private Shared Sub DeuxLigues()
        LigueTests.Importer()
        Dim ligueA = Enregistrer("ligue A.wcl")
        Ecran.Remise()
        Ecran.Executer(Sub()
                           ' The import reads the clipboard, so the text has to be set before the
                           ' menu click. The rows are tab separated, in the same column order as
                           ' the league window's own import.
                           Clipboard.SetText(SelectionLigueB)
                           LigueTests.Fenetre.Show()
                           LigueTests.Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
                       End Sub)
        Dim ligueB = Enregistrer("ligue B.wcl")
        Ecran.Remise()
        Ecran.Executer(Sub()
                           ' The choice window, with its second radio button, opens the national
                           ' window that the loop below fills.
                           MyProject.Forms.Principal_choix.Show()
                           MyProject.Forms.Principal_choix.RadioButton2.Checked = True
                           MyProject.Forms.Principal_choix.Button1.PerformClick()
                           ' League A is added before league B. For each one, the file is queued,
                           ' the league is opened in NationalResultatsWCL, and its add item merges
                           ' it into the national ranking.
                           For Each ligue In {ligueA, ligueB}
                               Ecran.Fichiers.Enqueue(ligue)
                               Fenetre.AjouterUnClassementDeLigueToolStripMenuItem.PerformClick()
                               MyProject.Forms.NationalResultatsWCL.AjouterAuClassementNationalToolStripMenuItem.PerformClick()
                           Next
                       End Sub)
    End Sub

    <Fact>
    Sub DeuxClassementsDeLigueFontLeClassementNational()
        DeuxLigues()
        Ecran.Executer(
            Sub()
                ' League points: 0 for a league's first, twice the place otherwise; F3 is there once.
                Assert.Equal({"F1 0", "F6 0", "F2 4", "F3 4", "F7 6", "F4 8", "F5 10"},
                             Classement().OrderBy(Function(l) CInt(l.Split(" "c)(1))).ThenBy(Function(l) l).ToArray())
                ' The row is found by its content, not by position. Column 7 holds the 4 from F3's
                ' second place in the second league (2 × 2).
                Assert.Equal("4", Ecran.Ligne(Fenetre.DataGridView1, Array.IndexOf(Classement(), "F3 4"))(7))
                ' Equal totals with no race share the place.
                Assert.Equal(Ecran.Ligne(Fenetre.DataGridView1, 0)(1), Ecran.Ligne(Fenetre.DataGridView1, 1)(1))
                ' Clubs with no race: the sum of their pilots' league points, an absent costs nothing.
                Fenetre.RadioButton2.Checked = True
                ' Quimper's 4 is F3 alone, and it is the lowest club total.
                Assert.Equal({"1", "Quimper", "4"}, Ecran.Ligne(Fenetre.DataGridView1, 0))
                ' Lorient's 6 is F6's 0 plus F7's 6, both from the second league.
                Assert.Equal({"2", "Lorient", "6"}, Ecran.Ligne(Fenetre.DataGridView1, 5))
            End Sub)
    End Sub

    <Fact>
    Sub UnClassementDeLigueSeModifieAvantSonAjout()
        LigueTests.Importer()
        Dim ligueA = Enregistrer("ligue A.wcl")
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                ' The league file is opened straight into the league-results window with
                ' OuvrirWCLpourCNP. It is never added, so only this window's grid is checked.
                Dim ligue = MyProject.Forms.NationalResultatsWCL
                ligue.Show()
                Ecran.Fichiers.Enqueue(ligueA)
                ligue.OuvrirWCLpourCNP()
                Assert.Equal("F1", Ecran.Ligne(ligue.DataGridView1, 0)(2))
                ' A penalty of 10 puts F1 third, in this window's grid.
                ligue.DataGridView1.CurrentCell = ligue.DataGridView1(14, 0)
                ' Column 14 is the penalty cell. DoEvents lets the grid handle the edit and
                ' re-sort before the order is read.
                ligue.DataGridView1.CurrentCell.Value = "10"
                Application.DoEvents()
                Assert.Equal({"F2", "F3", "F1"}, Enumerable.Range(0, 3).Select(Function(r) Ecran.Ligne(ligue.DataGridView1, r)(2)).ToArray())
            End Sub)
    End Sub

    <Fact>
    Sub UnClassementNationalEnregistreSeRouvre()
        DeuxLigues()
        Dim fichier = IO.Path.Combine(IO.Path.GetTempPath(), "national test.wcn")
        ' Declared outside the lambdas so the ranking read before saving can be compared after
        ' each reopening.
        Dim avant As String() = Nothing
        Ecran.Executer(Sub()
                           avant = Classement()
                           Ecran.Fichiers.Enqueue(fichier)
                           Fenetre.EnregistrerSousToolStripMenuItem.PerformClick()
                       End Sub)
        ' Remise runs between saving and reopening, so the ranking compared afterwards can only
        ' come from the file.
        Ecran.Remise()
        Ecran.Executer(Sub()
                           Fenetre.Show()
                           Ecran.Fichiers.Enqueue(fichier)
                           Fenetre.OuvrirToolStripMenuItem.PerformClick()
                           Assert.Equal(avant, Classement())
                       End Sub)
        Ecran.Remise()
        Ecran.Executer(Sub()
                           ' The path is passed split at its space, as separate arguments. The
                           ' test passes only if opening from the command line joins the pieces
                           ' back into the full path.
                           Ecran.LigneDeCommande(fichier.Split(" "c))
                           MyProject.Forms.Principal_choix.Show()
                           Assert.True(Fenetre.Visible)
                           Assert.Equal(avant, Classement())
                       End Sub)
    End Sub

    <Fact>
    Sub UneSelectionDeTableurSImporte()
        Dim htm = IO.Path.Combine(IO.Path.GetTempPath(), "national importé.htm")
        Ecran.Remise()
        Ecran.Executer(
            Sub()
                ' Place, Voile, Prénom, Nom, Total, two races, Pénal, Ligue, Catégorie, Club.
                Clipboard.SetText("1	F8	Léa	INDIA		1	2		0	Senior	Brest" & vbCrLf &
                                  "2	F9	Tom	JULIET		2	1	3	6	Senior	Vannes" & vbCrLf)
                Fenetre.Show()
                Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
                ' Two races, none discarded: 3 + 0 and 3 + 3 + 6.
                Assert.Equal({"F8 3", "F9 12"}, Classement())
                ' Columns 6 and 7 of F9's row are its two race scores, 2 and 1.
                Assert.Equal({"2", "1"}, Ecran.Ligne(Fenetre.DataGridView1, 1).Skip(6).Take(2).ToArray())
                ' A score typed into the grid, once confirmed, changes the total: 5 + 1 + 3 + 6.
                Fenetre.DataGridView1.CurrentCell = Fenetre.DataGridView1(6, 1)
                ' Column 6 is F9's first race, which moves from 2 to 5.
                Fenetre.DataGridView1.CurrentCell.Value = "5"
                Application.DoEvents()
                Assert.Equal({"F8 3", "F9 15"}, Classement())
                Ecran.Fichiers.Enqueue(htm)
                Fenetre.VersHtmlToolStripMenuItem.PerformClick()
            End Sub)
        ' The competition's line in the web page names its race count.
        Assert.Contains("importXLS  " & Today.ToString("d/MM/yy") & "  2 manches </div>", IO.File.ReadAllText(htm))
    End Sub

    <Fact>
    Sub UneCourseSeRetireDeLaListeDesCourses()
        ' The dialog handler's results are stored here and checked only after Executer returns.
        Dim erreur As Exception = Nothing, lignes As Integer, premiere As String = Nothing
        Ecran.Remise()
        ' Actions are taken in order, one per dialog. The first confirms the import dialog, and
        ' the second works in the cities dialog it leads to.
        Ecran.Actions.Enqueue(Sub(f) CType(f, NationalDialogImport).OK_Button.PerformClick())
        ' Seven races make two events, of 5 and 2 races.
        Ecran.Actions.Enqueue(
            Sub(f)
                Dim villes = CType(f, NationalDialogimportVilles), grille = villes.DataGridView1
                ' Errors are caught and kept for the final assert. Cancel runs in Finally so the
                ' dialog closes even when a step throws.
                Try
                    ' The new-entry row is not removed; a right click picks the row that goes.
                    grille.CurrentCell = grille(0, 2)
                    villes.SupprimerLaLigneToolStripMenuItem.PerformClick()
                    grille.CurrentCell = grille(0, 0)
                    ' The current cell is on row 0, but the right click on row 1 decides which row
                    ' goes.
                    Ecran.Cliquer(grille, 0, 1, MouseButtons.Right)
                    villes.SupprimerLaLigneToolStripMenuItem.PerformClick()
                    ' Two rows remain: the five-race event and the new-entry row. The first
                    ' event's race count is still "5".
                    lignes = grille.RowCount
                    premiere = nationalLieuxCourses(0, 2)
                Catch ex As Exception
                    erreur = ex
                Finally
                    villes.Cancel_Button.PerformClick()
                End Try
            End Sub)
        Ecran.Executer(
            Sub()
                ' Seven race columns, from 1 through the last 1, make the seven races.
                Clipboard.SetText("1	F8	Léa	INDIA		1	2	1	2	1	2	1		0	Senior	Brest" & vbCrLf)
                Fenetre.Show()
                Fenetre.ImporterUneSélectionToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Null(erreur)
        Assert.Equal({2, "5"}, {lignes, premiere})
    End Sub

    <Fact>
    Sub LesExportsNationauxTiennentLaGrille()
        DeuxLigues()
        Dim xls = IO.Path.Combine(IO.Path.GetTempPath(), "national.xls")
        Dim htm = IO.Path.Combine(IO.Path.GetTempPath(), "national.htm")
        Dim xlsClubs = IO.Path.Combine(IO.Path.GetTempPath(), "national clubs.xls")
        Dim htmClubs = IO.Path.Combine(IO.Path.GetTempPath(), "national clubs.htm")
        Ecran.Executer(
            Sub()
                ' Old exports are deleted so the reads below can only see files written by this
                ' run.
                For Each f In {xls, htm, xlsClubs, htmClubs}
                    IO.File.Delete(f)
                Next
                ' Seven events named in the sheet.
                Dim evenements = NombreCompetitionsWCN()
                ' Events from the current count up to index 6 get a city and a date, so the sheet
                ' names seven events. The loop does nothing if seven or more are already named.
                For c As Integer = evenements To 6
                    nationalLieuxCourses(c, 0) = "Ville" & c
                    nationalLieuxCourses(c, 1) = "14/06/2026"
                Next
                Ecran.Fichiers.Enqueue(xls)
                Fenetre.VersFichierXLSToolStripMenuItem.PerformClick()
                ' The added names are cleared again after the spreadsheet export, so the web
                ' exports see only the real events.
                For c As Integer = evenements To 6
                    nationalLieuxCourses(c, 0) = Nothing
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
            ' Rows 7 to 13 hold the seven pilots, with the sail in column 1. They are sorted
            ' before comparing, so the test does not depend on their order.
            Dim voiles = Enumerable.Range(7, 7).Select(Function(r) feuille.GetRow(r).GetCell(1).ToString())
            Assert.Equal({"F1", "F2", "F3", "F4", "F5", "F6", "F7"}, voiles.OrderBy(Function(v) v).ToArray())
            ' The headers stay below the events.
            Assert.Equal("Pénal", feuille.GetRow(6).GetCell(5).ToString())
        End Using
        Using flux = IO.File.OpenRead(xlsClubs)
            ' Row 7 is the top club, Quimper, with its 4.
            Assert.Equal("Quimper", New HSSFWorkbook(flux).GetSheetAt(0).GetRow(7).GetCell(1).ToString())
        End Using
        Assert.Contains("HOTEL", IO.File.ReadAllText(htm))
        Assert.Contains("Lorient", IO.File.ReadAllText(htmClubs))
    End Sub

    <Fact>
    Sub UnClubRemplaceReclasseLesClubsNationaux()
        DeuxLigues()
        Ecran.Executer(
            Sub()
                Ecran.Actions.Enqueue(Sub(f)
                                          Dim dialogue = CType(f, DialogChercherRemplacer)
                                          ' With no club selected nothing is replaced.
                                          dialogue.ComboBox1.Text = "Lorient"
                                          ' This first OK runs with no club selected in the list.
                                          dialogue.OK_Button.PerformClick()
                                          ' Selecting Quimper is what makes the second OK replace
                                          ' it with Lorient.
                                          dialogue.ListBox1.SelectedItem = "Quimper"
                                          dialogue.ComboBox1.Text = "Lorient"
                                          dialogue.OK_Button.PerformClick()
                                          dialogue.Cancel_Button.PerformClick()
                                      End Sub)
                Fenetre.RechercherRemplacerClubsToolStripMenuItem.PerformClick()
                ' The national ranking is drawn again with the new club.
                Assert.Equal("Lorient", Ecran.Ligne(Fenetre.DataGridView1, Array.IndexOf(Classement(), "F3 4"))(8))
                ' Its clubs now count F3 for Lorient: 0 + 4 + 6.
                Fenetre.RadioButton2.Checked = True
                Dim clubs = Enumerable.Range(0, Fenetre.DataGridView1.RowCount).Select(Function(r) Ecran.Ligne(Fenetre.DataGridView1, r)).ToList()
                ' F6's 0, F3's 4 and F7's 6 now all count for Lorient.
                Assert.Equal("10", clubs.First(Function(l) l(1) = "Lorient")(2))
                Assert.DoesNotContain(clubs, Function(l) l(1) = "Quimper")
                Assert.Null(nationalInscrits(6, 200))
            End Sub)
    End Sub

    <Fact>
    Sub LesInscritsSontLesPilotesNationaux()
        DeuxLigues()
        Ecran.Executer(
            Sub()
                ' The entrants window is filled from the national entrants, one row per pilot.
                Fenetre.InscritsToolStripMenuItem.PerformClick()
                Dim inscrits = MyProject.Forms.NationalInscriptions
                Dim grille = inscrits.DataGridView1
                Assert.Equal(7, grille.RowCount)
                Assert.Contains("HOTEL", Enumerable.Range(0, 7).Select(Function(r) Ecran.Ligne(grille, r)(1)))
                ' Merging two national entrants leaves six, and the national ranking is drawn again.
                Ecran.Cliquer(grille, -1, 0, MouseButtons.Right)
                Ecran.Cliquer(grille, 1, 0, MouseButtons.Left)
                Assert.Equal(7, NombreInscritsWCN())
                Ecran.Cliquer(grille, 1, 1, MouseButtons.Left)
                Assert.Equal(6, NombreInscritsWCN())
                Assert.Equal(6, grille.RowCount)
                ' The count, the entrants grid and the national ranking all drop to six together.
                Assert.Equal(6, Classement().Length)
            End Sub)
    End Sub

End Class
