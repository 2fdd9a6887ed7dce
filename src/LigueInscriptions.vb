''' <summary>
''' Grid of league competitors. A right click on a row header followed by a left click on another
''' row merges two entries.
''' </summary>
Public Class LigueInscriptions
    Public IndexdInsertion As Integer
    Dim EtatDuRegroupement As Boolean = False
    Dim LigneARegrouper As Integer
    Dim LigneFleche As Integer

    Private Sub LigueInscriptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtgvLigueInscrits()
        Me.Text = titreClassementDeLigue

    End Sub

    Public Sub DtgvLigueInscrits()

        compterlesnoms() ' pour avoir le pointeur ligueinscrits(9,k)

        Dim k As Integer = 0
        Dim T() As Object

        DataGridView1.Rows.Clear() 'on vide ce datagridview avant de s'en servir 


        With DataGridView1
            .ColumnCount = 9


            .Columns(0).Name = "Numero"
            .Columns(0).Width = 20

            .Columns(1).Name = "Nom"
            .Columns(1).Width = 140

            .Columns(2).Name = "Prénom"

            .Columns(3).Name = "Classe"
            .Columns(3).Width = 70

            .Columns(4).Name = "Catégorie"
            .Columns(4).Width = 70

            .Columns(5).Name = "Voile"
            .Columns(5).Width = 50

            .Columns(6).Name = "Club"
            .Columns(6).Width = 180

            .Columns(7).Name = "Pénalités"
            .Columns(7).Width = 30

            .Columns(8).Name = "Transpondeur"
            .Columns(8).Width = 90
            .Columns(8).Visible = False
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Visible = True
            ' The array index is never typed: read-only, Mono's EditOnEnter cannot empty it.
            .Columns(0).ReadOnly = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Azure


        End With


        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter ' clic pour saisir directement dans une case

        ' Rows are added from the last index down to 0, so a grid row index is not the array
        ' index. Column 0 carries the array index for that reason.
        For k = NombreInscritsWCL() - 1 To 0 Step -1
            T = New Object() {ligueInscrits(0, k), ligueInscrits(1, k), ligueInscrits(2, k), ligueInscrits(3, k), ligueInscrits(4, k), ligueInscrits(5, k), ligueInscrits(6, k), ligueInscrits(7, k)}
            DataGridView1.Rows.Add(T)

        Next k

        Application.DoEvents()
    End Sub
    ' Mono raises no CellMouseClick for a click on a row header: every click comes here and goes on
    ' to the handler below with its cell.
    Private Sub DataGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim cellule = DataGridView1.HitTest(e.X, e.Y)
        DataGridView1_CellMouseClick(sender, New DataGridViewCellMouseEventArgs(cellule.ColumnIndex, cellule.RowIndex, e.X, e.Y, e))
    End Sub

    Private Sub DataGridView1_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        'pour regrouper 2 lignes
        If e.Button = Windows.Forms.MouseButtons.Right Then ' clic droit souris
            If e.RowIndex = -1 Then Exit Sub  ' on est dans l'entete
            If e.ColumnIndex = -1 Then 'Rowheader => on peut déplacer
                DataGridView1.Item(1, e.RowIndex).Selected = True
                DataGridView1.Rows(e.RowIndex).Selected = True

                Dim REPONSE As Integer
                REPONSE = MessageBox.Show("Voulez-vous regrouper cette ligne avec une autre ?", "Classement de Ligue", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If REPONSE = DialogResult.No Then
                    EtatDuRegroupement = False
                    Exit Sub
                End If

                ' on se prepare à regrouper cette ligne
                LigueDialogRegroupement.ShowDialog()

                EtatDuRegroupement = True
                ' This stores the grid row, not the array index. The next left click on a row
                ' completes the merge.
                LigneFleche = e.RowIndex ' la ligne qui servira de fleche directrice

            End If

        Else   ' clic gauche : on choisit la ligne cible du regroupement
            If e.RowIndex = -1 Then Exit Sub  ' on est dans l'entete
            ' A click on the row being merged waits for another row.
            If EtatDuRegroupement AndAlso e.RowIndex <> LigneFleche Then

                MsgBox("on regroupe")

                Regrouper2Lignes(LigneFleche, e.RowIndex)


                ' Cleared before the redisplay so a later left click does not merge again.
                EtatDuRegroupement = False
                'on réaffiche les lignes renumérotées
                DtgvLigueInscrits()

            End If

        End If

    End Sub

    Private Sub Regrouper2Lignes(Fleche As Integer, Cible As Integer)
        'le classement n'est pas modifié
        Dim i As Integer
        Dim k As Integer
        Dim j As Integer

        ' Fleche and Cible are grid row indices. The array index is read from column 0 because the
        ' grid is filled in reverse order.
        Dim indexInscritCible As Integer = CInt(DataGridView1(0, Cible).Value)
        Dim indexInscritFleche As Integer = CInt(DataGridView1(0, Fleche).Value)

        ' on transfert dans la ligne cible les manches de la ligne fleche remplaçant les manches non courues par la cible
        ' rech des manches non courues
        For i = 0 To nbMaxCourses
            For k = 0 To nbMaxManchesCourse
                ' Only races the target has not sailed (Nothing) take the source result. Results
                ' the target already has are kept.
                If ligueManches(indexInscritCible, i, k) Is Nothing Then
                    ligueManches(indexInscritCible, i, k) = ligueManches(indexInscritFleche, i, k)
                End If
            Next k
        Next i

        'Avec la suppression de  la ligne Fleche en decalant tout ce qui suit vers le haut , on referme le vide dans ligueInscrits et ligueManches
        'à regénérer le code d'index 'numsérie' des lignes ... cibles
        For i = 0 To nbMaxCourses
            For k = 0 To nbMaxManchesCourse
                ' Reads j + 1 up to 230, so the first dimension of ligueManches must reach index
                ' 230.
                For j = indexInscritFleche To NM_INSCRITS - 1
                    ligueManches(j, i, k) = ligueManches(j + 1, i, k)
                Next j
            Next k
        Next i


        For j = indexInscritFleche To NM_INSCRITS - 1

            ' Shifts all 10 fields, including field 9, which the grid does not show.
            For k = 0 To 9
                ligueInscrits(k, j) = ligueInscrits(k, j + 1)
            Next k
        Next j

        ' Column 0 must equal the array position for the next merge to find the right entry.
        ' Example: removing entry 3 moves entry 4 to position 3, and its "4" is rewritten as "3".
        For j = 0 To NombreInscritsWCL() - 1
            ligueInscrits(0, j) = CStr(j)
        Next j

    End Sub

    Private Sub DataGridView1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragOver
        'DRAG/DROP
        ' on accepte seulement du texte
        If e.Data.GetDataPresent(GetType(System.String)) Then
            e.Effect = DragDropEffects.Copy

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub DataGridView1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        'DRAG/DROP

        ' on récupère le texte déposé
        Dim Montexte As Object
        Montexte = e.Data.GetData(GetType(System.String))

        ' on l'insère dans une nouvelle ligne à l'index d'insertion
        DataGridView1.Rows.Insert(IndexdInsertion, Montexte)

    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter

    End Sub

    Private Sub DataGridView1_DragLeave(sender As Object, e As System.EventArgs) Handles DataGridView1.DragLeave

    End Sub

    Private Sub ClubsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClubsToolStripMenuItem.Click
        DialogChercherRemplacer.RemplirListe(6, "WCL")
        DialogChercherRemplacer.ShowDialog()
        ' The grid is rebuilt from the arrays after the dialog closes, then the standings are
        ' recomputed.
        DtgvLigueInscrits()
        ClasserWCL("Ligue")


    End Sub

    Private Sub CatégoriesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CatégoriesToolStripMenuItem.Click
        DialogChercherRemplacer.RemplirListe(4, "WCL")
        DialogChercherRemplacer.ShowDialog()
        DtgvLigueInscrits()
        ClasserWCL("Ligue")
    End Sub

    Private Sub ClassesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClassesToolStripMenuItem.Click
        DialogChercherRemplacer.RemplirListe(3, "WCL")
        DialogChercherRemplacer.ShowDialog()
        DtgvLigueInscrits()
        ClasserWCL("Ligue")
    End Sub
End Class
