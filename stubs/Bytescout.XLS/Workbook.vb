' Stand-in for the Bytescout.XLS spreadsheet library: the workbook behind XLSDocument.WorkBook and its sheet list. Only the members this program calls.
Imports Bytescout.XLS

Namespace Bytescout.Spreadsheet

    Public Class Workbook
        Public ReadOnly Property Worksheets As New WorksheetCollection
    End Class

    Public Class WorksheetCollection
        Friend ReadOnly Items As New List(Of Worksheet)

        Public Function Add(name As String) As Worksheet
            Dim sheet As New Worksheet(name)
            Items.Add(sheet)
            Return sheet
        End Function
    End Class

End Namespace
