' Stand-in for the Bytescout.XLS spreadsheet library: a sheet that keeps its cells, rows and columns until XLSDocument.SaveAs writes them through NPOI (HSSF). Only the members this program calls.
Imports Bytescout.XLS.Objects
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Bytescout.XLS

    ''' <summary>Rows and columns are numbered from 0.</summary>
    Public Class Worksheet
        Private ReadOnly Name As String
        Private ReadOnly CellList As New Dictionary(Of (Integer, Integer), Objects.Cell)
        Private ReadOnly RowList As New Dictionary(Of Integer, Objects.Row)
        Private ReadOnly ColumnList As New Dictionary(Of Integer, Objects.Column)

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Cell(row As Integer, column As Integer) As Objects.Cell
            Get
                If Not CellList.ContainsKey((row, column)) Then CellList((row, column)) = New Objects.Cell
                Return CellList((row, column))
            End Get
        End Property

        Public ReadOnly Property Rows(index As Integer) As Objects.Row
            Get
                If Not RowList.ContainsKey(index) Then RowList(index) = New Objects.Row
                Return RowList(index)
            End Get
        End Property

        Public ReadOnly Property Columns(index As Integer) As Objects.Column
            Get
                If Not ColumnList.ContainsKey(index) Then ColumnList(index) = New Objects.Column
                Return ColumnList(index)
            End Get
        End Property

        ''' <summary>
        ''' A cell's own setting wins over its column's, and a column's over its row's (the program
        ''' sets columns after rows and means the column to win). Numbers are written as numeric
        ''' cells, Nothing and DBNull leave the cell empty, anything else is written as text.
        ''' </summary>
        Friend Sub WriteTo(book As HSSFWorkbook, styles As Dictionary(Of String, ICellStyle))
            Dim sheet As ISheet = book.CreateSheet(Name)
            For Each entry In RowList
                Dim r As Objects.Row = entry.Value
                Dim target As IRow = SheetRow(sheet, entry.Key)
                If r.Height > 0 Then target.HeightInPoints = CSng(r.Height)
                If r.Font IsNot Nothing OrElse r.HorizontalSet.HasValue OrElse r.VerticalSet.HasValue Then
                    target.RowStyle = StyleFor(book, styles, r.Font, Nothing, r.HorizontalSet, r.VerticalSet, Nothing, Nothing)
                End If
            Next
            For Each entry In ColumnList
                Dim c As Objects.Column = entry.Value
                If c.Width > 0 Then sheet.SetColumnWidth(entry.Key, Math.Min(255 * 256, c.Width * 256 \ 7))
                If c.Font IsNot Nothing OrElse c.HorizontalSet.HasValue Then
                    sheet.SetDefaultColumnStyle(entry.Key, StyleFor(book, styles, c.Font, Nothing, c.HorizontalSet, Nothing, Nothing, Nothing))
                End If
            Next
            For Each entry In CellList
                Dim rowIndex As Integer = entry.Key.Item1
                Dim columnIndex As Integer = entry.Key.Item2
                Dim c As Objects.Cell = entry.Value
                Dim r As Objects.Row = If(RowList.ContainsKey(rowIndex), RowList(rowIndex), New Objects.Row)
                Dim col As Objects.Column = If(ColumnList.ContainsKey(columnIndex), ColumnList(columnIndex), New Objects.Column)
                Dim target As ICell = SheetRow(sheet, rowIndex).CreateCell(columnIndex)
                Select Case Convert.GetTypeCode(c.Value)
                    Case TypeCode.Empty, TypeCode.DBNull
                    Case TypeCode.SByte To TypeCode.Decimal
                        target.SetCellValue(Convert.ToDouble(c.Value))
                    Case Else
                        target.SetCellValue(c.Value.ToString())
                End Select
                target.CellStyle = StyleFor(book, styles,
                    If(c.Font, If(col.Font, r.Font)), c.ColorSet,
                    If(c.HorizontalSet, If(col.HorizontalSet, r.HorizontalSet)),
                    If(c.VerticalSet, r.VerticalSet), c.TopSet, c.BottomSet)
            Next
        End Sub

        Private Shared Function SheetRow(sheet As ISheet, index As Integer) As IRow
            Return If(sheet.GetRow(index), sheet.CreateRow(index))
        End Function

        ''' <summary>One HSSF style per distinct set of settings, since a .xls file holds only about 4000.</summary>
        Private Shared Function StyleFor(book As HSSFWorkbook, styles As Dictionary(Of String, ICellStyle),
                                         font As Font, color As Color?,
                                         horizontal As Constants.AlignmentHorizontal?, vertical As Constants.AlignmentVertical?,
                                         top As Constants.LineStyle?, bottom As Constants.LineStyle?) As ICellStyle
            Dim key As String = String.Join("|", If(font Is Nothing, "", If(font.OriginalFontName, font.Name) & "/" & font.SizeInPoints & "/" & font.Bold),
                                            If(color.HasValue, color.Value.ToArgb().ToString(), ""), horizontal, vertical, top, bottom)
            If styles.ContainsKey(key) Then Return styles(key)

            Dim style As ICellStyle = book.CreateCellStyle()
            If font IsNot Nothing OrElse color.HasValue Then
                Dim f As IFont = book.CreateFont()
                If font IsNot Nothing Then
                    f.FontName = If(font.OriginalFontName, font.Name)
                    f.FontHeightInPoints = font.SizeInPoints
                    f.IsBold = font.Bold
                End If
                If color.HasValue Then
                    f.Color = book.GetCustomPalette().FindSimilarColor(color.Value.R, color.Value.G, color.Value.B).Indexed
                End If
                style.SetFont(f)
            End If
            If horizontal.HasValue Then
                style.Alignment = If(horizontal.Value = Constants.AlignmentHorizontal.Left, HorizontalAlignment.Left, HorizontalAlignment.Center)
            End If
            If vertical.HasValue Then style.VerticalAlignment = VerticalAlignment.Center
            If top.HasValue Then style.BorderTop = BorderStyle.Thin
            If bottom.HasValue Then style.BorderBottom = BorderStyle.Thin
            styles(key) = style
            Return style
        End Function
    End Class

End Namespace
