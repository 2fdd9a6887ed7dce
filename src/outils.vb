''' <summary>
''' Hides the mouse pointer, or restores and shows the default one.
''' </summary>
Module outils

    Public Sub curseurstop()
        Cursor.Hide()
    End Sub

    Public Sub curseurstart()
        Cursor.Current = Cursors.Default
        Cursor.Show()
    End Sub


End Module
