' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): the enums the callers in this repository name.
' Most are look-only settings that the grid keeps; the grid acts on RowType, ColumnType, EditType, ConditionOperator,
' SortOrder, RowCheckState, BoundMode and FilterMode.

Namespace Janus.Windows.GridEX

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum TriState
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
        Flat = 2
        Solid = 3
        RaisedLight3D = 4
        Sunken = 5
    End Enum

    Public Enum VisualStyle
        Standard = 0
        VS2005 = 1
        Office2003 = 2
        Office2007 = 3
        Office2010 = 4
    End Enum

    Public Enum OfficeColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 3
    End Enum

    Public Enum ScrollBars
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
        Automatic = 4
    End Enum

    Public Enum RowType
        Record = 0
        NewRecord = 1
        FilterRow = 2
        GroupHeader = 3
        GroupFooter = 4
        GroupTotalRow = 5
        TotalRow = 6
        Preview = 7
    End Enum

    Public Enum ColumnType
        Text = 0
        CheckBox = 1
        Image = 2
        ImageAndText = 3
        Link = 4
    End Enum

    Public Enum EditType
        [Default] = 0
        NoEdit = 1
        TextBox = 2
        CheckBox = 3
        Combo = 4
        DropDownList = 5
        MultiColumnCombo = 6
        MultiColumnDropDown = 7
        CalendarCombo = 8
        CalendarDropDown = 9
        NumericEditBox = 10
        AutoComplete = 11
        Custom = 12
    End Enum

    Public Enum ButtonStyle
        NoButton = 0
        EllipsisButton = 1
        ComboButton = 2
        TextButton = 3
        ThreeState = 4
        Image = 5
    End Enum

    Public Enum ButtonAppearance
        Regular = 0
        PopUp = 1
        Flat = 2
    End Enum

    Public Enum Appearance
        [Default] = 0
        Flat = 1
        Raised = 2
        Sunken = 3
        ThemedHighlight = 4
    End Enum

    Public Enum BoundMode
        Unbound = 0
        Bound = 1
    End Enum

    Public Enum ConditionOperator
        None = 0
        Equal = 1
        NotEqual = 2
        GreaterThan = 3
        GreaterThanOrEqualTo = 4
        LessThan = 5
        LessThanOrEqualTo = 6
        Contains = 7
        NotContains = 8
        BeginsWith = 9
        EndsWith = 10
        Between = 11
        NotBetween = 12
        IsNull = 13
        NotIsNull = 14
        IsEmpty = 15
        NotIsEmpty = 16
        [In] = 17
        NotIn = 18
    End Enum

    Public Enum FilterConditionOperator
        None = 0
        Equal = 1
        NotEqual = 2
        GreaterThan = 3
        GreaterThanOrEqual = 4
        LessThan = 5
        LessThanOrEqualTo = 6
        Contains = 7
        NotContains = 8
        BeginsWith = 9
        EndsWith = 10
        IsEmpty = 11
        NotIsEmpty = 12
    End Enum

    Public Enum LogicalOperator
        [And] = 0
        [Or] = 1
    End Enum

    Public Enum SortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum RowCheckState
        Unchecked = 0
        Checked = 1
        Indeterminate = 2
    End Enum

    Public Enum TextAlignment
        Near = 0
        Center = 1
        Far = 2
        Empty = 3
    End Enum

    Public Enum ColumnCompareTarget
        Value = 0
        Text = 1
        ValueList = 2
    End Enum

    Public Enum EditTarget
        Value = 0
        Text = 1
    End Enum

    Public Enum GroupInterval
        [Default] = 0
        Value = 1
        Text = 2
        LabelValue = 3
        [Date] = 4
    End Enum

    Public Enum AggregateFunction
        None = 0
        Count = 1
        Sum = 2
        Average = 3
        Min = 4
        Max = 5
    End Enum

    Public Enum CellDisplayType
        [Default] = 0
        Text = 1
        Image = 2
        ImageAndText = 3
        CheckBox = 4
    End Enum

    Public Enum CellToolTip
        [Default] = 0
        NoToolTip = 1
        TruncatedText = 2
        UseColumnToolTip = 3
    End Enum

    Public Enum ColumnAutoSizeMode
        None = 0
        AllCells = 1
        DisplayedCells = 2
        DataCellsAndColumnHeaders = 3
    End Enum

    Public Enum EditMode
        EditOff = 0
        EditOn = 1
    End Enum

    Public Enum ComboStyle
        Combo = 0
        DropDownList = 1
    End Enum

    Public Enum ControlThemedAreas
        None = 0
        All = 1
        NoThemedImages = 2
    End Enum

    Public Enum ThemedArea
        None = 0
        All = 1
    End Enum

    Public Enum EnterKeyBehavior
        None = 0
        NextCell = 1
        NextRow = 2
    End Enum

    Public Enum TabKeyBehavior
        ControlNavigation = 0
        NextCell = 1
        NextControl = 2
    End Enum

    Public Enum NewRowEnterKeyBehavior
        AddRowAndMoveToAddedRow = 0
        AddRowAndStayInNewRow = 1
        ColumnSelection = 2
    End Enum

    Public Enum NewRowPosition
        TopRow = 0
        BottomRow = 1
    End Enum

    Public Enum ExpandBoxStyle
        [Default] = 0
        Style3 = 1
        VisualStudio2005 = 2
    End Enum

    Public Enum ExportMode
        AllRows = 0
        SelectedRows = 1
    End Enum

    Public Enum FilterMode
        None = 0
        Automatic = 1
        Manual = 2
    End Enum

    Public Enum FilterRowButtonStyle
        None = 0
        ConditionOperatorDropDown = 1
        SelectAllValuesButton = 2
        VisualStudio2005 = 3
    End Enum

    Public Enum FilterRowUpdateMode
        WhenValueChanges = 0
        WhenCellLeaves = 1
    End Enum

    Public Enum FilterEditType
        [Default] = 0
        TextBox = 1
        Combo = 2
        DropDownList = 3
    End Enum

    Public Enum FitColumnsMode
        NoFit = 0
        SizingColumns = 1
        Zooming = 2
    End Enum

    Public Enum FocusCellDisplayMode
        Highlight = 0
        HighlightNoAutoEdit = 1
        UseSelectedFormattingStyle = 2
        Hidden = 3
    End Enum

    Public Enum FocusStyle
        None = 0
        Solid = 1
        Highlight = 2
    End Enum

    Public Enum GridLineStyle
        Solid = 0
        DotNet = 1
        [Custom] = 2
    End Enum

    Public Enum GroupRowVisualStyle
        UseControlStyle = 0
        Outlook2003 = 1
        Office2007 = 2
    End Enum

    Public Enum GroupTotals
        [Default] = 0
        [True] = 1
        [False] = 2
        Auto = 3
    End Enum

    Public Enum HideSelection
        [False] = 0
        Highlight = 1
        HighlightInactive = 2
    End Enum

    Public Enum NumericEditValueType
        [Decimal] = 0
        [Double] = 1
        Int32 = 2
        Int64 = 3
        [Integer] = 4
        Currency = 5
        Percent = 6
    End Enum

    Public Enum NumericEditFormatMask
        General = 0
        Currency = 1
        Percent = 2
        [Decimal] = 3
        [Integer] = 4
    End Enum

    Public Enum SelectableCells
        None = 0
        GroupOnly = 1
        All = 2
    End Enum

    Public Enum SelectionMode
        None = 0
        SingleSelection = 1
        MultipleSelection = 2
    End Enum

    Public Enum UpDownStyle
        [Single] = 0
        [Double] = 1
    End Enum

End Namespace
