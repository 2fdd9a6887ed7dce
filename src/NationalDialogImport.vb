''' <summary>
''' Dialog whose text box, filled on load, tells the user to import into an empty file. The data
''' must follow the column order of a pilot XLS export; Place and Total may be wrong because they
''' are recalculated, and Ligue, Catégorie and Club may be empty but must be selected. OK sets the
''' OK result and closes the form, then calls NationalImportXLS.CollerImportNationalXLS. Cancel only
''' sets the Cancel result and closes.
''' </summary>
Public Class NationalDialogImport

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        NationalImportXLS.CollerImportNationalXLS()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NationalDialogImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.Text = " - Effectuer cet import vers un fichier WCN vide." & vbCr & vbCr _
                            & " - Les données à importer doivent être dans l’ordre que l’on trouve dans un « export vers fichier XLS » de WCN :" & vbCr _
                            & "« Place » « Voile » « Prénom » « Nom » « Total » « une colonne par manche » « Pénalités » « Ligue » « Catégorie » « Club »." _
                            & vbCr & vbCr & vbCr _
                            & " - Les colonnes « Place » et « Total » peuvent être vides ou mal renseignées, elles sont recalculées par WCN." _
                            & vbCr & vbCr _
                            & " - Les colonnes « Ligue » « Catégorie »  et « Club » peuvent être vides, mais doivent figurer dans la sélection."

    End Sub
End Class
