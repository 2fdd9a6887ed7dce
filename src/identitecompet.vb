Option Compare Text

''' <summary>
''' Holds the .wpf open dialog and loads a race-timing file into the competition arrays.
''' </summary>
Public Class identitecompet

    ''' <summary>
    ''' Empties the loaded competition and what the import filled, at their declared sizes.
    ''' </summary>
    Public Sub razcompetition()
        ReDim inscrits(10, NM_INSCRITS)
        ReDim listeManches(NM_PASSAGES, NM_MANCHES_COURSE, 10)
        ReDim groupeClasses(10, 10)
        lacompet = New competition
        ReDim compteTours(NM_INSCRITS, NM_MANCHES_COURSE)
        ReDim classeManche(NM_INSCRITS)
        ReDim selectionclasses(10)
        ReDim selectioncategories(10)
        ReDim compilManches(NM_INSCRITS, 22)
        nombreInscrits = 0
        nombreAClasser = 0
        nombreManches = 0
        numManche = 0
        numClasse = 0
    End Sub

    Public Sub chargerFichier(ByVal fichier As String)
        chargertout(fichier)
        ' A file that could not be read has shown its message, and nothing is left to rank.
        If ensemble(0) Is Nothing Then Exit Sub
        diviser()
        detassermanches()
        ' Dialogchoixclasse sets numClasse; its Suite button returns Cancel.
        If Dialogchoixclasse.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        resultats.ShowDialog()
    End Sub

End Class
