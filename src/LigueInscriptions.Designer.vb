<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LigueInscriptions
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
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ModifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercherremplacerDansUneColonneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatégoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClubsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(21, 36)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(861, 610)
        Me.DataGridView1.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifierToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(892, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ModifierToolStripMenuItem
        '
        Me.ModifierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RechercherremplacerDansUneColonneToolStripMenuItem})
        Me.ModifierToolStripMenuItem.Name = "ModifierToolStripMenuItem"
        Me.ModifierToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.ModifierToolStripMenuItem.Text = "Modifier"
        '
        'RechercherremplacerDansUneColonneToolStripMenuItem
        '
        Me.RechercherremplacerDansUneColonneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CatégoriesToolStripMenuItem, Me.ClubsToolStripMenuItem, Me.ClassesToolStripMenuItem})
        Me.RechercherremplacerDansUneColonneToolStripMenuItem.Name = "RechercherremplacerDansUneColonneToolStripMenuItem"
        Me.RechercherremplacerDansUneColonneToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.RechercherremplacerDansUneColonneToolStripMenuItem.Text = "Rechercher-remplacer dans une colonne"
        '
        'CatégoriesToolStripMenuItem
        '
        Me.CatégoriesToolStripMenuItem.Name = "CatégoriesToolStripMenuItem"
        Me.CatégoriesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CatégoriesToolStripMenuItem.Text = "Catégories"
        '
        'ClubsToolStripMenuItem
        '
        Me.ClubsToolStripMenuItem.Name = "ClubsToolStripMenuItem"
        Me.ClubsToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ClubsToolStripMenuItem.Text = "Clubs"
        '
        'ClassesToolStripMenuItem
        '
        Me.ClassesToolStripMenuItem.Name = "ClassesToolStripMenuItem"
        Me.ClassesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ClassesToolStripMenuItem.Text = "Classes"
        '
        'LigueInscriptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 759)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "LigueInscriptions"
        Me.Text = "LigueInscriptions"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ModifierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RechercherremplacerDansUneColonneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatégoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClubsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
