' Stand-in for the enums of Infragistics.Win that the modules name.
Namespace Infragistics.Win

    Public Enum ImageBackgroundStyle
        [Default]
        Centered
        Stretched
        Tiled
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Button
        WindowsVistaButton
        Office2010Button
    End Enum

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
    End Enum

    Public Enum BackHatchStyle
        [Default]
        None
        LightHorizontal
    End Enum

    Public Enum Alpha
        [Default]
        Opaque
        Transparent
    End Enum

    ''' <summary>
    ''' Only some of the library's border styles are here; the library's enum also has Raised,
    ''' Etched and others.
    ''' </summary>
    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dotted
        InsetSoft
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum ColorRenderMode
        Normal
        Grayscale
        Monochrome
    End Enum

    Public Enum TextOrientationInfo
        Horizontal
        Vertical
    End Enum

End Namespace
