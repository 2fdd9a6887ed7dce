Option Compare Text

Imports System.IO

Module LigueSerialiser

    Public Sub SauverWCL(ByVal nomfichier As String)
        Try
            Dim mon_stream As Stream
            Dim mon_Format_Binaire As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            mon_stream = File.Create(nomfichier)
            mon_Format_Binaire = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            mon_Format_Binaire.Serialize(mon_stream, declarations.ensembleWCL)
            mon_stream.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

    Public Sub chargerWCL(ByVal nomfichier As String)

        Try
            Dim mon_Format_Binaire As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            Dim mon_stream As Stream
            mon_Format_Binaire = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            mon_stream = File.OpenRead(nomfichier)
            ensembleWCL = mon_Format_Binaire.Deserialize(mon_stream)
            mon_stream.Close()
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

    Public Sub SauverWCN(ByVal nomfichier As String)

        Try
            Dim mon_stream As Stream
            Dim mon_Format_Binaire As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            mon_stream = File.Create(nomfichier)
            mon_Format_Binaire = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            mon_Format_Binaire.Serialize(mon_stream, declarations.EnsembleWCN)
            mon_stream.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement National des Pilotes")
        End Try

    End Sub

    Public Sub chargerWCN(ByVal nomfichier As String)

        Try
            Dim mon_Format_Binaire As System.Runtime.Serialization.Formatters.Soap.SoapFormatter
            Dim mon_stream As Stream
            mon_Format_Binaire = New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
            mon_stream = File.OpenRead(nomfichier)
            EnsembleWCN = mon_Format_Binaire.Deserialize(mon_stream)
            mon_stream.Close()
            Application.DoEvents()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
        End Try

    End Sub

End Module
