' Stand-in for DevComponents DotNetBar: style objects, enumerations and the style manager, built on WinForms controls.
' Styling members are plain settable properties.

Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        Square
        Rounded
    End Enum
    Public Enum eStyleBorderType
        None
        Solid
    End Enum
    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum
    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Metro
        Office2000
        Office2007
        Office2010
        Office2013
        OfficeMobile2014
        OfficeXP
        VS2005
        VS2010
        VS2012Dark
        VisualStudio2012Dark
        Windows7
    End Enum
    Public Enum eStyle
        Metro
        Office2007Black
        OfficeMobile2014
    End Enum
    Public Enum eButtonColor
        Flat
        BlackAndWhite
        Blue
        BlueOrb
        BlueWithBackground
        Magenta
        MagentaWithBackground
        Office2003
        Office2007WithBackground
        Office2010
        Office2010BlackWithOrangeText
        Office2010WithBackground
        Orange
        OrangeWithBackground
    End Enum
    Public Enum eButtonStyle
        ImageAndText
        TextOnlyAlways
    End Enum
    Public Enum ePopupSide
        Bottom
        Right
        Top
    End Enum
    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
        ImageAndText
    End Enum
    Public Enum eCheckBoxPosition
        Left
        Top
    End Enum
    Public Enum eColorSchemePart
        None
        BarBackground
        BarDockedBorder
        BarDockedText
        BarText
        ItemPressedBackground
        ItemPressedBorder
        ItemPressedText
        ItemText
        MenuBorder
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum
    Public Enum eBorderType
        None
        Etched
        RaisedInner
        SingleLine
    End Enum
    Public Enum eCollapseDirection
        TopToBottom
        BottomToTop
        RightToLeft
    End Enum
    Public Enum eHotTrackingStyle
        Standard
        Color
        Image
    End Enum
    Public Enum eCircularProgressType
        Line
        Donut
        Pie
        Ring
        Wedge
    End Enum
    Public Enum eImagePosition
        Left
        Top
    End Enum
    Public Enum eSliderLabelPosition
        Left
        Top
        Bottom
    End Enum
    Public Enum eShortcut
        None
        F2
    End Enum
    Public Enum eRadialMenuType
        Segment
        Circular
    End Enum
    Public Enum eItemAlignment
        Near
        Center
        Far
    End Enum
    Public Enum eDockSide
        None
        Document
    End Enum
    Public Enum eBarType
        Toolbar
        StatusBar
    End Enum
    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum
    Public Enum eDoubleClickBarBehavior
        [Default]
        None
    End Enum

    ''' <summary>A box style (background, borders, corners, text alignment) set by designers.</summary>
    Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property CornerTypeBottomLeft As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderColor As Color
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property TextColor As Color
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property WordWrap As Boolean
        Public Property Font As Font
        Public Property HideMnemonic As Boolean
    End Class

    ''' <summary>A colour given directly or by a colour scheme part.</summary>
    Public Class ItemStyleColor
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>The style of a panel or a panel's title.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ItemStyleColor()
        Public Property BackColor2 As New ItemStyleColor()
        Public Property ForeColor As New ItemStyleColor()
        Public Property BorderColor As New ItemStyleColor()
        Public Property Border As eBorderType
        Public Property BorderWidth As Integer
        Public Property BorderDashStyle As Drawing2D.DashStyle
        Public Property GradientAngle As Integer
        Public Property Font As Font
    End Class

    ''' <summary>Sets the look of the suite's controls (styling only).</summary>
    Public Class StyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Shared Property Style As eStyle
        Public Property Name As String
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
        Public Shared Sub ChangeStyle(newStyle As eStyle, blendColor As Color)
            Style = newStyle
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Class MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
        End Sub
    End Class
End Namespace
