Imports System.Text.RegularExpressions

''' <summary>
''' Dialog with one row per venue holding its name, date and race count. Accepted values are copied
''' into nationalLieuxCourses.
''' </summary>
Public Class NationalDialogimportVilles
    ' Mono raises RowsAdded and CellValueChanged for the rows that RemplirDatagridVilles adds.
    Dim Remplissage As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim i, iLigne, iColonne, nbre As Integer

        '-------------------------------------------contrôle de présence de données dans les cellules---------------------------
        For i = 0 To (DataGridView1.RowCount - 2)
            ' RowCount - 2 stops before the blank new-row placeholder at the bottom of the grid.
            ' Race count is checked first, then date, then name, so only the first missing value
            ' on a row is reported.
            If DataGridView1.Item(2, i).Value Is Nothing Then
                MessageBox.Show(" toutes les courses doivent afficher un nombre de manches compris entre 1 et 20   ", " absence d'une donnée", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If DataGridView1.Item(1, i).Value Is Nothing Then
                MessageBox.Show(" toutes les courses doivent afficher une date   ", " absence d'une donnée", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If DataGridView1.Item(0, i).Value Is Nothing Then
                MessageBox.Show(" toutes les courses doivent afficher un nom   ", " absence d'une donnée", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' With rows of 3, 4 and 5 races the sum is 12. It must equal NbManchesimportXLS below
            ' or the dialog stays open.
            nbre = nbre + CInt(DataGridView1.Item(2, i).Value)
        Next i


        '--------------------vérification que le nombre total de manches est bien le bon -------------------------------------
        If LigueImportXLS.NbManchesimportXLS <> nbre Then
            MessageBox.Show(" Le nombre total de manches doit être égal à : " & CStr(LigueImportXLS.NbManchesimportXLS) & "  ", " Nombre de manches incorrect", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '----------------------------transfert des données to form ---------------------------------------------
        ReDim nationalLieuxCourses(nbMaxCourses, 3)
        ' After the ReDim, rows past the last grid row stay Nothing, so a shorter grid leaves no
        ' old entries behind.
        For iLigne = 0 To (DataGridView1.RowCount - 2)
            For iColonne = 0 To 2
                nationalLieuxCourses(iLigne, iColonne) = DataGridView1.Item(iColonne, iLigne).Value
            Next iColonne
        Next iLigne

        '------------------------------------------------------------------------------------------------------------


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' DialogResult is set before Close so the caller reads OK.
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Sub RemplirDatagridVilles()

        Label1.Text = " WCN a détecté " + CStr(LigueImportXLS.NbManchesimportXLS) + " manches dans la sélection présente dans le presse-papier Windows." & vbCr & " Vous pouver préciser le détail des courses  "
        Label2.Text = " NB: Vous pourrez modifier les noms de villes et les dates sur la page principale de WCN," & vbCr & "mais pas le nombre de manches, ni le nombre de courses !"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        ' Cleared first because this is also called to undo a rejected edit. Without it the rows
        ' would be doubled.
        DataGridView1.Rows.Clear()

        With DataGridView1

            .ColumnCount = 3

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Name = "Ville"
            .Columns(0).Width = 180

            .Columns(1).Name = "date"

            .Columns(2).Name = "Nb manches"


            '----------------------- Spécifie la couleur des lignes paires
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Azure


            '----------------------- Spécifie la couleur du fond de l'entête de colonne
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy


        End With

        '------------------------------------------remplissage du datagridview--------------------------------------------------

        Dim x As Integer
        Dim valeursLigne(2) As Object

        ' Adds one row per competition counted by NombreCompetitionsWCN, reading the values from
        ' nationalLieuxCourses.
        Remplissage = True
        For x = 0 To NombreCompetitionsWCN() - 1

            valeursLigne(0) = nationalLieuxCourses(x, 0)
            valeursLigne(1) = CDate(nationalLieuxCourses(x, 1)).ToString("d/MM/yy")
            valeursLigne(2) = nationalLieuxCourses(x, 2)

            DataGridView1.Rows.Add(valeursLigne)
        Next
        Remplissage = False

    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Clicks on the column header row give -1 and are ignored.
            If e.RowIndex = -1 Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Selected = True
            ContextMenuStrip1.Show(Windows.Forms.Control.MousePosition)
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Remplissage Then Exit Sub

        Dim iLigne, iColonne As Integer

        iLigne = e.RowIndex
        iColonne = e.ColumnIndex

        beepbeep()

        '------------------------------------ contrôles der saisie------------------------------------------------

        Select Case iColonne

            Case Is = 0 ' correspond à la colonne des lieux
                '---------------------transfert des données du datagridview vers le formulaire-----------------
                nationalLieuxCourses(iLigne, 0) = DataGridView1.Item(0, iLigne).Value

            Case Is = 1 'correspond à la colonne des dates
                '------------------contrôle avec regular expressions -----------------
                Dim ctrl As New Regex("^\d{1,2}/\d{2}/\d{2}$")
                ' The pattern takes the day as the grid shows it, with one or two digits, and two
                ' digits in the other parts. IsDate then rejects well-formed but impossible values
                ' such as 31/02/21.
                If ctrl.IsMatch(CStr(DataGridView1.Item(1, iLigne).Value)) = True AndAlso IsDate(CStr(DataGridView1.Item(1, iLigne).Value)) = True Then

                    '--------------------------transfert des données vers le général-------------------
                    nationalLieuxCourses(iLigne, 1) = DataGridView1.Item(1, iLigne).Value
                Else
                    MsgBox("    Format de date incorrect    " & vbCr & vbCr & "    format autorisé: jj/mm/aa    ", MsgBoxStyle.Exclamation, "Classement de Ligue")
                    ' The array holds only accepted values, so refilling the grid puts back the
                    ' last valid entry: once the edit is over, or Mono commits it again.
                    BeginInvoke(New MethodInvoker(AddressOf RemplirDatagridVilles))
                End If

            ' Only whole numbers from 1 to 20 are accepted.
            Case Is = 2  'correspond à la colonne du nombre de manches

                '------------------contrôle avec Integer.TryParse -----------------

                'si chaine de caractères ou décimale, pas OK ! idem si valeur <=0
                If Integer.TryParse(CStr(DataGridView1.Item(2, iLigne).Value), Nothing) = True AndAlso (CInt(DataGridView1.Item(2, iLigne).Value) > 0 And CInt(DataGridView1.Item(2, iLigne).Value) < 21) AndAlso DataGridView1.Item(2, iLigne) IsNot Nothing Then

                    '--------------------------transfert des données vers le général-------------------
                    nationalLieuxCourses(iLigne, 2) = DataGridView1.Item(2, iLigne).Value

                Else
                    MsgBox("    Chiffres uniquement    " & vbCr & vbCr & "    valeurs autorisées: de 1 à 20    ", MsgBoxStyle.Exclamation, "Classement de Ligue")
                    BeginInvoke(New MethodInvoker(AddressOf RemplirDatagridVilles))

                End If
                '------------------------------------------------------------------
        End Select


    End Sub


    Private Sub SupprimerLaLigneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerLaLigneToolStripMenuItem.Click
        Dim Y As Integer

        Y = DataGridView1.CurrentCellAddress.Y
        If DataGridView1.SelectedRows.Count > 0 Then Y = DataGridView1.SelectedRows(0).Index
        ' The new-entry row cannot be removed, and -1 means no row is current.
        If Y < 0 OrElse DataGridView1.Rows(Y).IsNewRow Then Exit Sub
        ' The array is rebuilt from the remaining rows, so later rows move up one index and match
        ' the grid again.
        DataGridView1.Rows.RemoveAt(Y)

        Array.Clear(nationalLieuxCourses, 0, nbMaxCourses)
        ReDim nationalLieuxCourses(nbMaxCourses, 3)

        For Ligne As Integer = 0 To (DataGridView1.RowCount - 2)
            For colonne As Integer = 0 To 2
                nationalLieuxCourses(Ligne, colonne) = DataGridView1.Item(colonne, Ligne).Value
            Next colonne
        Next Ligne

    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        If Remplissage Then Exit Sub
        ' Fires for each added row, including during RemplirDatagridVilles, keeping
        ' nationalLieuxCourses in step with the grid.
        For Ligne As Integer = 0 To (DataGridView1.RowCount - 2)
            For colonne As Integer = 0 To 2
                nationalLieuxCourses(Ligne, colonne) = DataGridView1.Item(colonne, Ligne).Value
            Next colonne
        Next Ligne

    End Sub
End Class
