' Two HTML ranking pages are built by reading cells back from NationalPrincipal.DataGridView1, so
' the grid must already hold the matching ranking before either export runs. Each export first
' calls EnteteHTML, which starts the shared TempoHTML buffer and appends the race list through
' CoursesDuChampionnat. The export then adds a header row and one table row per grid row except
' the last, and SignatureHTML closes the page. The whole buffer is written in one WriteLine, and
' the file is then offered for display.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Text       ' pour encoding

Module NationalClassementHTM
    ''' <summary>
    ''' Module-level buffer for the page being built, shared by every Sub here; EnteteHTML restarts
    ''' it, so each export must call EnteteHTML before appending anything.
    ''' </summary>
    Dim TempoHTML As String

    Sub HTMLClassementNational(ByVal NomHTML As String, ByVal TitreHTML As String)
        ' déjà dans "cp850"   ( remplacer codes ascii par codes "balisables")
        Dim Sortie As StreamWriter = Nothing
        Try
            ' Append is False, so an existing file is overwritten; Encoding.Default is the system
            ' code page, which decides how accented text such as "Prénom" is stored.
            Sortie = New StreamWriter(NomHTML, False, System.Text.Encoding.Default)

            EnteteHTML(TitreHTML)
            ' Closes the paragraph that EnteteHTML leaves open around the title and race list.
            TempoHTML += "</P>"
            '---------------------------------------------------------------

            TempoHTML += "<table style=" & Chr(34) & "border-collapse: collapse; padding-left: 0; padding-right: 0" & Chr(34) & " bordercolor=" & Chr(34) & "#111111" & Chr(34) & " cellpadding=" & Chr(34) & "0" & Chr(34) & " cellspacing=" & Chr(34) & "0" & Chr(34) & "><tr bgcolor=" & Chr(34) & "#FF9933" & Chr(34) & ">"
            TempoHTML += "<TD><b> " & "Place" & " </font></td>"
            TempoHTML += "<TD><b> " & "Voile" & " </font></td>"
            TempoHTML += "<TD><b> " & "Prénom" & " </font></td>"
            TempoHTML += "<TD><b> " & "Nom" & " </font></td>"
            TempoHTML += "<TD><b> " & "Total" & " </font></td>"

            ' One header cell per race, numbered from 1; with 3 races the cells are -m1-, -m2- and
            ' -m3-.
            For i As Integer = 1 To NombreManchesWCN()
                TempoHTML += "<TD> " & "-m" & i & "-" & " </font></td>"
            Next

            TempoHTML += "<TD> " & " Pénal" & " </font></td>"
            TempoHTML += "<TD> " & " Ligue" & " </font></td>"
            TempoHTML += "<TD> " & " Catégorie" & " </font></td>"
            TempoHTML += "<TD><b> " & "Club" & " </b></font></td></tr>"

            ' With 8 races derniereColonne is 17. The loop copies cells 6 to 14, cell 15 is written in
            ' green, then cell 17 comes before cell 16.
            Dim derniereColonne As Integer = 9 + NombreManchesWCN()
            ' The loop stops at RowCount - 2, so the grid's last row is never exported. The first
            ' cell, under "Place", comes from grid column 1, and column 0 is not read.
            For Ligne As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 2
                TempoHTML += "<tr>"
                TempoHTML += "<TD><b>" & NationalPrincipal.DataGridView1(1, Ligne).Value & "</b></font></td>"

                For Colone As Integer = 2 To 4
                    TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(Colone, Ligne).Value & "</font></td>"
                Next

                TempoHTML += "<TD><b>" & NationalPrincipal.DataGridView1(5, Ligne).Value & "</b></font></td>"
                ' This loop copies columns 6 to 6 + races, which is races + 1 cells. Adding the
                ' five leading cells and the three trailing cells gives races + 9 cells per row,
                ' the same count as the header, so both have 17 cells with 8 races.
                For Colone As Integer = 6 To derniereColonne - 3
                    ' Only the grid cell's Aqua back colour carries this highlight into the page,
                    ' where it becomes blue text.
                    If NationalPrincipal.DataGridView1(Colone, Ligne).Style.BackColor = Color.Aqua Then
                        TempoHTML += "<TD><font color=#0000FF>" & NationalPrincipal.DataGridView1(Colone, Ligne).Value & "</font></td>"
                    Else
                        TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(Colone, Ligne).Value & "</font></td>"
                    End If
                Next

                TempoHTML += "<TD><b><font color=#006400>" & NationalPrincipal.DataGridView1(derniereColonne - 2, Ligne).Value & "</b></font></td>"
                TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(derniereColonne, Ligne).Value & "</font></td>"
                TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(derniereColonne - 1, Ligne).Value & "</font></td>"

            Next Ligne
            '---------------------------------------------------------------
            SignatureHTML()


            ' Nothing reaches the file before this line, so an exception earlier leaves the file
            ' created empty at the StreamWriter call.
            Sortie.WriteLine(TempoHTML)
            Application.DoEvents()
            Sortie.Close()
            MsgBox("Export terminé." & vbLf & "Fichier: " & NomHTML, MsgBoxStyle.Information)

            ' This call sits inside the Try, so a failure here is reported as an export problem
            ' even though the file is already written and closed.
            TryToDisplayGeneratedFile(NomHTML)

        Catch ex As Exception
            ' Any failure, including a bad race date in the header, is only reported in a message
            ' box and not rethrown; the file is released.
            If Sortie IsNot Nothing Then Sortie.Close()
            MsgBox("problème lors de l'exportation. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub EnteteHTML(ByVal Titrehtml As String)
        TempoHTML = vbNullString

        ' A plain assignment starts a fresh page and discards any text left from an earlier
        ' export.
        TempoHTML = "<html><head><title> Classement WindClasseLigue </title>"
        TempoHTML += "<STYLE type=" & Chr(34) & "text/css" & Chr(34) & " > "
        TempoHTML += "<!--"
        TempoHTML += "TD { border-top-style:solid;border-left-width:1; border-top-width:1; padding-left:3; padding-right:3;border-bottom-style:solid; border-bottom-width:1;height:30 ;font-family : Microsoft Sans Serif; font-size : 70%; text-align: center ; bordercolordark=" & Chr(34) & "#000000" & Chr(34) & " bordercolor=" & Chr(34) & "#000000" & Chr(34) & " }"
        TempoHTML += "P { border-left-width:1;font-family : Arial; font-size : 130%; text-align: left}"
        TempoHTML += ".marge120 {margin-left: 120px;}"
        TempoHTML += ".marge30 {margin-left: 30px;}"
        TempoHTML += "-->"
        TempoHTML += "</STYLE>"
        TempoHTML += "</head><body>"

        ' Opens a centred layout table whose cell holds the title paragraph; the callers close
        ' that paragraph right after this Sub returns.
        TempoHTML += "<TABLE WIDTH=" & Chr(34) & "75%" & Chr(34) & " ALIGN=" & Chr(34) & "center" & Chr(34) & "><TR><TD><P>"

        TempoHTML += "Classement National des Pilotes    " & My.Settings.PeriodeChampionnat & " </br></br>"
        TempoHTML += "<b>" & Titrehtml & "</b>"

        ' pour compléter le titre
        CoursesDuChampionnat()

    End Sub

    Private Sub SignatureHTML()
        TempoHTML += "</table><div align = left><font size=" & Chr(34) & "1" & Chr(34) & " face=" & Chr(34) & "Arial" & Chr(34) & ">"
        TempoHTML += Now.ToString("d/MM/yy") & " - " & Now.ToString("HH:mm") & "&nbsp;----&nbsp; WindClasseLigue - Paul Mercier -  FEXE</div></font></br></table></body>"
    End Sub

    Private Sub CoursesDuChampionnat()
        'Tempohtml vient de l'entete !!!

        For i As Integer = 0 To NombreCompetitionsWCN() - 1
            ' Slots holding Nothing are skipped, so gaps in nationalLieuxCourses add no line. Each
            ' filled slot gives its place, its date as d/MM/yy through CDate, and its race count.
            If nationalLieuxCourses(i, 0) Is Nothing Then
            Else
                TempoHTML += "<div align = center>" & nationalLieuxCourses(i, 0) & "  " & _
                    CDate(nationalLieuxCourses(i, 1)).ToString("d/MM/yy") & "  " & _
                    nationalLieuxCourses(i, 2) & " manches </div>"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exports whatever AffichageParClubs last put in the grid: for each club, one row with place,
    ''' name and total, then three pilot or "absent" rows, then a blank row.
    ''' </summary>
    Sub HTMLClassementNationalEquipe(ByVal NomHTML As String, ByVal TitreHTML As String)
        'on utilse l'affichage du classement des clubs donc déjà fait
        Dim Sortie As StreamWriter = Nothing
        Try
            Sortie = New StreamWriter(NomHTML, False, System.Text.Encoding.Default)

            EnteteHTML(TitreHTML)
            TempoHTML += "</P>"
            '---------------------------------------------------------------

            TempoHTML += "<table style=" & Chr(34) & "border-collapse: collapse; padding-left: 0; padding-right: 0" & Chr(34) & " bordercolor=" & Chr(34) & "#111111" & Chr(34) & " cellpadding=" & Chr(34) & "0" & Chr(34) & " cellspacing=" & Chr(34) & "0" & Chr(34) & "><tr bgcolor=" & Chr(34) & "#FF9933" & Chr(34) & ">"
            TempoHTML += "<TD><b> " & "Place" & " </font></td>"
            TempoHTML += "<TD><b> " & "Club" & " </font></td>"
            TempoHTML += "<TD><b> " & "Points" & " </b></font></td></tr>"

            ' As in the pilot export, the grid's last row is left out.
            For Ligne As Integer = 0 To NationalPrincipal.DataGridView1.RowCount - 2
                TempoHTML += "<tr>"

                ' Pilot rows have an empty string in column 0 and blank separator rows have no
                ' value there. Both match the first case, because VB compares a string with
                ' Nothing as if it were empty. Only club rows, which carry a place number, go to
                ' the bold branch.
                Select Case CStr(NationalPrincipal.DataGridView1(0, Ligne).Value)

                    Case Is = Nothing
                        TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(0, Ligne).Value & "</font></td>"
                        TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(1, Ligne).Value & "</font></td>"
                        TempoHTML += "<TD>" & NationalPrincipal.DataGridView1(2, Ligne).Value & "</font></td>"

                    Case Is <> Nothing
                        TempoHTML += "<TD><b>" & NationalPrincipal.DataGridView1(0, Ligne).Value & "</b></font></td>"
                        TempoHTML += "<TD><b>" & NationalPrincipal.DataGridView1(1, Ligne).Value & "</b></font></td>"
                        TempoHTML += "<TD><b>" & NationalPrincipal.DataGridView1(2, Ligne).Value & "</b></font></td>"
                End Select

            Next Ligne
            '---------------------------------------------------------------
            SignatureHTML()


            Sortie.WriteLine(TempoHTML)
            Application.DoEvents()
            Sortie.Close()
            MsgBox("Export terminé." & vbLf & "Fichier: " & NomHTML, MsgBoxStyle.Information)
            TryToDisplayGeneratedFile(NomHTML)
        Catch ex As Exception
            If Sortie IsNot Nothing Then Sortie.Close()
            MsgBox("problème lors de l'exportation. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Module
