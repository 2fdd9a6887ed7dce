Option Compare Text

''' <summary>
''' "Paramètres": the league's name and period, the limits of competitions and races, what to do
''' with an exported file, and the discard rule optRegleChar.
''' </summary>
Public Class Dialogpersotouches

    ''' <summary>
    ''' Each control shows its stored setting; optRegleChar comes from memory rather than
    ''' My.Settings, and its value picks the item of ComboBoxRegle by position.
    ''' </summary>
    Private Sub Dialogpersotouches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxNomLigue.Text = My.Settings.NomLigue
        TextBoxPeriode.Text = My.Settings.PeriodeChampionnat
        ' A stored value outside the control's Minimum to Maximum range makes this assignment
        ' throw.
        NumericCourses.Value = My.Settings.nbMaxCourses
        NumericManches.Value = My.Settings.nbMaxManchesCourse
        CheckBoxLanceAutoApp.Checked = My.Settings.LanceAutoApp
        CheckBoxAfficheRepDest.Checked = My.Settings.AfficheRepDest
        ComboBoxRegle.SelectedIndex = optRegleChar
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.NomLigue = TextBoxNomLigue.Text
        My.Settings.PeriodeChampionnat = TextBoxPeriode.Text
        My.Settings.nbMaxCourses = CInt(NumericCourses.Value)
        My.Settings.nbMaxManchesCourse = CInt(NumericManches.Value)
        My.Settings.LanceAutoApp = CheckBoxLanceAutoApp.Checked
        My.Settings.AfficheRepDest = CheckBoxAfficheRepDest.Checked
        ' The settings are saved first, then copied into the shared limits that ChargerFichier
        ' uses to size the league arrays.
        My.Settings.Save()
        nbMaxCourses = My.Settings.nbMaxCourses
        nbMaxManchesCourse = My.Settings.nbMaxManchesCourse
        ' The discard rule is set without going through My.Settings; Cancel leaves the settings,
        ' the limits and the rule unchanged.
        optRegleChar = ComboBoxRegle.SelectedIndex
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
