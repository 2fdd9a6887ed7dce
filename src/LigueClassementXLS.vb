' Builds a league standings spreadsheet with the Bytescout.XLS library from the rows currently
' shown in LiguePrincipal.DataGridView1, either per sailor or per club. Each public export sub
' creates a one-sheet document and has a private builder fill it. It then deletes any file already
' at the target path, saves, closes and opens the result. Both builders write the same three title
' lines in column 0, column headers in row 6 and one data row per grid row from row 7. They then
' call SignatureXLS under the data and CoursesDuChampionnat for the race list in rows 0 to 5.
Option Compare Text
Imports Bytescout.XLS
Module LigueClassementXLS


#Region "Individuel"
    Public Sub ExporterWCLXLS(ByVal NomXLS As String)
        Try
            Dim oDoc As New Bytescout.XLS.XLSDocument
            Dim feuille As Worksheet = oDoc.WorkBook.Worksheets.Add("Résultats Ligue")

            XLSLigue(feuille)

            ' If the old file cannot be deleted, the message is shown and the document is closed
            ' without saving, so the old file stays in place.
            If System.IO.File.Exists(NomXLS) = True Then
                Try
                    System.IO.File.Delete(NomXLS)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    oDoc.Close()
                    Exit Sub
                End Try
            End If

            oDoc.SaveAs(NomXLS)
            oDoc.Close()
            MsgBox("Export terminé." & vbLf & "Fichier: " & NomXLS, MsgBoxStyle.Information)
            TryToDisplayGeneratedFile(NomXLS)
        Catch ex As Exception
            MsgBox("problème lors de l'exportation " & ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try
    End Sub

    ''' <summary>
    ''' Sheet columns follow the grid with an offset of one: grid column 0 is never copied, grid
    ''' columns 1 to 5 become Place to Total, and grid column k + 6 becomes race k + 1.
    ''' </summary>
    Private Sub XLSLigue(ByVal feuille As Worksheet)
        Dim ilig, j As Integer

        With feuille
            .Cell(0, 0).Value = "Championnat de la Ligue " & My.Settings.NomLigue
            .Cell(1, 0).Value = My.Settings.PeriodeChampionnat
            'Reference du titre de classe
            .Cell(2, 0).Value = DialogChoixTitreclasse.ComboBox1.Text

            .Cell(0, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(1, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(2, 0).Font = New Font("Arial", 11, FontStyle.Bold)

            .Cell(0, 0).AlignmentVertical = Constants.AlignmentVertical.Center
            .Cell(1, 0).AlignmentVertical = Constants.AlignmentVertical.Center

            .Cell(0, 0).AlignmentHorizontal = Constants.AlignmentHorizontal.Left
            .Cell(1, 0).AlignmentHorizontal = Constants.AlignmentHorizontal.Left
        End With

        'en-tete titre de colonne
        With feuille
            .Cell(6, 0).Value = "Place"
            .Cell(6, 1).Value = "Voile"
            .Cell(6, 2).Value = "Prénom"
            .Cell(6, 3).Value = "Nom"
            .Cell(6, 4).Value = "Total"
            For j = 1 To declarations.NombreManchesWCL
                .Cell(6, j + 4).Value = "m" & j
            Next
            ' After the loop j equals NombreManchesWCL + 1, so with 3 races m1 to m3 fill columns
            ' 5 to 7, and Pénal lands in column 8, Catégorie in 9 and Club in 10.
            .Cell(6, j + 4).Value = "Pénal"
            .Cell(6, j + 5).Value = "Catégorie"
            .Cell(6, j + 6).Value = "Club"
        End With

        'Contenu du classement
        For ilig = 0 To LiguePrincipal.DataGridView1.RowCount - 1
            With feuille
                .Cell(ilig + 7, 0).Value = LiguePrincipal.DataGridView1.Item(1, ilig).Value
                .Cell(ilig + 7, 1).Value = LiguePrincipal.DataGridView1.Item(2, ilig).Value
                .Cell(ilig + 7, 2).Value = LiguePrincipal.DataGridView1.Item(3, ilig).Value
                .Cell(ilig + 7, 3).Value = LiguePrincipal.DataGridView1.Item(4, ilig).Value
                .Cell(ilig + 7, 4).Value = LiguePrincipal.DataGridView1.Item(5, ilig).Value
                For j = 0 To declarations.NombreManchesWCL() - 1
                    .Cell(ilig + 7, j + 5).Value = LiguePrincipal.DataGridView1.Item(j + 6, ilig).Value
                Next
                ' Here j equals NombreManchesWCL: with 3 races, sheet column 8 takes grid column
                ' 9, sheet column 9 takes grid column 11 and sheet column 10 takes grid column 10,
                ' so the grid holds Club before Catégorie while the sheet shows Catégorie first.
                .Cell(ilig + 7, j + 5).Value = LiguePrincipal.DataGridView1.Item(j + 6, ilig).Value
                .Cell(ilig + 7, j + 6).Value = LiguePrincipal.DataGridView1.Item(j + 8, ilig).Value
                .Cell(ilig + 7, j + 7).Value = LiguePrincipal.DataGridView1.Item(j + 7, ilig).Value
            End With
        Next

        'mise en page
        Dim FinDonnee As Integer
        ' The last written row: grid row RowCount - 1 lands on sheet row RowCount + 6, so 20 grid
        ' rows fill sheet rows 7 to 26.
        FinDonnee = LiguePrincipal.DataGridView1.RowCount + 6

        ' Starting at row 4 also centers, resizes and restyles rows 4 and 5, which hold part of
        ' the race list written later by CoursesDuChampionnat.
        For ilig = 4 To FinDonnee
            With feuille
                'alignement
                .Rows(ilig).AlignmentVertical = Constants.AlignmentVertical.Center
                .Rows(ilig).AlignmentHorizontal = Constants.AlignmentHorizontal.Center
                .Rows(ilig).Height = 30
                .Rows(ilig).Font = New Font("Arial", 9, FontStyle.Regular)
            End With
        Next

        'police
        feuille.Rows(6).Font = New Font("Arial", 9, FontStyle.Bold)

        'bordure de la partie valeurs
        For j = 0 To 7 + declarations.NombreManchesWCL()
            ' Columns 0 to NombreManchesWCL + 7 span Place through Club; rows stop at FinDonnee -
            ' 1, so the last grid row, which LargeurMaxString also skips, gets no borders.
            For ilig = 6 To FinDonnee - 1
                With feuille
                    .Cell(ilig, j).BottomBorderStyle = Constants.LineStyle.Thin
                    .Cell(ilig, j).TopBorderStyle = Constants.LineStyle.Thin
                End With
            Next
        Next

        'Couleur bleue non qualifié
        For ilig = 0 To LiguePrincipal.DataGridView1.RowCount() - 1
            For j = 5 To declarations.NombreManchesWCL() + 4
                ' Grid column j + 1 is the race cell copied to sheet column j, so with 3 races
                ' grid columns 6 to 8 are tested for sheet columns 5 to 7; Total and Pénal are
                ' never recolored.
                If LiguePrincipal.DataGridView1.Item(j + 1, ilig).Style.BackColor = Color.Aqua Then
                    feuille.Cell(ilig + 7, j).FontColor = Color.Blue
                End If
            Next
        Next

        'Largeur de colonnes
        feuille.Columns(2).Width = LargeurMaxString(3) * 8
        ' Width is the longest text in the matching grid column times a fixed factor: 8 for first
        ' and last names, 6 for Catégorie and Club.
        feuille.Columns(3).Width = LargeurMaxString(4) * 8
        ' Fixed width for the race columns plus Pénal, columns 5 to NombreManchesWCL + 5.
        For j = 5 To declarations.NombreManchesWCL() + 5
            feuille.Columns(j).Width = 32
        Next
        ' Catégorie is measured from grid column NombreManchesWCL + 8, the same swapped source
        ' used when copying its values.
        feuille.Columns(declarations.NombreManchesWCL() + 6).Width = LargeurMaxString(declarations.NombreManchesWCL() + 8) * 6
        feuille.Columns(declarations.NombreManchesWCL() + 6).AlignmentHorizontal = Constants.AlignmentHorizontal.Center
        feuille.Columns(4).Font = New Font("Arial", 8, FontStyle.Bold)

        feuille.Columns(declarations.NombreManchesWCL() + 7).Width = LargeurMaxString(declarations.NombreManchesWCL() + 7) * 6
        feuille.Columns(declarations.NombreManchesWCL() + 7).AlignmentHorizontal = Constants.AlignmentHorizontal.Left
        feuille.Columns(4).Font = New Font("Arial", 8, FontStyle.Bold)

        'pied de page avec date
        SignatureXLS(feuille, FinDonnee, 2)

        'Courses du championnat avec dates et lieux
        CoursesDuChampionnat(feuille, 5)

    End Sub

    ''' <summary>
    ''' Every grid row but the last, blank one is measured; an empty cell counts as 0.
    ''' </summary>
    Private Function LargeurMaxString(ByVal col As Integer) As Integer
        Dim maxi As Integer
        Dim valeur As String
        Dim i As Integer

        maxi = 0
        For i = 0 To LiguePrincipal.DataGridView1.RowCount - 2
            valeur = LiguePrincipal.DataGridView1.Item(col, i).Value
            If Len(valeur) > maxi Then maxi = Len(valeur)
        Next
        ' The result is a count of characters, not a width; callers scale it by 8 or 6.
        Return maxi
    End Function

    ''' <summary>
    ''' Writes the current day without a leading zero, a two-digit month and year, and 24-hour time,
    ''' followed by fixed signature text, into one small-font cell; callers pass FinDonnee as the
    ''' row.
    ''' </summary>
    Private Sub SignatureXLS(ByVal feuille As Worksheet, ByVal ligne As Integer, ByVal colonne As Integer)
        With feuille.Cell(ligne, colonne)
            .Value = Now.ToString("d/MM/yy") & " - " & Now.ToString("HH:mm") & " - WindClasseLigue - Ixnotec Valmelor -  PRINEVEL"
            .AlignmentHorizontal = Constants.AlignmentHorizontal.Left
            .Font = New Font("Arial", 6, FontStyle.Regular)
        End With
    End Sub

    Private Sub CoursesDuChampionnat(ByVal feuille As Worksheet, ByVal colonne As Integer)
        Dim icourse As Integer

        With feuille
            ' One line per race in rows 0 to 5, so race lines sit beside the titles and above the
            ' headers; from the seventh race on, a second list starts six columns further right. A
            ' race with no name leaves its row empty. Column 1 must convert with CDate.
            For icourse = 0 To declarations.NombreCompetitionsWCL() - 1
                If Not declarations.ligueLieuxCourses(icourse, 0) Is Nothing Then
                    ' With colonne 5, race index 7 lands in row 1, column 11, and index 12 would
                    ' start a third list at column 17; column 2 is appended as the race's count of
                    ' manches.
                    .Cell(icourse Mod 6, colonne + 6 * (icourse \ 6)).Value = declarations.ligueLieuxCourses(icourse, 0) & "  " & CDate(declarations.ligueLieuxCourses(icourse, 1)).ToString("d/MM/yy") & "  " & declarations.ligueLieuxCourses(icourse, 2) & " manches"
                End If
            Next
        End With
    End Sub

#End Region

#Region "Equipe"
    ''' <summary>
    ''' Unlike ExporterWCLXLS, nothing here catches errors from building or saving, so they reach
    ''' the caller; only a failed delete is reported and stops the export.
    ''' </summary>
    Public Sub ExporterWCLXLSEquipe(ByVal NomXLS As String)
        Dim oDoc As New Bytescout.XLS.XLSDocument
        Dim feuille As Worksheet = oDoc.WorkBook.Worksheets.Add("Résultats Ligue")

        XLSLigueEquipe(feuille)

        If System.IO.File.Exists(NomXLS) = True Then
            Try
                System.IO.File.Delete(NomXLS)
            Catch ex As Exception
                MsgBox(ex.Message)
                oDoc.Close()
                Exit Sub
            End Try
        End If

        oDoc.SaveAs(NomXLS)
        oDoc.Close()
        MsgBox("Export terminé." & vbLf & "Fichier: " & NomXLS, MsgBoxStyle.Information)
        TryToDisplayGeneratedFile(NomXLS)
    End Sub

    ''' <summary>
    ''' The team sheet reads grid columns 0 to 2 directly, without the offset of one used by the
    ''' individual sheet, and lays out only Place, Club and Points.
    ''' </summary>
    Private Sub XLSLigueEquipe(ByVal feuille As Worksheet)
        Dim ilig, j As Integer

        'en-tete
        With feuille
            .Cell(0, 0).Value = "Championnat de la Ligue " & My.Settings.NomLigue
            .Cell(1, 0).Value = My.Settings.PeriodeChampionnat
            'Reference du titre de classe
            .Cell(2, 0).Value = DialogChoixTitreclasse.ComboBox1.Text

            .Cell(0, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(1, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(2, 0).Font = New Font("Arial", 11, FontStyle.Bold)

            .Cell(0, 0).AlignmentVertical = Constants.AlignmentVertical.Center
            .Cell(1, 0).AlignmentVertical = Constants.AlignmentVertical.Center

            .Cell(0, 0).AlignmentHorizontal = Constants.AlignmentHorizontal.Left
            .Cell(1, 0).AlignmentHorizontal = Constants.AlignmentHorizontal.Left
        End With

        'en-tete titre de colonne
        With feuille
            .Cell(6, 0).Value = "Place"
            .Cell(6, 1).Value = "Club"
            .Cell(6, 2).Value = "Points"
        End With

        'Contenu du classement
        For ilig = 0 To LiguePrincipal.DataGridView1.RowCount - 1
            With feuille
                .Cell(ilig + 7, 0).Value = LiguePrincipal.DataGridView1.Item(0, ilig).Value
                .Cell(ilig + 7, 1).Value = LiguePrincipal.DataGridView1.Item(1, ilig).Value
                .Cell(ilig + 7, 2).Value = LiguePrincipal.DataGridView1.Item(2, ilig).Value
            End With
        Next

        'mise en page
        Dim FinDonnee As Integer
        FinDonnee = LiguePrincipal.DataGridView1.RowCount + 6

        For ilig = 4 To FinDonnee
            With feuille
                'alignement
                .Rows(ilig).AlignmentVertical = Constants.AlignmentVertical.Center
                .Rows(ilig).AlignmentHorizontal = Constants.AlignmentHorizontal.Center
                .Rows(ilig).Height = 30
                .Rows(ilig).Font = New Font("Arial", 9, FontStyle.Regular)
            End With
        Next

        'police
        feuille.Rows(6).Font = New Font("Arial", 9, FontStyle.Bold)
        ' Bolds the first row of each block of five: with 11 grid rows FinDonnee is 17, so rows 7,
        ' 12 and 17 are bold.
        For ilig = 7 To FinDonnee Step 5
            With feuille
                feuille.Rows(ilig).Font = New Font("Arial", 9, FontStyle.Bold)
            End With
        Next

        'bordure de la partie valeurs
        For j = 0 To 2
            ' Only the three team columns get borders, and again the last row FinDonnee is left
            ' without them.
            For ilig = 6 To FinDonnee - 1
                With feuille
                    .Cell(ilig, j).BottomBorderStyle = Constants.LineStyle.Thin
                    .Cell(ilig, j).TopBorderStyle = Constants.LineStyle.Thin
                End With
            Next
        Next

        'Largeur de colonnes
        feuille.Columns(0).Width = 80
        feuille.Columns(1).Width = 176
        feuille.Columns(2).Width = 80

        'pied de page avec date
        SignatureXLS(feuille, FinDonnee, 0)

        'Courses du championnat avec dates et lieux
        CoursesDuChampionnat(feuille, 5)
    End Sub

#End Region


End Module
