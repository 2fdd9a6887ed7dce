' Turns the rows of NationalPrincipal.DataGridView1 into Excel workbooks with Bytescout.XLS: a
' pilot ranking with one column per race, or a three-column club ranking. Each public export
' builds a new document with one sheet and has a private routine fill it. It then deletes any file
' already at the target path, saves, closes, shows a message and passes the path to
' TryToDisplayGeneratedFile. Both fill routines share one layout: titles in rows 0 to 2 of column
' 0, the event list from row 0 at column 5, headers on row 6, data from row 7 and a small date
' stamp below. They read the grid, My.Settings and DialogChoixTitreclasse.ComboBox1 at call time.
Imports System.Drawing
Imports Bytescout.XLS
Imports Bytescout.XLS.Constants
Imports Bytescout.XLS.Objects
Imports System.io


Module NationalClassementXLS
    Public Sub ExporterWCNXLS(ByVal NomXLS As String)
        Dim letableurexl As New XLSDocument
        Dim feuille As Worksheet = letableurexl.WorkBook.Worksheets.Add("Résultats CNP")
        XLSNational(feuille)
        ' The sheet is already filled at this point. If the old file cannot be deleted, the error
        ' text is shown, the document is closed and nothing is written.
        If IO.File.Exists(NomXLS) Then
            Try
                IO.File.Delete(NomXLS)
            Catch ex As Exception
                MsgBox(ex.Message)
                letableurexl.Close()
                Exit Sub
            End Try
        End If

        letableurexl.SaveAs(NomXLS)
        letableurexl.Close()
        MsgBox("Export terminé." & vbLf & "Fichier: " & NomXLS, MsgBoxStyle.Information)
        TryToDisplayGeneratedFile(NomXLS)
    End Sub
    ''' <summary>
    ''' Fills the pilot sheet. N below stands for NombreManchesWCN(), which is called again at each
    ''' use, so the layout assumes it returns the same value every time.
    ''' </summary>
    Private Sub XLSNational(ByVal feuille As Worksheet)
        With feuille
            .Cell(0, 0).Value = "Classement National des Pilotes"
            .Cell(1, 0).Value = My.Settings.PeriodeChampionnat
            .Cell(2, 0).Value = DialogChoixTitreclasse.ComboBox1.Text

            .Cell(0, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(1, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(2, 0).Font = New Font("Arial", 11, FontStyle.Bold)

            .Cell(0, 0).AlignmentVertical = AlignmentVertical.Center
            .Cell(1, 0).AlignmentVertical = AlignmentVertical.Center

            .Cell(0, 0).AlignmentHorizontal = AlignmentHorizontal.Left
            .Cell(1, 0).AlignmentHorizontal = AlignmentHorizontal.Left
        End With

        With feuille
            .Cell(6, 0).Value = "Place"
            .Cell(6, 1).Value = "Voile"
            .Cell(6, 2).Value = "Prénom"
            .Cell(6, 3).Value = "Nom"
            .Cell(6, 4).Value = "Total"
            Dim i As Integer
            For i = 1 To NombreManchesWCN()
                .Cell(6, i + 4).Value = "m" & CStr(i)
            Next
            ' After the loop the counter is N + 1, so the last four headers follow the races
            ' directly. With N = 3 the races fill columns 5 to 7, and Pénal, Ligue, Catégorie and
            ' Club land on columns 8 to 11.
            .Cell(6, i + 4).Value = "Pénal"
            .Cell(6, i + 5).Value = "Ligue"
            .Cell(6, i + 6).Value = "Catégorie"
            .Cell(6, i + 7).Value = "Club"
        End With

        ' Grid column 0 is not exported. Grid columns 1 to 5 go to sheet columns 0 to 4, and race
        ' k (from 0) goes from grid column k + 6 to sheet column k + 5. Grid row r lands on sheet
        ' row r + 7.
        For i As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 1
            With feuille
                .Cell(i + 7, 0).Value = NationalPrincipal.DataGridView1.Item(1, i).Value
                .Cell(i + 7, 1).Value = NationalPrincipal.DataGridView1.Item(2, i).Value
                .Cell(i + 7, 2).Value = NationalPrincipal.DataGridView1.Item(3, i).Value
                .Cell(i + 7, 3).Value = NationalPrincipal.DataGridView1.Item(4, i).Value
                .Cell(i + 7, 4).Value = NationalPrincipal.DataGridView1.Item(5, i).Value

                Dim j As Integer
                For j = 0 To NombreManchesWCN() - 1
                    .Cell(i + 7, j + 5).Value = NationalPrincipal.DataGridView1.Item(j + 6, i).Value
                Next
                ' Here j equals N, so the penalty comes from grid column N + 6 and Ligue from N +
                ' 7. Catégorie takes grid column N + 9 and Club takes grid column N + 8, and the
                ' width code further down follows the same order.
                .Cell(i + 7, j + 5).Value = NationalPrincipal.DataGridView1.Item(j + 6, i).Value
                .Cell(i + 7, j + 6).Value = NationalPrincipal.DataGridView1.Item(j + 7, i).Value
                .Cell(i + 7, j + 7).Value = NationalPrincipal.DataGridView1.Item(j + 9, i).Value
                .Cell(i + 7, j + 8).Value = NationalPrincipal.DataGridView1.Item(j + 8, i).Value
            End With
        Next

        ' This is the sheet row of the last grid row: with 10 grid rows it is 16.
        Dim derniereligne As Integer = NationalPrincipal.DataGridView1.RowCount + 6

        For i As Integer = 4 To derniereligne
            With feuille
                .Rows(i).AlignmentVertical = AlignmentVertical.Center
                .Rows(i).AlignmentHorizontal = AlignmentHorizontal.Center
                .Rows(i).Height = 30

                .Rows(i).Font = New Font("Arial", 9, FontStyle.Regular)
            End With
        Next
        ' This must come after the loop, which has just set row 6 to regular.
        feuille.Rows(6).Font = New Font("Arial", 9, FontStyle.Bold)

        For i As Integer = 0 To 8 + NombreManchesWCN()
            ' Thin top and bottom borders span columns 0 to N + 8 (every header) and rows 6 to
            ' derniereligne - 1, so the sheet row of the last grid row gets none.
            For j As Integer = 6 To derniereligne - 1
                With feuille
                    .Cell(j, i).BottomBorderStyle = Constants.LineStyle.Thin
                    .Cell(j, i).TopBorderStyle = Constants.LineStyle.Thin
                End With
            Next
        Next

        For i As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 1
            For j As Integer = 5 To NombreManchesWCN() + 4
                ' Sheet column j shows race j - 5, whose grid column is j + 1. Color.Equals also
                ' compares how a color was made, so only a back color set from Color.Aqua itself
                ' matches, not an equal ARGB value.
                If NationalPrincipal.DataGridView1.Item(j + 1, i).Style.BackColor.Equals(Color.Aqua) Then
                    feuille.Cell(i + 7, j).FontColor = Color.Blue
                End If
            Next
        Next

        ' Each width follows the longest text in the matching grid column: a longest first name of
        ' 10 characters gives 80. Columns 5 to N + 5, which hold the races and the penalty, get a
        ' fixed 32.
        feuille.Columns(2).Width = LargeurMaxString(3) * 8
        feuille.Columns(3).Width = LargeurMaxString(4) * 8
        For i As Integer = 5 To (NombreManchesWCN + 5)
            feuille.Columns(i).Width = 32
        Next
        ' Column N + 7 holds grid column N + 9 (see the data loop), so its width is measured from
        ' that grid column. Column N + 8 below is measured from grid column N + 8, the one it
        ' holds.
        feuille.Columns(NombreManchesWCN + 7).Width = (LargeurMaxString(NombreManchesWCN + 9) * 7)

        feuille.Columns(NombreManchesWCN + 7).AlignmentHorizontal = AlignmentHorizontal.Center


        feuille.Columns(4).Font = New Font("Arial", 8, FontStyle.Bold)
        feuille.Columns(NombreManchesWCN + 8).Width = (LargeurMaxString(NombreManchesWCN + 8) * 6)

        feuille.Columns(NombreManchesWCN + 8).AlignmentHorizontal = AlignmentHorizontal.Center


        feuille.Columns(4).Font = New Font("Arial", 8, FontStyle.Bold)
        SignatureXLS(feuille, derniereligne, 2)
        CoursesDuChampionnat(feuille, 5)
    End Sub
    ''' <summary>
    ''' Returns the length of the longest value in a grid column, or 0 when the grid has fewer than
    ''' two rows, because the last grid row is left out of the scan. Each value is converted to
    ''' String on assignment, and a missing value is skipped.
    ''' </summary>
    Private Function LargeurMaxString(ByVal col As Integer) As Integer
        Dim ValeurCellule As String
        Dim LongueurMax As Integer = 0
        For i As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 2
            ValeurCellule = NationalPrincipal.DataGridView1.Item(col, i).Value
            If Not ValeurCellule Is Nothing Then
                If ValeurCellule.Length > LongueurMax Then
                    LongueurMax = ValeurCellule.Length
                End If
            End If
        Next
        Return LongueurMax
    End Function
    Private Sub SignatureXLS(ByVal feuille As Worksheet, ByVal ligne As Integer, ByVal colonne As Integer)
        With feuille.Cell(ligne, colonne)
            ' The stamp shows the day without a leading zero, then a two-digit month and year,
            ' then the time on a 24-hour clock.
            .Value = Now.ToString("d/MM/yy") & " - " & Now.ToString("HH:mm") & " - CNP PRINEVEL"

            .AlignmentHorizontal = AlignmentHorizontal.Left
            .Font = New Font("Arial", 6, FontStyle.Regular)
        End With
    End Sub
    ''' <summary>
    ''' Events go on rows 0 to 5 of the given column, above the headers; from the seventh event on, a
    ''' second list starts six columns further right. An event with no name leaves its row blank.
    ''' Column 1 must hold a value CDate accepts.
    ''' </summary>
    Private Sub CoursesDuChampionnat(ByVal feuille As Worksheet, ByVal colonne As Integer)
        With feuille
            For i As Integer = 0 To NombreCompetitionsWCN() - 1
                If Not nationalLieuxCourses(i, 0) Is Nothing Then
                    ' i Mod 6 gives the row and i \ 6 the block, so with colonne 5, i = 7 goes to
                    ' row 1 of column 11. CDate parses the date text with the current culture.
                    .Cell(i Mod 6, colonne + 6 * (i \ 6)).Value = nationalLieuxCourses(i, 0) & "  " & CDate(nationalLieuxCourses(i, 1)).ToString("d/MM/yy") & "  " & nationalLieuxCourses(i, 2) & " manches"
                End If
            Next
        End With
    End Sub


    ''' <summary>
    ''' These are the same steps as ExporterWCNXLS, but XLSNationalEquipe fills the sheet and the
    ''' sheet has another name.
    ''' </summary>
    Public Sub ExporterWCNXLSEquipe(ByVal NomXLS As String)
        Dim letableurexl As New XLSDocument
        Dim feuille As Worksheet = letableurexl.WorkBook.Worksheets.Add("Résultats National")
        XLSNationalEquipe(feuille)
        If IO.File.Exists(NomXLS) Then
            Try
                IO.File.Delete(NomXLS)
            Catch ex As Exception
                MsgBox(ex.Message)
                letableurexl.Close()
                Exit Sub
            End Try
        End If

        letableurexl.SaveAs(NomXLS)
        letableurexl.Close()
        MsgBox("Export terminé." & vbLf & "Fichier: " & NomXLS, MsgBoxStyle.Information)
        TryToDisplayGeneratedFile(NomXLS)
    End Sub
    Private Sub XLSNationalEquipe(ByVal feuille As Worksheet)
        With feuille
            .Cell(0, 0).Value = "Classement National des Clubs"
            .Cell(1, 0).Value = My.Settings.PeriodeChampionnat
            .Cell(2, 0).Value = DialogChoixTitreclasse.ComboBox1.Text

            .Cell(0, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(1, 0).Font = New Font("Arial", 11, FontStyle.Bold)
            .Cell(2, 0).Font = New Font("Arial", 11, FontStyle.Bold)

            .Cell(0, 0).AlignmentVertical = AlignmentVertical.Center
            .Cell(1, 0).AlignmentVertical = AlignmentVertical.Center

            .Cell(0, 0).AlignmentHorizontal = AlignmentHorizontal.Left
            .Cell(1, 0).AlignmentHorizontal = AlignmentHorizontal.Left

        End With

        With feuille
            .Cell(6, 0).Value = "Place"
            .Cell(6, 1).Value = "Club"
            .Cell(6, 2).Value = "Points"
        End With

        ' Unlike the pilot sheet, grid columns 0 to 2 are copied as they stand to sheet columns 0
        ' to 2, starting at row 7.
        For i As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 1
            With feuille
                .Cell(i + 7, 0).Value = NationalPrincipal.DataGridView1.Item(0, i).Value
                .Cell(i + 7, 1).Value = NationalPrincipal.DataGridView1.Item(1, i).Value
                .Cell(i + 7, 2).Value = NationalPrincipal.DataGridView1.Item(2, i).Value

            End With
        Next

        Dim derniereligne As Integer = NationalPrincipal.DataGridView1.RowCount + 6

        For i As Integer = 4 To derniereligne
            With feuille
                .Rows(i).AlignmentVertical = AlignmentVertical.Center
                .Rows(i).AlignmentHorizontal = AlignmentHorizontal.Center
                .Rows(i).Height = 30

                .Rows(i).Font = New Font("Arial", 9, FontStyle.Regular)
            End With
        Next
        feuille.Rows(6).Font = New Font("Arial", 9, FontStyle.Bold)
        ' Every fifth data row from row 7 is bold: rows 7, 12, 17 and so on, up to derniereligne.
        ' This must follow the regular-font loop above.
        For i As Integer = 7 To derniereligne Step 5

            With feuille
                feuille.Rows(i).Font = New Font("Arial", 9, FontStyle.Bold)
            End With
        Next

        For i As Integer = 0 To 2
            For j As Integer = 6 To derniereligne - 1
                With feuille
                    .Cell(j, i).BottomBorderStyle = Constants.LineStyle.Thin
                    .Cell(j, i).TopBorderStyle = Constants.LineStyle.Thin
                End With
            Next
        Next


        feuille.Columns(0).Width = 80
        feuille.Columns(1).Width = 176
        feuille.Columns(2).Width = 80
        ' Here the date stamp goes in column 0, on the same row derniereligne as in the pilot
        ' sheet. The events still start at column 5, to the right of the three data columns.
        SignatureXLS(feuille, derniereligne, 0)
        CoursesDuChampionnat(feuille, 5)
    End Sub

End Module
