' Builds lists of distinct values from the shared inscrits table. Each routine copies one column
' into a work array, sorts it in descending order, then walks neighbouring entries and starts a
' new group whenever the value changes. recenserlesclasses fills listClasses and nombreClasses
' from column 3. recensercategories and recensertoutescategories tally categories from column 4
' with a count per group, and the two compte routines apply the same tally to columns 4 and 6 in a
' local array. Option Compare Text makes the <> and Like tests ignore case, while Array.Sort
' orders strings with its own comparer.
Option Compare Text

Public Class Inscriptions
#Region "Déclarations"
    'variables globales formulaire
    Dim classeaafficher As String
    Dim importmax As Integer
    Public Sub recenserlesclasses()
        Dim i As Integer
        nombreClasses = 0

        ' Every row from 0 to NM_INSCRITS is copied, empty ones included; after the ascending sort
        ' and reverse, Nothing entries come last, so the distinct values sit together from index
        ' 0.
        For i = 0 To NM_INSCRITS
            triClasses(i) = inscrits(3, i)
        Next

        Array.Sort(triClasses)
        Array.Reverse(triClasses)

        Dim m As Integer = 0
        Dim p As Integer
        listClasses(0, 0) = triClasses(0)
        For p = 1 To NM_INSCRITS

            ' The neighbour comparison works only because equal values are now adjacent: B, B, A,
            ' Nothing becomes the groups B, A, Nothing at indices 0 to 2.
            If triClasses(p) <> triClasses(p - 1) Then
                m = m + 1
                listClasses(m, 0) = triClasses(p)
            End If

        Next

        ' nombreClasses counts the leading entries up to the first empty one, so the example above
        ' gives 2.
        For i = 0 To NM_INSCRITS
            If listClasses(i, 0) Like Nothing Then
                Exit Sub
            End If
            nombreClasses = nombreClasses + 1
        Next

    End Sub

#End Region

    Public tricatego(NM_INSCRITS) As String
    Public categorieaafficher As String

    Public Sub recensercategories()
        Array.Clear(tricatego, 0, tricatego.Length)
        ' The names and counts of an earlier call go, so each count starts from 0.
        Array.Clear(listCategories, 0, listCategories.Length)

        Dim x As Integer = 0
        For x = 0 To 9
            ' x ends as the number of filled slots in row numClasse, or 10 when none of the ten is
            ' empty.
            If groupeClasses(numClasse, x) = Nothing Then Exit For
        Next

        Dim j As Integer = 0
        Dim i As Integer
        ' Row 0 is skipped here; registrants whose class matches none of the group's patterns
        ' leave their slot Nothing, and those slots form the last group after the sort.
        For j = 1 To NM_INSCRITS
            For i = 0 To x - 1
                If inscrits(3, j) Like groupeClasses(numClasse, i) Then
                    tricatego(j) = inscrits(4, j)
                End If
            Next
        Next

        Array.Sort(tricatego)
        Array.Reverse(tricatego)

        Dim n As Integer = 0
        listCategories(0, 0) = tricatego(0)
        listCategories(0, 1) = 1
        ' Group 0 starts at 1 and gains 1 for each repeated neighbour, while a new group reads its
        ' cleared cell as 0 through CInt and adds 1, so each count equals the group's size: A, A,
        ' B gives A = 2 and B = 1.
        For j = 1 To NM_INSCRITS

            If tricatego(j) <> tricatego(j - 1) Then
                n = n + 1
                listCategories(n, 0) = tricatego(j)
            End If
            listCategories(n, 1) = CInt(listCategories(n, 1)) + 1

        Next

    End Sub

    Public listtoutescategories(NM_INSCRITS, 2) As String

    Public Sub recensertoutescategories()
        Array.Clear(tricatego, 0, tricatego.Length)

        Dim i As Integer

        For i = 1 To NM_INSCRITS
            tricatego(i) = inscrits(4, i)
        Next

        Array.Sort(tricatego)
        ' DoEvents lets the form handle pending messages between the array operations on the full
        ' table.
        Application.DoEvents()
        Array.Reverse(tricatego)
        Application.DoEvents()
        Dim m As Integer
        listtoutescategories(0, 0) = tricatego(0)
        listtoutescategories(0, 1) = 1
        For i = 1 To NM_INSCRITS

            If tricatego(i) <> tricatego(i - 1) Then
                m = m + 1
                listtoutescategories(m, 0) = tricatego(i)
            End If
            listtoutescategories(m, 1) = CInt(listtoutescategories(m, 1)) + 1

        Next

    End Sub

    Public Sub comptecategoriestous()
        Dim tricatego_old(NM_INSCRITS) As String
        Array.Clear(tricatego_old, 0, tricatego_old.Length)
        Dim aux(2, NM_INSCRITS) As String
        Dim j, n2 As Integer
        n2 = 0

        ' Unlike the routines above, row 0 is included in this tally.
        For j = 0 To NM_INSCRITS
            tricatego_old(j) = inscrits(4, j)
        Next

        Array.Sort(tricatego_old)
        Array.Reverse(tricatego_old)

        Dim m As Integer = 0
        aux(0, 0) = tricatego_old(0)
        aux(1, 0) = 1
        For j = 1 To NM_INSCRITS

            If tricatego_old(j) <> tricatego_old(j - 1) Then
                m = m + 1
                aux(0, m) = tricatego_old(j)
            End If
            aux(1, m) = CInt(aux(1, m)) + 1

        Next
        ' n2 counts the non-empty names, and ReDim Preserve trims the second dimension to those n2
        ' columns; only the last dimension changes, which Preserve permits.
        For j = 0 To NM_INSCRITS
            If aux(0, j) <> "" Then
                n2 = n2 + 1
            End If
        Next
        ReDim Preserve aux(2, n2 - 1)
    End Sub

    Public Sub compteclubstous()
        Dim triclubs(NM_INSCRITS) As String
        Dim aux(2, NM_INSCRITS) As String
        Dim j, n2 As Integer
        n2 = 0

        ' Same tally as comptecategoriestous, taken from the club column 6.
        For j = 0 To NM_INSCRITS
            triclubs(j) = inscrits(6, j)
        Next

        Array.Sort(triclubs)
        Array.Reverse(triclubs)

        Dim m As Integer = 0

        aux(0, 0) = triclubs(0)
        aux(1, 0) = 1
        For j = 1 To NM_INSCRITS

            If triclubs(j) <> triclubs(j - 1) Then
                m = m + 1
                aux(0, m) = triclubs(j)
            End If
            aux(1, m) = CInt(aux(1, m)) + 1

        Next
        For j = 0 To NM_INSCRITS
            If aux(0, j) <> "" Then
                n2 = n2 + 1
            End If
        Next
        ReDim Preserve aux(2, n2 - 1)

    End Sub

End Class
