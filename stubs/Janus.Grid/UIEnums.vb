' Stand-in for the shared look enums of the Janus Windows Forms suite (Janus.Windows.UI) that the edit controls of this
' project take (designers set e.g. UIComboBox.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle). The
' Janus.UI stand-in (stubs/Janus.UI) uses these same enums for its controls.

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Standard = 0
        VS2005 = 1
        Office2003 = 2
        OfficeXP = 3
        Office2007 = 4
        Office2010 = 7
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
        Flat = 2
        Solid = 3
        Fixed3D = 4
    End Enum

    Public Enum OfficeColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 3
        Gray = 4
        Black_Silver = 5
    End Enum

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum BackgroundGradientMode
        Horizontal = 0
        Vertical = 1
        ForwardDiagonal = 2
        BackwardDiagonal = 3
    End Enum

    Public Enum BackgroundImageDrawMode
        Normal = 0
        Tile = 1
        Stretch = 2
        Center = 3
    End Enum

End Namespace
