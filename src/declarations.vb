Option Compare Text

Module declarations
    <Serializable()> _
    Public Structure competition
        Dim date1 As Date ' date de début
        Dim date2 As Date ' date de fin
        Dim nom As String ' nom simplifié pour classeur de récapitulation
        Dim titre As String ' titre complet de la compétition pour l'en-tête
        Dim ville As String ' dans les listes déroulantes
        Dim club As String ' organisateur
        Dim classes As String ' classes participantes
        Dim categories As String ' pour les licences type "mini" par ex.
    End Structure

    ''' <summary>
    ''' VB bounds are inclusive: 11 fields by 231 entrants, indexes 0 to 230. The code uses field 3
    ''' as the class and field 5 as the sail number.
    ''' </summary>
    Public inscrits(10, NM_INSCRITS) As String ' SimpleVoile, DoubleVoile, Samedi, Dimanche, Classe, Club, Categorie, no.licence, no.licence samedi
    '                                          0            1              2        3        4       5        6                7                   8
    Public Const millesime As Integer = 2010
    Public Const WPversion As String = "Windpointage - Marc Durand - "
    Public Const WCLversion As String = "WindClasseLigue - Marc Durand - "
    Public Const TitreBoite As String = "Classement de Ligue"
    Public Const TitreBoiteNational As String = "Classement National des Pilotes"
    Public Const WCNversion As String = "CNP"
    Public Const NM_PASSAGES As Integer = 3200 ' nombre max de passages.
    Public Const NM_INSCRITS As Integer = 230 ' nombre max de pilotes participants transmissible de Windpointage vers Ligue
    Public Const NM_MANCHES_COURSE As Integer = 20 ' nombre de manches d'une course (max)
    Public Const NM_COURSES As Integer = 10 ' nombre de courses par compétition (max)
    Public listeManches(NM_PASSAGES, NM_MANCHES_COURSE, 10) As String ' NomPassage | No de manche | classe passage
    '               0                   1                  2                                  3                    4                   5               6                 7                   8                 9                  10

    Public exaequoParfaits() As Integer ' iaEP permet de repérer que 2 voiles ont le même temps pour la même manche (parfaits ex-aequo)

    Public compteTours(NM_INSCRITS, NM_MANCHES_COURSE) As Integer ' contient le nombre de tours (temps) que chaque pilote a fait à chaque manche
    Public classeManche(NM_INSCRITS) As Integer ' sert au rassemblement des classes de pilotes -> sortie .csv
    Public listClasses(NM_INSCRITS, 2) As String
    Public triClasses(NM_INSCRITS) As String ' rassemble les classes de toutes les courses (remise à l'origine du tableau au chargement de WP).
    Public listCategories(NM_INSCRITS, 2) As String
    Public groupeClasses(10, 10) As String ' contient les classes d'un groupe lorsque celui-ci est sélectionné dans la classe correspondante de WP
    Public selectionclasses(10) As String ' classe courante par numéro de course
    Public selectioncategories(10) As String ' catégorie courante par numéro de course
    Public nombreInscrits As Integer ' contient le nombre réél d'inscrits
    Public nombreAClasser As Integer ' nombre de lignes à trier (impérativement < NM_INSCRITS)
    Public nombreManches As Integer
    Public numManche As Integer
    Public numClasse As Integer
    Public numCategorie As Integer
    Public nombreCategories As Integer
    Public nombreClasses As Integer
    Public categorie As String
    Public categorieAClasser As String
    Public classeAClasser As String
    Public lacompet As competition
    Public mois As String
    Public an As String
    Public jour As String

    Public NomFichierSeul As String

    Public optRegleChar As Integer

    ' Variables spécifiques au programme WindClasseLigue
    Public nbMaxManchesCourse As Integer = 20 ' == NB_MANCHES
    Public nbMaxCourses As Integer = 10 ' == NB_COURSES

    Public listeClassementLigue(150, 20) As String
    Public ligueInscrits(10, NM_INSCRITS) As String
    ''' <summary>
    ''' Sized from nbMaxCourses and nbMaxManchesCourse when the module starts. Changing those
    ''' variables later does not resize these arrays.
    ''' </summary>
    Public ligueManches(NM_INSCRITS, nbMaxCourses, nbMaxManchesCourse) As String 'Voile | nbrManches | manche n vide, temps, maxvoile, place
    '                        0                 1             2                        3                     4                      5
    Public ligueLieuxCourses(nbMaxCourses, 3) As String 'date début | date fin | lieu | nom épreuve
    '                             0                     1            2         3
    Public ensembleWCL(3) As Object

    Public titreClassementDeLigue As String
    Public ligueManchesImport(,,) As String
    Public compterLigue As Boolean = True

    Public listeClassementNational(150, 20) As String
    Public nationalInscrits(10, NM_INSCRITS) As String
    Public nationalManches(NM_INSCRITS, nbMaxCourses, nbMaxManchesCourse) As String 'Voile | nbrManches | manche n vide, temps, maxvoile, place
    '                        0                 1             2                        3                     4                      5
    Public nationalLieuxCourses(nbMaxCourses, 3) As String 'date début | date fin | lieu | nom épreuve
    '                             0                     1            2         3
    Public EnsembleWCN(3) As Object
    Public titreClassementNational As String
    Public nationalManchesImport(,,) As String

    'Fonctions 

    Public Function beepbeep() As String
        Dim bcl As Single
        bcl = 0
        ' bcl goes 1 then 2, so there are exactly two beeps 200 ms apart.
        Do
            Beep()
            System.Threading.Thread.Sleep(200)
            bcl += 1
        Loop Until bcl > 1
        Return ""
    End Function

    ''' <summary>
    ''' Pads values below NM_COURSES to two characters: "7" gives "07", "12" stays "12". CInt throws
    ''' on non-numeric text.
    ''' </summary>
    Public Function ajoutZero(ByVal nb As String) As String
        If (CInt(nb) < NM_COURSES) Then
            nb = "0" & nb
            Return (nb)
        Else
            Return (nb)
        End If
    End Function

    ''' <summary>
    ''' WorkingArea excludes the taskbar and docked bars.
    ''' </summary>
    Public Function ResolutionAffichageHauteur() As String
        ' la hauteur de la zone utilisable par le programe
        Return Screen.PrimaryScreen.WorkingArea.Height.ToString
    End Function

    Public Function ResolutionAffichageLargeur() As String
        ' la largeur de la zone utilisable par le programe
        Return Screen.PrimaryScreen.WorkingArea.Width.ToString
    End Function

    Function CompteInscritsUneClasse(ByVal ClasseCherche As Integer) As Integer
        ' compte le nombre d'inscrits par groupe de classes
        CompteInscritsUneClasse = 0
        Dim q As Integer
        ' Row 0 is skipped. An entrant is counted once, when field 3 matches any of the ten
        ' classes in the group.
        For j As Integer = 1 To inscrits.GetUpperBound(1)
            If inscrits(1, j) <> "" Then
                q = 0
                Do
                    If inscrits(3, j) = groupeClasses(ClasseCherche, q) Then
                        CompteInscritsUneClasse = CompteInscritsUneClasse + 1
                        Exit Do
                    End If
                    q += 1
                Loop Until q > 9
            End If

        Next
    End Function

    Public Sub compterlesnoms()
        nombreInscrits = 0

        ' Starts at 1, so row 0 is never counted. Nothing and "" both count as empty.
        For j As Integer = 1 To inscrits.GetUpperBound(1)
            If inscrits(1, j) <> "" Then
                nombreInscrits = nombreInscrits + 1
            End If
        Next
    End Sub

    Function VoileVersReference(ByVal NumeroVoile As String, ByVal Origine As String) As Integer
        ' retourne le numéro du bateau dans le tableau cible par recherche du numéro de voile
        ' le tableau cible est tout simplement déduit par anticipation
        Dim q As Integer
        Select Case Origine
            Case Is = "WCL"
                For q = 0 To NM_INSCRITS
                    If ligueInscrits(5, q) = NumeroVoile Then
                        Return q
                    End If
                Next q
            Case Is = "WP"
                For q = 0 To NM_INSCRITS
                    If inscrits(5, q) = NumeroVoile Then
                        Dim t As Integer
                        For t = 0 To 9
                            ' For "WP", a sail number only counts if the entrant's class (field 3)
                            ' is in the group selected by numClasse.
                            If groupeClasses(numClasse, t) = inscrits(3, q) Then
                                Return q
                            End If
                        Next t
                    End If
                Next q
        End Select
        ' If nothing is found, q is left at NM_INSCRITS + 1 = 231 after a search loop. For any
        ' other Origine, q is 0, which cannot be told apart from row 0.
        Return q
    End Function

    Function NombreInscritsWCL() As Integer
        ' nb de déclarations inscrits via ce tableau
        Dim q As Integer
        For q = 0 To NM_INSCRITS
            ' Lets pending window messages run on each row, so event handlers can execute during
            ' the count.
            Application.DoEvents()
            ' = Nothing is also true for "", since VB treats Nothing as an empty string in
            ' comparisons. Rows must be packed from 0, because the first blank row ends the count.
            ' A full table returns NM_INSCRITS + 1 = 231.
            If ligueInscrits(5, q) = Nothing Then
                Return q
            End If
        Next q
        Return q
    End Function

    Function NombreCompetitionsWCL() As Integer
        ' nb de déclarations inscrits via ce tableau
        Dim q As Integer
        For q = 0 To nbMaxCourses
            If ligueLieuxCourses(q, 0) = Nothing Then
                Return q
            End If
        Next q
        Return q
    End Function

    Function NombreManchesWCL() As Integer
        Dim cpt As Integer = 0
        For i As Integer = 0 To nbMaxCourses - 1
            For c As Integer = 0 To nbMaxManchesCourse - 1
                For j As Integer = 0 To NM_INSCRITS

                    ' IsNot Nothing counts an empty string as filled, unlike the = Nothing tests
                    ' in the other counters. Exit For leaves only the j loop, so each (course,
                    ' manche) pair with at least one value counts once.
                    If ligueManches(j, i, c) IsNot Nothing Then

                        cpt = cpt + 1
                        Exit For
                    End If
                Next j
            Next c
        Next i
        NombreManchesWCL = cpt
    End Function

    Function NombreClubsWCL() As Integer
        ' boucle (en équipe)
        Dim internalCpt As Integer
        Dim remplirArray As Integer

        Dim club(NM_INSCRITS) As String
        Dim clubTmp(NM_INSCRITS) As String

        For remplirArray = 0 To NM_INSCRITS
            club(remplirArray) = ligueInscrits(6, remplirArray)
        Next remplirArray

        ' Array.Sort puts Nothing entries first, and the Reverse moves them to the end. Equal
        ' clubs are then adjacent, and a change between neighbours records the earlier club.
        Array.Sort(club)
        Array.Reverse(club)

        remplirArray = 0
        internalCpt = 0
        For remplirArray = 1 To NM_INSCRITS
            If club(remplirArray) <> club(remplirArray - 1) Then
                clubTmp(internalCpt) = club(remplirArray - 1)
                internalCpt = internalCpt + 1
            End If
        Next

        remplirArray = 0
        internalCpt = 0

        For remplirArray = 0 To 229
            If clubTmp(remplirArray) <> "" Then
                internalCpt = internalCpt + 1
            End If
        Next

        Return internalCpt

    End Function

    Sub TryToDisplayGeneratedFile(ByVal fileName As String)
        ' Pour afficher un fichier une fois généré en sortie : 
        ' il est important de n'essayer de le lancer que s'il y a un logiciel de visualisation associé dans le système.
        ' -> contrôle stoppant les plantages intempestifs dans la restitution de fichiers.
        Try
            ' Opening a file with no associated program throws. The catch then shows its folder in
            ' Explorer instead, and a failure there is not caught.
            If My.Settings.LanceAutoApp = True Then
                Process.Start(fileName)
            ElseIf My.Settings.AfficheRepDest = True Then
                Process.Start("explorer.exe", System.IO.Path.GetDirectoryName(fileName))
            End If
        Catch ex As Exception
            Process.Start("explorer.exe", System.IO.Path.GetDirectoryName(fileName))
        End Try
    End Sub

    ''' <summary>
    ''' Searches the target list in passes, from strict to loose. Passes 1 and 2 accept a match
    ''' silently; every later pass asks the user through MsgMemePilote. Because exact passes scan
    ''' the whole list first, a dialog only appears when no exact match exists anywhere. A "No"
    ''' answer just continues the scan, so one entrant can trigger several dialogs. Field 5 is the
    ''' sail number, fields 1 and 2 are the ones shown together as the entrant, and field 6 is the
    ''' club.
    ''' </summary>
    Public Function placeDansListeCible(ByVal RefCharWP As Integer, _
                                        ByVal TableauOrigine As String, _
                                        ByVal TableauCible As String) As Integer
        ' renvoie le nombre d'inscrits de la liste cible s'il n'a pas trouvé la même voile ou le même nom
        ' retourne le numéro (n° d'index) du bateau dans ligueInscrits par recherche de son nom
        ' utilisé pour opération initiale d'intégration du fichier-modèle-WP-par-classe dans un fichier d'année déjà existant.
        Dim nb As Integer
        Dim j As Integer

        ' déclaration des tableaux source et cible
        Dim baseDesInscrits(,) As String = inscrits
        Dim baseCible(,) As String = ligueInscrits

        Select Case TableauCible
            Case Is = "WCL"
                baseCible = ligueInscrits
                nb = NombreInscritsWCL()
            Case Is = "WCN"
                baseCible = nationalInscrits
                nb = NombreInscritsWCN()
        End Select

        Select Case TableauOrigine
            Case Is = "WP"
                baseDesInscrits = inscrits
            Case Is = "WCL"
                baseDesInscrits = ligueInscrits
        End Select

        For j = 0 To nb - 1

            ' With Like, the source value is the pattern, so any ? * # or [ in it acts as a
            ' wildcard. Option Compare Text makes every Like and = in this module
            ' case-insensitive.
            If SansF(baseCible(5, j)) Like SansF(baseDesInscrits(5, RefCharWP)) Then

                ' AccentsTirets and Trim are called on these fields, so fields 1, 2 and 6 of the
                ' rows compared must not be Nothing.
                If AccentsTirets(baseCible(1, j)) Like AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" ")) Then

                    If AccentsTirets(baseCible(2, j)) Like AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" ")) Then

                        Return j

                    End If

                End If
            End If
        Next j

        ' on ne s'arrête pas tout de suite, si l'erreur provient d'une faute de frappe dans le numéro de voile.
        ' on effectue des essais sur l'égalité des noms.
        For j = 0 To nb - 1

            If AccentsTirets(baseCible(1, j)) Like AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" ")) Then

                If AccentsTirets(baseCible(2, j)) Like AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" ")) Then

                    If AccentsTirets(baseCible(6, j)) Like AccentsTirets(baseDesInscrits(6, RefCharWP).Trim(" ")) Then

                        Return j

                    End If
                End If
            End If
        Next j

        ' deuxième essai de compréhension

        For j = 0 To nb - 1

            If SansF(baseCible(5, j)) Like SansF(baseDesInscrits(5, RefCharWP)) Then

                ' FauteUneLettre and Anagramme index both strings as if they had equal length, so
                ' LongueurEgale must be tested before them.
                If LongueurEgale(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
                   LongueurEgale(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                    If Anagramme(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
                       Anagramme(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                        If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                            Return j

                        End If
                    End If
                End If
            End If
        Next j


        ' troisème essai : à la hache
        For j = 0 To nb - 1

            If SansF(baseCible(5, j)) Like SansF(baseDesInscrits(5, RefCharWP)) Then

                If LongueurEgale(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
                   LongueurEgale(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                    If FauteUneLettre(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
                       Anagramme(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                        If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                            Return j

                        End If
                    End If
                End If
            End If
        Next j

        ' dernier passage dans l'espérance de retrouver qui que ce soit.

        For j = 0 To nb - 1

            If SansF(baseCible(5, j)) Like SansF(baseDesInscrits(5, RefCharWP)) Then

                If AccentsTirets(baseCible(1, j)) Like AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" ")) Or _
                   AccentsTirets(baseCible(2, j)) Like AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" ")) Then

                    For q As Integer = 1 To 2

                        ' LettreEnMoins needs its first argument to be exactly one character
                        ' longer. LongueurProche guarantees a difference of one, and LePlusLong
                        ' decides which side goes first.
                        If LongueurProche(AccentsTirets(baseCible(q, j)), AccentsTirets(baseDesInscrits(q, RefCharWP).Trim(" "))) Then

                            If LePlusLong(AccentsTirets(baseCible(q, j)), AccentsTirets(baseDesInscrits(q, RefCharWP).Trim(" "))) Then

                                If LettreEnMoins(AccentsTirets(baseCible(q, j)), AccentsTirets(baseDesInscrits(q, RefCharWP).Trim(" "))) Then

                                    If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                                        Return j

                                    End If
                                End If
                            Else
                                ' Here the source value is the longer one, so the arguments are
                                ' swapped.
                                If LettreEnMoins(AccentsTirets(baseDesInscrits(q, RefCharWP).Trim(" ")), AccentsTirets(baseCible(q, j))) Then

                                    If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                                        Return j

                                    End If
                                End If

                            End If
                        End If

                    Next
                End If

            End If
        Next j

        ' dernier passage dans l'espérance de retrouver qui que ce soit.

        For j = 0 To nb - 1

            If AccentsTirets(baseCible(1, j)) Like AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" ")) Then

                If AccentsTirets(baseCible(2, j)) Like AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" ")) Then

                    If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                        Return j

                    End If
                End If
            End If
        Next j


        ' troisème essai : à la hache
        For j = 0 To nb - 1

            If LongueurEgale(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
               LongueurEgale(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                If FauteUneLettre(AccentsTirets(baseCible(1, j)), AccentsTirets(baseDesInscrits(1, RefCharWP).Trim(" "))) And _
                   Anagramme(AccentsTirets(baseCible(2, j)), AccentsTirets(baseDesInscrits(2, RefCharWP).Trim(" "))) Then

                    If MsgMemePilote(TableauCible, TableauOrigine, j, RefCharWP) Then

                        Return j

                    End If
                End If
            End If
        Next j

        ' No pass matched. nb is the count of packed rows, so this is also the first free row
        ' where the caller can append. If TableauCible is neither "WCL" nor "WCN", nb stays 0, no
        ' pass runs and 0 is returned.
        Return nb
    End Function

    ''' <summary>
    ''' Only lowercase accented letters are mapped, so "É" stays as it is. Example: "Jean-Loïc"
    ''' becomes "JeanLoic". A Nothing argument throws.
    ''' </summary>
    Private Function AccentsTirets(ByVal NomBrut As String) As String
        ' élimine l'inconvénient des accents, tirets et espaces d'un nom pour simplification de la recherche
        NomBrut = NomBrut.Replace("é", "e")
        NomBrut = NomBrut.Replace("è", "e")
        NomBrut = NomBrut.Replace("ê", "e")
        NomBrut = NomBrut.Replace("ë", "e")
        NomBrut = NomBrut.Replace("ç", "c")
        NomBrut = NomBrut.Replace("-", "")
        NomBrut = NomBrut.Replace(" ", "")
        NomBrut = NomBrut.Replace("à", "a")
        NomBrut = NomBrut.Replace("ï", "i")
        NomBrut = NomBrut.Replace("î", "i")

        Return NomBrut

    End Function

    ''' <summary>
    ''' The two trims run in order, so "fF12" becomes "12" but "Ff12" becomes "f12". Nothing is
    ''' returned unchanged.
    ''' </summary>
    Private Function SansF(ByVal Voile As String) As String
        If Not Voile Is Nothing Then
            Voile = Voile.TrimStart("f")
            Voile = Voile.TrimStart("F")
        End If
        Return Voile
    End Function

    ''' <summary>
    ''' Sorts the letters of both strings and compares them ignoring case. For example, "Martin" and
    ''' "Matrin" both give "aimnrt".
    ''' </summary>
    Private Function Anagramme(ByVal NomWCL As String, _
                               ByVal NomWP As String) As Boolean
        ' détecte les lettres mélangées dans un nom de pilote
        Dim chArr1 As Char() = NomWCL.ToLower().ToCharArray()
        Dim chArr2 As Char() = NomWP.ToLower().ToCharArray()

        Array.Sort(chArr1)
        Array.Sort(chArr2)

        Dim s1 As New String(chArr1)
        Dim s2 As New String(chArr2)

        Return [String].Compare(s1, s2, True) = 0

    End Function

    ''' <summary>
    ''' Precondition: NomWP is at least as long as NomWCL. Returns True when at most one position
    ''' differs, e.g. "Martin" and "Marsin".
    ''' </summary>
    Private Function FauteUneLettre(ByVal NomWCL As String, _
                               ByVal NomWP As String) As Boolean
        Dim q As Integer
        Dim compte As Integer
        Dim chArr1 As Char() = NomWCL.ToCharArray()
        Dim chArr2 As Char() = NomWP.ToCharArray()
        For q = 0 To chArr1.GetUpperBound(0)
            If chArr1(q) <> chArr2(q) Then
                compte += 1
            End If
        Next q
        If compte > 1 Then
            Return (False)
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Precondition: NomLong is longer than NomCourt. Each character of the short string, except
    ''' the last, must equal the long string's character at the same index or the next one. For
    ''' example, "Marin" against "Martin": "i" differs from "t" but equals the next "i", so the
    ''' result is True.
    ''' </summary>
    Private Function LettreEnMoins(ByVal NomLong As String, ByVal NomCourt As String) As Boolean
        Dim q As Integer
        Dim chLong As Char() = NomLong.ToCharArray()
        Dim chCourt As Char() = NomCourt.ToCharArray()
        For q = 0 To chCourt.GetUpperBound(0) - 1 Step +1
            If chCourt(q) <> chLong(q) Then
                If chCourt(q) <> chLong(q + 1) Then
                    Return (False)
                End If
            End If
        Next
        Return (True)
    End Function

    Private Function LongueurEgale(ByVal NomWCL As String, ByVal NomWP As String) As Boolean
        Dim chArr1 As Char() = NomWCL.ToCharArray()
        Dim chArr2 As Char() = NomWP.ToCharArray()
        ' Comparing upper bounds is the same as comparing lengths. An empty string gives -1.
        If chArr1.GetUpperBound(0) = chArr2.GetUpperBound(0) Then
            Return True
        Else : Return False
        End If
    End Function

    Private Function LongueurProche(ByVal NomWCL As String, ByVal NomWP As String) As Boolean
        Dim chArr1 As Char() = NomWCL.ToCharArray()
        Dim chArr2 As Char() = NomWP.ToCharArray()
        If chArr1.GetUpperBound(0) = chArr2.GetUpperBound(0) + 1 Or chArr1.GetUpperBound(0) = chArr2.GetUpperBound(0) - 1 Then
            Return True
        Else : Return False
        End If
    End Function

    Private Function LePlusLong(ByVal NomWCL As String, ByVal NomWP As String) As Boolean
        Dim chArr1 As Char() = NomWCL.ToCharArray()
        Dim chArr2 As Char() = NomWP.ToCharArray()
        If chArr1.GetUpperBound(0) > chArr2.GetUpperBound(0) Then
            Return True
        Else : Return False
        End If
    End Function

    Function NombreInscritsWCN() As Integer
        ' nb de déclarations inscrits via ce tableau
        Dim q As Integer
        For q = 0 To NM_INSCRITS
            Application.DoEvents()
            If nationalInscrits(5, q) = Nothing Then
                Return q
            End If
        Next q
        Return q
    End Function

    Function NombreCompetitionsWCN() As Integer
        ' nb de déclarations inscrits via ce tableau
        Dim q As Integer
        For q = 0 To nbMaxCourses
            If nationalLieuxCourses(q, 0) = Nothing Then
                Return q
            End If
        Next q
        Return q
    End Function

    Function NombreManchesWCN() As Integer
        Dim cpt As Integer = 0
        For i As Integer = 0 To nbMaxCourses - 1
            For c As Integer = 0 To nbMaxManchesCourse - 1
                For j As Integer = 0 To NM_INSCRITS

                    If nationalManches(j, i, c) IsNot Nothing Then

                        cpt = cpt + 1
                        Exit For
                    End If
                Next j
            Next c
        Next i
        NombreManchesWCN = cpt
    End Function

    Function NombreClubsWCN() As Integer
        ' boucle (en équipe)
        Dim internalCpt As Integer
        Dim remplirArray As Integer

        Dim club(NM_INSCRITS) As String
        Dim clubTmp(NM_INSCRITS) As String

        For remplirArray = 0 To NM_INSCRITS
            club(remplirArray) = nationalInscrits(6, remplirArray)
        Next remplirArray

        Array.Sort(club)
        Array.Reverse(club)

        remplirArray = 0
        internalCpt = 0
        For remplirArray = 1 To NM_INSCRITS
            If club(remplirArray) <> club(remplirArray - 1) Then
                clubTmp(internalCpt) = club(remplirArray - 1)
                internalCpt = internalCpt + 1
            End If
        Next

        remplirArray = 0
        internalCpt = 0

        For remplirArray = 0 To 229
            If clubTmp(remplirArray) <> "" Then
                internalCpt = internalCpt + 1
            End If
        Next

        Return internalCpt
    End Function

    Private Function MsgMemePilote(ByVal TableauCible As String, ByVal TableauOrigine As String, ByVal RefCharCible As Integer, ByVal RefCharWP As Integer) As Boolean
        ' demande confirmation quand l'importation des choix utilisateur est nécessaire (placeDansListeCible)

        Dim baseDesInscrits(,) As String = ligueInscrits
        Dim baseCible(,) As String = nationalInscrits
        Dim ReponseMsg As String

        ' bases cibles de remplacement

        Select Case TableauCible
            Case Is = "WCL"
                baseCible = ligueInscrits
            Case Is = "WCN"
                baseCible = nationalInscrits
        End Select

        Select Case TableauOrigine
            Case Is = "WP"
                baseDesInscrits = inscrits
            Case Is = "WCL"
                baseDesInscrits = ligueInscrits
        End Select

        ' MessageBox.Show returns a DialogResult and it is stored as a String, so Yes becomes "6".
        ' That equals CStr(vbYes), because both constants are 6. Button1 (Yes) is the default, so
        ' Enter confirms the match.
        ReponseMsg = MessageBox.Show("Est-ce que: " & vbNewLine & vbNewLine & baseCible(5, RefCharCible) & "  -  " & baseCible(1, RefCharCible) & "  " & baseCible(2, RefCharCible) & "  -  " & baseCible(6, RefCharCible) & "       " & vbNewLine & "et   " & vbCrLf & baseDesInscrits(5, RefCharWP) & "  -  " & baseDesInscrits(1, RefCharWP) & "  " & baseDesInscrits(2, RefCharWP) & "  -  " & baseDesInscrits(6, RefCharWP) & vbNewLine & vbNewLine & " concernent bien le même pilote ? ", TitreBoite, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If ReponseMsg = CStr(vbYes) Then
            Return True
        Else : Return False
        End If
    End Function

End Module
