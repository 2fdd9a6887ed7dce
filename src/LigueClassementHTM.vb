' Exports the main window's grid as an HTML page, either the individual ranking or the club
' ranking built by LigueClassementClubs. Both public routines build the whole page in the
' module-level string TempoHTML. Each must call EnteteHTML first, because it resets that string
' before writing the head, the championship title and the list of races. Each then appends table
' rows read from DataGridView1, SignatureHTML closes the page, and the text goes to the file in a
' single WriteLine. A failure anywhere in this chain is reported in a message box.
Option Compare Text

Imports System.IO

Imports System.Text


Module LigueClassementHTM
    ''' <summary>
    ''' Page buffer shared by every routine here; only EnteteHTML resets it.
    ''' </summary>
    Dim TempoHTML As String

    Public Sub HTMLClassementLigue(ByVal NomHTML As String, ByVal TitreHTML As String)

        Dim SourceHTML As StreamWriter
        Dim x, y As Integer
        Dim MaxCol As Integer

        Try
            ' False overwrites an existing file, and Encoding.Default writes in the system's
            ' default code page.
            SourceHTML = New StreamWriter(NomHTML, False, System.Text.Encoding.Default)

            EnteteHTML(TitreHTML)

            TempoHTML += ("</P>")
            TempoHTML += ("<table style=""border-collapse: collapse; padding-left: 0; padding-right: 0"" bordercolor=""#111111"" cellpadding=""0"" cellspacing=""0""><tr bgcolor=""#FF9933"">")
            TempoHTML += ("<TD><b> Place </font></td>")
            TempoHTML += ("<TD><b> Voile </font></td>")
            TempoHTML += ("<TD><b> Prénom </font></td>")
            TempoHTML += ("<TD><b> Nom </font></td>")
            TempoHTML += ("<TD><b> Total </font></td>")


            For x = 1 To declarations.NombreManchesWCL()
                TempoHTML += ("<TD> -m") & x & ("- </font></td>")
            Next x

            TempoHTML += ("<TD>  Pénal </font></td>")
            TempoHTML += ("<TD>  Catégorie </font></td>")
            TempoHTML += ("<TD><b> Club </b></font></td></tr>")

            ' With N races the header has 5 + N + 3 cells, and MaxCol = 8 + N is the last grid
            ' column read.
            MaxCol = 8 + declarations.NombreManchesWCL()


            ' Stops one row before the last grid row; grid column 0 is not exported, so column 1
            ' fills Place.
            For x = 0 To LiguePrincipal.DataGridView1.RowCount - 2
                TempoHTML += ("<tr>")
                TempoHTML += ("<TD><b>") & CStr(LiguePrincipal.DataGridView1.Item(1, x).Value) & ("</b></font></td>")

                For y = 2 To 4
                    TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1.Item(y, x).Value) & ("</font></td>")
                Next y

                TempoHTML += ("<TD><b>") & CStr(LiguePrincipal.DataGridView1.Item(5, x).Value) & ("</b></font></td>")

                ' Columns 6 to MaxCol - 2 give N + 1 cells, which fall under the race headers and
                ' Pénal. With 5 races, MaxCol is 13, this loop reads columns 6 to 11, and columns
                ' 13 and then 12 fill Catégorie and Club. Cells shaded Aqua in the grid are
                ' written in blue.
                For y = 6 To MaxCol - 2
                    If LiguePrincipal.DataGridView1.Item(y, x).Style.BackColor = Color.Aqua Then
                        TempoHTML += ("<TD><font color=#0000FF>") & CStr(LiguePrincipal.DataGridView1.Item(y, x).Value) & ("</font></td>")
                    Else
                        TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1.Item(y, x).Value) & ("</font></td>")
                    End If
                Next y

                TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1.Item(MaxCol, x).Value) & ("</font></td>")
                TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1.Item(MaxCol - 1, x).Value) & ("</font></td>")

            Next x


            SignatureHTML()

            ' Nothing reaches the file before this line, so a failure while building the page
            ' leaves the file empty.
            SourceHTML.WriteLine(TempoHTML)

            System.Windows.Forms.Application.DoEvents()
            SourceHTML.Close()

            MsgBox(("Export terminé.") & (vbLf) & ("Fichier: ") & NomHTML, MsgBoxStyle.Information)


            declarations.TryToDisplayGeneratedFile(NomHTML)


        Catch ex As Exception
            ' Any failure, including a bad path or a missing grid column, ends up here as a
            ' message and is not rethrown; the file is released.
            If SourceHTML IsNot Nothing Then SourceHTML.Close()
            MsgBox(("problème lors de l'exportation. ") & ex.Message, MsgBoxStyle.Critical)

        End Try


    End Sub

    Private Sub EnteteHTML(ByVal Titrehtml As String)
        TempoHTML = Nothing
        ' Assigning instead of appending restarts the page, which is why each export calls this
        ' first.
        TempoHTML = ("<html><head><title> Classement") & (" WindClasseLigue ") & ("</title>")

        TempoHTML += ("<STYLE type=""text/css"" > ")
        TempoHTML += ("<!--")
        TempoHTML += ("TD { border-top-style:solid;border-left-width:1; border-top-width:1; padding-left:3; padding-right:3;border-bottom-style:solid; border-bottom-width:1;height:30 ;font-family : Microsoft Sans Serif; font-size : 70%; text-align: center ; bordercolordark=""#000000"" bordercolor=""#000000"" }")
        TempoHTML += ("P { border-left-width:1;font-family : Arial; font-size : 130%; text-align: left}")
        TempoHTML += (".marge120 {margin-left: 120px;}")
        TempoHTML += (".marge30 {margin-left: 30px;}")
        TempoHTML += ("-->")
        TempoHTML += ("</STYLE>")

        TempoHTML += ("</head><body>")


        TempoHTML += ("<TABLE WIDTH=""75%"" ALIGN=""center""><TR><TD><P>")

        ' The league name and the championship period come from the application settings.
        TempoHTML += ("Championnat de la Ligue ") & (My.Settings.NomLigue) & ("  ") & (My.Settings.PeriodeChampionnat) & (" </br></br>")
        TempoHTML += ("<b>") & (Titrehtml) & ("</b>")


        CoursesDuChampionnat()
    End Sub

    Private Sub SignatureHTML()

        ' Closes the table and stamps the footer with the current date and time.
        TempoHTML += ("</table><div align = left><font size=""1"" face=""Arial"">") & (Now.ToString("d/MM/yy")) & (" - ") & (Now.ToString("HH:mm")) & ("&nbsp;----&nbsp; WindClasseLigue - Paul Durand -  PRINEVEL</div></font></br></table></body>")

    End Sub
    Private Sub CoursesDuChampionnat()


        For x = 0 To NombreCompetitionsWCL() - 1
            ' Races without a place name are skipped. For the others, column 1 must parse as a
            ' date, and a failure there lands in the calling export's Catch.
            If ligueLieuxCourses(x, 0) IsNot Nothing Then
                TempoHTML += ("<div align = center>") & ligueLieuxCourses(x, 0) & ("  ") & CDate(ligueLieuxCourses(x, 1)).ToString("d/MM/yy") & ("  ") & ligueLieuxCourses(x, 2) & (" manches </div>")
            End If
        Next x
    End Sub


    Public Sub HTMLClassementLigueEquipe(ByVal NomHTML As String, ByVal TitreHTML As String)

        Dim SourceHTML As StreamWriter
        Dim x As Integer


        Try
            SourceHTML = New StreamWriter(NomHTML, False, System.Text.Encoding.Default)


            EnteteHTML(TitreHTML)

            TempoHTML += ("</P>")
            TempoHTML += ("<table style=""border-collapse: collapse; padding-left: 0; padding-right: 0"" bordercolor=""#111111"" cellpadding=""0"" cellspacing=""0""><tr bgcolor=""#FF9933"">")
            TempoHTML += ("<TD><b> Place </font></td>")
            TempoHTML += ("<TD><b> Club </font></td>")
            TempoHTML += ("<TD><b> Points </b></font></td></tr>")

            ' Reads the three columns that AffichageParClubs fills, over the same row range as the
            ' individual export.
            For x = 0 To LiguePrincipal.DataGridView1.RowCount - 2
                TempoHTML += ("<tr>")
                ' Under Option Compare Text an empty place cell equals Nothing, so registrant and
                ' separator rows are written plain, while club rows, which carry a place number,
                ' are written bold as in the grid.
                Select Case CStr(LiguePrincipal.DataGridView1(0, x).Value)
                    Case Nothing
                        TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1(0, x).Value) & ("</font></td>")
                        TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1(1, x).Value) & ("</font></td>")
                        TempoHTML += ("<TD>") & CStr(LiguePrincipal.DataGridView1(2, x).Value) & ("</font></td>")

                    Case Is <> Nothing
                        TempoHTML += ("<TD><b>") & CStr(LiguePrincipal.DataGridView1(0, x).Value) & ("</b></font></td>")
                        TempoHTML += ("<TD><b>") & CStr(LiguePrincipal.DataGridView1(1, x).Value) & ("</b></font></td>")
                        TempoHTML += ("<TD><b>") & CStr(LiguePrincipal.DataGridView1(2, x).Value) & ("</b></font></td>")

                End Select

            Next x


            SignatureHTML()

            SourceHTML.WriteLine(TempoHTML)

            System.Windows.Forms.Application.DoEvents()
            SourceHTML.Close()

            MsgBox(("Export terminé.") & (vbLf) & ("Fichier: ") & NomHTML, MsgBoxStyle.Information)


            declarations.TryToDisplayGeneratedFile(NomHTML)


        Catch ex As Exception
            If SourceHTML IsNot Nothing Then SourceHTML.Close()
            MsgBox(("problème lors de l'exportation. ") & ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub


End Module
