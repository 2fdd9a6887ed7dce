Option Compare Text

''' <summary>
''' Ranking of one .wpf competition for the classes and categories selected in resultats: each
''' race is replayed from its passages (pointage), then totals and places follow the league's
''' rules (LigueClassement).
''' </summary>
Module compilation

    ''' <summary>
    ''' One row per selected pilot, in order of place: (i, 0) its row in inscrits, (i, 1 to 20) its
    ''' placing in each race, (i, 21) its total and (i, 22) its place.
    ''' </summary>
    Public compilManches(NM_INSCRITS, 22) As Integer

    ''' <summary>
    ''' Counts the races of group numClasse that hold passages, as raccourcir does.
    ''' </summary>
    Public Sub compterlesmanches()
        nombreManches = 0
        Do While nombreManches <= NM_MANCHES_COURSE AndAlso listeManches(0, nombreManches, numClasse) IsNot Nothing
            nombreManches += 1
        Loop
    End Sub

    ''' <summary>
    ''' Called by pointage.refaireleclassement for passage k of race numManche: only a pilot of the
    ''' selection is ranked.
    ''' </summary>
    Public Sub Verifclasseaclasser(ByVal k As Integer)
        Dim refchar As Integer = CInt(listeManches(k, numManche, numClasse))
        If EstSelectionne(refchar) Then
            pointage.classementpermanent(refchar)
        End If
    End Sub

    ''' <summary>
    ''' The pilot's class is in group numClasse and in selectionclasses ("scratch" is every class),
    ''' and its category in selectioncategories ("toutes catégories" is every category).
    ''' </summary>
    Private Function EstSelectionne(ByVal refchar As Integer) As Boolean
        Dim dansGroupe As Boolean = False
        For q As Integer = 0 To 9
            If groupeClasses(numClasse, q) <> "" AndAlso inscrits(3, refchar) = groupeClasses(numClasse, q) Then
                dansGroupe = True
            End If
        Next
        Return dansGroupe AndAlso DansSelection(inscrits(3, refchar), selectionclasses, "scratch") _
            AndAlso DansSelection(inscrits(4, refchar), selectioncategories, "toutes catégories")
    End Function

    Private Function DansSelection(ByVal valeur As String, ByVal selection() As String, ByVal tous As String) As Boolean
        For Each choix As String In selection
            If choix <> "" AndAlso (choix = tous OrElse choix = valeur) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fills compilManches and nombreAClasser for the current selection. A selected pilot with no
    ''' crossing in a race scores one more than the number of selected pilots.
    ''' </summary>
    Public Sub general()
        Dim i, j, m As Integer
        compterlesmanches()
        ReDim compilManches(NM_INSCRITS, 22)
        nombreAClasser = 0
        For j = 1 To inscrits.GetUpperBound(1)
            If inscrits(1, j) <> "" AndAlso EstSelectionne(j) Then
                compilManches(nombreAClasser, 0) = j
                nombreAClasser += 1
            End If
        Next

        For m = 0 To nombreManches - 1
            numManche = m
            pointage.refaireleclassement()
            For i = 0 To nombreAClasser - 1
                Dim position As Integer = Array.IndexOf(classeManche, compilManches(i, 0))
                If position = -1 Then
                    compilManches(i, m + 1) = nombreAClasser + 1
                Else
                    compilManches(i, m + 1) = position + 1
                End If
            Next
        Next

        ' Same discards as TotalDuChar.
        Dim nbDescartes As Integer
        If optRegleChar = 0 Then
            If nombreManches < 8 Then
                nbDescartes = nombreManches \ 4
            Else
                nbDescartes = 2
            End If
        ElseIf optRegleChar = 1 Then
            nbDescartes = nombreManches \ 4
        Else
            nbDescartes = (nombreManches + 2) \ 6
        End If

        Dim gardees(nombreAClasser - 1)() As Integer
        Dim totaux(nombreAClasser - 1) As Integer
        Dim ordre(nombreAClasser - 1) As Integer
        For i = 0 To nombreAClasser - 1
            Dim places(nombreManches - 1) As Integer
            For m = 0 To nombreManches - 1
                places(m) = compilManches(i, m + 1)
            Next
            Array.Sort(places)
            ReDim Preserve places(nombreManches - nbDescartes - 1)
            gardees(i) = places
            For Each place As Integer In places
                totaux(i) += place
            Next
            If inscrits(7, compilManches(i, 0)) <> "" Then totaux(i) += CInt(inscrits(7, compilManches(i, 0)))
            ordre(i) = i
        Next

        ' Lower total first; equal totals are parted on the best kept placings.
        Dim comparer As Comparison(Of Integer) = _
            Function(a As Integer, b As Integer) As Integer
                If totaux(a) <> totaux(b) Then Return totaux(a).CompareTo(totaux(b))
                For k As Integer = 0 To gardees(a).Length - 1
                    If gardees(a)(k) <> gardees(b)(k) Then Return gardees(a)(k).CompareTo(gardees(b)(k))
                Next
                Return 0
            End Function
        Array.Sort(ordre, comparer)

        Dim copie(,) As Integer = CType(compilManches.Clone(), Integer(,))
        For i = 0 To nombreAClasser - 1
            For j = 0 To 20
                compilManches(i, j) = copie(ordre(i), j)
            Next
            compilManches(i, 21) = totaux(ordre(i))
            ' A perfect tie shares the place.
            If i > 0 AndAlso comparer(ordre(i - 1), ordre(i)) = 0 Then
                compilManches(i, 22) = compilManches(i - 1, 22)
            Else
                compilManches(i, 22) = i + 1
            End If
        Next
    End Sub

End Module
