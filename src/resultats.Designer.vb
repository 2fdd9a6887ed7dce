<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class resultats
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(resultats))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ExporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopierLaListeDansLePressePapierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CréerFichierExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersFichierTXTséparateurTabulationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemiseÀZéroPoulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjouterLaPouleEnCoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterLaCompilationDesPoulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog3 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog4 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SunkenHorizontal
        Me.DataGridView1.Location = New System.Drawing.Point(12, 106)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(900, 533)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.Text = "DataGridView1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(138, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, "Catégorie(s) sélectionnée(s)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(559, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, "Classe(s) sélectionnée(s)")
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 36)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(120, 56)
        Me.ListBox1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ListBox1, "catégorie(s) affichée(s)")
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(433, 36)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox2.Size = New System.Drawing.Size(120, 56)
        Me.ListBox2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(138, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, "Nombre de pilotes dans la sélection de classe(s) et catégorie(s) retenue(s)")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(283, 278)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(394, 24)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 12
        Me.ProgressBar1.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(638, 79)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Indi&viduel"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(726, 79)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "par E&quipe"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 50000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(616, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 38)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExporterToolStripMenuItem, Me.PoulesToolStripMenuItem, Me.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1026, 24)
        Me.MenuStrip1.TabIndex = 27
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ExporterToolStripMenuItem
        '
        Me.ExporterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierLaListeDansLePressePapierToolStripMenuItem, Me.ToolStripSeparator1, Me.CréerFichierExcelToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.PageWebToolStripMenuItem, Me.VersFichierTXTséparateurTabulationToolStripMenuItem})
        Me.ExporterToolStripMenuItem.Name = "ExporterToolStripMenuItem"
        Me.ExporterToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ExporterToolStripMenuItem.Text = "Exporter"
        '
        'CopierLaListeDansLePressePapierToolStripMenuItem
        '
        Me.CopierLaListeDansLePressePapierToolStripMenuItem.Name = "CopierLaListeDansLePressePapierToolStripMenuItem"
        Me.CopierLaListeDansLePressePapierToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.CopierLaListeDansLePressePapierToolStripMenuItem.Text = "copier la liste dans le presse papier"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(279, 6)
        '
        'CréerFichierExcelToolStripMenuItem
        '
        Me.CréerFichierExcelToolStripMenuItem.Name = "CréerFichierExcelToolStripMenuItem"
        Me.CréerFichierExcelToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.CréerFichierExcelToolStripMenuItem.Text = "Créer un fichier &Excel ( .XLS )"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem1.Text = "Créer un fichier &OpenOffice Calc ( .ODS )"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(279, 6)
        '
        'PageWebToolStripMenuItem
        '
        Me.PageWebToolStripMenuItem.Name = "PageWebToolStripMenuItem"
        Me.PageWebToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.PageWebToolStripMenuItem.Text = "Créer une page &Web ( .HTM )"
        '
        'VersFichierTXTséparateurTabulationToolStripMenuItem
        '
        Me.VersFichierTXTséparateurTabulationToolStripMenuItem.Name = "VersFichierTXTséparateurTabulationToolStripMenuItem"
        Me.VersFichierTXTséparateurTabulationToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.VersFichierTXTséparateurTabulationToolStripMenuItem.Text = "Créer un fichier &Texte ( .TXT ou .CSV ) "
        Me.VersFichierTXTséparateurTabulationToolStripMenuItem.ToolTipText = "TXT avec sépateur tabulation - CSV avec séparateur point-virgule. "
        '
        'PoulesToolStripMenuItem
        '
        Me.PoulesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemiseÀZéroPoulesToolStripMenuItem, Me.AjouterLaPouleEnCoursToolStripMenuItem, Me.ExporterLaCompilationDesPoulesToolStripMenuItem})
        Me.PoulesToolStripMenuItem.Name = "PoulesToolStripMenuItem"
        Me.PoulesToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.PoulesToolStripMenuItem.Text = "Poules"
        Me.PoulesToolStripMenuItem.Visible = False
        '
        'RemiseÀZéroPoulesToolStripMenuItem
        '
        Me.RemiseÀZéroPoulesToolStripMenuItem.Name = "RemiseÀZéroPoulesToolStripMenuItem"
        Me.RemiseÀZéroPoulesToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.RemiseÀZéroPoulesToolStripMenuItem.Text = "remise à zéro Poules"
        '
        'AjouterLaPouleEnCoursToolStripMenuItem
        '
        Me.AjouterLaPouleEnCoursToolStripMenuItem.Name = "AjouterLaPouleEnCoursToolStripMenuItem"
        Me.AjouterLaPouleEnCoursToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.AjouterLaPouleEnCoursToolStripMenuItem.Text = "ajouter la poule en cours"
        '
        'ExporterLaCompilationDesPoulesToolStripMenuItem
        '
        Me.ExporterLaCompilationDesPoulesToolStripMenuItem.Name = "ExporterLaCompilationDesPoulesToolStripMenuItem"
        Me.ExporterLaCompilationDesPoulesToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ExporterLaCompilationDesPoulesToolStripMenuItem.Text = "exporter la compilation des poules"
        '
        'AjouterCetteCourseAuClassementDeLigueToolStripMenuItem
        '
        Me.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem.Name = "AjouterCetteCourseAuClassementDeLigueToolStripMenuItem"
        Me.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem.Size = New System.Drawing.Size(238, 20)
        Me.AjouterCetteCourseAuClassementDeLigueToolStripMenuItem.Text = "ajouter cette sélection au classement de ligue"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "htm"
        Me.SaveFileDialog1.Filter = "fichier web *. htm |*.htm"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "xls"
        Me.SaveFileDialog2.Filter = "fichier Excel *. xls |*.xls"
        '
        'SaveFileDialog3
        '
        Me.SaveFileDialog3.DefaultExt = "ods"
        Me.SaveFileDialog3.Filter = "fichier Calc *. ods |*.ods"
        '
        'SaveFileDialog4
        '
        Me.SaveFileDialog4.DefaultExt = "xml"
        Me.SaveFileDialog4.Filter = "fichier XML *. xml |*.xml"
        '
        'resultats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.ClientSize = New System.Drawing.Size(1026, 642)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "resultats"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Edition d'un résultat de WindPointage pour import dans WindClasseLigue"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ExporterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersFichierTXTséparateurTabulationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopierLaListeDansLePressePapierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemiseÀZéroPoulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AjouterLaPouleEnCoursToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExporterLaCompilationDesPoulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CréerFichierExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog3 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveFileDialog4 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents AjouterCetteCourseAuClassementDeLigueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
