' Stands in for the VBLibrary VB6 runtime (the enums and constants of the VB6 controls that the
' migrated forms use). Each spelling the program uses is declared with the VB6 value.
Namespace VBLibrary

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        vb6TransparentConstant = 0
        fmBackStyleTransparent = 0
        VB6_BackTransparent = 0
        VB6BackStyleTransparent = 0
        vb6Transparent = 0
    End Enum

    Public Enum VB6BorderStyleConstants
        None = 0
        vbFixedSingle = 1
        FixedSingle = 1
        vb6FixedSingle = 1
        vbBSSolid = 1
        Fixed_Single = 1
        VB6_FixedSingle = 1
        vbBSSingle = 1
        vbBSFixedSingle = 1
        FixedSingleBorder = 1
        vb6BSFixedSingle = 1
        fmBorderStyleSingle = 1
        Fixed3D = 2
    End Enum

    Public Enum VB6AppearanceConstants
        vbFlat = 0
        Flat = 0
        VB6_Flat = 0
        VB6Appearance2D = 0
    End Enum

    Public Enum VB6MsgBoxResult
        vbIgnore = 5
    End Enum

    Public Enum VB6TreeNodeRelationshipConstants
        tvwChild = 4
    End Enum

    Public Interface IVB6ComponentContainer
    End Interface

End Namespace

Namespace VBLibrary.VB6
    ' BDClasse codes of the database kinds the program tells apart (DB2 as in the program's own
    ' TD_DriverBD; Informix has no code there, so it takes one that no driver uses).
    Public Enum enuBancoClasse
        enuClasseDb2 = 2
        enuClasseInfx = 5
    End Enum
End Namespace

Namespace VBLibrary.VB6.Support
    ' Imported by the program; nothing of it is used.
    Public Module Compatibility
    End Module
End Namespace

Namespace VBLibrary.VBRUN

    Public Enum MousePointerConstants
        vbDefault = 0
        vbHourglass = 11
    End Enum

    Public Enum AlignConstants
        vbAlignTop = 1
    End Enum

    Public Enum ComboBoxConstants
        vbComboDropdownList = 2
    End Enum

    Public Enum FormBorderStyleConstants
        vbFixedSingle = 1
        FixedSingle = 1
        fbsFixedSingle = 1
        FixedBorder = 1
    End Enum

    Public Enum CheckBoxConstants
        vbUnchecked = 0
        vbChecked = 1
    End Enum

    Public Enum ScaleModeConstants
        vbPixels = 3
    End Enum

    Public Enum ScrollBarConstants
        vbVertical = 2
    End Enum

    Public Enum ButtonConstants
        vbButtonGraphical = 1
    End Enum

End Namespace

Namespace VBLibrary.MSFlexGridLib

    ''' <summary>
    ''' MSFlexGrid's AlignmentSettings also has flexAlignCenterTop (3), flexAlignRightTop (6),
    ''' flexAlignRightBottom (8) and flexAlignGeneral (9). This stub does not declare them, so code
    ''' can use those values only as plain numbers.
    ''' </summary>
    Public Enum AlignmentSettings
        flexAlignLeftTop = 0
        flexAlignLeftCenter = 1
        flexAlignLeftBottom = 2
        flexAlignCenterCenter = 4
        flexAlignCenterBottom = 5
        flexAlignRightCenter = 7
    End Enum

    Public Enum GridLineSettings
        flexGridNone = 0
        None = 0
    End Enum

    Public Enum HighLightSettings
        flexHighlightNever = 0
        Never = 0
    End Enum

    Public Enum FocusRectSettings
        flexFocusNone = 0
        None = 0
    End Enum

    Public Enum BorderStyleSettings
        flexBorderNone = 0
        None = 0
    End Enum

    Public Enum AppearanceSettings
        flexFlat = 0
        Flat = 0
    End Enum

    Public Enum SelectionModeSettings
        flexSelectionByRow = 1
        ByRow = 1
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeColumns = 1
    End Enum

    Public Enum ScrollBarsSettings
        flexScrollBarNone = 0
        flexScrollBarVertical = 2
        flexScrollBarBoth = 3
    End Enum

    Public Enum MergeCellsSettings
        flexMergeRestrictColumns = 3
    End Enum

End Namespace

Namespace VBLibrary.MSMask
    Public Enum ClipModeConstants
        mskExcludeLiterals = 1
        vbExcludeLiterals = 1
    End Enum
End Namespace

Namespace VBLibrary.MSComctlLib

    Public Enum LabelEditConstants
        tvwAutomatic = 0
        tvwManual = 1
    End Enum

    Public Enum TreeStyleConstants
        tvwTreelinesPlusMinusPictureText = 7
    End Enum

    Public Enum TreeRelationshipConstants
        tvwNext = 2
        tvwChild = 4
    End Enum

End Namespace
