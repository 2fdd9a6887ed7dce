' Shows a race's ranking in a grid, filtered by the categories and classes picked in two list
' boxes, and can copy it to the clipboard, compose sheet names or feed it into the league ranking.
' Each selection change rebuilds the filter strings categorieAClasser and classeAClasser, then
' indivouequipe runs general and affichegene. affichegene fills the grid from the shared arrays
' compilManches and inscrits, where compilManches(i, 0) is the row of rider i in inscrits. The
' league import reads the grid as displayed, so it carries the current filter. Text comparison is
' case-insensitive here, which governs every Like and = on strings below.
Option Compare Text

Imports Bytescout.Spreadsheet
Imports System.Math

Public Class resultats
    ''' <summary>
    ''' Set by ComposerNomFeuille. An unknown mode leaves its previous value, and it is empty when
    ''' no shortened form fits in 31 characters.
    ''' </summary>
    Public NomFeuille As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid on every call with 27 columns: place, sail, first name, name, race columns
    ''' M 1 to M 20, total, penalty and club. Place comes from slot 22 of compilManches, races from
    ''' slots 1 to 20 and the total from slot 21. Sail, names, penalty and club come from inscrits
    ''' fields 5, 2, 1, 7 and 6 of the rider whose index sits in slot 0.
    ''' </summary>
    Sub affichegene()
        compterlesmanches()
        Me.Label1.Text = nombreAClasser & "  pilotes"
        Me.DataGridView1.Rows.Clear()

        Dim i, j As Integer

        With Me.DataGridView1
            .ColumnCount = 27

            .ColumnHeadersDefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Name = "pl"
            .Columns(0).Width = 30
            .Columns(1).Name = "voile"
            .Columns(1).DefaultCellStyle.Font =
            New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
            .Columns(1).Width = 50
            .Columns(2).Name = "Prénom"
            .Columns(2).Width = 80
            .Columns(3).Name = "Nom"
            .Columns(3).Width = 120

            For j = 1 To 20
                .Columns(j + 3).Name = "M " + j.ToString
                .Columns(j + 3).Width = 38
            Next
            .Columns(24).Name = "total"
            .Columns(24).DefaultCellStyle.Font =
            New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
            .Columns(24).Width = 50

            .Columns(25).Name = "Penal."
            .Columns(25).Width = 38
            .Columns(26).Name = "Club"
            .Columns(26).Width = 150

            .AlternatingRowsDefaultCellStyle.BackColor = Color.Azure
        End With


        ' Hides the race columns beyond the races run. With nombreManches = 5 this hides columns 9
        ' to 23, leaving M 1 to M 5 in columns 4 to 8; with 20 races the loop does not run.
        For j = nombreManches + 4 To 23
            DataGridView1.Columns(j).Visible = False
            Application.DoEvents()
        Next

        ' Rows are added in compilManches order, so the grid keeps the order general left in that
        ' array.
        For i = 0 To nombreAClasser - 1

            Dim thePartialRow(26) As Object

            thePartialRow(0) = compilManches(i, 22)
            thePartialRow(1) = inscrits(5, compilManches(i, 0))
            thePartialRow(2) = inscrits(2, compilManches(i, 0))
            thePartialRow(3) = inscrits(1, compilManches(i, 0))

            For j = 1 To 20
                thePartialRow(j + 3) = compilManches(i, j)

            Next
            thePartialRow(24) = compilManches(i, 21)
            thePartialRow(25) = inscrits(7, compilManches(i, 0))
            thePartialRow(26) = inscrits(6, compilManches(i, 0))


            Me.DataGridView1.Rows.Add(thePartialRow)

        Next

        For i = 0 To nombreAClasser - 1

            ' Like with no wildcard under text comparison is a case-insensitive equality, so only
            ' a name equal to this marker turns the sail, first name and name red.
            If CStr(DataGridView1(3, i).Value) Like "NON INSCRIT Nom" Then
                DataGridView1(3, i).Style.ForeColor = Color.Red
                DataGridView1(2, i).Style.ForeColor = Color.Red
                DataGridView1(1, i).Style.ForeColor = Color.Red
            End If


        Next
        Me.DataGridView1.Show()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Clearing first stops a shorter new selection from keeping names of an earlier one. Since
        ' count starts at zero, selectioncategories must have room for every selected item.
        Array.Clear(selectioncategories, 0, selectioncategories.Length)
        categorieAClasser = Nothing


        Dim itm As Object
        Dim count As Integer
        For Each itm In ListBox1.SelectedItems
            selectioncategories(count) = CType(itm, String)
            count = count + 1
            Application.DoEvents()
        Next itm

        ' SelectedIndex is the lowest selected index, so whenever the first entry is among the
        ' picks the label says all categories, even alongside others.
        If ListBox1.SelectedIndex = 0 Then
            Label2.Text = " toutes catégories "
        End If


        ' Joins the picks with " - ", e.g. "Cad" and "Min" give "Cad - Min"; ComposerNomFeuille
        ' later turns the dash into an underscore.
        For i = 0 To count - 1
            categorieAClasser = categorieAClasser + If(i = 0, "", " - ") + selectioncategories(i)
        Next


        If ListBox1.SelectedIndex > 0 Then
            Label2.Text = "catégorie(s) : " + categorieAClasser
        End If

        ' Recomputes and redraws the grid for the new filter at once.
        indivouequipe()

    End Sub


    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Same scheme as the category list: clears earlier picks and joins the new ones with " - "
        ' into classeAClasser.
        Array.Clear(selectionclasses, 0, selectionclasses.Length)
        classeAClasser = Nothing

        Dim itm As Object
        Dim count As Integer
        For Each itm In ListBox2.SelectedItems
            selectionclasses(count) = CType(itm, String)
            count = count + 1
            Application.DoEvents()
        Next itm

        ' With the first entry selected, the label lists all ten entries of the current class
        ' group separated by two spaces; empty entries add only their separators.
        If ListBox2.SelectedIndex = 0 Then
            Label3.Text = "classe : " + groupeClasses(numClasse, 0) + "  " +
                groupeClasses(numClasse, 1) + "  " + groupeClasses(numClasse, 2) + "  " _
                + groupeClasses(numClasse, 3) + "  " + groupeClasses(numClasse, 4) + "  " _
                + groupeClasses(numClasse, 5) + "  " + groupeClasses(numClasse, 6) + "  " _
                + groupeClasses(numClasse, 7) + "  " + groupeClasses(numClasse, 8) + "  " _
                + groupeClasses(numClasse, 9)
        End If

        For i = 0 To count - 1
            classeAClasser = classeAClasser + If(i = 0, "", " - ") + selectionclasses(i)
        Next

        If ListBox2.SelectedIndex > 0 Then
            Label3.Text = "classe : " + classeAClasser

        End If

        indivouequipe()
    End Sub

    ''' <summary>
    ''' general runs before affichegene, so the grid shows whatever general leaves in compilManches;
    ''' the cursor stays hidden during both.
    ''' </summary>
    Sub indivouequipe()
        Cursor.Hide()
        general()
        affichegene()
        Cursor.Current = Cursors.Default
        Cursor.Show()
    End Sub

    Private Sub remplirlistbox1()
        ListBox1.Items.Clear()
        Inscriptions.recensercategories()
        Dim i As Integer

        ' Leaves i at the number of leading non-empty categories, or one past NM_INSCRITS if none
        ' is empty.
        For i = 0 To NM_INSCRITS
            If listCategories(i, 0) = Nothing Then
                Exit For
            End If
        Next
        ' A single category is listed alone, while several get a leading "toutes catégories" entry
        ' at index 0. With none, nothing is added.
        If i = 1 Then
            ListBox1.Items.Add(listCategories(0, 0))
        End If

        If i > 1 Then
            ListBox1.Items.Add("toutes catégories")

            For n = 0 To i - 1
                ListBox1.Items.Add(listCategories(n, 0))
            Next n
        End If

    End Sub

    Private Sub remplirlistbox2()
        ListBox2.Items.Clear()

        Dim i As Integer
        ' Same count over the ten slots of the current class group; i ends at 10 when all are
        ' filled.
        For i = 0 To 9
            If groupeClasses(numClasse, i) = Nothing Then
                Exit For
            End If
        Next

        If i = 1 Then
            ListBox2.Items.Add(groupeClasses(numClasse, 0))
        End If


        ' Several classes get a leading "scratch" entry; ComposerNomFeuille relies on it sitting
        ' at index 0 when it expands scratch into the class names.
        If i > 1 Then
            ListBox2.Items.Add("scratch")

            For n = 0 To i - 1
                ListBox2.Items.Add(groupeClasses(numClasse, n))
            Next n
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds NomFeuille from the current filters for an overall sheet ("general") or a race sheet
    ''' ("manche"), keeping it to 31 characters or fewer. IndivOuEquip matching "individuel" ends
    ''' the name in "_Ind", anything else in "_Equ".
    ''' </summary>
    Sub ComposerNomFeuille(ByVal GeneralOuManche As String, ByVal IndivOuEquip As String, ByVal NumeroDeManche As Integer)
        Dim classeNomFeuille As String = classeAClasser
        Dim categorieNomFeuille As String = categorieAClasser

        ' ENONCE DES REGLES
        '   Nom du fichier  03_Mini6_M1_ToutesCat_TCL_CEN_2012_Manche8

        ' POUR CHAQUE MANCHE, NECESSITE de Créer une feuille par combi classe-catégorie avec combo 'individuel' ou 'équipe'

        ' le nom de la feuille ne doit pas dépasser 31 caractères et ne peut pas contenir les caractères 
        ' suivant [ ] : * ? / et \cad

        ' ceci induit que si "toutes catégories" alors remplacer par "ttesCat"
        If categorieNomFeuille Like "toutes catégories" Then
            categorieNomFeuille = "ttesCat"
        End If

        ' Contains is case-sensitive whatever the compare option, so only a lowercase "scratch"
        ' expands into every class listed after the head entry, e.g. "Mini 6" and "Open" give
        ' "Mini 6_Open_".
        If classeNomFeuille.Contains("scratch") Then
            classeNomFeuille = ""
            For Ind = 1 To ListBox2.Items.Count - 1
                classeNomFeuille = classeNomFeuille + CStr(ListBox2.Items(Ind)) + "_"
            Next
        End If

        ' Removing spaces and then trimming underscores turns that example into "Mini6_Open".
        classeNomFeuille = classeNomFeuille.Replace(" ", "")
        classeNomFeuille = classeNomFeuille.Trim("_")

        Select Case GeneralOuManche
            Case "general"
                ' "_Ind" and "_Equ" have equal length, so one test covers both; below 32 means at
                ' most 31 characters.
                If (classeNomFeuille + "_" + categorieNomFeuille + "_Ind").Length < 32 Then
                    If IndivOuEquip Like "individuel" Then
                        NomFeuille = classeNomFeuille + "_" + categorieNomFeuille + "_Ind"
                    Else
                        NomFeuille = classeNomFeuille + "_" + categorieNomFeuille + "_Equ"
                    End If
                Else ' case nom de feuille trop long
                    ' When the name is too long, "ttesCat" becomes "TCat" and each class token
                    ' keeps its first two characters plus its last. For example "Mini6" becomes
                    ' "Mi6", "Open" becomes "Opn", and a two-character token such as "RS" becomes
                    ' "RSS".
                    If categorieNomFeuille = "ttesCat" Then
                        categorieNomFeuille = "TCat"
                    End If
                    Dim labeldésigClasse() As String
                    labeldésigClasse = classeNomFeuille.Split("_")

                    Dim repere As Integer
                    For repere = 0 To labeldésigClasse.GetUpperBound(0)
                        Dim teteLabel, QueueLabel As String
                        teteLabel = Strings.Left(labeldésigClasse(repere), 2)
                        QueueLabel = Strings.Right(labeldésigClasse(repere), 1)
                        labeldésigClasse(repere) = teteLabel + QueueLabel

                    Next

                    classeNomFeuille = String.Join("_", labeldésigClasse)
                    classeNomFeuille = classeNomFeuille.Trim("_")


                    If (classeNomFeuille + "_" + categorieNomFeuille + "_Ind").Length < 32 Then
                        If IndivOuEquip Like "individuel" Then
                            NomFeuille = classeNomFeuille + "_" + categorieNomFeuille + "_Ind"
                        Else
                            NomFeuille = classeNomFeuille + "_" + categorieNomFeuille + "_Equ"
                        End If
                    Else
                        ' If even the shortened name is too long, NomFeuille becomes empty.
                        NomFeuille = ""
                    End If
                End If


            ' Race sheets start with M and the race number, e.g. race 6 gives "M6_"; the length
            ' test again uses "_Ind" for both endings.
            Case "manche"
                ' cas d'un nom de feuille de manche format 'M6_Mini6_Cad_CEN_Ind_2012'

                If ("M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Ind").Length < 32 Then
                    If IndivOuEquip Like "individuel" Then
                        NomFeuille = "M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Ind"
                    Else
                        NomFeuille = "M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Equ"
                    End If
                Else
                    ' The race fallback also cuts any other category to its first three
                    ' characters, e.g. "Cadet" to "Cad", before shortening the class tokens as in
                    ' the general case.
                    If categorieNomFeuille = "ttesCat" Then
                        categorieNomFeuille = "TCat"
                    Else
                        categorieNomFeuille = categorieNomFeuille.Substring(0, 3)
                    End If

                    ' This branch goes on from the "scratch" expansion and the trim above.
                    classeNomFeuille = classeNomFeuille.Replace(" ", "")

                    Dim labeldésigClasse() As String
                    labeldésigClasse = classeNomFeuille.Split("_")

                    Dim repere As Integer
                    For repere = 0 To labeldésigClasse.GetUpperBound(0)
                        Dim teteLabel, QueueLabel As String
                        teteLabel = Strings.Left(labeldésigClasse(repere), 2)
                        QueueLabel = Strings.Right(labeldésigClasse(repere), 1)
                        labeldésigClasse(repere) = teteLabel + QueueLabel

                    Next

                    classeNomFeuille = String.Join("_", labeldésigClasse)
                    classeNomFeuille = classeNomFeuille.Trim("_")


                    If ("M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Ind").Length < 32 Then
                        If IndivOuEquip Like "individuel" Then
                            NomFeuille = "M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Ind"
                        Else
                            NomFeuille = "M" & NumeroDeManche & "_" & classeNomFeuille & "_" & categorieNomFeuille & "_Equ"
                        End If
                    Else
                        ' Empty when still over 31 characters.
                        NomFeuille = ""
                    End If

                End If
            Case Else
                Exit Sub
        End Select
        ' renforcer la robustesse avec la purge des caractères rejetés
        NomFeuille = NomFeuille.Replace("-", "_")
        ' This cleanup runs after the length test and can only shorten the name: "Cad - Min" has
        ' become "Cad _ Min" and losing spaces gives "Cad_Min". Each pass turns a run of n
        ' underscores into about n/2, so three passes reduce runs of up to eight to one, and the
        ' trim drops any left at the ends.
        NomFeuille = NomFeuille.Replace(" ", "")
        NomFeuille = NomFeuille.Replace("__", "_")
        NomFeuille = NomFeuille.Replace("__", "_")
        NomFeuille = NomFeuille.Replace("__", "_")
        NomFeuille = NomFeuille.Trim("_")

    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws while BackgroundWorker1 is still busy, so this must not start a second
    ''' run before the first ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProgressBar1.Visible = True
        curseurstop()
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking, so each change recomputes the ranking.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        indivouequipe()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Every close of the form resets the competition data through razcompetition.
    ''' </summary>
    Private Sub resultats_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        identitecompet.razcompetition()
    End Sub

    ''' <summary>
    ''' The form closes at once when no race was run. Selecting the first entry of each list fires
    ''' the selection handlers, which already compute and show the results before the final
    ''' indivouequipe call.
    ''' </summary>
    Private Sub resultats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        compterlesmanches()
        If nombreManches = 0 Then
            MsgBox("aucune manche courue sur ce fichier !", MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub
        End If
        remplirlistbox1()
        remplirlistbox2()
        ListBox1.SelectedItem = ListBox1.Items(0)
        ListBox2.SelectedItem = ListBox2.Items(0)
        Label1.ForeColor = Color.Blue
        Label2.ForeColor = Color.Blue
        Label3.ForeColor = Color.Blue
        Label2.Text = "catégorie : " + CType(ListBox1.SelectedItem, String)

        ' Trim(Chr(160)) removes only that character at the ends, so the double-space separators
        ' of empty group entries stay.
        Label3.Text = ("classe : " + groupeClasses(numClasse, 0) + "  " +
                groupeClasses(numClasse, 1) + "  " + groupeClasses(numClasse, 2) + "  " _
                + groupeClasses(numClasse, 3) + "  " + groupeClasses(numClasse, 4) + "  " _
                + groupeClasses(numClasse, 5) + "  " + groupeClasses(numClasse, 6) + "  " _
                + groupeClasses(numClasse, 7) + "  " + groupeClasses(numClasse, 8) + "  " _
                + groupeClasses(numClasse, 9)).Trim(Chr(160))

        indivouequipe()
    End Sub


    ''' <summary>
    ''' Disables and hides RadioButton1 and RadioButton2, so the user can no longer trigger
    ''' RadioButton2's recompute.
    ''' </summary>
    Public Sub GestionRadioManches()
        'Gestion du masquage des radio boutons non utilisés et désactivé

        Dim radios(22) As RadioButton
        radios(21) = RadioButton1
        radios(22) = RadioButton2


        ' Only the two slots above hold a button of this form.
        For i As Integer = 21 To 22
            radios(i).Enabled = False

            radios(i).Visible = False


        Next i
    End Sub


    Private Sub VersExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ProgressBar1.Visible = True
        curseurstop()
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click


    End Sub

    Private Sub CopierLaListeDansLePressePapierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierLaListeDansLePressePapierToolStripMenuItem.Click
        copierresultats()
    End Sub

    ''' <summary>
    ''' Copies the whole grid as tab-separated text: a header of column names, then one line per
    ''' row, hidden race columns included. Each row is read into Colonne, whose 31 slots cover the
    ''' 27 columns, and the last column of a line takes a line feed instead of a tab. Any failure,
    ''' such as a busy clipboard, is reported in a message box.
    ''' </summary>
    Sub copierresultats()
        Try
            Clipboard.Clear()
            Dim rslt As String = Nothing
            Dim separateurTabulation As Integer = 9
            Dim o As New DataObject
            o = Clipboard.GetDataObject
            For y = 0 To DataGridView1.ColumnCount - 2
                rslt = rslt + DataGridView1.Columns(y).Name +
                                    Chr(separateurTabulation)
            Next
            rslt = rslt + DataGridView1.Columns(DataGridView1.ColumnCount - 1).Name + vbLf

            For x = 0 To DataGridView1.RowCount - 1
                Dim Colonne(30) As String
                Application.DoEvents()
                For y = 0 To DataGridView1.ColumnCount - 1
                    Colonne(y) = DataGridView1(y, x).Value
                Next y

                For y = 0 To DataGridView1.ColumnCount - 2

                    rslt = rslt + Colonne(y) + Chr(separateurTabulation)
                    Application.DoEvents()
                Next

                rslt = rslt + Colonne(DataGridView1.ColumnCount - 1) + vbLf
            Next x
            ' Drops the line feed after the last row so the text does not end with an empty line.
            rslt = rslt.Trim(vbLf)
            Clipboard.SetDataObject(rslt)
            MsgBox("la totalité des résultats affichés ont été copié dans le presse-papier Windows.")

        Catch ex As Exception
            MsgBox("problème lors de la copie dans le presse-papier Windows. " + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub


    Private Sub PageWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageWebToolStripMenuItem.Click

    End Sub


    Private Sub CréerFichierExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CréerFichierExcelToolStripMenuItem.Click

    End Sub

    Private Sub GemboxWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Adds the displayed results to the league: each grid row becomes or updates a league entrant,
    ''' its race scores go into a new course slot, and the league is then re-ranked. Checks run in
    ''' order (league full, no town name, too many races), and each refusal closes the form.
    ''' </summary>
    Private Sub AjouterCetteCourseAuClassementDeLigueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjouterCetteCourseAuClassementDeLigueToolStripMenuItem.Click
        '31 octobre 2015
        Dim champ, ctr As Integer
        Inscriptions.Close()

        If NombreCompetitionsWCL() = nbMaxCourses Then
            MsgBox("WindClasseLigue est actuellement paramétré pour un maximum de  " + nbMaxCourses.ToString + " courses." + vbCrLf + vbCrLf + " Changez le paramètre nombre maximum de compétitions", MsgBoxStyle.Critical, "Classement de Ligue")
            Close()
            Exit Sub
        End If

        If lacompet.ville = Nothing Then
            MsgBox("Le fichier ne comporte pas de nom de ville. L'import n'est pas possible." + vbLf + vbCr + " Il faut affecter un nom de ville à partir de WindPiointage.")
            Me.Close()
            Exit Sub
        End If

        '29 Avril 2014
        '            05 octobre 2013
        If nombreManches > nbMaxManchesCourse Then
            MsgBox("WindClasseLigue est actuellement paramétré pour un maximum de  " + nbMaxManchesCourse.ToString + " manches par épreuve." + vbCrLf + vbCrLf + " Changez le paramètre nombre maximum de manches par compétition." _
                + vbCr + vbCr + " Menu 'Outils', Ligne 'Paramêtres' ")
            Close()
            identitecompet.razcompetition()
            Exit Sub
        End If

        ' The current count is the zero-based index of the new course, e.g. with three courses
        ' stored this one goes in slot 3.
        Dim courseEnCours As Integer = NombreCompetitionsWCL()
        ligueLieuxCourses(courseEnCours, 0) = lacompet.ville
        ligueLieuxCourses(courseEnCours, 1) = lacompet.date1
        ligueLieuxCourses(courseEnCours, 2) = nombreManches

        ' The sail in column 1 is mapped to its WP reference and then to a position in the league
        ' list.
        For ctr = 0 To DataGridView1.RowCount - 1
            Dim refCharWP, position As Integer
            refCharWP = voileVersReference(DataGridView1(1, ctr).Value, "WP")

            position = placeDansListeCible(refCharWP, "WP", "WCL")
            Application.DoEvents()

            ' A position equal to the current league entrant count is written as a new entrant at
            ' that index: field 0 gets the index and fields 1 to 7 are copied trimmed, skipping
            ' any that are Nothing. Otherwise only the penalties are added.
            If position = NombreInscritsWCL() Then
                Application.DoEvents()
                ligueInscrits(0, position) = position
                For champ = 1 To 7
                    If inscrits(champ, refCharWP) Is Nothing = False Then
                        ligueInscrits(champ, position) = inscrits(champ, refCharWP).Trim(" ")
                    End If
                Next
            Else
                totaliserPenalites(position, refCharWP)
            End If
            Application.DoEvents()
            VersLigueManches(position, courseEnCours, ctr)
            Application.DoEvents()
        Next ctr
        Me.Close()
        identitecompet.razcompetition()


        ' ClasserWCL runs last, once every row has been written into the league arrays.
        Cursor.Hide()

        ligueClassement.ClasserWCL("Ligue")
        Application.DoEvents()
        Cursor.Current = Cursors.Default
        Cursor.Show()
    End Sub

    ''' <summary>
    ''' Copies the shown race columns of one grid row into the league course slot: column 4 goes to
    ''' race 0, so with three races columns 4, 5 and 6 fill races 0, 1 and 2.
    ''' </summary>
    Private Sub VersLigueManches(ByVal RefCharWCL As Integer, numcourse As Integer, RefCharDTGV As Integer)
        Dim colonne As Integer
        For colonne = 4 To 3 + nombreManches
            ligueManches(RefCharWCL, numcourse, colonne - 4) = DataGridView1(colonne, RefCharDTGV).Value
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Adds a rider's penalty from this race to the league total. An empty league value takes the
    ''' new one as is; otherwise both are summed as integers, e.g. "2" and "3" give 5. An empty new
    ''' penalty leaves the total unchanged.
    ''' </summary>
    Private Sub totaliserPenalites(ByVal RefCharWCL As Integer, ByVal RefCharWP As Integer)

        If ligueInscrits(7, RefCharWCL) = Nothing Then
            If inscrits(7, RefCharWP) <> "" Then
                ligueInscrits(7, RefCharWCL) = inscrits(7, RefCharWP)
            End If
        Else
            If inscrits(7, RefCharWP) <> "" Then
                ligueInscrits(7, RefCharWCL) = CInt(ligueInscrits(7, RefCharWCL)) + CInt(inscrits(7, RefCharWP))
            End If
        End If

    End Sub

End Class
