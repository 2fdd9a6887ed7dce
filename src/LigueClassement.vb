' Ranks the league pilots by their total after discards and breaks ties by comparing their best
' placings. ClasserWCL computes each pilot's total with TotalDuChar, sorts the pilot references by
' that total, then walks neighbouring equal totals and asks BeneficeMeilleureManche which pilot
' goes first. Ties that cannot be split are marked in exaequoParfaits. Both helpers read
' ligueManches and ligueLieuxCourses and apply the same discard rule chosen by optRegleChar. The
' ranked RefsChars and totals are then passed to the league or national display form.
Option Compare Text

Module LigueClassement
#Region "Declaration"

    Private NBPilotesWCL As Integer
    Public RefsChars(NM_INSCRITS) As String

#End Region

    Public Sub ClasserWCL(ByVal origine As String)
        'Liste des refchars pour affichage
        Dim i, j, NBCompWCL, NBMWCL As Integer
        NBPilotesWCL = NombreInscritsWCL()
        ReDim RefsChars(NBPilotesWCL - 1)
        Dim rc(NBPilotesWCL - 1) As Integer
        ReDim exaequoParfaits(NBPilotesWCL - 1)
        NBCompWCL = NombreCompetitionsWCL()
        NBMWCL = NombreManchesWCL()
        For i = 0 To NBPilotesWCL - 1
            ' Each reference is the pilot's index stored as text, which later indexes ligueManches
            ' and ligueInscrits.
            RefsChars(i) = i
            Application.DoEvents()
            rc(i) = (TotalDuChar(i, NBCompWCL, NBPilotesWCL, NBMWCL))
            Application.DoEvents()
        Next
        ' Sorting rc as keys moves RefsChars in step, so the lowest total, the best one, comes
        ' first.
        Array.Sort(rc, RefsChars) 'tri simultane
        Dim x As String
        ' The tie pass runs once per pilot, like bubble-sort passes, so a pilot can cross a whole
        ' run of equal totals; clearing exaequoParfaits on each pass keeps only the final pass's
        ' marks.
        For i = 0 To NBPilotesWCL - 1
            Array.Clear(exaequoParfaits, 0, exaequoParfaits.Length)
            For j = 1 To NBPilotesWCL - 1 'parcours pour chercher de egalites
                If rc(j) = rc(j - 1) Then 'look exaequo 
                    Select Case BeneficeMeilleureManche(RefsChars(j - 1), RefsChars(j))
                        ' 0 means the earlier pilot has the worse placing at the first difference,
                        ' so the pair is swapped; 1 keeps the order; 2 flags position j as a
                        ' perfect tie with the pilot before it.
                        Case 0
                            x = RefsChars(j - 1)
                            RefsChars(j - 1) = RefsChars(j)
                            RefsChars(j) = x
                        Case 1
                        Case 2
                            exaequoParfaits(j) = 1
                    End Select
                End If
            Next
        Next
        Application.DoEvents()
        ' Any other origin value ranks the pilots without displaying them.
        Select Case origine
            Case "Ligue"
                LiguePrincipal.AfficherDTGV(RefsChars, rc)
            Case "National"
                NationalResultatsWCL.AfficherDTGV(RefsChars, rc)
        End Select
    End Sub

    ''' <summary>
    ''' Sum of the pilot's best placings after discards, plus the penalties in column 7 of
    ''' ligueInscrits.
    ''' </summary>
    Public Function TotalDuChar(ByVal refchar As Integer, ByVal NBCoursesWCL As Integer, ByVal NBPilotWCL As Integer, ByVal NBManchesWCL As Integer) As Integer
        Dim total As Integer = 0
        Dim k, l As Integer
        Dim m As Integer = 0
        Dim NbDescartesWCL As Integer
        Dim aux() As Integer
        Dim n As Integer = 0
        Dim penalites As Integer
        Dim NbManchesRetenues As Integer

        ReDim aux(NBManchesWCL - 1)

        ' Placings are laid out competition by competition, with column 2 of ligueLieuxCourses
        ' giving each competition's race count. Those counts must add up to NBManchesWCL, because
        ' aux has that many slots and any unfilled slot stays 0, which sorts as a best placing.
        For n = 0 To NBCoursesWCL - 1
            For l = 0 To CInt(ligueLieuxCourses(n, 2)) - 1
                If ligueManches(refchar, n, l) IsNot Nothing Then
                    aux(m) = ligueManches(refchar, n, l)
                Else
                    ' A race with no result scores one worse than the number of pilots, for
                    ' example 21 in a 20-pilot field.
                    aux(m) = NBPilotWCL + 1
                End If
                m = m + 1
                Application.DoEvents()
            Next
            Application.DoEvents()
        Next


        If ligueInscrits(7, refchar) IsNot "" Then
            penalites = ligueInscrits(7, refchar)
        Else
            penalites = 0
        End If

        Array.Sort(aux)
        Application.DoEvents()

        total = 0

        ' With optRegleChar 0, 7 races give 7 \ 4 = 1 discard and 8 or more give 2; rule 1 uses
        ' races \ 4; any other value uses (races + 2) \ 6, so 10 races give 2.
        If optRegleChar = 0 Then
            If NBManchesWCL < 8 Then
                NbDescartesWCL = NBManchesWCL \ 4
            Else
                NbDescartesWCL = 2
            End If
        ElseIf optRegleChar = 1 Then
            NbDescartesWCL = NBManchesWCL \ 4
        Else
            NbDescartesWCL = (NBManchesWCL + 2) \ 6
        End If
        NbManchesRetenues = NBManchesWCL - NbDescartesWCL

        ' After the ascending sort, the first NbManchesRetenues entries are the best placings. For example,
        ' 10 races with 2 discards sum the 8 lowest.
        For k = 0 To NbManchesRetenues - 1
            total = total + aux(k)
            Application.DoEvents()
        Next


        Return total + penalites

    End Function

    Private Function BeneficeMeilleureManche(ByVal ref1 As String, ByVal ref2 As String) As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer
        Dim NbDescartesWCL As Integer
        Dim aux1() As Integer
        Dim aux2() As Integer
        Dim p As Integer

        ' Both pilots' placings are gathered as in TotalDuChar, with a missing result counted as
        ' one past the pilot count; p starts at 0 by default and is reset before the second pilot.
        Dim NBMWCL As Integer = NombreManchesWCL()

        ReDim aux1(NBMWCL - 1)
        ReDim aux2(NBMWCL - 1)

        For m = 0 To NombreCompetitionsWCL() - 1
            For n = 0 To CInt(ligueLieuxCourses(m, 2)) - 1
                If ligueManches(ref1, m, n) IsNot Nothing Then
                    aux1(p) = ligueManches(ref1, m, n)
                Else
                    aux1(p) = NombreInscritsWCL() + 1
                End If
                p = p + 1
                Application.DoEvents()
            Next
        Next

        m = 0
        n = 0
        p = 0
        For m = 0 To NombreCompetitionsWCL() - 1
            For n = 0 To CInt(ligueLieuxCourses(m, 2)) - 1
                If ligueManches(ref2, m, n) IsNot Nothing Then
                    aux2(p) = ligueManches(ref2, m, n)
                Else
                    aux2(p) = NombreInscritsWCL() + 1
                End If
                p = p + 1
                Application.DoEvents()
            Next
        Next

        Array.Sort(aux1)
        Array.Sort(aux2)

        If optRegleChar = 0 Then
            If NBMWCL < 8 Then
                NbDescartesWCL = NBMWCL \ 4
            Else
                NbDescartesWCL = 2
            End If
        ElseIf optRegleChar = 1 Then
            NbDescartesWCL = NBMWCL \ 4
        Else
            NbDescartesWCL = (NBMWCL + 2) \ 6
        End If

        ' Only the kept placings are compared, from best upward, and the first difference decides:
        ' sorted 1, 3, 4 against 1, 2, 5 differs at the second entry, 3 > 2, so 0 is returned and
        ' ref2 goes ahead.
        For o = 0 To NBMWCL - NbDescartesWCL - 1
            If aux1(o) <> aux2(o) Then
                If aux1(o) > aux2(o) Then
                    Return 0
                Else : Return 1
                End If
            End If
        Next

        ' Every kept placing is equal, so the tie cannot be broken.
        Return 2

    End Function

End Module
