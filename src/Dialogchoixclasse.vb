' Lists the filled rows of groupeClasses, one per line with ten columns each, and on a pick stores
' the row index in numClasse and closes with OK.
Option Compare Text

Public Class Dialogchoixclasse

    Private Sub dialogchoixclasse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i, ii As Integer
        ListBox1.Items.Clear()
        ' Stops at the first empty row; row 0 is always listed. If row 3 is empty, rows 0 to 2
        ' show; if none is, i ends at 10.
        For i = 1 To 9
            If groupeClasses(i, 0) = Nothing Then Exit For
        Next
        For ii = 0 To i - 1
            ListBox1.Items.Add(groupeClasses(ii, 0) & "  " & groupeClasses(ii, 1) & "  " & groupeClasses(ii, 2) & "  " & groupeClasses(ii, 3) _
                               & "  " & groupeClasses(ii, 4) & "  " & groupeClasses(ii, 5) & "  " & groupeClasses(ii, 6) & "  " & groupeClasses(ii, 7) _
                               & "  " & groupeClasses(ii, 8) & "  " & groupeClasses(ii, 9))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then
            Beep()
            Exit Sub
        End If
        ' The list index matches the groupeClasses row because rows were added in order from 0.
        numClasse = ListBox1.SelectedIndex
        categorieAClasser = "toutes catégories"
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


End Class
