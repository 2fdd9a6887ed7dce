Option Compare Text
Option Explicit On

Public Class DialogChercherRemplacer
    Dim ListeDesClubs(230, 230) As String
    Dim ColonneConcernée As Integer
    Dim ContexteOrigine As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Changer()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces every entry of the current column that matches the selected value with the trimmed
    ''' combo text. Under Option Compare Text, Like ignores case. With no value selected nothing
    ''' is replaced.
    ''' </summary>
    Private Sub Changer()
        Dim i, Colonne As Integer

        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Colonne = ColonneConcernée
        Select Case ContexteOrigine
            Case "WCL"
                For i = 0 To 229
                    If ligueInscrits(Colonne, i) Like CStr(ListBox1.SelectedItem) Then _
                        ligueInscrits(Colonne, i) = ComboBox1.Text.Trim(" "c)
                Next
            Case "WCN"
                For i = 0 To 229
                    If nationalInscrits(Colonne, i) Like CStr(ListBox1.SelectedItem) Then _
                        nationalInscrits(Colonne, i) = ComboBox1.Text.Trim(" "c)
                Next
        End Select
        ComboBox1.Text = Nothing
        If ContexteOrigine = "WCN" Then
            Call NationalClassement.ClasserWCN()
        Else
            Call LigueClassement.ClasserWCL("Ligue")
        End If
        ' The list is rebuilt after re-ranking so it shows the values as they now stand.
        Call RemplirListe(Colonne, ContexteOrigine)

    End Sub
    ''' <summary>
    ''' Fills both lists with the distinct non-blank values of the column, and keeps the column and
    ''' context for Changer.
    ''' </summary>
    Public Sub RemplirListe(index As Integer, origine As String)
        Dim tab(NM_INSCRITS) As String
        Dim ColonneTriée(NM_INSCRITS) As String
        Dim i, ii As Integer
        Dim NbVraimentDifferentsDe0 As Integer
        ColonneConcernée = index
        ListBox1.Items.Clear()
        ComboBox1.Items.Clear()

        Select Case origine
            Case "WCL"
                ContexteOrigine = "WCL"
                For i = 0 To NM_INSCRITS
                    tab(i) = ligueInscrits(index, i)
                Next
            Case "WCN"
                ContexteOrigine = "WCN"
                For i = 0 To NM_INSCRITS
                    tab(i) = nationalInscrits(index, i)
                Next
        End Select

        ' A descending sort moves blank and Nothing entries to the end. The loop below never emits
        ' the last slot, so it must be blank. For example, B, A, B gives B, A, then A, B after the
        ' final sort.
        Array.Sort(tab)
        Array.Reverse(tab)

        ii = 0

        i = 0
        For i = 1 To NM_INSCRITS
            If tab(i) <> tab(i - 1) Then
                ColonneTriée(ii) = tab(i - 1)
                ii += 1
            End If
        Next

        For i = 0 To 229
            ' Nothing also equals "" here, so only real values are counted.
            If ColonneTriée(i) <> "" Then _
                NbVraimentDifferentsDe0 += 1
        Next

        ' With no values this leaves an empty array and both lists stay empty.
        ReDim Preserve ColonneTriée(NbVraimentDifferentsDe0 - 1)
        Array.Sort(ColonneTriée)

        For i = 0 To ColonneTriée.GetUpperBound(0)
            ListBox1.Items.Add(ColonneTriée(i))
            ComboBox1.Items.Add(ColonneTriée(i))
        Next

    End Sub

    Private Sub DialogChercherRemplacer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
