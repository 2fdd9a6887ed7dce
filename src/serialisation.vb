Option Compare Text
Option Explicit On
Option Strict On

Module serialisation
  Public nomfichier As String 'sauvegarde/restore: nom complet du fichier de ligue sans extension
  'ces 3 variables servent à raccourcir les manches stockées car une manche contient 3200 strings!!!
  Dim maxclasses As Integer  'nombre de classes utilisées
  Dim maxmanches As Integer   'nombre de groupes de manches (une manche à chq appareil)
  Dim maxpassages As Integer  'nombre de passages dans une manche
  Public ensemble(3) As Object  'pour regrouper tout dans un seul array
  Private listemancheshort(maxpassages, maxmanches, maxclasses) As String  'données

  Public Sub raccourcir() 'pour charger les classements existants tous les tableaux sont surdimensionnés
    'connaître le nombre de classes utilisées
    maxclasses = 10
    Dim gcClass As Integer = 0, gcmanche As Integer = 0, gcpassage As Integer = 0
    For gcClass = 0 To 10
      If (groupeClasses(gcClass, 0) Is Nothing) Then
        maxclasses = gcClass ' si pas de classe pour ce gcClass alors on a fini
        Exit For
      End If
    Next
    'connaître le nombre de manches utilisées
    maxmanches = 0
    For gcClass = 0 To maxclasses
      For gcmanche = 0 To NM_MANCHES_COURSE
        If (listeManches(0, gcmanche, gcClass) Is Nothing) Then
          If (maxmanches >= gcmanche) Then
            Exit For
          Else
            maxmanches = gcmanche
            Exit For
          End If
        End If
      Next gcmanche
    Next gcClass
    'connaître le nombre de passages pour une manche pleine
    maxpassages = 0
    For gcClass = 0 To maxclasses
      For gcmanche = 0 To maxmanches
        For gcpassage = 0 To NM_PASSAGES
          If (listeManches(gcpassage, gcmanche, gcClass) Is Nothing) Then
            If (maxpassages >= gcpassage) Then
              Exit For
            Else
              maxpassages = gcpassage
              Exit For
            End If
          End If
        Next gcpassage
      Next gcmanche
    Next gcClass
    ReDim listemancheshort(maxpassages, maxmanches, maxclasses)
  End Sub

  Public Sub tassermanches()
    Dim nbmanches As Integer = 0 ' pour tasser les manches
    Dim nbclasses As Integer = 0 ' pour tasser les manches
    Dim nbpassages As Integer = 0 ' pour tasser les manches
    For nbclasses = 0 To maxclasses
      For nbmanches = 0 To maxmanches
        For nbpassages = 0 To maxpassages
          listemancheshort(nbpassages, nbmanches, nbclasses) = listeManches(nbpassages, nbmanches, nbclasses)
        Next nbpassages
      Next nbmanches
    Next nbclasses
  End Sub

  Public Sub rassembler()
    ensemble(0) = inscrits
    ensemble(1) = listemancheshort
    ensemble(2) = groupeClasses
    ensemble(3) = lacompet
  End Sub

  Public Sub sauvertout(nomfichier As String) 'sauvegarde de tout
    Dim sauvefichier As String = nomfichier & ".wpf"
    Try
      Dim binFile As IO.Stream = IO.File.Create(sauvefichier)
      Dim obj As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter()
      Using binFile
        obj.Serialize(binFile, ensemble)
        binFile.Close()
      End Using
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
    End Try
  End Sub

  Public Sub chargertout(nomfichier As String)
    Try
      Dim obj As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter
      obj.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
      Dim substituts As New Runtime.Serialization.SurrogateSelector
      substituts.AddSurrogate(GetType(Date), New Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.All), New SubstitutDate)
      obj.SurrogateSelector = substituts
      obj.Binder = New TypesDesFichiers
      Dim binFile As IO.Stream = IO.File.OpenRead(nomfichier)
      Using binFile
        ensemble = CType(obj.Deserialize(binFile), Object())
        binFile.Close()
      End Using
    Catch ex As Exception
      ensemble = New Object(3) {}
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Classement de Ligue")
    End Try
    System.Windows.Forms.Application.DoEvents()
  End Sub

  ''' <summary>
  ''' Mono's SoapFormatter hands each date it reads to DateTime's serialization constructor with no
  ''' SerializationInfo, which throws: this surrogate keeps the date as it was read.
  ''' </summary>
  Private Class SubstitutDate
    Implements Runtime.Serialization.ISerializationSurrogate

    Public Sub GetObjectData(obj As Object, info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext) Implements Runtime.Serialization.ISerializationSurrogate.GetObjectData
    End Sub

    Public Function SetObjectData(obj As Object, info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext, selector As Runtime.Serialization.ISurrogateSelector) As Object Implements Runtime.Serialization.ISerializationSurrogate.SetObjectData
      Return obj
    End Function
  End Class

  ''' <summary>
  ''' Lets a race, league or national file name only the types that the program writes in it; any
  ''' other type stops the reading with a SerializationException.
  ''' </summary>
  Friend Class TypesDesFichiers
    Inherits Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
      For Each admis As Type In {GetType(Object()), GetType(String), GetType(String(,)), GetType(String(,,)), GetType(Date), GetType(competition)}
        If admis.FullName = typeName AndAlso admis.Assembly.GetName().Name = New Reflection.AssemblyName(assemblyName).Name Then Return admis
      Next
      Throw New Runtime.Serialization.SerializationException("Type non admis dans ce fichier : " & typeName)
    End Function
  End Class

  Public Sub diviser()
    inscrits = CType(ensemble(0), String(,))
    System.Windows.Forms.Application.DoEvents()
    listemancheshort = CType(ensemble(1), String(,,))
    System.Windows.Forms.Application.DoEvents()
    groupeClasses = CType(ensemble(2), String(,))
    System.Windows.Forms.Application.DoEvents()
    lacompet = CType(ensemble(3), competition)
    System.Windows.Forms.Application.DoEvents()
  End Sub

  Public Sub detassermanches()
    Dim nbmanches As Integer = 0 ' pour tasser les manches
    Dim nbclasses As Integer = 0 ' pour tasser les manches
    Dim nbpassages As Integer = 0 ' pour tasser les manches
    For nbclasses = 0 To listemancheshort.GetUpperBound(2)
      For nbmanches = 0 To listemancheshort.GetUpperBound(1)
        For nbpassages = 0 To listemancheshort.GetUpperBound(0)
          listeManches(nbpassages, nbmanches, nbclasses) = listemancheshort(nbpassages, nbmanches, nbclasses)
        Next nbpassages
      Next nbmanches
    Next nbclasses
  End Sub

End Module
