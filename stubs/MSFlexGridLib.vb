' Stand-in for the enums of the ActiveX type library MSFlexGridLib (Microsoft FlexGrid Control,
' MSFLXGRD.OCX), used with the grid stand-in AxMSFlexGridLib.AxMSFlexGrid. Only the members the
' program uses, with the library's values.
Namespace MSFlexGridLib

    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
        flexAlignCenterCenter = 4
    End Enum

    Public Enum GridLineSettings
        flexGridNone = 0
        flexGridFlat = 1
    End Enum

    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeFree = 1
        flexMergeRestrictRows = 2
        flexMergeRestrictColumns = 3
    End Enum

    Public Enum SortSettings
        flexSortGenericDescending = 2
    End Enum

    Public Enum PictureAlignmentSettings
        flexPicAlignRightCenter = 7
    End Enum

End Namespace
