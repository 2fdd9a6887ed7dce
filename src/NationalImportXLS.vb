' Reads a block of spreadsheet cells from the clipboard and loads it as entrants, races and
' per-race results. CollerImportNationalXLS splits the clipboard text into lines and tab-separated
' cells, cleans each cell and stores it in the module array ListeImport. It then passes the
' highest column index of the last line to RemplirTableauWCNImportXls, which builds race records
' and asks for their venues in a dialog. Only after that dialog is confirmed are entrants and
' results copied out of ListeImport.
Option Compare Text

Imports Bytescout

Module NationalImportXLS

#Region "Coller La sélection"
    ''' <summary>
    ''' Pasted cells indexed as (column, row). The column dimension is fixed at 0 to 40, and only
    ''' the row dimension is resized for each paste.
    ''' </summary>
    Dim ListeImport(40, 230) As String
    Public Sub CollerImportNationalXLS()
        Dim TexteÀImporter() As String
        Dim LigneAImporter() As String
        Dim MesDonnées As New DataObject()
        Dim x, y, ColonnesTableau As Integer
        Dim i As Integer = 0
        ' Mono gives Nothing for an empty clipboard, where Windows gives an empty data object.
        MesDonnées = If(Clipboard.GetDataObject, MesDonnées)

        ' A trailing line feed leaves a final empty segment, which the loop below skips because it
        ' stops at UBound - 1.
        TexteÀImporter = Split(MesDonnées.GetText(), vbLf)
        ' ReDim Preserve can only change the last dimension, so only the row count follows the
        ' paste.
        ReDim Preserve ListeImport(40, UBound(TexteÀImporter)) ' Prépare l'espace du tableau su clipboard.

        For x = 0 To UBound(TexteÀImporter) - 1
            LigneAImporter = Split(TexteÀImporter(x), vbTab)
            For y = 0 To UBound(LigneAImporter)
                ' Ends as the highest column index of the last line read, or 0 when no line is
                ' read.
                ColonnesTableau = UBound(LigneAImporter)
                ' Lines were split on LF only, so a CRLF line end leaves a CR on the last cell,
                ' which is trimmed below along with non-breaking spaces (Chr(160)).
                LigneAImporter(y) = LigneAImporter(y).Replace(Chr(30), "")
                Dim TexteCellule As String = LigneAImporter(y)
                Dim CarsASupprimer As Char() = {vbCr}
                TexteCellule = TexteCellule.Trim(CarsASupprimer)

                CarsASupprimer = {Chr(160)}
                TexteCellule = TexteCellule.Trim(CarsASupprimer)
                ListeImport(y, i) = TexteCellule
            Next y
            i += 1
        Next x
        Clipboard.Clear()
        RemplirTableauWCNImportXls(ColonnesTableau)
        NationalClassement.ClasserWCN()
    End Sub
#End Region

#Region "remplir le tableau coller de l'Xls"
    Private Sub RemplirTableauWCNImportXls(ByVal NombreColonnes As Integer)
        ' Expected layout is 5 leading columns, then one column per manche starting at index 5,
        ' then 4 trailing columns. For 20 columns the highest index is 19, giving 19 - 8 = 11
        ' manches.
        NbManchesimportXLS = NombreColonnes - 8
        If NbManchesimportXLS < 1 Then
            MessageBox.Show(" Votre sélection ne compte pas le minimum de colonnes requis.", titreClassementDeLigue, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Manches are grouped into races of five, so 11 manches give two full races plus a third
        ' race of 11 Mod 5 = 1.
        Dim NbCourses As Integer = NbManchesimportXLS \ 5
        Dim Course, Manche As Integer

        For Course = 0 To NbCourses - 1
            nationalLieuxCourses(Course, 0) = "importXLS"
            nationalLieuxCourses(Course, 1) = Today
            nationalLieuxCourses(Course, 2) = "5"
        Next

        If NbManchesimportXLS Mod 5 > 0 Then
            nationalLieuxCourses(NbCourses, 0) = "importXLS"
            nationalLieuxCourses(NbCourses, 1) = Today
            nationalLieuxCourses(NbCourses, 2) = NbManchesimportXLS Mod 5
        End If
        NationalDialogimportVilles.RemplirDatagridVilles()
        NationalDialogimportVilles.ShowDialog()
        ' Cancel reallocates the race table empty and returns before any entrant or result is
        ' copied.
        If NationalDialogimportVilles.DialogResult = DialogResult.Cancel Then
            ReDim nationalLieuxCourses(nbMaxCourses, 3)
            Exit Sub
        End If

        'importation des données de 'inscription

        For InscritEnCours = 0 To ListeImport.GetUpperBound(1) - 1
            ' The four trailing fields are read relative to the highest index, so they follow the
            ' pasted width.
            nationalInscrits(0, InscritEnCours) = InscritEnCours
            nationalInscrits(1, InscritEnCours) = ListeImport(3, InscritEnCours)
            nationalInscrits(2, InscritEnCours) = ListeImport(2, InscritEnCours)
            nationalInscrits(5, InscritEnCours) = ListeImport(1, InscritEnCours)
            nationalInscrits(4, InscritEnCours) = ListeImport(NombreColonnes - 1, InscritEnCours)
            nationalInscrits(6, InscritEnCours) = ListeImport(NombreColonnes, InscritEnCours)
            nationalInscrits(7, InscritEnCours) = ListeImport(NombreColonnes - 3, InscritEnCours)
            nationalInscrits(8, InscritEnCours) = ListeImport(NombreColonnes - 2, InscritEnCours)
        Next

        'importation des données de classe et catégorie 
        Dim NbManchesAvant As Integer = 0

        ' NbManchesAvant sums the manches of earlier races, so manche m of race c reads column 5 +
        ' NbManchesAvant + m. With five manches per race, race 1, manche 0 reads column 10.
        For CourseEnCours = 0 To NombreCompetitionsWCN() - 1
            If CourseEnCours > 0 Then
                NbManchesAvant = NbManchesAvant + CInt(nationalLieuxCourses(CourseEnCours - 1, 2))
            End If
            For InscritsEnCours = 0 To ListeImport.GetUpperBound(1) - 1
                For Manche = 0 To CInt(nationalLieuxCourses(CourseEnCours, 2)) - 1
                    nationalManches(InscritsEnCours, CourseEnCours, Manche) = ListeImport(Manche + 5 + NbManchesAvant, InscritsEnCours)
                Next
            Next
        Next
    End Sub

#End Region

End Module
