' Stand-in for the Bytescout.XLS spreadsheet library: the formatting enums. Only the members this program calls.
Namespace Bytescout.XLS.Constants

    Public Enum AlignmentHorizontal
        Left
        Center
    End Enum

    Public Enum AlignmentVertical
        Center
    End Enum

    Public Enum LineStyle
        Thin
    End Enum

End Namespace
