' A dialog lists races (town, date, heat count) from the shared array ligueLieuxCourses in a grid,
' lets the user edit or delete them, and writes each change back into that array.
' RemplirDatagridVilles has to be called to build the grid. While it adds rows, the Remplissage
' flag makes the RowsAdded and CellValueChanged handlers do nothing. A rejected edit is undone by
' posting another RemplirDatagridVilles call. OK closes the dialog only when every race has a heat
' count and the counts add up to LigueImportXLS.NbManchesimportXLS.
Imports System.Text.RegularExpressions

Public Class LigueDialogimportVilles
    ' Mono raises RowsAdded and CellValueChanged for the rows that RemplirDatagridVilles adds.
    Dim Remplissage As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim icpt As Integer
        Dim nbmanches As Integer

        ' The loop stops at RowCount - 2, which leaves out the grid's last row, the empty row for
        ' adding new entries.
        For icpt = 0 To DataGridView1.RowCount - 2

            If DataGridView1.Item(2, icpt).Value Is Nothing Then
                ' cellule vide: utilisateur n'a pas entré une valeur de nb manches
                MessageBox.Show(" toutes les courses doivent afficher un nombre de manches compris entre 1 et 20  " & " ", " absence d'une donnée", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            Else
                ' Heat counts are summed over all rows; races with 2, 3 and 1 heats give a total
                ' of 6.
                nbmanches = nbmanches + CType(DataGridView1.Item(2, icpt).Value, Integer)
            End If

        Next icpt

        ' The dialog stays open unless the grid total equals the heat count found in the imported
        ' selection.
        If LigueImportXLS.NbManchesimportXLS <> nbmanches Then
            MessageBox.Show(" Le nombre total de manches doit être égal à : " & LigueImportXLS.NbManchesimportXLS & "  " & " ", " Nombre de manches incorrect", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub LigueDialogimportVilles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the first NombreCompetitionsWCL() rows of ligueLieuxCourses. It shows
    ''' each date without a leading zero on the day and with a two-digit month and year.
    ''' </summary>
    Public Sub RemplirDatagridVilles()

        Label1.Text = " WCL a détecté " & LigueImportXLS.NbManchesimportXLS & " manches dans la sélection présente dans le presse-papier Windows." & ChrW(13) & " Vous pouver préciser le détail des courses  "
        Label2.Text = " NB: Vous pourrez modifier les noms de villes et les dates sur la page principale de WCL," & ChrW(13) & "mais pas le nombre de manches, ni le nombre de courses !"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


        ' remplissage du datagrid
        DataGridView1.Rows.Clear()

        ' The old rows are cleared before the columns are set, so a repeated call starts from an
        ' empty grid.
        Dim cpt As Integer
        Dim newline() As Object
        With DataGridView1
            .ColumnCount = 3
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(0).Name = "Ville"
            .Columns(0).Width = 180
            .Columns(1).Name = "date"
            .Columns(2).Name = "Nb manches"

            ' décoration de la grille
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Azure
            .ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.Navy
        End With

        ' Remplissage wraps the Rows.Add calls so the handlers below ignore the rows being added
        ' here.
        Remplissage = True
        For cpt = 0 To NombreCompetitionsWCL() - 1
            newline = New Object() {ligueLieuxCourses(cpt, 0), CDate(ligueLieuxCourses(cpt, 1)).ToString("d/MM/yy"), ligueLieuxCourses(cpt, 2)}
            DataGridView1.Rows.Add(newline)
        Next
        Remplissage = False

    End Sub

    ''' <summary>
    ''' On a right-click on a data cell, the row is selected and the context menu opens at the
    ''' cursor. A click on a column header, where RowIndex is -1, is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        If e.Button = System.Windows.Forms.MouseButtons.Right = True Then

            If e.RowIndex = -1 Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Selected = True

            ContextMenuStrip1.Show(System.Windows.Forms.Control.MousePosition)

        End If

    End Sub

    ''' <summary>
    ''' Grid row indexes line up with the rows of ligueLieuxCourses, so each valid edit is stored at
    ''' the same row and column.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Remplissage Then Exit Sub
        Dim lig As Integer
        Dim col As Integer
        lig = e.RowIndex
        col = e.ColumnIndex

        beepbeep()
        Select Case col
            Case 0 ' Ville
                ligueLieuxCourses(lig, 0) = CStr(DataGridView1.Item(0, lig).Value)
            Case 1 ' date
                ' The pattern needs a one- or two-digit day and a two-digit month and year.
                ' "5/03/24" passes and "05/3/24" fails, and IsDate must also accept the text.
                Dim datePattern As New Regex("^\d{1,2}/\d{2}/\d{2}$")
                ' texte imposé : jj/mm/aa, ou j/mm/aa comme la grille l'affiche

                If datePattern.IsMatch(CStr(DataGridView1.Item(1, lig).Value)) = True AndAlso IsDate(CStr(DataGridView1.Item(1, lig).Value)) = True Then
                    ligueLieuxCourses(lig, 1) = CStr(DataGridView1.Item(1, lig).Value)
                Else
                    MsgBox("    Format de date incorrect    " & ChrW(13) & ChrW(13) & "    format autorisé: jj/mm/aa    ", MsgBoxStyle.Exclamation, "Classement de Ligue")
                    ' Rebuilding the grid from ligueLieuxCourses, which still holds the earlier
                    ' value, undoes the rejected edit: once the edit is over, or Mono commits it again.
                    BeginInvoke(New MethodInvoker(AddressOf RemplirDatagridVilles))
                End If

            Case 2 ' Nb manches
                ' Accepts whole heat counts from 1 to 20 inclusive.
                If Integer.TryParse(CStr(DataGridView1.Item(2, lig).Value), Nothing) = True AndAlso (CInt(DataGridView1.Item(2, lig).Value) > 0 And CInt(DataGridView1.Item(2, lig).Value) < 21) AndAlso Not DataGridView1.Item(2, lig) Is Nothing Then
                    ' The count is stored as text, like the other columns of ligueLieuxCourses.
                    ligueLieuxCourses(lig, 2) = CStr(DataGridView1.Item(2, lig).Value)
                Else
                    MsgBox("    Chiffres uniquement    " & ChrW(13) & ChrW(13) & "    valeurs autorisées: de 1 à 20    ", MsgBoxStyle.Exclamation, "Classement de Ligue")
                    ' As with dates, the rebuild posted here brings back the count still held in
                    ' ligueLieuxCourses.
                    BeginInvoke(New MethodInvoker(AddressOf RemplirDatagridVilles))
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Deletes the selected row, or the current cell's row if none is selected; the empty new row
    ''' can't be deleted. The whole array is then cleared and rewritten from the remaining rows.
    ''' Later races move up one index and the last entry becomes Nothing.
    ''' </summary>
    Private Sub SupprimerLaCourseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerLaCourseToolStripMenuItem.Click

        Dim inter As Integer
        Dim lig As Integer
        Dim col As Integer

        lig = DataGridView1.CurrentCellAddress.Y
        If DataGridView1.SelectedRows.Count > 0 Then lig = DataGridView1.SelectedRows(0).Index
        If lig < 0 OrElse DataGridView1.Rows(lig).IsNewRow Then Exit Sub

        DataGridView1.Rows.RemoveAt(lig)

        Array.Clear(ligueLieuxCourses, 0, ligueLieuxCourses.Length)
        For inter = 0 To DataGridView1.RowCount - 2
            For col = 0 To 2
                ligueLieuxCourses(inter, col) = CStr(DataGridView1.Item(col, inter).Value)
            Next col
        Next inter

    End Sub

    ''' <summary>
    ''' After the user adds a row, ligueLieuxCourses is rewritten from every grid row except the
    ''' last, empty row.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        If Remplissage Then Exit Sub
        Dim i As Integer
        Dim j As Integer
        For i = 0 To DataGridView1.RowCount - 2
            For j = 0 To 2
                ligueLieuxCourses(i, j) = CStr(DataGridView1.Item(j, i).Value)
            Next j
        Next i
    End Sub


End Class
