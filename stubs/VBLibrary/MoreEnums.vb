' Stand-in for the VB6 type libraries' constants as the migration runtime names them (MSFlexGridLib, MSMask, MSComctlLib).
Namespace VBLibrary

    ''' <summary>MSFlexGrid constants (VB6 values).</summary>
    Public Module MSFlexGridLib
        Public Enum AlignmentSettings
            flexAlignLeftCenter = 1
            flexAlignLeftBottom = 2
            flexAlignCenterCenter = 4
            flexAlignCenterBottom = 5
            flexAlignRightCenter = 7
            flexAlignGeneral = 9
        End Enum
        Public Enum AllowUserResizeSettings
            flexResizeNone = 0
            flexResizeColumns = 1
        End Enum
        Public Enum AppearanceSettings
            flexFlat = 0
            Flat = 0
            flex3D = 1
        End Enum
        Public Enum BorderStyleSettings
            flexBorderNone = 0
            None = 0
            flexBorderSingle = 1
        End Enum
        Public Enum FocusRectSettings
            flexFocusNone = 0
            None = 0
            flexFocusLight = 1
        End Enum
        Public Enum GridLineSettings
            flexGridNone = 0
            None = 0
            flexGridFlat = 1
        End Enum
        Public Enum HighLightSettings
            flexHighlightNever = 0
            Never = 0
            flexHighlightAlways = 1
            flexHighlightWithFocus = 2
        End Enum
        Public Enum MergeCellsSettings
            flexMergeNever = 0
            flexMergeRestrictColumns = 3
        End Enum
        Public Enum ScrollBarsSettings
            flexScrollBarNone = 0
            flexScrollBarVertical = 2
            flexScrollBarBoth = 3
        End Enum
        Public Enum SelectionModeSettings
            flexSelectionFree = 0
            flexSelectionByRow = 1
        End Enum
    End Module

    ''' <summary>MaskEdBox constants. ClipLiterals and ExcludeLiterals are the designers' other spellings of
    ''' mskExcludeLiterals (the twin form of the one designer using ClipLiterals sets mskExcludeLiterals).</summary>
    Public Module MSMask
        Public Enum ClipModeConstants
            mskIncludeLiterals = 0
            mskExcludeLiterals = 1
            ExcludeLiterals = 1
            ClipLiterals = 1
        End Enum
    End Module

    ''' <summary>TreeView constants; the type library also made them global, so the ones used bare are constants here.</summary>
    Public Module MSComctlLib
        Public Enum LabelEditConstants
            tvwAutomatic = 0
            tvwManual = 1
        End Enum
        Public Enum TreeRelationshipConstants
            tvwFirst = 0
            tvwLast = 1
            tvwNext = 2
            tvwPrevious = 3
            tvwChild = 4
        End Enum
        Public Enum TreeStyleConstants
            tvwTreelinesPlusMinusText = 6
            tvwTreelinesPlusMinusPictureText = 7
        End Enum
        Public Const tvwNext As TreeRelationshipConstants = TreeRelationshipConstants.tvwNext
        Public Const tvwChild As TreeRelationshipConstants = TreeRelationshipConstants.tvwChild
        Public Const tvwManual As LabelEditConstants = LabelEditConstants.tvwManual
        Public Const tvwTreelinesPlusMinusPictureText As TreeStyleConstants = TreeStyleConstants.tvwTreelinesPlusMinusPictureText
    End Module

End Namespace
