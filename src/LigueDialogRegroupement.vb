''' <summary>
''' Two handlers set DialogResult to OK or Cancel and close the form, so ShowDialog returns the
''' user's choice to the caller; the Load handler does nothing.
''' </summary>
Public Class LigueDialogRegroupement

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub LigueDialogRegroupement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
