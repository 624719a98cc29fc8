' Stand-in for the Visual Basic Power Packs (Microsoft.VisualBasic.PowerPacks): the ShapeContainer
' and RectangleShape that the designer files place behind a tab page's controls, and
' Printing.PrintForm, which prints an image of a form. The container is a control that draws the
' border of each of its rectangles. PrintForm reaches no printer: with PrintAction PrintToFile it
' writes an image of the form's client area to PrintFileName (PNG); other print actions print nothing. Its
' PrinterSettings only hold the page settings that the screens set.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String = ""
        Public Property BorderColor As Color = Color.Black
        Public Property Parent As ShapeContainer

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape

        Public Property Location As Point
        Public Property Size As Size = New Size(75, 23)
        Public Property FillGradientColor As Color = Color.LightGray

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using pen As New Pen(BorderColor)
                g.DrawRectangle(pen, New Rectangle(Location, Size))
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly mOwner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal shapes() As Shape)
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = mOwner
            mOwner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            _Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As New PrintFormPrinterSettings
        Public Property PrintFileName As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Print()
            If Form Is Nothing Then Exit Sub
            If PrintAction <> PrintAction.PrintToFile OrElse String.IsNullOrEmpty(PrintFileName) Then Exit Sub
            ' The image is taken from the screen, as the form stands there (Mono's DrawToBitmap
            ' leaves out the child controls).
            Using bmp As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.CopyFromScreen(Form.PointToScreen(Point.Empty), Point.Empty, bmp.Size)
                End Using
                bmp.Save(PrintFileName, Imaging.ImageFormat.Png)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The page settings that the screens change before Print. System.Drawing's own page settings
    ''' throw on a machine with no printer, so these only hold the values. The designer assigns a
    ''' PrinterSettings from the form's resources; it converts to a fresh holder.
    ''' </summary>
    Public Class PrintFormPrinterSettings
        Public ReadOnly Property DefaultPageSettings As New PrintFormPageSettings

        Public Shared Widening Operator CType(ByVal settings As PrinterSettings) As PrintFormPrinterSettings
            Return New PrintFormPrinterSettings
        End Operator
    End Class

    Public Class PrintFormPageSettings
        Public Property Landscape As Boolean
        Public Property Margins As New Margins(100, 100, 100, 100)
    End Class

End Namespace
