' Imports a league standings table pasted from a spreadsheet through the clipboard.
' CollerImportLigueXLS parses the text into the ListeImport grid. RemplirTableauImportXls then
' groups the race columns into competitions, lets the user name them in a dialog, and copies
' competitors and race results into the declarations arrays. Ranking follows through
' ClasserWCL("Ligue").
Option Compare Text
Option Infer Off
Module LigueImportXLS
    ''' <summary>
    ''' Cells indexed (column, row); only the row bound can grow, so a row with more than 41 cells
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private ListeImport(40, NM_INSCRITS) As String
    Public NbManchesimportXLS As Integer

    Public Sub CollerImportLigueXLS()
        Dim d As String()
        Dim i, j, ColonnesTableau As Integer
        Dim lignes As String()
        Dim x As Integer = 0
        Dim monDataObject As New DataObject
        ' Mono gives Nothing for an empty clipboard, where Windows gives an empty data object.
        monDataObject = If(Clipboard.GetDataObject(), monDataObject)
        ' The loop bound skips the piece after the final line feed; the carriage return left on
        ' each row is trimmed per cell.
        lignes = Split(monDataObject.GetText(), Chr(10))
        ReDim Preserve ListeImport(40, UBound(lignes))
        For i = 0 To UBound(lignes) - 1
            d = Split(lignes(i), Chr(9))
            For j = 0 To UBound(d)
                ' Keeps the last cell index of the last row, so every row is taken to have the
                ' same width.
                ColonnesTableau = UBound(d)
                d(j) = d(j).Replace(Chr(30), "")
                Dim m As String = d(j)
                m = m.Trim(Chr(13))
                m = m.Trim(Chr(160))
                ListeImport(j, x) = m
            Next j
            x += 1
        Next i
        Clipboard.Clear()
        RemplirTableauImportXls(ColonnesTableau)
        ClasserWCL("Ligue")
    End Sub
    Private Sub RemplirTableauImportXls(ByVal NombreColonnes As Integer)
        Dim k, i, j, NbManchesPrecedentes, NbCourses As Integer
        ' Layout: column 1 class, 2 sail, 3 name, races from column 5, then points, manager and
        ' voter count last. With 20 cells NombreColonnes is 19, giving 12 races.
        NbManchesimportXLS = NombreColonnes - 7
        If NbManchesimportXLS < 1 Then
            MessageBox.Show(" Votre sélection ne compte pas le minimum de colonnes requis.", titreClassementDeLigue, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Five races per competition: 12 races give two full competitions plus one of 2.
        NbCourses = NbManchesimportXLS \ 5
        For i = 0 To NbCourses - 1
            declarations.ligueLieuxCourses(i, 0) = "importXLS"
            declarations.ligueLieuxCourses(i, 1) = Today
            declarations.ligueLieuxCourses(i, 2) = 5
        Next i
        If NbManchesimportXLS Mod 5 > 0 Then
            declarations.ligueLieuxCourses(NbCourses, 0) = "importXLS"
            declarations.ligueLieuxCourses(NbCourses, 1) = Today
            declarations.ligueLieuxCourses(NbCourses, 2) = NbManchesimportXLS Mod 5
        End If

        LigueDialogimportVilles.RemplirDatagridVilles()
        LigueDialogimportVilles.ShowDialog()
        If LigueDialogimportVilles.DialogResult = DialogResult.Cancel Then
            ' Cancelling empties the competition table so no partial import remains.
            ReDim declarations.ligueLieuxCourses(declarations.nbMaxCourses, 3)
            Exit Sub
        End If
        For i = 0 To ListeImport.GetUpperBound(1) - 1
            declarations.ligueInscrits(0, i) = i
            declarations.ligueInscrits(1, i) = ListeImport(3, i)   'Nom
            declarations.ligueInscrits(2, i) = ListeImport(2, i)   'Sails
            declarations.ligueInscrits(5, i) = ListeImport(1, i)   'ClasseId
            declarations.ligueInscrits(4, i) = ListeImport(NombreColonnes - 1, i) 'Responsable
            declarations.ligueInscrits(6, i) = ListeImport(NombreColonnes, i)     'NombreDeVotants
            declarations.ligueInscrits(7, i) = ListeImport(NombreColonnes - 2, i) 'points import XLS
        Next i
        NbManchesPrecedentes = 0
        For k = 0 To declarations.NombreCompetitionsWCL - 1
            ' Races of earlier competitions shift the column; after 5 and 5, competition 2 reads
            ' from column 15.
            If k > 0 Then NbManchesPrecedentes = NbManchesPrecedentes _
                                                            + CInt(declarations.ligueLieuxCourses(k - 1, 2))
            For i = 0 To ListeImport.GetUpperBound(1) - 1
                For j = 0 To CInt(declarations.ligueLieuxCourses(k, 2)) - 1
                    declarations.ligueManches(i, k, j) = ListeImport(j + 5 + NbManchesPrecedentes, i)
                Next j
            Next i
        Next k
    End Sub

End Module
