Imports System.Reflection
Imports System.Threading

' The program keeps its state in modules: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's code on one thread with a message loop, as the program does, and answers its
''' modal dialogs so that no message box stops a test.
''' </summary>
Public Module Ecran
    Private hote As Form
    ''' <summary>Text of each modal dialog answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers to the next dialogs; when empty, Yes, OK or the dialog's OK_Button.</summary>
    Public ReadOnly Reponses As New Queue(Of DialogResult)
    ''' <summary>Path typed into the next file dialog.</summary>
    Public ReadOnly Fichiers As New Queue(Of String)
    ''' <summary>What to do with the next dialogs of the program, in place of the default answer.</summary>
    Public ReadOnly Actions As New Queue(Of Action(Of Form))

    ''' <summary>Empties the league, the national ranking and the loaded competition, closes the windows.</summary>
    Public Sub Remise()
        Executer(Sub()
                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                         If f IsNot hote Then f.Close()
                     Next
                     ReDim ligueInscrits(10, NM_INSCRITS)
                     ReDim ligueManches(NM_INSCRITS, nbMaxCourses, nbMaxManchesCourse)
                     ReDim ligueLieuxCourses(nbMaxCourses, 3)
                     ReDim nationalInscrits(10, NM_INSCRITS)
                     ReDim nationalManches(NM_INSCRITS, nbMaxCourses, nbMaxManchesCourse)
                     ReDim nationalLieuxCourses(nbMaxCourses, 3)
                     optRegleChar = 0
                     MyProject.Forms.identitecompet.razcompetition()
                     WindowsApplication1.Settings.Default.LanceAutoApp = False
                     WindowsApplication1.Settings.Default.AfficheRepDest = False
                     LigneDeCommande()
                 End Sub)
        Messages.Clear()
    End Sub

    ''' <summary>The arguments that My.Application.CommandLineArgs gives the program (one per thread: call it in Executer).</summary>
    Public Sub LigneDeCommande(ParamArray arguments() As String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(WindowsApplication1.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(arguments))
    End Sub

    ''' <summary>The text of each cell of a grid row.</summary>
    Public Function Ligne(grille As DataGridView, rang As Integer) As String()
        Return grille.Rows(rang).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()
    End Function

    Public Sub Executer(action As Action)
        If hote Is Nothing Then
            Dim pret As New ManualResetEvent(False)
            Dim fil As New Thread(Sub()
                                      hote = New Form()
                                      Dim poignee As IntPtr = hote.Handle
                                      Dim minuteur As New System.Windows.Forms.Timer With {.Interval = 100}
                                      AddHandler minuteur.Tick, AddressOf Repondre
                                      minuteur.Start()
                                      pret.Set()
                                      Application.Run()
                                  End Sub)
            fil.SetApartmentState(ApartmentState.STA)
            fil.IsBackground = True
            fil.Start()
            pret.WaitOne()
        End If
        Dim erreur As Exception = Nothing
        hote.Invoke(New MethodInvoker(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              erreur = ex
                                          End Try
                                      End Sub))
        If erreur IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(erreur).Throw()
    End Sub

    ''' <summary>A mouse click on a grid's cell, or on its row header for column -1, where the user makes it.</summary>
    Public Sub Cliquer(grille As DataGridView, colonne As Integer, rang As Integer, bouton As MouseButtons)
        Dim ligne = grille.GetRowDisplayRectangle(rang, False)
        Dim x = If(colonne = -1, grille.RowHeadersWidth \ 2, grille.GetColumnDisplayRectangle(colonne, False).X + 2)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grille, {New MouseEventArgs(bouton, 1, x, ligne.Y + ligne.Height \ 2, 0)})
    End Sub

    ''' <summary>Text typed into a grid's cell, then a key, through the grid's own key processing.</summary>
    Public Sub Taper(grille As DataGridView, colonne As Integer, rang As Integer, texte As String, touche As Keys)
        grille.CurrentCell = grille(colonne, rang)
        grille.BeginEdit(True)
        grille.EditingControl.Text = texte
        GetType(DataGridView).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grille, {touche})
        Application.DoEvents()
    End Sub

    Private Iterator Function Controles(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each enfant As Control In Controles(c)
                Yield enfant
            Next
        Next
    End Function

    Private ReadOnly vus As New Dictionary(Of Form, Integer)

    ''' <summary>
    ''' Each tick answers the modal dialogs shown. The answer is posted, so that a dialog that the
    ''' answer opens is answered in turn.
    ''' </summary>
    Private Sub Repondre(sender As Object, e As EventArgs)
        For Each ferme As Form In vus.Keys.Where(Function(f) Not f.Visible).ToList()
            vus.Remove(ferme)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim compte As Integer
            vus.TryGetValue(f, compte)
            vus(f) = compte + 1
            ' A file dialog is answered once it has settled, with the next path of Fichiers.
            Dim fichier As ComboBox = Controles(f).OfType(Of ComboBox).Where(Function(c) c.GetType() Is GetType(ComboBox)).Skip(1).FirstOrDefault()
            If compte <> If(fichier Is Nothing, 0, 5) Then Continue For
            Dim reponse As Action
            If Actions.Count > 0 AndAlso fichier Is Nothing Then
                Dim faire = Actions.Dequeue()
                reponse = Sub() faire(f)
            Else
                If fichier IsNot Nothing Then fichier.Text = Fichiers.Dequeue()
                Dim champ As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(champ Is Nothing, f.Text, CStr(champ.GetValue(f))))
                Dim voulus As String() = {"OK_Button", "Yes", "OK", "Save", "Open"}
                If Reponses.Count > 0 Then voulus = {Reponses.Dequeue().ToString()}
                Dim bouton As Button = Controles(f).OfType(Of Button).FirstOrDefault(Function(b) voulus.Contains(b.Name) OrElse voulus.Contains(b.Text.Replace("&", "")) OrElse voulus.Contains(b.DialogResult.ToString()))
                If bouton IsNot Nothing Then reponse = Sub() bouton.PerformClick() Else reponse = Sub() f.Close()
            End If
            hote.BeginInvoke(reponse)
        Next
    End Sub

End Module
