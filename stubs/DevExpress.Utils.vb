' Stand-in for DevExpress Utils, Data and LookAndFeel (DevExpress.Utils.dll and DevExpress.Data.dll):
' the enums, key shortcuts, format settings and appearance objects that the screens set.
' Appearance and look-and-feel settings are plain holders: they keep the value and change nothing.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Class KeyShortcut
        Public Sub New()
            Me.New(Keys.None)
        End Sub
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>FormatString and FormatType of a display or edit format.</summary>
    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType = FormatType.None

        ''' <summary>The value as text: "{0:n2}"-style strings go through String.Format, a plain
        ''' specifier such as "n2" through ToString; no format gives the value's own text.</summary>
        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value, CultureInfo.CurrentCulture)
            If FormatString.Contains("{") Then Return String.Format(CultureInfo.CurrentCulture, FormatString, value)
            Dim f As IFormattable = TryCast(value, IFormattable)
            If f Is Nothing Then Return value.ToString()
            Try
                Return f.ToString(FormatString, CultureInfo.CurrentCulture)
            Catch ex As FormatException
                Return value.ToString()
            End Try
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseWindowsXPTheme As Boolean
    End Class

    ''' <summary>The program-wide look setting component; a holder.</summary>
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

End Namespace
