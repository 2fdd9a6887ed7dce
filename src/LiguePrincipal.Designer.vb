<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiguePrincipal
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerSousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FichierWindPointageWpfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterUneSélectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InscritsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersFichierXLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersHtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatistiquesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombienDePToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombienDeManchesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombienDePilotesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombienToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombienDeManchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDesInscritsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReClasserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParamètresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÀProposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.InscritsToolStripMenuItem, Me.ExporterToolStripMenuItem, Me.StatistiquesToolStripMenuItem, Me.OutilsToolStripMenuItem, Me.AideToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1012, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.OuvrirToolStripMenuItem.Name = "OuvrirToolStripMenuItem"
        Me.OuvrirToolStripMenuItem.Text = "Ouvrir un classement de ligue ( .wcl )"
        Me.EnregistrerSousToolStripMenuItem.Name = "EnregistrerSousToolStripMenuItem"
        Me.EnregistrerSousToolStripMenuItem.Text = "Enregistrer sous ( .wcl )"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.FichierWindPointageWpfToolStripMenuItem.Name = "FichierWindPointageWpfToolStripMenuItem"
        Me.FichierWindPointageWpfToolStripMenuItem.Text = "Ajouter une course : fichier WindPointage ( .wpf )"
        Me.ImporterUneSélectionToolStripMenuItem.Name = "ImporterUneSélectionToolStripMenuItem"
        Me.ImporterUneSélectionToolStripMenuItem.Text = "Importer une sélection de tableur"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvrirToolStripMenuItem, Me.EnregistrerSousToolStripMenuItem, Me.ToolStripSeparator1, Me.FichierWindPointageWpfToolStripMenuItem, Me.ImporterUneSélectionToolStripMenuItem, Me.ToolStripSeparator2, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Text = "Fichier"
        Me.InscritsToolStripMenuItem.Name = "InscritsToolStripMenuItem"
        Me.InscritsToolStripMenuItem.Text = "Inscrits"
        Me.VersFichierXLSToolStripMenuItem.Name = "VersFichierXLSToolStripMenuItem"
        Me.VersFichierXLSToolStripMenuItem.Text = "vers fichier Excel ( .XLS )"
        Me.VersHtmlToolStripMenuItem.Name = "VersHtmlToolStripMenuItem"
        Me.VersHtmlToolStripMenuItem.Text = "vers page Web ( .HTM )"
        Me.ExporterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersFichierXLSToolStripMenuItem, Me.VersHtmlToolStripMenuItem})
        Me.ExporterToolStripMenuItem.Name = "ExporterToolStripMenuItem"
        Me.ExporterToolStripMenuItem.Text = "Exporter"
        Me.CombienDePToolStripMenuItem.Name = "CombienDePToolStripMenuItem"
        Me.CombienDePToolStripMenuItem.Text = "Combien de compétitions ?"
        Me.CombienDeManchesToolStripMenuItem1.Name = "CombienDeManchesToolStripMenuItem1"
        Me.CombienDeManchesToolStripMenuItem1.Text = "Combien de manches ?"
        Me.CombienDePilotesToolStripMenuItem1.Name = "CombienDePilotesToolStripMenuItem1"
        Me.CombienDePilotesToolStripMenuItem1.Text = "Combien de pilotes ?"
        Me.CombienToolStripMenuItem.Name = "CombienToolStripMenuItem"
        Me.CombienToolStripMenuItem.Text = "Combien de clubs ?"
        Me.CombienDeManchesToolStripMenuItem.Name = "CombienDeManchesToolStripMenuItem"
        Me.CombienDeManchesToolStripMenuItem.Text = "Nombre total de manches"
        Me.StatistiquesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CombienDePToolStripMenuItem, Me.CombienDeManchesToolStripMenuItem1, Me.CombienDePilotesToolStripMenuItem1, Me.CombienToolStripMenuItem, Me.CombienDeManchesToolStripMenuItem})
        Me.StatistiquesToolStripMenuItem.Name = "StatistiquesToolStripMenuItem"
        Me.StatistiquesToolStripMenuItem.Text = "Statistiques"
        Me.ListeDesInscritsToolStripMenuItem.Name = "ListeDesInscritsToolStripMenuItem"
        Me.ListeDesInscritsToolStripMenuItem.Text = "Liste des inscrits"
        Me.ReClasserToolStripMenuItem.Name = "ReClasserToolStripMenuItem"
        Me.ReClasserToolStripMenuItem.Text = "Reclasser"
        Me.ParamètresToolStripMenuItem.Name = "ParamètresToolStripMenuItem"
        Me.ParamètresToolStripMenuItem.Text = "Paramètres"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem.Name = "InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem"
        Me.InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem.Text = "Installer l'icône du répertoire Classement Ligue sur le bureau"
        Me.InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem.Name = "InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem"
        Me.InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem.Text = "Installer l'icône du programme WindClasseLigue sur le bureau"
        Me.OutilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListeDesInscritsToolStripMenuItem, Me.ReClasserToolStripMenuItem, Me.ParamètresToolStripMenuItem, Me.ToolStripSeparator3, Me.InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem, Me.InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem})
        Me.OutilsToolStripMenuItem.Name = "OutilsToolStripMenuItem"
        Me.OutilsToolStripMenuItem.Text = "Outils"
        Me.ÀProposToolStripMenuItem.Name = "ÀProposToolStripMenuItem"
        Me.ÀProposToolStripMenuItem.Text = "À propos"
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Text = "Version"
        Me.AideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÀProposToolStripMenuItem, Me.VersionToolStripMenuItem})
        Me.AideToolStripMenuItem.Name = "AideToolStripMenuItem"
        Me.AideToolStripMenuItem.Text = "?"
        '
        'DataGridView1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 85)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(988, 513)
        Me.DataGridView1.TabIndex = 1
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Location = New System.Drawing.Point(678, 27)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(322, 52)
        Me.DataGridView2.TabIndex = 2
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "wcl"
        Me.OpenFileDialog1.Filter = "fichiers WindClasseLigue Fichier  ( *.wcl ) | *.wcl"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "wcl"
        Me.SaveFileDialog1.Filter = "fichiers WindClasseLigue Fichier  ( *.wcl ) | *.wcl"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(452, 50)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Individuel"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(556, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Par équipe"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'LiguePrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1012, 605)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "LiguePrincipal"
        Me.Text = "WindClasseLigue"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents OuvrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerSousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FichierWindPointageWpfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImporterUneSélectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InscritsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersFichierXLSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersHtmlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExporterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombienDePToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombienDeManchesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombienDePilotesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombienToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombienDeManchesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatistiquesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListeDesInscritsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReClasserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParamètresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InstallerIconeDuRépertoireClassementLigueSurLeBureauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallerIconeDuProgrammeWindClasseLigueSurLeBureauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutilsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÀProposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
