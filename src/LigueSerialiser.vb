Option Compare Text

Imports System.IO

''' <summary>
''' Saves and reloads the league (WCL) and national (WCN) data sets as SOAP files, then unpacks a
''' loaded set into the working arrays. Each set is one object array held in declarations. The
''' Sauver routines serialize it as it is, and the charger routines replace it with the file's
''' contents. A Deballer routine must then run to spread slots 0 to 2 into the entrants, race-place
''' and heat arrays. Errors are shown in a message box and never rethrown, so callers get no error
''' back.
''' </summary>
Module LigueSerialiser

    Public Sub SauverWCL(ByVal nomfichier As String)
        Try
            Dim mon_stream As Stream
            Dim mon_Format_Soap As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            ' File.Create replaces any existing file of that name before serialization starts.
            mon_stream = File.Create(nomfichier)
            mon_Format_Soap = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            Using mon_stream
                ' The whole ensembleWCL array is written as one object graph, so every object it
                ' references must be serializable, or the call throws and the catch reports it.
                mon_Format_Soap.Serialize(mon_stream, declarations.ensembleWCL)
                mon_stream.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

    Public Sub chargerWCL(ByVal nomfichier As String)

        Try
            Dim mon_Format_Soap As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            Dim mon_stream As Stream
            mon_Format_Soap = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            ' The TypesDesFichiers binder is asked to resolve each type name read from the file
            ' before the object is created.
            mon_Format_Soap.Binder = New TypesDesFichiers
            mon_stream = File.OpenRead(nomfichier)
            Using mon_stream
                ' The result replaces ensembleWCL outright, and DeballerWCL must then be called to
                ' push it into the league arrays.
                ensembleWCL = mon_Format_Soap.Deserialize(mon_stream)
                mon_stream.Close()
            End Using
            Application.DoEvents()
        Catch ex As Exception
            ' On any failure (opening, parsing or binding), ensembleWCL becomes a four-slot array
            ' whose slots are all Nothing.
            ensembleWCL = New Object(3) {}
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

    Public Sub SauverWCN(ByVal nomfichier As String)

        Try
            Dim mon_stream As Stream
            Dim mon_Format_Soap As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            mon_stream = File.Create(nomfichier)
            mon_Format_Soap = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            Using mon_stream
                mon_Format_Soap.Serialize(mon_stream, declarations.EnsembleWCN)
                mon_stream.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement National des Pilotes")
        End Try

    End Sub

    Public Sub chargerWCN(ByVal nomfichier As String)

        Try
            Dim mon_Format_Soap As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            Dim mon_stream As Stream
            mon_Format_Soap = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            mon_Format_Soap.Binder = New TypesDesFichiers
            mon_stream = File.OpenRead(nomfichier)
            Using mon_stream
                EnsembleWCN = mon_Format_Soap.Deserialize(mon_stream)
                mon_stream.Close()
            End Using
            Application.DoEvents()

        Catch ex As Exception
            EnsembleWCN = New Object(3) {}
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

    ''' <summary>
    ''' Unpacks ensembleWCL, as chargerWCL read it, into the league arrays.
    ''' </summary>
    Public Sub DeballerWCL()
        ligueInscrits = ensembleWCL(0)            ' remplit les données générales
        Application.DoEvents()
        ligueLieuxCourses = ensembleWCL(1)
        Application.DoEvents()
        ligueManchesImport = ensembleWCL(2)          ' doit passer par tableau intermediare pour pouvoir etre serialisé

        Dim Borne1, Borne2, Borne3 As Integer

        ' These are upper bounds, not lengths: an import dimensioned (60, 8, 12) gives Borne1 =
        ' 60, Borne2 = 8 and Borne3 = 12.
        Borne1 = ligueManchesImport.GetUpperBound(0)
        Borne2 = ligueManchesImport.GetUpperBound(1)
        Borne3 = ligueManchesImport.GetUpperBound(2)
        ' A file saved with higher limits than the present ones: the target is sized to hold it.
        ReDim ligueManches(Math.Max(ligueManches.GetUpperBound(0), Borne1), Math.Max(ligueManches.GetUpperBound(1), Borne2), Math.Max(ligueManches.GetUpperBound(2), Borne3))

        ' The ReDim above has no Preserve, so ligueManches starts empty. With current bounds (50,
        ' 10, 12) and import bounds (60, 8, 12) it becomes (60, 10, 12), and only the copied cells
        ' hold values.
        For i As Integer = 0 To Borne1 - 1
            For j As Integer = 0 To Borne2 - 1
                For k As Integer = 0 To Borne3 - 1
                    ligueManches(i, j, k) = ligueManchesImport(i, j, k)      'transfert du tableau multitableau importé vers le tableau multitableau manchesimport dont la taille a été choisie pour acceuillir les plus grands fichiers serialisés
                Next k
            Next j
        Next i
        ' ReDim Preserve can change only the last dimension, so the loaded entrants array must
        ' already have 10 as its first upper bound. The second bound becomes NM_INSCRITS whatever
        ' count the file held.
        ReDim Preserve ligueInscrits(10, NM_INSCRITS)
    End Sub

    ''' <summary>
    ''' Unpacks EnsembleWCN, as chargerWCN read it, into the national arrays, as DeballerWCL does.
    ''' </summary>
    Public Sub DeballerWCN()
        nationalInscrits = EnsembleWCN(0)
        nationalLieuxCourses = EnsembleWCN(1)
        nationalManchesImport = EnsembleWCN(2)
        ' Sizing works as in DeballerWCL: each dimension takes the larger of the current and
        ' imported upper bound, and the array is cleared.
        ReDim nationalManches(Math.Max(nationalManches.GetUpperBound(0), nationalManchesImport.GetUpperBound(0)), Math.Max(nationalManches.GetUpperBound(1), nationalManchesImport.GetUpperBound(1)), Math.Max(nationalManches.GetUpperBound(2), nationalManchesImport.GetUpperBound(2)))
        For i As Integer = 0 To nationalManchesImport.GetUpperBound(0) - 1
            For j As Integer = 0 To nationalManchesImport.GetUpperBound(1) - 1
                For k As Integer = 0 To nationalManchesImport.GetUpperBound(2) - 1
                    nationalManches(i, j, k) = nationalManchesImport(i, j, k)
                Next k
            Next j
        Next i
        ReDim Preserve nationalInscrits(10, NM_INSCRITS)
    End Sub

End Module
