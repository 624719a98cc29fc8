' Stand-in for DevComponents DotNetBar: the enums, style holders, StyleManager, the Rendering
' colour schemes and the Metro colour parameters that the main window sets. These are plain
' holders: they keep the value and change nothing else. The working items and controls
' (ribbon, buttons, explorer bar) are in DotNetBarItems.vb and DotNetBarControls.vb.

Namespace DevComponents.DotNetBar

    ' Only the values that the files set; where a property needs a neutral default, it is the
    ' first value.
    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
    End Enum

    Public Enum eExplorerBarStockStyle
        Custom
    End Enum

    Public Enum eHotTrackingStyle
        [Default]
        Color
        Image
    End Enum

    Public Enum eImagePosition
        Left
        Top
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eStyle
        Office2007Blue
        Office2007Silver
        Office2007Black
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    ''' <summary>Look settings of an item or control; kept, not drawn.</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerTypeTopLeft As eCornerType
        Public Property CornerTypeTopRight As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BorderColor As Color
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property TextColor As Color
    End Class

    ''' <summary>Texts of the ribbon's customize menu; kept, not shown.</summary>
    Public Class RibbonLocalization
        Public Property MaximizeRibbonText As String
        Public Property MinimizeRibbonText As String
        Public Property QatAddItemText As String
        Public Property QatCustomizeMenuLabel As String
        Public Property QatCustomizeText As String
        Public Property QatDialogAddButton As String
        Public Property QatDialogCancelButton As String
        Public Property QatDialogCaption As String
        Public Property QatDialogCategoriesLabel As String
        Public Property QatDialogOkButton As String
        Public Property QatDialogPlacementCheckbox As String
        Public Property QatDialogRemoveButton As String
        Public Property QatPlaceAboveRibbonText As String
        Public Property QatPlaceBelowRibbonText As String
        Public Property QatRemoveItemText As String
    End Class

    ''' <summary>The application's colour style; a plain holder.</summary>
    Public Class StyleManager
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle = eStyle.Office2007Blue
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Rendering

    Public Enum eOffice2007ColorScheme
        Blue
        Black
        Silver
    End Enum

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables

    ''' <summary>The two colours a Metro colour table is made from; a plain holder.</summary>
    Public Class MetroColorGeneratorParameters
        Public Sub New(ByVal canvasColor As Color, ByVal baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub

        Public Property CanvasColor As Color
        Public Property BaseColor As Color
    End Class

End Namespace
