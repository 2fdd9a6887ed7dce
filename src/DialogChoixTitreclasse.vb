Option Compare Text

''' <summary>
''' Title of an export: written into the sheet or page, and proposed as the file name.
''' </summary>
Public Class DialogChoixTitreclasse

    ''' <summary>
    ''' The list is rebuilt from the comma-separated setting on every load, with each entry trimmed
    ''' and blank entries dropped: " A, ,B " gives the two items "A" and "B".
    ''' </summary>
    Private Sub DialogChoixTitreclasse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        For Each titre As String In My.Settings.ClassesEtCategories.Split(","c)
            If titre.Trim(" "c) <> "" Then ComboBox1.Items.Add(titre.Trim(" "c))
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The combo box text is taken, so a title typed by hand is kept too; NomFichierSeul is the
        ' shared value the export menus read once this dialog returns OK.
        NomFichierSeul = ComboBox1.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
