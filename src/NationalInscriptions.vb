' Shows the entrants in a grid and lets the user merge two entrants, edit clubs, categories and
' classes, and drop strings in as new rows. Each grid row holds the entrant's array index in the
' hidden first column, so a grid row number can be mapped back to the arrays. A right click on a
' row header, confirmed with Yes, turns on merge mode and records that row. The next left click on
' a cell of another row merges the two entrants, then rebuilds the grid.
Option Compare Text

Public Class NationalInscriptions
    ''' <summary>
    ''' Grid position where a dropped string is inserted as a new row.
    ''' </summary>
    Public IndexdInsertion As Integer
    ''' <summary>
    ''' Merge mode flag. It is set by a confirmed right click on a row header and cleared by a
    ''' refusal or a finished merge.
    ''' </summary>
    Dim EtatDuRegroupement As Boolean = False
    Dim LigneARegrouper As Integer
    ''' <summary>
    ''' Grid row of the entrant whose results are merged into another and which is then removed.
    ''' </summary>
    Dim LigneFleche As Integer
    Private Sub NationalInscriptions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DtgvNationalInscrits()
        Me.Text = titreClassementDeLigue
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from nationalInscrits; the hidden column 0 holds each entrant's array index,
    ''' which merging relies on.
    ''' </summary>
    Public Sub DtgvNationalInscrits()
        compterlesnoms()

        DataGridView1.Rows.Clear()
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

            .Columns(0).Visible = False

            .AlternatingRowsDefaultCellStyle.BackColor = Color.Azure
        End With
        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter

        Dim x As Integer
        Dim row() As Object
        ' Rows are added from the last entrant down to the first, so grid row numbers run opposite
        ' to array indices. This is why merging reads the hidden column instead of using the row
        ' number.
        For x = NombreInscritsWCN() - 1 To 0 Step -1

            ' Only fields 0 to 7 are supplied, so the hidden column 8 stays empty. Grid column k
            ' shows field k.
            row = New Object() {nationalInscrits(0, x), nationalInscrits(1, x), nationalInscrits(2, x), nationalInscrits(3, x), nationalInscrits(4, x), nationalInscrits(5, x), nationalInscrits(6, x), nationalInscrits(7, x)}
            DataGridView1.Rows.Add(row)
        Next x

        ' Processes pending window messages so the rebuilt grid is painted before the caller
        ' continues.
        Application.DoEvents()
    End Sub

    ' Mono raises no CellMouseClick for a click on a row header: every click comes here and goes on
    ' to the handler below with its cell.
    Private Sub DataGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim cellule = DataGridView1.HitTest(e.X, e.Y)
        DataGridView1_CellMouseClick(sender, New DataGridViewCellMouseEventArgs(cellule.ColumnIndex, cellule.RowIndex, e.X, e.Y, e))
    End Sub

    Private Sub DataGridView1_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' A row index of -1 is the column header. A right click on an ordinary cell falls
            ' through and does nothing.
            If e.RowIndex = -1 Then
                Exit Sub
            ElseIf e.ColumnIndex = -1 Then

                DataGridView1(1, e.RowIndex).Selected = True
                DataGridView1.Rows(e.RowIndex).Selected = True

                Dim Réponse As Integer
                Réponse = MessageBox.Show("Voulez-vous regrouper cette ligne avec une autre ?", "Classement de Ligue", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Réponse = DialogResult.No Then
                    EtatDuRegroupement = False
                    Exit Sub
                Else
                    ' Merge mode stays on until the next left click on another row's cell, which
                    ' picks the entrant that keeps the results.
                    LigueDialogRegroupement.ShowDialog()
                    EtatDuRegroupement = True
                    LigneFleche = e.RowIndex
                End If
            End If
        Else
            If e.RowIndex = -1 Then
                Exit Sub
            ElseIf EtatDuRegroupement = True AndAlso e.RowIndex <> LigneFleche Then
                MsgBox("on regroupe")
                Dim Cible As Integer
                Cible = e.RowIndex
                Regrouper2Lignes(LigneFleche, Cible)
                EtatDuRegroupement = False
                DtgvNationalInscrits()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fleche and Cible are grid rows. The hidden column turns them into array indices. The target
    ''' keeps any result it already has and takes the source's result only where its own slot is
    ''' Nothing. The source is then removed by shifting every later entrant down one index in both
    ''' arrays.
    ''' </summary>
    Private Sub Regrouper2Lignes(ByVal Fleche As Integer, ByVal Cible As Integer)
        Dim iCourse, iManche As Integer
        Dim s, Champ, NCoureurCible, NCoureurFleche As Integer

        NCoureurCible = CInt(DataGridView1(0, Cible).Value)
        NCoureurFleche = CInt(DataGridView1(0, Fleche).Value)

        ' The merge runs before the shift, so it is correct whether the target lies before or
        ' after the source. A target after the source simply moves down one index with its merged
        ' data.
        For iCourse = 0 To nbMaxCourses
            For iManche = 0 To nbMaxManchesCourse
                If nationalManches(NCoureurCible, iCourse, iManche) Is Nothing Then
                    nationalManches(NCoureurCible, iCourse, iManche) = nationalManches(NCoureurFleche, iCourse, iManche)
                End If
            Next
        Next

        For iCourse = 0 To nbMaxCourses
            For iManche = 0 To nbMaxManchesCourse
                ' The shift reads index s + 1 up to NM_INSCRITS, so the last slot takes whatever
                ' is stored at that index.
                For s = NCoureurFleche To NM_INSCRITS - 1
                    nationalManches(s, iCourse, iManche) = nationalManches(s + 1, iCourse, iManche)
                Next
            Next
        Next

        For s = NCoureurFleche To NM_INSCRITS - 1
            For Champ = 0 To 9
                nationalInscrits(Champ, s) = nationalInscrits(Champ, s + 1)
            Next
        Next

        ' Renumbers field 0 so that every entrant's stored index matches its new position after
        ' the removal.
        For s = 0 To NombreInscritsWCN() - 1
            nationalInscrits(0, s) = CStr(s)
        Next s
    End Sub


    Private Sub DataGridView1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragOver
        ' Only string data is accepted, and only as a copy.
        If e.Data.GetDataPresent(GetType(String)) = False Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub DataGridView1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim s As Object

        s = e.Data.GetData(GetType(String))
        ' The dropped object fills the first cell of the inserted row.
        DataGridView1.Rows.Insert(IndexdInsertion, s)
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
    End Sub

    Private Sub DataGridView1_DragLeave(sender As Object, e As System.EventArgs) Handles DataGridView1.DragLeave
    End Sub

    Private Sub ClubsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClubsToolStripMenuItem.Click
        ' The first argument is the field index shown in the matching grid column: 6 for Club
        ' here, 4 for Catégorie and 3 for Classe below. After the dialog closes, the grid is
        ' rebuilt and the ranking recomputed.
        DialogChercherRemplacer.RemplirListe(6, "WCN")
        DialogChercherRemplacer.ShowDialog()
        DtgvNationalInscrits()
        ClasserWCN()
    End Sub

    Private Sub CatégoriesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CatégoriesToolStripMenuItem.Click
        DialogChercherRemplacer.RemplirListe(4, "WCN")
        DialogChercherRemplacer.ShowDialog()
        DtgvNationalInscrits()
        ClasserWCN()
    End Sub

    Private Sub ClassesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClassesToolStripMenuItem.Click
        DialogChercherRemplacer.RemplirListe(3, "WCN")
        DialogChercherRemplacer.ShowDialog()
        DtgvNationalInscrits()
        ClasserWCN()
    End Sub

End Class
