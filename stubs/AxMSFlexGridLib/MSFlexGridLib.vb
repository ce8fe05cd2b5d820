' Stand-in for the enums of Microsoft's FlexGrid control library (MSFlexGridLib) – only the members Dochádzkomer uses.
Namespace MSFlexGridLib

    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeFree = 1
        flexMergeRestrictRows = 2
    End Enum

    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
    End Enum

End Namespace
