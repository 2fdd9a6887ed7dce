' Stand-in for the Bytescout.XLS spreadsheet library: the document, saved as a real .xls through NPOI (HSSF). Only the members this program calls.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Bytescout.XLS

    Public Class XLSDocument
        Public ReadOnly Property WorkBook As New Spreadsheet.Workbook

        ''' <summary>Writes every sheet added so far, replacing any file already at that path.</summary>
        Public Sub SaveAs(fileName As String)
            Using book As New HSSFWorkbook()
                Dim styles As New Dictionary(Of String, ICellStyle)
                For Each sheet As Worksheet In WorkBook.Worksheets.Items
                    sheet.WriteTo(book, styles)
                Next
                Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                    book.Write(stream)
                End Using
            End Using
        End Sub

        ''' <summary>Drops the sheets; nothing stays open after SaveAs.</summary>
        Public Sub Close()
            WorkBook.Worksheets.Items.Clear()
        End Sub
    End Class

End Namespace
