' Keeps the running order of boats in the current heat of the current class. Passages come from
' listeManches, where the first empty slot ends the list. Each passage adds a lap in compteTours
' and may move the boat up in classeManche, which classementpermanent keeps ordered by laps,
' highest first. On load the form counts heats and computes the next passage number, then rebuilds
' the order.
Option Compare Text
Public Class pointage

    Public NumeroSuivant As Integer
    Private ListeInscrits As Boolean = False

    Private Sub pointage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        compterlesmanches()

        numManche = nombreManches
        If numManche = NM_MANCHES_COURSE Then
            beepbeep()


            MsgBox(" Hélas! le programme ne permet que 20 manches")
            Me.Close()
        Else
            MesureListemanche()
            refaireleclassement()

        End If
    End Sub
#Region "Mesure liste des manches"
    Public Sub MesureListemanche()
        'cette routine met dans la variable "numerosuivant", le numero du prochain fichier
        'en fonction des fichiers existants
        For i As Integer = 0 To NM_PASSAGES
            ' NumeroSuivant is the one-based number of the first empty slot; with slots 0 to 2
            ' filled it becomes 4.
            If listeManches(i, numManche, numClasse) = Nothing Then
                NumeroSuivant = i + 1
                Exit Sub
            End If

        Next
    End Sub
#End Region
#Region "Classement permanent"
    Public Sub classementpermanent(ByVal refchar As Integer)

        compteTours(refchar, numManche) = compteTours(refchar, numManche) + 1

        Dim posbat, nouvpos, nbrtours As Integer

        posbat = Array.IndexOf(classeManche, refchar)
        ' An unranked boat takes the first zero, or empty, slot.
        If posbat = -1 Then
            classeManche(Array.IndexOf(classeManche, 0)) = refchar

            Exit Sub
        Else

            nbrtours = compteTours(refchar, numManche)

            If posbat > -1 Then
                ' When the first place with fewer laps lies after this boat, the boat already
                ' ranks correctly and nothing moves.
                For nouvpos = 0 To NM_INSCRITS
                    If compteTours(classeManche(nouvpos), numManche) < nbrtours Then

                        Exit For
                    End If
                Next
                If nouvpos > NM_INSCRITS Then
                    nouvpos = posbat
                End If
            Else
                nouvpos = posbat
            End If

            If posbat = nouvpos Then
                Exit Sub
            ElseIf posbat > nouvpos Then

                ' Example: order 7,3,5 with laps 2,1,1; boat 5 reaches 2 laps, place 1 has fewer,
                ' so the order becomes 7,5,3.
                For i As Integer = posbat To nouvpos + 1 Step -1

                    classeManche(i) = classeManche(i - 1)
                Next
                classeManche(nouvpos) = refchar

            End If

        End If
    End Sub

    Public Sub modifierclassementpermanent()

        Array.Clear(classeManche, 0, classeManche.Length)

        For i As Integer = 0 To NM_INSCRITS

            compteTours(i, numManche) = 0
        Next
        Dim fin As Integer
        ' fin ends as the count of recorded passages.
        For fin = 0 To 3199
            If listeManches(fin, numManche, numClasse) = Nothing Then
                Exit For
            End If
        Next

        For i As Integer = 0 To fin - 1

            classementpermanent(CInt(listeManches(i, numManche, numClasse)))

            Application.DoEvents()
        Next

    End Sub

    Public Sub refaireleclassement()

        Dim i As Integer
        For i = 0 To 3199
            If listeManches(i, numManche, numClasse) = Nothing Then
                Exit For
            End If
        Next

        ' Counts are zeroed first because each replayed passage increments them.
        Array.Clear(classeManche, 0, classeManche.Length)

        For j As Integer = 0 To NM_INSCRITS

            compteTours(j, numManche) = 0
        Next

        For k As Integer = 0 To i - 1

            Verifclasseaclasser(k)
        Next
    End Sub
#End Region

End Class
