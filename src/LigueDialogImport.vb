' Shows import instructions. On OK, it sets the OK result, closes, and then runs
' LigueImportXLS.CollerImportLigueXLS; Cancel only sets its result and closes.
Option Compare Text
Public Class LigueDialogImport
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

        LigueImportXLS.CollerImportLigueXLS()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LigueDialogImport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The order listed here, with Pénalités, then Catégorie, then Club after the race columns,
        ' is the sheet order written by ExporterWCLXLS in LigueClassementXLS.
        RichTextBox1.Text = " - Effectuer cet import vers un fichier WCL vide." & vbCr & _
            vbCr & " - Les données à importer doivent être dans l’ordre que l’on trouve dans un " & _
             "« export vers fichier XLS » de WCL :" & vbCr & _
          "« Place » « Voile » « Prénom » « Nom » « Total » « une colonne par manche » « Pénalités »" & _
                            " « Catégorie » « Club »." & vbCr & vbCr & vbCr & _
          " - Les colonnes « Place » et « Total » peuvent être vides ou mal renseignées, elles sont recalculées par WCL." & vbCr & vbCr & _
          " - Les colonnes « Catégorie »  et « Club » peuvent être vides, mais doivent figurer dans la sélection."

    End Sub
End Class
