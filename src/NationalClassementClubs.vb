Option Compare Text
Option Explicit On

''' <summary>
''' Builds and shows the national club ranking. Each ListeDesClubs row holds the club name in column
''' 0, the running total as text in column 1, and the three counted driver slots in columns 2 to 4.
''' </summary>
Public Class NationalClassementClubs

    ''' <summary>
    ''' Placeholder size only. ListerLesClubs redimensions it to the number of distinct clubs before
    ''' any totals are written.
    ''' </summary>
    Dim ListeDesClubs(230, 4) As String
    Dim NBCoursesWCN, NBPilotesWCN, NBManchesWCN, NBClubsWCN As Integer

    Private Sub NationalClassementClubs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The order is required: totals need the club rows, and the display reads the sorted totals
    ''' and driver slots.
    ''' </summary>
    Sub ClassementdesClubs()

        ListerLesClubs()
        TotaliserPoints()
        AffichageParClubs()

    End Sub
    Private Sub ListerLesClubs()    ' ajouter anneeVoiles

        Dim NombreDeClubs As Integer
        Dim TempoString(NM_INSCRITS), TempoString2(NM_INSCRITS) As String
        For i As Integer = 0 To NM_INSCRITS
            TempoString(i) = nationalInscrits(6, i)    'club
        Next
        ' Sorting and then reversing puts equal club names next to each other and pushes empty
        ' slots to the end of the array.
        System.Array.Sort(TempoString)
        System.Array.Reverse(TempoString)

        Dim Index As Integer = 0
        ' Keeps the first name of each run of equal names. Position 230 is never copied, so this
        ' relies on the empty slots sorting to the tail.
        For i As Integer = 1 To NM_INSCRITS
            If TempoString(i) = TempoString(i - 1) Then
            Else
                TempoString2(Index) = TempoString(i - 1)  ' on relit la premiere occurence du club
                Index = Index + 1
            End If
        Next

        'nombre de clubs
        For i As Integer = 0 To NM_INSCRITS - 1
            ' In a VB string comparison Nothing equals "", so unused slots are not counted.
            If TempoString2(i) = "" Then
            Else
                NombreDeClubs = NombreDeClubs + 1
            End If
        Next
        ' ReDim without Preserve clears columns 1 to 4. The first CInt on a total then reads
        ' Nothing as 0.
        ReDim ListeDesClubs(NombreDeClubs - 1, 4)    'ok car le dernier est vide
        For i As Integer = 0 To NombreDeClubs - 1
            ListeDesClubs(i, 0) = TempoString2(i)
        Next
    End Sub

    Private Sub TotaliserPoints()

        ' voir si pas redondant
        NBCoursesWCN = NombreCompetitionsWCN()                    'toutes les manches sauf manche0              ' voir si on peut supprimer ces deux lignes
        NBPilotesWCN = NombreInscritsWCN()
        NBManchesWCN = NombreManchesWCN()
        NBClubsWCN = NombreClubsWCN()

        'on met les points dans la ListeDesClubs (en prenant 3 pilotes par club)
        Dim Indexage As Integer = 0
        ' NBClubsWCN must equal the number of rows built by ListerLesClubs, or rows are skipped or
        ' out of range.
        For Club As Integer = 0 To NBClubsWCN - 1
            Indexage = 0
            ' Takes the first three drivers of the club in RefsCharsNational order. Indexage fills
            ' columns 2, 3 and 4 and stops the scan at three.
            For Pilote As Integer = 0 To NBPilotesWCN - 1
                ' = club du pilote courant - insérer pointage de en sous-total
                If Indexage >= 3 Then Exit For
                If nationalInscrits(6, RefsCharsNational(Pilote)) = ListeDesClubs(Club, 0) Then
                    ListeDesClubs(Club, 1) = CInt(ListeDesClubs(Club, 1)) + TotalDuCharNational(nationalInscrits(0, RefsCharsNational(Pilote)), NBCoursesWCN, NBPilotesWCN, NBManchesWCN)
                    ListeDesClubs(Club, Indexage + 2) = RefsCharsNational(Pilote)
                    Indexage += 1
                End If
            Next
        Next

        'définir Pcm pour la manche coefficient du pénalty de classement ET la Mcm ici à 12 !!!
        Dim Mcm, Pcm As Integer
        ' sans "f" du championnat
        If optRegleChar = 0 Then
            ' Integer division. With 6 races Pcm is 1 and Mcm is 5. With 10 races Pcm is 2 and Mcm
            ' is 8 under the first two rules, and (10 + 2) \ 6 = 2 under the last.
            If NBManchesWCN < 8 Then Pcm = NBManchesWCN \ 4 Else Pcm = 2
        ElseIf optRegleChar = 1 Then
            ' avec "f" du championnat (et effacement des "N.S."
            Pcm = NBManchesWCN \ 4
        Else
            'vérifié
            Pcm = (NBManchesWCN + 2) \ 6
        End If

        Mcm = NBManchesWCN - Pcm

        'on pénalise welcome toujours de "x" les pilotes absents. "x" à 8 mais deviendra une variable
        For Club As Integer = 0 To NBClubsWCN - 1
            ' Only the second and third slots are penalised. Each empty one adds (NBPilotesWCN +
            ' 1) * Mcm, e.g. 11 drivers and 8 counted races give 96.
            For Pilote As Integer = 3 To 4
                If ListeDesClubs(Club, Pilote) = "" Then
                    ' nombre de pilotes est de 11; nombre de manches définit
                    ListeDesClubs(Club, 1) = CInt(ListeDesClubs(Club, 1)) + (NBPilotesWCN + 1) * Mcm
                    ' The marker keeps the slot from being filled again and lets the display show
                    ' an absent row.
                    ListeDesClubs(Club, Pilote) = "absent" 'pour la visibilite de pilote absent dans le classement clubs
                End If
            Next
        Next

        ' classement
        Dim Temposaver As String
        ' Bubble sort, lowest total first. All five columns are swapped so a club keeps its
        ' drivers. The strict > leaves tied clubs in their previous order.
        For Passe As Integer = 0 To NBClubsWCN - 1
            For Compare As Integer = 0 To NBClubsWCN - 2
                If CInt(ListeDesClubs(Compare, 1)) > CInt(ListeDesClubs(Compare + 1, 1)) Then
                    Temposaver = ListeDesClubs(Compare, 0)
                    ListeDesClubs(Compare, 0) = ListeDesClubs(Compare + 1, 0)
                    ListeDesClubs(Compare + 1, 0) = Temposaver
                    Temposaver = ListeDesClubs(Compare, 1)
                    ListeDesClubs(Compare, 1) = ListeDesClubs(Compare + 1, 1)
                    ListeDesClubs(Compare + 1, 1) = Temposaver
                    Temposaver = ListeDesClubs(Compare, 2)
                    ListeDesClubs(Compare, 2) = ListeDesClubs(Compare + 1, 2)
                    ListeDesClubs(Compare + 1, 2) = Temposaver
                    Temposaver = ListeDesClubs(Compare, 3)
                    ListeDesClubs(Compare, 3) = ListeDesClubs(Compare + 1, 3)
                    ListeDesClubs(Compare + 1, 3) = Temposaver
                    Temposaver = ListeDesClubs(Compare, 4)
                    ListeDesClubs(Compare, 4) = ListeDesClubs(Compare + 1, 4)
                    ListeDesClubs(Compare + 1, 4) = Temposaver
                    Application.DoEvents()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes five rows per club: a header with place, name and total, three driver rows, and an
    ''' empty separator row.
    ''' </summary>
    Public Sub AffichageParClubs() 'affiche le classo national des clubs dans principal
        NBCoursesWCN = NombreCompetitionsWCN()                    'toutes les manches sauf manche0              ' enelever
        NBPilotesWCN = NombreInscritsWCN()
        NBManchesWCN = NombreManchesWCN()
        NBClubsWCN = NombreClubsWCN()

        NationalPrincipal.DataGridView1.Rows.Clear()

        With NationalPrincipal.DataGridView1                                                    ' enlever
            .ColumnCount = 3
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeight = 30
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Name = "Place"
            .Columns(0).Width = 50
            .Columns(0).Visible = True
            .Columns(1).Name = "Club"
            .Columns(1).DefaultCellStyle.Font = New Font(NationalPrincipal.DataGridView1.DefaultCellStyle.Font, FontStyle.Regular)
            .Columns(1).Width = 250
            .Columns(2).Name = "Points"
            .Columns(2).Width = 50
            .Columns(2).DefaultCellStyle.Font = New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Regular)
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        Dim Row0(), Row1(), Row2() As Object
        ' Must follow the same Pcm and Mcm rules as TotaliserPoints, or the shown absent penalty
        ' no longer matches the club total.
        Dim Mcm, Pcm As Integer
        For Club As Integer = 0 To NBClubsWCN - 1
            Row0 = New Object() {Club + 1, ListeDesClubs(Club, 0), ListeDesClubs(Club, 1)}
            NationalPrincipal.DataGridView1.Rows.Add(Row0)
            ' sans "f" du championnat
            If optRegleChar = 0 Then
                If NBManchesWCN < 8 Then Pcm = NBManchesWCN \ 4 Else Pcm = 2
            ElseIf optRegleChar = 1 Then
                ' avec "f" du championnat (et effacement des "N.S."
                Pcm = NBManchesWCN \ 4
            Else
                Pcm = (NBManchesWCN + 2) \ 6
            End If
            Mcm = NBManchesWCN - Pcm

            For Pilote As Integer = 0 To 2
                ' Under Option Compare Text this matches "absent" in any letter case.
                If Me.ListeDesClubs(Club, Pilote + 2) Like "absent" Then
                    Row1 = New Object() {"", "absent", (NBPilotesWCN + 1) * Mcm}
                    NationalPrincipal.DataGridView1.Rows.Add(Row1)
                Else
                    Row2 = New Object() {"", nationalInscrits(2, ListeDesClubs(Club, Pilote + 2)) & " " & _
                                           nationalInscrits(1, ListeDesClubs(Club, Pilote + 2)),
                                           TotalDuCharNational(ListeDesClubs(Club, Pilote + 2), NBCoursesWCN, NBPilotesWCN, NBManchesWCN)}
                    NationalPrincipal.DataGridView1.Rows.Add(Row2)
                End If

            Next
            ' The blank row completes the five-row block that the tie check below depends on.
            NationalPrincipal.DataGridView1.Rows.Add()
        Next

        ' Club headers sit at rows 0, 5, 10 and so on. A club with the same total as the one above
        ' takes its place, e.g. rows 0 and 5 at 120 points both show 1. Since each row compares
        ' with the already updated row, longer ties all share the first place.
        For Ligne As Integer = 5 To NationalPrincipal.DataGridView1.RowCount - 1 Step 5
            If CInt(NationalPrincipal.DataGridView1(2, Ligne).Value) = CInt(NationalPrincipal.DataGridView1(2, Ligne - 5).Value) Then
                NationalPrincipal.DataGridView1(0, Ligne).Value = NationalPrincipal.DataGridView1(0, Ligne - 5).Value
            End If
        Next

        For i As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 1
            ' Driver rows hold "" in column 0 and keep the regular font. The other rows are set
            ' bold.
            If NationalPrincipal.DataGridView1(0, i).Value Is "" Then
            Else
                For j As Integer = 0 To 2
                    NationalPrincipal.DataGridView1(j, i).Style.Font = New Font(NationalPrincipal.DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
                Next
            End If
        Next
        Cursor.Current = Cursors.Default
    End Sub

End Class
