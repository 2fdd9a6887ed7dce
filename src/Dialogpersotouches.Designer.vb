<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialogpersotouches
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxNomLigue = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxPeriode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericCourses = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericManches = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxLanceAutoApp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAfficheRepDest = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxRegle = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nom de la ligue :"
        '
        'TextBoxNomLigue
        '
        Me.TextBoxNomLigue.Location = New System.Drawing.Point(200, 12)
        Me.TextBoxNomLigue.Name = "TextBoxNomLigue"
        Me.TextBoxNomLigue.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxNomLigue.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Période du championnat :"
        '
        'TextBoxPeriode
        '
        Me.TextBoxPeriode.Location = New System.Drawing.Point(200, 40)
        Me.TextBoxPeriode.Name = "TextBoxPeriode"
        Me.TextBoxPeriode.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxPeriode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nombre maximum de compétitions :"
        '
        'NumericCourses
        '
        Me.NumericCourses.Location = New System.Drawing.Point(300, 68)
        Me.NumericCourses.Name = "NumericCourses"
        Me.NumericCourses.Size = New System.Drawing.Size(60, 20)
        Me.NumericCourses.TabIndex = 5
        Me.NumericCourses.Minimum = New Decimal(1)
        Me.NumericCourses.Maximum = New Decimal(10)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nombre maximum de manches par compétition :"
        '
        'NumericManches
        '
        Me.NumericManches.Location = New System.Drawing.Point(300, 96)
        Me.NumericManches.Name = "NumericManches"
        Me.NumericManches.Size = New System.Drawing.Size(60, 20)
        Me.NumericManches.TabIndex = 7
        Me.NumericManches.Minimum = New Decimal(1)
        Me.NumericManches.Maximum = New Decimal(20)
        '
        'CheckBoxLanceAutoApp
        '
        Me.CheckBoxLanceAutoApp.AutoSize = True
        Me.CheckBoxLanceAutoApp.Location = New System.Drawing.Point(15, 126)
        Me.CheckBoxLanceAutoApp.Name = "CheckBoxLanceAutoApp"
        Me.CheckBoxLanceAutoApp.TabIndex = 8
        Me.CheckBoxLanceAutoApp.Text = "Ouvrir le fichier exporté"
        '
        'CheckBoxAfficheRepDest
        '
        Me.CheckBoxAfficheRepDest.AutoSize = True
        Me.CheckBoxAfficheRepDest.Location = New System.Drawing.Point(15, 150)
        Me.CheckBoxAfficheRepDest.Name = "CheckBoxAfficheRepDest"
        Me.CheckBoxAfficheRepDest.TabIndex = 9
        Me.CheckBoxAfficheRepDest.Text = "Afficher le répertoire du fichier exporté"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Résultats retirés :"
        '
        'ComboBoxRegle
        '
        Me.ComboBoxRegle.Location = New System.Drawing.Point(120, 177)
        Me.ComboBoxRegle.Name = "ComboBoxRegle"
        Me.ComboBoxRegle.Size = New System.Drawing.Size(300, 21)
        Me.ComboBoxRegle.TabIndex = 11
        Me.ComboBoxRegle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRegle.Items.AddRange(New Object() {"1/4 des manches sous 8 manches, 2 à partir de 8", "1/4 des manches", "(manches + 2) / 6"})
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(272, 215)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(70, 23)
        Me.OK_Button.TabIndex = 12
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(350, 215)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(70, 23)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "Annuler"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Dialogpersotouches
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 250)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxNomLigue)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxPeriode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericCourses)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericManches)
        Me.Controls.Add(Me.CheckBoxLanceAutoApp)
        Me.Controls.Add(Me.CheckBoxAfficheRepDest)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxRegle)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialogpersotouches"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Paramètres"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNomLigue As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPeriode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericCourses As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericManches As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxLanceAutoApp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAfficheRepDest As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRegle As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
