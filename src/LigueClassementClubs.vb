' Builds the league's club ranking and shows it in the main window's grid. ClassementdesClubs runs
' three steps in a fixed order. ListerLesClubs puts each distinct club name in column 0 of
' ListeDesClubs. TotaliserPoints adds up the scores of at most three registrants per club, adds a
' penalty for each missing one and sorts the clubs by rising total. AffichageParClubs then writes
' five grid rows per club. ListeDesClubs is the state the steps share: column 1 holds the total as
' text, and columns 2 to 4 hold registrant references or "absent".
Option Compare Text

Public Class LigueClassementClubs

    Private ListeDesClubs(NM_INSCRITS, 4) As String

    ''' <summary>
    ''' Copies of the counts in declarations, reloaded at the start of TotaliserPoints and
    ''' AffichageParClubs.
    ''' </summary>
    Private NBCoursesWCL, NBPilotesWCL, NBManchesWCL, NBClubsWCL As Integer


    Private Sub LigueClassementClubs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub ClassementdesClubs()

        ListerLesClubs()

        TotaliserPoints()

        AffichageParClubs()

    End Sub

    Private Sub ListerLesClubs()
        'cette procedure a pour but de faire le classement general du championnat
        '

        Dim TempoClubs(NM_INSCRITS) As String
        Dim NbClubsTrouves As Integer
        Dim ListeTriClubs(NM_INSCRITS) As String
        Dim y As Integer

        ' Column 6 of ligueInscrits holds each registrant's club; every slot up to NM_INSCRITS is
        ' copied, empty ones included.
        For x = 0 To NM_INSCRITS
            TempoClubs(x) = declarations.ligueInscrits(6, x)

        Next x


        ' Sorting and then reversing gives descending order, which pushes empty names to the end.
        ' With four slots {"B", "A", "B", ""}, the sort gives {"", "A", "B", "B"} and the reverse
        ' gives {"B", "B", "A", ""}.
        Array.Sort(TempoClubs)

        Array.Reverse(TempoClubs)

        y = 0


        ' A name is kept where the next slot differs, so each run of equal names yields one entry.
        ' In the example, x = 2 keeps "B" and x = 3 keeps "A", giving {"B", "A"}.
        For x = 1 To NM_INSCRITS
            If TempoClubs(x) <> TempoClubs(x - 1) Then

                ListeTriClubs(y) = TempoClubs(x - 1)
                y = y + 1
            End If

        Next x

        ' Kept names sit contiguously from index 0, so counting the non-empty ones gives the
        ' number of clubs.
        NbClubsTrouves = 0

        For x = 0 To NM_INSCRITS - 1

            If ListeTriClubs(x) <> "" Then

                NbClubsTrouves = NbClubsTrouves + 1

            End If

        Next x

        ' ReDim without Preserve discards the old table, so columns 1 to 4 start empty and totals
        ' from an earlier run do not carry over.
        ReDim ListeDesClubs(NbClubsTrouves - 1, 4)

        For x = 0 To NbClubsTrouves - 1
            ListeDesClubs(x, 0) = ListeTriClubs(x)

        Next x


    End Sub

    Private Sub TotaliserPoints()

        Dim NbPilotesClub As Integer
        Dim x As Integer
        Dim y As Integer
        Dim NbDescartes As Integer
        Dim Nbplace As Integer
        Dim ligne As String


        NBCoursesWCL = declarations.NombreCompetitionsWCL
        NBPilotesWCL = declarations.NombreInscritsWCL
        NBManchesWCL = declarations.NombreManchesWCL
        NBClubsWCL = declarations.NombreClubsWCL

        '**************eliminer les inscrits appartenant deja au meme club

        NbPilotesClub = 0

        ' ListeDesClubs only has NbClubsTrouves rows, so NombreClubsWCL must not exceed the number of
        ' clubs built by ListerLesClubs.
        For y = 0 To NBClubsWCL - 1

            NbPilotesClub = 0
            ' Registrants are scanned in RefsChars order, and the first three from this club are
            ' taken; their references fill columns 2, 3 and 4 in the order found.
            For x = 0 To NBPilotesWCL - 1

                If NbPilotesClub >= 3 Then
                    Exit For
                End If

                If declarations.ligueInscrits(6, CInt(RefsChars(x))) = ListeDesClubs(y, 0) Then

                    ' The total is kept as text and converted with CInt before each addition.
                    ListeDesClubs(y, 1) = CInt(ListeDesClubs(y, 1)) + TotalDuChar(declarations.ligueInscrits(0, CInt(RefsChars(x))), NBCoursesWCL, NBPilotesWCL, NBManchesWCL)
                    ListeDesClubs(y, NbPilotesClub + 2) = RefsChars(x)

                    NbPilotesClub = NbPilotesClub + 1

                End If

            Next x

        Next y

        ' Rule 0 drops NBManchesWCL \ 4 races below eight and two races from eight up, rule 1
        ' always drops a quarter, and any other value drops (races + 2) \ 6; for example, 10 races
        ' give 2 and 3 races give 0.
        If declarations.optRegleChar = 0 Then
            If NBManchesWCL < 8 Then
                NbDescartes = NBManchesWCL \ 4
            Else
                NbDescartes = 2
            End If
        ElseIf declarations.optRegleChar = 1 Then
            NbDescartes = NBManchesWCL \ 4
        Else

            NbDescartes = (NBManchesWCL + 2) \ 6
        End If

        ' Example: 10 races under rule 0 gives NbDescartes 2 and Nbplace 8; 7 races gives 7 \ 4 = 1
        ' and Nbplace 6.
        Nbplace = NBManchesWCL - NbDescartes
        'si le nombre total de concurents inscrits est inferieur à 3
        'rajouter le nombre de manches réalisées par concurents manquants
        For y = 0 To NBClubsWCL - 1

            ' Only the second and third slots are padded. Each empty one is charged one more than
            ' the number of registrants for every counted race and is marked "absent" for display.
            ' With 20 registrants and 6 counted races, each gap costs 21 * 6 = 126.
            For x = 3 To 4

                If ListeDesClubs(y, x) = "" Then
                    ListeDesClubs(y, 1) = CInt(ListeDesClubs(y, 1)) + (NBPilotesWCL + 1) * Nbplace
                    ListeDesClubs(y, x) = "absent"
                End If

            Next x
        Next y


        '*************Trier la table des Clubs****************

        For x = 0 To NBClubsWCL - 1

            ' This is a bubble sort, ascending on column 1, so the lowest total comes first; all
            ' five columns move together so registrants stay with their club.
            For y = 0 To NBClubsWCL - 2

                If CInt(ListeDesClubs(y, 1)) > CInt(ListeDesClubs(y + 1, 1)) Then
                    ligne = ListeDesClubs(y, 0)
                    ListeDesClubs(y, 0) = ListeDesClubs(y + 1, 0)
                    ListeDesClubs(y + 1, 0) = ligne

                    ligne = ListeDesClubs(y, 1)
                    ListeDesClubs(y, 1) = ListeDesClubs(y + 1, 1)
                    ListeDesClubs(y + 1, 1) = ligne

                    ligne = ListeDesClubs(y, 2)
                    ListeDesClubs(y, 2) = ListeDesClubs(y + 1, 2)
                    ListeDesClubs(y + 1, 2) = ligne

                    ligne = ListeDesClubs(y, 3)
                    ListeDesClubs(y, 3) = ListeDesClubs(y + 1, 3)
                    ListeDesClubs(y + 1, 3) = ligne

                    ligne = ListeDesClubs(y, 4)
                    ListeDesClubs(y, 4) = ListeDesClubs(y + 1, 4)
                    ListeDesClubs(y + 1, 4) = ligne
                    ' Lets the window process its messages after each swap, so the interface keeps
                    ' responding during the sort.
                    System.Windows.Forms.Application.DoEvents()

                End If
            Next y

        Next x


    End Sub

    Public Sub AffichageParClubs()

        Dim x As Integer
        Dim y As Integer
        Dim NBplace As Integer
        Dim NbDescartes As Integer
        Dim RowDataClubs, RowData1, RowData2 As Object()

        NBCoursesWCL = declarations.NombreCompetitionsWCL
        NBPilotesWCL = declarations.NombreInscritsWCL
        NBManchesWCL = declarations.NombreManchesWCL
        NBClubsWCL = declarations.NombreClubsWCL

        ' The three columns are made non-sortable so a click cannot change the row order that the
        ' tie pass below relies on.
        LiguePrincipal.DataGridView1.Rows.Clear()
        With LiguePrincipal.DataGridView1
            .ColumnCount = 3
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeight = 30
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).Name = "Place"
            .Columns(0).Width = 50
            .Columns(0).Visible = True
            .Columns(1).Name = "Club"
            .Columns(1).DefaultCellStyle.Font = New Font(LiguePrincipal.DataGridView1.DefaultCellStyle.Font, FontStyle.Regular)
            .Columns(1).Width = 250
            .Columns(2).Name = "Points"
            .Columns(2).Width = 50
            .Columns(2).DefaultCellStyle.Font = New Font(DataGridView1.DefaultCellStyle.Font, FontStyle.Regular)

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        ' Each club produces exactly five rows: its own row with place x + 1, three registrant
        ' rows and one empty separator row.
        For x = 0 To NBClubsWCL - 1

            RowDataClubs = New Object() {x + 1, _
            ListeDesClubs(x, 0), ListeDesClubs(x, 1)}
            LiguePrincipal.DataGridView1.Rows.Add(RowDataClubs)

            If declarations.optRegleChar = 0 Then
                If NBManchesWCL < 8 Then
                    NbDescartes = NBManchesWCL \ 4
                Else
                    NbDescartes = 2
                End If
            ElseIf declarations.optRegleChar = 1 Then
                NbDescartes = NBManchesWCL \ 4
            Else
                NbDescartes = (NBManchesWCL + 2) \ 6
            End If

            NBplace = NBManchesWCL - NbDescartes

            For y = 0 To 2

                If ListeDesClubs(x, y + 2) Like "absent" Then
                    RowData1 = New Object() {"", "absent", (NBPilotesWCL + 1) * NBplace}
                    LiguePrincipal.DataGridView1.Rows.Add(RowData1)
                Else
                    ' Shows ligueInscrits columns 2 and 1 joined by a space, with that
                    ' registrant's TotalDuChar score and a blank place.
                    RowData2 = New Object() {"", declarations.ligueInscrits(2, CInt(ListeDesClubs(x, y + 2))) + " " + declarations.ligueInscrits(1, CInt(ListeDesClubs(x, y + 2))), TotalDuChar(CInt(ListeDesClubs(x, y + 2)), NBCoursesWCL, NBPilotesWCL, NBManchesWCL)}
                    LiguePrincipal.DataGridView1.Rows.Add(RowData2)
                End If
            Next y
            LiguePrincipal.DataGridView1.Rows.Add()


        Next x
        '******************************Fusion des colonnes
        For x = 5 To LiguePrincipal.DataGridView1.RowCount - 1 Step 5
            ' Club rows fall on every fifth row, so each club is compared with the previous one
            ' and takes its place on equal points. Rows are handled in order, so with totals 120,
            ' 120, 120 and 130 the places are 1, 1, 1 and 4.
            If CInt(LiguePrincipal.DataGridView1.Item(2, x).Value) = CInt(LiguePrincipal.DataGridView1.Item(2, x - 5).Value) Then
                LiguePrincipal.DataGridView1.Item(0, x).Value = LiguePrincipal.DataGridView1.Item(0, x - 5).Value
            End If
        Next x


        '******************************Regles de mise en page

        For x = 0 To LiguePrincipal.DataGridView1.RowCount - 1
            ' Registrant rows carry "" in the place column, so the bold style goes to the other
            ' rows, such as the club rows.
            If LiguePrincipal.DataGridView1.Item(0, x).Value IsNot "" Then
                For y = 0 To 2
                    LiguePrincipal.DataGridView1.Item(y, x).Style.Font = New Font(LiguePrincipal.DataGridView1.DefaultCellStyle.Font, FontStyle.Bold)
                Next y
            End If

        Next x

        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub

End Class
