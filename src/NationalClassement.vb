Option Compare Text

''' <summary>
''' Ranks national drivers by summing each driver's heat placings over all races after discarding
''' the worst ones, then adding penalties and, when compterLigue is set, league points. ClasserWCN
''' gets each total from TotalDuCharNational and sorts driver indices by total. It breaks ties by
''' repeated neighbour swaps decided by BeneficeMeilleureManche, which compares two drivers' kept
''' placings from best to worst. Both helpers read the national arrays filled by DeballerWCN and
''' apply the same discard rule from optRegleChar.
''' </summary>
Module NationalClassement
    Public RefsCharsNational(NM_INSCRITS) As String 'char dans le classement par Tps de course
    Private NBPilotesWCN As Integer

    Public Sub ClasserWCN()
        Dim n, nbcompets, nbManches, k As Integer
        NBPilotesWCN = NombreInscritsWCN()
        ReDim RefsCharsNational(NBPilotesWCN - 1)
        Dim temps(NBPilotesWCN - 1) As Integer 'temps du char dans le classement par Tps de course
        Dim tempechar As String
        ReDim declarations.exaequoParfaits(NBPilotesWCN - 1)

        nbcompets = NombreCompetitionsWCN()             'Nombre de courses 
        nbManches = NombreManchesWCN()             'Nombre de manches maximum par course
        For k = 0 To NBPilotesWCN - 1
            ' Each driver is keyed by its row index in nationalManches, stored as text so it moves
            ' with the sort.
            RefsCharsNational(k) = CStr(k)
            Application.DoEvents()
            temps(k) = TotalDuCharNational(k, nbcompets, NBPilotesWCN, nbManches)
            Application.DoEvents()
        Next k

        ' Totals are sorted ascending and the keys move with them, so the lowest total ranks
        ' first. Array.Sort does not keep the order of equal totals; the tie pass below settles
        ' them.
        Array.Sort(Of Integer, String)(temps, RefsCharsNational)

        ' Each pass swaps adjacent tied drivers when the earlier one has worse kept placings.
        ' Repeating the pass once per driver lets a driver cross a whole block of equal totals, as
        ' in a bubble sort.
        For n = 0 To NBPilotesWCN - 1
            ' Marks are cleared on every pass, so only the final pass's marks remain.
            ' exaequoParfaits(k) = 1 means driver k ties fully with the driver above.
            Array.Clear(exaequoParfaits, 0, exaequoParfaits.Length)
            For k = 1 To NBPilotesWCN - 1                ' Compare les totaux de chaque pilote
                If temps(k) = temps(k - 1) Then
                    Select Case BeneficeMeilleureManche(RefsCharsNational(k - 1), RefsCharsNational(k))
                        Case 0
                            tempechar = RefsCharsNational(k - 1)
                            RefsCharsNational(k - 1) = RefsCharsNational(k)
                            RefsCharsNational(k) = tempechar
                        Case 2
                            exaequoParfaits(k) = 1

                    End Select
                End If
            Next k
        Next n
        Application.DoEvents()

        NationalPrincipal.AfficherDTGV(RefsCharsNational, temps)


    End Sub

    Public Function TotalDuCharNational(refchar As Integer, NBCoursesWCN As Integer, NBPilotWCN As Integer, NBManchesWCN As Integer) As Integer
        Dim n, p As Integer
        Dim j As Integer = 0
        Dim k As Integer
        Dim NbDescartesWCN As Integer
        Dim penalites As Integer
        Dim pointsLigue As Integer
        Dim i As Integer = 0
        ' Placings from all races are stored one after another, not per race. A heat with no
        ' result counts as NBPilotWCN + 1, worse than any real place.
        Dim mchescharCourse(NBManchesWCN - 1) As Integer

        For n = 0 To NBCoursesWCN - 1
            For p = 0 To CInt(nationalLieuxCourses(n, 2)) - 1    ' 2 est la deuxième colonne de la feuille excel où décrivant les courses. Donne le nombre maximum de manches par courses de chaque course
                If nationalManches(refchar, n, p) IsNot Nothing Then
                    mchescharCourse(i) = nationalManches(refchar, n, p)
                Else
                    mchescharCourse(i) = NBPilotWCN + 1
                End If
                i = i + 1
                Application.DoEvents()
            Next p
            Application.DoEvents()
        Next n

        If nationalInscrits(7, refchar) IsNot "" Then
            penalites = nationalInscrits(7, refchar)
        Else
            penalites = 0
        End If

        If compterLigue = True Then
            If nationalInscrits(8, refchar) IsNot "" Then
                pointsLigue = nationalInscrits(8, refchar)
            Else
                pointsLigue = 0
            End If
        Else
            pointsLigue = 0
        End If

        ' The ascending sort puts the best placings first, so the discarded entries at the end are
        ' the worst ones.
        Array.Sort(Of Integer)(mchescharCourse)     ' tri pour début 
        Application.DoEvents()

        j = 0
        ' Discards: rule 0 gives NBManchesWCN \ 4 below 8 heats and 2 from 8 heats up, rule 1
        ' gives \ 4, and any other rule gives (NBManchesWCN + 2) \ 6. For 12 heats these are 2, 3
        ' and 2; for 6 heats they are 1, 1 and 1.
        If optRegleChar = 0 Then
            If NBManchesWCN < 8 Then
                NbDescartesWCN = NBManchesWCN \ 4
            Else
                NbDescartesWCN = 2
            End If
        Else
            If optRegleChar = 1 Then
                NbDescartesWCN = NBManchesWCN \ 4
            Else
                NbDescartesWCN = (NBManchesWCN + 2) \ 6
            End If
        End If

        k = NBManchesWCN - NbDescartesWCN
        For n = 0 To (k - 1)
            j = j + mchescharCourse(n)
            Application.DoEvents()
        Next n
        ' Example: kept placings 1 + 2 + 2 + 4 = 9 plus 3 penalty points gives 12; a lower total
        ' is better.
        Return j + penalites + pointsLigue
    End Function

    ''' <summary>
    ''' Returns 0 when ref2 has the better kept placings, 1 when ref1 does, and 2 when all kept
    ''' placings match. ClasserWCN swaps on 0 and flags a perfect tie on 2.
    ''' </summary>
    Private Function BeneficeMeilleureManche(ref1 As String, ref2 As String) As Integer
        Dim n, i, p, j, k As Integer
        Dim NBManchesWCN As Integer = NombreManchesWCN()

        Dim mchescharCourse1(NBManchesWCN - 1) As Integer
        Dim mchescharCourse2(NBManchesWCN - 1) As Integer
        For n = 0 To NombreCompetitionsWCN() - 1
            For p = 0 To CInt(nationalLieuxCourses(n, 2)) - 1
                If nationalManches(CInt(ref1), n, p) IsNot Nothing Then
                    mchescharCourse1(i) = nationalManches(CInt(ref1), n, p)
                Else
                    mchescharCourse1(i) = NombreInscritsWCN() + 1
                End If
                i = i + 1
                Application.DoEvents()
            Next p
        Next n

        n = 0 : p = 0 : i = 0
        For n = 0 To NombreCompetitionsWCN() - 1
            For p = 0 To CInt(nationalLieuxCourses(n, 2)) - 1
                If nationalManches(CInt(ref2), n, p) IsNot Nothing Then
                    mchescharCourse2(i) = nationalManches(CInt(ref2), n, p)
                Else
                    mchescharCourse2(i) = NombreInscritsWCN() + 1
                End If
                i = i + 1
                Application.DoEvents()
            Next p
        Next n

        Array.Sort(mchescharCourse1)     ' tri pour début 
        Array.Sort(mchescharCourse2)


        If optRegleChar = 0 Then
            If NBManchesWCN < 8 Then
                j = NBManchesWCN \ 4
            Else
                j = 2
            End If
        Else
            If optRegleChar = 1 Then
                j = NBManchesWCN \ 4
            Else
                j = (NBManchesWCN + 2) \ 6
            End If
        End If

        k = NBManchesWCN - j

        ' Sorted kept placings are compared from the best: ref1 [1, 2, 4] against ref2 [1, 3, 3]
        ' first differ at index 1, where 2 < 3, so the result is 1.
        For p = 0 To (k - 1)
            If mchescharCourse1(p) <> mchescharCourse2(p) Then
                If mchescharCourse1(p) > mchescharCourse2(p) Then
                    Return 0

                Else
                    Return 1
                End If
            End If
        Next p
        Return 2
    End Function

End Module
