Option Compare Text
Imports System
Imports System.Threading
Imports System.Windows
Imports System.EventArgs
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

Partial Public Class NationalResultatsWCL

    Dim EtatDuRegroupement As Boolean = False
    Dim LigneARegrouper, LigneFleche As Integer
    Dim ToutesLesManches() As System.Array ' tableau multidimensionel
    Dim ModifEnCours As Boolean

    Sub dtgvcompets()
        DataGridView2.Rows.Clear()


        With DataGridView2

            .ColumnCount = 3
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'column names:
            .Columns(0).Name = "Ville"
            .Columns(1).Name = "date"
            .Columns(2).Name = "Nb manches"
            .Columns(2).ReadOnly = True    ' the towns and the dates are changed here, not the race count

            DataGridView2.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure      'couleurs alternées pour alléger en couleur
            DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
        End With

        Dim i As Integer
        Dim ligManches() As Object
        Dim ligManches1() As Object


        For i = 0 To NombreCompetitionsWCL() - 1

            If CInt(ligueLieuxCourses(i, 2)) > 1 Then
                ligManches = New Object() {ligueLieuxCourses(i, 0), CDate(ligueLieuxCourses(i, 1)).ToString("d/MM/yy"), ligueLieuxCourses(i, 2) & " manches"}
                DataGridView2.Rows.Add(ligManches)
            Else
                ligManches1 = New Object() {ligueLieuxCourses(i, 0), CDate(ligueLieuxCourses(i, 1)).ToString("d/MM/yy"), ligueLieuxCourses(i, 2) & " manche"}
                DataGridView2.Rows.Add(ligManches1)
            End If
        Next i

    End Sub
    Sub AfficherDTGV(ByVal RefsChars As String(), ByVal TotalPoints() As Integer)

        Dim nbMaxEpreuves As Integer = NombreManchesWCL()
        Dim nbMaxCompets As Integer = NombreCompetitionsWCL()
        Dim NbreSkippers As Integer = NombreInscritsWCL()

        ReDim ToutesLesManches(NbreSkippers)

        ModifEnCours = False    ' lors de l'effacement du datagridview, la fonction datagridview_cellvaluechanged est activée et entrainait un bug

        dtgvcompets()

        DataGridView1.Rows.Clear()

        With DataGridView1

            .ColumnCount = 9 + nbMaxEpreuves         '9 colonnes + nombre d'épreuves

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'column names:
            .Columns(0).Name = "ref"
            .Columns(0).Visible = False
            .Columns(1).Name = "pl"
            .Columns(1).Width = 30
            .Columns(2).Name = "voile"
            .Columns(2).DefaultCellStyle.Font = New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
            .Columns(2).Width = 50
            .Columns(3).Name = "Prénom"
            .Columns(3).Width = 80
            .Columns(4).Name = "Nom"
            .Columns(4).Width = 120
            .Columns(5).Name = "Total"
            .Columns(5).DefaultCellStyle.Font = New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
            .Columns(5).Width = 38
            .Columns(6 + NombreManchesWCL()).Name = "Penal."
            .Columns(6 + NombreManchesWCL()).Width = 38
            .Columns(7 + NombreManchesWCL()).Name = "Club"
            .Columns(7 + NombreManchesWCL()).Width = 250
            .Columns(8 + NombreManchesWCL()).Name = "Catégorie"
            .Columns(8 + NombreManchesWCL()).Width = 80
            .Columns(8 + NombreManchesWCL()).Visible = True

            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure      'couleurs alternées pour alléger en couleur
            DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.Navy

            .AllowUserToDeleteRows = False

            .Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
            .Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
            .Columns(2).SortMode = DataGridViewColumnSortMode.Automatic

        End With

        Dim i, j, y, x As Integer
        Dim rowdata() As Object
        Dim LigneDuPilote As Integer
        Dim TableDeScores() As Integer
        Dim Pires() As Integer

        'affichage  des libellés manches
        For i = 6 To nbMaxEpreuves + 5
            DataGridView1.Columns(i).Name = "M " & (i - 5)
            DataGridView1.Columns(i).Width = 38
        Next i

        'preparation des lignes à afficher
        For j = 0 To NbreSkippers - 1
            x = CInt(RefsChars(j))
            If exaequoParfaits(j) = 0 Then
                y = j + 1                       ' ne pas utiliser totalpoints(j). par, pour l'ex-aequo. c'est la position dans DTGV avant tri avant le relevé des places.
            Else
                y = DataGridView1(1, j - 1).Value
            End If
            rowdata = New Object() {x, y, ligueInscrits(5, x), ligueInscrits(2, x), ligueInscrits(1, x), TotalPoints(j)}
            DataGridView1.Rows.Add(rowdata)
        Next j

        'affichage des manches
        For j = 0 To NbreSkippers - 1
            ' affiche de scores
            Dim indiceColonne As Integer = 0
            Dim indiceCourse, indiceManche As Integer
            ReDim TableDeScores(nbMaxEpreuves - 1)
            For indiceCourse = 0 To nbMaxCompets - 1
                For indiceManche = 0 To CInt(ligueLieuxCourses(indiceCourse, 2)) - 1
                    If ligueManches(j, indiceCourse, indiceManche) IsNot vbNullString Then
                        TableDeScores(indiceColonne) = ligueManches(j, indiceCourse, indiceManche)
                    Else : TableDeScores(indiceColonne) = NbreSkippers + 1                                                 ' remplace les vides par la fin de classement
                    End If
                    indiceColonne = indiceColonne + 1
                    Application.DoEvents()
                Next indiceManche
                Application.DoEvents()
            Next indiceCourse
            LigneDuPilote = Array.IndexOf(RefsChars, CStr(j))
            For i = 0 To nbMaxEpreuves - 1
                Me.DataGridView1(i + 6, LigneDuPilote).Value = TableDeScores(i)
            Next i
            DataGridView1(6 + NombreManchesWCL(), LigneDuPilote).Value = ligueInscrits(7, j)
            DataGridView1(7 + NombreManchesWCL(), LigneDuPilote).Value = ligueInscrits(6, j)
            DataGridView1(8 + NombreManchesWCL(), LigneDuPilote).Value = ligueInscrits(4, j)
            ToutesLesManches(LigneDuPilote) = TableDeScores
        Next j
        DataGridView1.Show()

        Dim k As Integer

        ReDim Pires(nbMaxEpreuves - 1)
        Dim NotesOtees(NbreSkippers, nbMaxEpreuves - 1, 2) As Integer  '  = nouveau tableau qui sera rempli avec 'vraies notes', soit notes - ces meilleurs résultats
        For j = 0 To NbreSkippers - 1
            Dim NotesOtees_temp(nbMaxEpreuves - 1) As Integer
            Pires = ToutesLesManches(j) ' Pires = tableau des N resultats du pilote
            NotesOtees_temp = Pires.Clone ' NotesOtees_temp = copie du tableau des resultats du pilote
            For i = 0 To nbMaxEpreuves - 1
                NotesOtees(j, i, 0) = NotesOtees_temp(i)        ' enregistre les notes dans première de dimensions 
            Next i
            Array.Sort(Pires)                          ' trie du petit au grand
            Array.Reverse(Pires)                          ' trie du grand au petit
            Dim nombreRésultatsÀOter As Integer
            If optRegleChar = 0 Then
                If nbMaxEpreuves < 8 Then           ' variante pour moins de 8 manches : on rejette le 1/4, 2 sinon
                    nombreRésultatsÀOter = nbMaxEpreuves \ 4
                Else
                    nombreRésultatsÀOter = 2
                End If
            ElseIf optRegleChar = 1 Then
                nombreRésultatsÀOter = nbMaxEpreuves \ 4
            Else
                nombreRésultatsÀOter = (nbMaxEpreuves + 2) \ 6
            End If
            For k = nombreRésultatsÀOter - 1 To 0 Step -1
                For i = nbMaxEpreuves - 1 To 0 Step -1
                    If NotesOtees(j, i, 0) = Pires(k) AndAlso NotesOtees(j, i, 1) <> 1 Then
                        NotesOtees(j, i, 1) = 1
                        Exit For
                    End If
                Next i
            Next k
        Next j
        'tracé entre traits dans dgtv
        For j = 0 To NbreSkippers - 1
            For i = 0 To nbMaxEpreuves - 1
                If NotesOtees(j, i, 1) = 1 Then
                    DataGridView1(i + 6, j).Style.BackColor = Color.Aqua
                End If
            Next i
        Next j
        DataGridView1.Invalidate() ' Mono does not repaint a cell whose style changes
        ModifEnCours = True
    End Sub


    
    Sub OuvrirWCLpourCNP()

        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WP-data\Classement Ligue\") = False Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WP-data\Classement Ligue\")
        End If

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WP-data\Classement Ligue\"  ' racine  sous-répertoire
        OpenFileDialog1.FileName = Nothing
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ReDim listeClassementLigue(150, 20)     ' Redim pour effacer résultats éventuels de la course précédemment affichée
        ReDim ligueInscrits(10, NM_INSCRITS)
        ReDim ligueManches(NM_INSCRITS, nbMaxCourses, nbMaxManchesCourse)
        ReDim ligueLieuxCourses(nbMaxCourses, 3)
        ReDim RefsChars(NM_INSCRITS)
        ChargerFichier(OpenFileDialog1.FileName)

    End Sub

    Private Sub ChargerFichier(ByVal FileName As String)

        Me.Text = "WindClasseNational  -  " + OpenFileDialog1.SafeFileName


        chargerWCL(FileName)

        If ensembleWCL(0) IsNot Nothing Then DeballerWCL()
        Application.DoEvents()
        Cursor.Hide()
        ClasserWCL("National")
        Application.DoEvents()
        Cursor.Current = Cursors.Default
        Cursor.Show()

    End Sub


    ' Mono raises no CellMouseClick for a click on a row header: every click comes here and goes on
    ' to the handler below with its cell.
    Private Sub DataGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim cellule = DataGridView1.HitTest(e.X, e.Y)
        DataGridView1_CellMouseClick(sender, New DataGridViewCellMouseEventArgs(cellule.ColumnIndex, cellule.RowIndex, e.X, e.Y, e))
    End Sub

    Private Sub DataGridView1_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)


        If RadioButton2.Checked Then Exit Sub 'ne pas autoriser le traitement individuel si classement par équipe


        If e.Button = Windows.Forms.MouseButtons.Right Then                 'traite le premier en clique droit : fleche
            If e.RowIndex = -1 Then Exit Sub
            If e.ColumnIndex = -1 Then

                DataGridView1(1, e.RowIndex).Selected = True                'mets en gris la ligne avec la fleche
                DataGridView1.Rows(e.RowIndex).Selected = True              'mets en gris la ligne avec la fleche

                Dim Rep As Integer = MessageBox.Show("Voulez-vous regrouper cette ligne avec une autre ?", "Classement de Ligue", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Rep = vbNo Then
                    EtatDuRegroupement = False
                    Exit Sub
                Else

                    Timer1.Interval = 1000
                    Timer1.Start()
                    ' After a ShowDialog elsewhere its DialogResult is still Cancel: it is read just below.
                    LigueDialogRegroupement.DialogResult = Windows.Forms.DialogResult.None
                    LigueDialogRegroupement.Show()

                    DesactiverTout()                                            'blocage du menustrip affichage
                    If LigueDialogRegroupement.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        EtatDuRegroupement = False
                        ReactiverTout()
                        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure      'change dans  le mode "regroupement
                        Exit Sub
                    Else
                        EtatDuRegroupement = True
                        LigneFleche = e.RowIndex
                        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.PaleGreen
                    End If


                End If
            End If

        Else                                                                '2ème clique gauche ligne cible
            ' A click on the row being merged waits for another row.
            If e.RowIndex = -1 OrElse (EtatDuRegroupement AndAlso e.RowIndex = LigneFleche) Then Exit Sub

            If EtatDuRegroupement Then

                'regrouper la ligne fleche (sélectionne par le fait precedent) avec la ligne cible par appel à une fonction

                Dim LigCible As Integer = e.RowIndex
                Dim Result1 As Integer = MessageBox.Show("les manches du pilote " + CStr(DataGridView1(3, LigneFleche).Value) + " " + CStr(DataGridView1(4, LigneFleche).Value) + vbLf + " vont être regroupées avec celles du pilote " + CStr(DataGridView1(3, LigCible).Value) + " " + CStr(DataGridView1(4, LigCible).Value), "Classement de Ligue", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If Result1 = vbCancel Then
                    EtatDuRegroupement = False
                    ReactiverTout()
                    DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure      'alternance couleurs après regroupement
                    Exit Sub
                Else
                    Regrouper2Lignes(LigneFleche, LigCible)
                    ReactiverTout()
                    EtatDuRegroupement = False
                    DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure      'alternance couleurs après regroupement
                End If

            End If
            LigueDialogRegroupement.Close()
            Exit Sub
        End If
        LigueDialogRegroupement.Close()
    End Sub
    Private Sub Regrouper2Lignes(ByVal Fleche As Integer, ByVal Cible As Integer)

        Dim i, j, CibleRef, FlecheRef As Integer
        CibleRef = DataGridView1(0, Cible).Value
        FlecheRef = DataGridView1(0, Fleche).Value

        For i = 0 To nbMaxCourses
            For j = 0 To nbMaxManchesCourse
                If ligueManches(CibleRef, i, j) Is Nothing Then ligueManches(CibleRef, i, j) = ligueManches(FlecheRef, i, j)
                ' on remplit les manches vides de la cible par celles de la fleche
            Next j
        Next i

        For i = 0 To nbMaxCourses
            For j = 0 To nbMaxManchesCourse
                For k As Integer = FlecheRef To NM_INSCRITS - 1
                    ligueManches(k, i, j) = ligueManches(k + 1, i, j) 'on decale tous les pilotes à gauche à partir de la fleche.
                Next k
            Next j
        Next i
        For k As Integer = FlecheRef To NM_INSCRITS - 1           ' suite de code precedente pour tableau inscrits, mais pour une ligne
            For n As Integer = 0 To 9
                ligueInscrits(n, k) = ligueInscrits(n, k + 1)
            Next n
        Next k

        For i = 0 To NombreInscritsWCL() - 1
            ligueInscrits(0, i) = i
        Next i

        '------------------regrouper 2 lignes------------------

        LigueDialogRegroupement.Close()

        Cursor.Hide()
        ClasserWCL("National")
        Application.DoEvents()
        Cursor.Current = Cursors.Default
        Cursor.Show()
    End Sub
    Private Sub DesactiverTout()
        MenuStrip1.Enabled = False
        MenuStrip1.ForeColor = Color.Gray
    End Sub
    Private Sub ReactiverTout()
        MenuStrip1.Enabled = True
        MenuStrip1.ForeColor = Color.Black
    End Sub

    ' Mono reads a typed score with the type of the value in the cell (Integer): a letter stops here
    ' and never reaches the check below. Same message, and the cell keeps its value.
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MsgBox(" Chiffres uniquement", MsgBoxStyle.Exclamation, "Classement de Ligue")
        DataGridView1.CancelEdit()
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If ModifEnCours = False Then Exit Sub
        If RadioButton2.Checked Then Exit Sub 'ne pas autoriser le traitement individuel si classement par équipe


        Dim ligneSource As Integer = DataGridView1.CurrentCellAddress.Y
        Dim colonneSource As Integer = DataGridView1.CurrentCellAddress.X
        Dim CibleRef As Integer
        CibleRef = DataGridView1(0, ligneSource).Value

        beepbeep()
        Dim resmsgBox As System.Int32 = MsgBox(" Nouvelle valeur:  " + CStr(DataGridView1.CurrentCell.Value) + vbCr + vbCr + " confirmez-vous la modification ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "modification ")
        Dim j, k, i As Integer

        Select Case resmsgBox
            Case vbNo
                ' the ranking is drawn again below, as after a change
            Case vbYes
                Select Case colonneSource
                    Case 2 To 4, 7 + NombreManchesWCL, 8 + NombreManchesWCL '     permet la modif colonnes prenom nom voile categori club 
                        ligueInscrits(2, CibleRef) = UCase(Strings.Left(DataGridView1(3, ligneSource).Value, 1)) & LCase(Mid(DataGridView1(3, ligneSource).Value, 2)).Trim(" ")
                        ligueInscrits(1, CibleRef) = UCase(DataGridView1(4, ligneSource).Value).Trim(" ")
                        ligueInscrits(5, CibleRef) = UCase(DataGridView1(2, ligneSource).Value).Trim(" ")
                        ligueInscrits(6, CibleRef) = CStr(DataGridView1(7 + NombreManchesWCL(), ligneSource).Value).Trim(" ")
                        ligueInscrits(4, CibleRef) = CStr(DataGridView1(8 + NombreManchesWCL(), ligneSource).Value).Trim(" ")
                    Case 6 + NombreManchesWCL  ' modifie le nombre de pen de juges
                        If IsNumeric(DataGridView1(6 + NombreManchesWCL, ligneSource).Value) = True Or DataGridView1(6 + NombreManchesWCL, ligneSource).Value Is Nothing Then ' ne peut pas mettre de caractères
                            If CInt(DataGridView1(6 + NombreManchesWCL, ligneSource).Value) > -1 Then                                       ' sauf ligne vide ou on met pendleur
                                If DataGridView1(6 + NombreManchesWCL, ligneSource) IsNot Nothing Then ligueInscrits(7, CibleRef) = DataGridView1(6 + NombreManchesWCL, ligneSource).Value
                            End If
                        Else
                            MsgBox(" Chiffres uniquement", MsgBoxStyle.Exclamation, "Classement de Ligue")
                        End If
                    Case 1, 5 ' n'accepte pas de modif en plac et total
                        MsgBox(" Donnée non modifiable", MsgBoxStyle.Exclamation, "Classement de Ligue")
                    Case Else        'modifie les scores
                        If IsNumeric(DataGridView1(colonneSource, ligneSource).Value) = True AndAlso CInt(DataGridView1(colonneSource, ligneSource).Value) >= 0 Then         'et seulement si c'est un chiffre
                            k = 6
                            For i = 0 To ligueLieuxCourses.GetUpperBound(0) - 1
                                For j = 0 To CInt(ligueLieuxCourses(i, 2)) - 1
                                    ligueManches(CibleRef, i, j) = DataGridView1(k, ligneSource).Value
                                    k = k + 1                                                      ' ajoute la nouvelle valeur à sonemplacement dans l'ensemble de données
                                Next j
                            Next i
                        Else
                            MsgBox(" Chiffres uniquement", MsgBoxStyle.Exclamation, "Classement de Ligue")
                        End If


                End Select

        End Select
        ' The grid is emptied and filled again once it has moved its current cell for the key that
        ' ended the edit (Enter, Tab): Mono moves it after this handler.
        BeginInvoke(New MethodInvoker(Sub()
                                          Cursor.Hide()
                                          ClasserWCL("National")
                                          Application.DoEvents()
                                          Cursor.Current = Cursors.Default
                                          Cursor.Show()
                                      End Sub))
    End Sub


    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        If LigueDialogRegroupement.Label1.Visible = True Then
            LigueDialogRegroupement.Label1.Visible = False
        Else
            LigueDialogRegroupement.Label1.Visible = True
        End If

    End Sub

    Private Sub DataGridView2_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If ModifEnCours = False Then Exit Sub
        Dim ligneSource As Integer = DataGridView2.CurrentCellAddress.Y
        Dim colonneSource As Integer = DataGridView2.CurrentCellAddress.X
        beepbeep()
        Dim resmsgBox As System.Int32 = MsgBox(" Nouvelle valeur:  " + CStr(DataGridView2.CurrentCell.Value) + vbCr + vbCr + " confirmez-vous la modification ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "modification ")
        If resmsgBox = vbNo Then Exit Sub
        ligueLieuxCourses(ligneSource, colonneSource) = DataGridView2.CurrentCell.Value    'modifie avec la nouvelle valeur
        

    End Sub


    Private Sub ParÉquipeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        LigueClassementClubs.Show()
    End Sub


    Private Sub AjouterAuClassementNationalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AjouterAuClassementNationalToolStripMenuItem.Click
        Dim i, indiceVoile, indiceInscrits, j As Integer
        LigueInscriptions.Close()

        For i = 0 To DataGridView1.RowCount - 1 ' pour chaque registre à exporter

            indiceVoile = VoileVersReference(DataGridView1(2, i).Value, "WCL")     '   indiceref de la ligue
            indiceInscrits = placeDansListeCible(indiceVoile, "WCL", "WCN")        '    indiceref dans le classement national

            Application.DoEvents()
            If indiceInscrits = NombreInscritsWCN() Then         '    Si le pilote n'a jamais étéci-devant inscrit dans le classement national : WCN
                Application.DoEvents()
                nationalInscrits(0, indiceInscrits) = indiceInscrits                'copie la ref index
                For j = 1 To 6
                    If ligueInscrits(j, indiceVoile) IsNot vbNullString Then
                        nationalInscrits(j, indiceInscrits) = ligueInscrits(j, indiceVoile).Trim(" ")           'recopie les inscrits de la ligue vers les inscrits du national
                        If DataGridView1(1, i).Value = 1 Then                                           'traitement place
                            nationalInscrits(8, indiceInscrits) = 0
                        Else : nationalInscrits(8, indiceInscrits) = DataGridView1(1, i).Value * 2    'ne fonctionne pas pour les resultats individuels d'une équipe
                        End If
                    End If
                    
                Next j
            Else                                            'ci- devant existant dans classement national : place
                If DataGridView1(1, i).Value = 1 Then
                    nationalInscrits(8, indiceInscrits) = 0
                Else : nationalInscrits(8, indiceInscrits) = DataGridView1(1, i).Value * 2    'ne fonctionne pas pour les resultats individuels d'une équipe
                End If
            End If

            Application.DoEvents()
        Next i

        Me.Close()

        'effacer le classement Nat. avant d'y ajouter le classement Ligue

        identitecompet.razcompetition()

        Cursor.Hide()
        ClasserWCN()
        Application.DoEvents()
        Cursor.Current = Cursors.Default
        Cursor.Show()

    End Sub


    Private Sub VersNationalManches(ByVal RefCharWCN As Integer, ByVal numcourse As Integer, ByVal RefCharDTGV As Integer)
        Dim j As Integer

        For j = 4 To 3 + nombreManches             ' extrapole les colonnes manches
            nationalManches(RefCharWCN, numcourse, j - 4) = DataGridView1(j, RefCharDTGV).Value
            Application.DoEvents()
        Next j

    End Sub


    Private Sub TotaliserPenalites(ByVal RefCharWCN As Integer, ByVal RefCharWP As Integer)


        If nationalInscrits(7, RefCharWCN) = Nothing Then
            If inscrits(7, RefCharWP) <> "" Then nationalInscrits(7, RefCharWCN) = inscrits(7, RefCharWP)
        Else : If inscrits(7, RefCharWP) <> "" Then nationalInscrits(7, RefCharWCN) = CInt(nationalInscrits(7, RefCharWCN)) + CInt(inscrits(7, RefCharWP))
        End If
    End Sub

End Class
