' Stand-in for the Bytescout.XLS spreadsheet library: the cell, row and column settings a sheet keeps until XLSDocument.SaveAs writes them. Only the members this program calls.
Imports Bytescout.XLS.Constants

Namespace Bytescout.XLS.Objects

    ''' <summary>A Font left at Nothing or a ...Set field without a value was never set, so the row's or column's setting shows through.</summary>
    Public Class Cell
        Public Property Value As Object
        Friend ColorSet As Color?
        Friend HorizontalSet As Constants.AlignmentHorizontal?
        Friend VerticalSet As Constants.AlignmentVertical?
        Friend TopSet As LineStyle?
        Friend BottomSet As LineStyle?

        Public Property Font As Font

        Public Property FontColor As Color
            Get
                Return ColorSet.GetValueOrDefault(Color.Black)
            End Get
            Set(v As Color)
                ColorSet = v
            End Set
        End Property

        Public Property AlignmentHorizontal As Constants.AlignmentHorizontal
            Get
                Return HorizontalSet.GetValueOrDefault()
            End Get
            Set(v As Constants.AlignmentHorizontal)
                HorizontalSet = v
            End Set
        End Property

        Public Property AlignmentVertical As Constants.AlignmentVertical
            Get
                Return VerticalSet.GetValueOrDefault()
            End Get
            Set(v As Constants.AlignmentVertical)
                VerticalSet = v
            End Set
        End Property

        Public Property TopBorderStyle As LineStyle
            Get
                Return TopSet.GetValueOrDefault()
            End Get
            Set(v As LineStyle)
                TopSet = v
            End Set
        End Property

        Public Property BottomBorderStyle As LineStyle
            Get
                Return BottomSet.GetValueOrDefault()
            End Get
            Set(v As LineStyle)
                BottomSet = v
            End Set
        End Property
    End Class

    ''' <summary>Height is in points; 0 keeps the default height.</summary>
    Public Class Row
        Public Property Height As Double
        Friend HorizontalSet As Constants.AlignmentHorizontal?
        Friend VerticalSet As Constants.AlignmentVertical?

        Public Property Font As Font

        Public Property AlignmentHorizontal As Constants.AlignmentHorizontal
            Get
                Return HorizontalSet.GetValueOrDefault()
            End Get
            Set(v As Constants.AlignmentHorizontal)
                HorizontalSet = v
            End Set
        End Property

        Public Property AlignmentVertical As Constants.AlignmentVertical
            Get
                Return VerticalSet.GetValueOrDefault()
            End Get
            Set(v As Constants.AlignmentVertical)
                VerticalSet = v
            End Set
        End Property
    End Class

    ''' <summary>Width is in pixels; 0 keeps the default width.</summary>
    Public Class Column
        Public Property Width As Integer
        Friend HorizontalSet As Constants.AlignmentHorizontal?

        Public Property Font As Font

        Public Property AlignmentHorizontal As Constants.AlignmentHorizontal
            Get
                Return HorizontalSet.GetValueOrDefault()
            End Get
            Set(v As Constants.AlignmentHorizontal)
                HorizontalSet = v
            End Set
        End Property
    End Class

End Namespace
