' Stand-in for DevComponents DotNetBar: the controls that show the items (RibbonControl,
' RibbonPanel, ButtonX, ExplorerBar). Each control builds plain Windows Forms views of its items:
' the ribbon a quick-toolbar strip and a tab strip above its panels, the explorer bar one
' vertical strip with a title per group, ButtonX a drop-down menu of its SubItems.

Namespace DevComponents.DotNetBar

    ''' <summary>The panel a ribbon tab shows; a Panel docked in the ribbon.</summary>
    Public Class RibbonPanel
        Inherits Panel

        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle
    End Class

    ''' <summary>The ribbon: its QuickToolbarItems on a strip at the top, its Items (the tabs)
    ''' on a strip below, and the chosen tab's RibbonPanel filling the rest.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements IItemHost

        Private ReadOnly mQuickStrip As New ToolStrip()
        Private ReadOnly mTabStrip As New ToolStrip()
        Private ReadOnly mItems As SubItemsCollection
        Private ReadOnly mQuickToolbarItems As SubItemsCollection
        Private mSelectedTab As RibbonTabItem
        Private mBuildPending As Boolean

        Public Sub New()
            mItems = New SubItemsCollection(Me)
            mQuickToolbarItems = New SubItemsCollection(Me)
            For Each s As ToolStrip In New ToolStrip() {mTabStrip, mQuickStrip}
                s.Dock = DockStyle.Top
                s.GripStyle = ToolStripGripStyle.Hidden
                s.CanOverflow = True
                Controls.Add(s)
            Next
        End Sub

        ''' <summary>
        ''' These look and text settings are only stored, and nothing in this stub reads them. In
        ''' the real DotNetBar ribbon they change the caption, the key tips and the colours; here
        ''' they change none of these.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property SystemText As New RibbonLocalization
        Public Property CaptionVisible As Boolean
        Public Property KeyTipsFont As Font
        Public Property Style As eDotNetBarStyle
        Public Property TabGroupHeight As Integer
        Public Property UseCustomizeDialog As Boolean = True
        Public Property Office2007ColorTable As Rendering.eOffice2007ColorScheme

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return mItems
            End Get
        End Property

        Public ReadOnly Property QuickToolbarItems As SubItemsCollection
            Get
                Return mQuickToolbarItems
            End Get
        End Property

        Public Sub SelectFirstVisibleRibbonTab()
            For Each it As BaseItem In mItems
                If TypeOf it Is RibbonTabItem AndAlso it.Visible Then
                    SelectTab(CType(it, RibbonTabItem))
                    Return
                End If
            Next
        End Sub

        ''' <summary>Checks the tab and shows its panel; the other tabs' panels are hidden.</summary>
        Friend Sub SelectTab(ByVal tab As RibbonTabItem)
            mSelectedTab = tab
            For Each it As BaseItem In mItems
                Dim t As RibbonTabItem = TryCast(it, RibbonTabItem)
                If t Is Nothing Then Continue For
                t.SetChecked(t Is tab)
                If t.Panel IsNot Nothing AndAlso t IsNot tab Then t.Panel.Visible = False
            Next
            If tab.Panel IsNot Nothing Then tab.Panel.Visible = True
        End Sub

        ''' <summary>The strips stay last in Controls, so they dock first, above the panels.</summary>
        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is mQuickStrip OrElse e.Control Is mTabStrip Then Return
            If Controls.Contains(mTabStrip) Then Controls.SetChildIndex(mTabStrip, Controls.Count - 1)
            If Controls.Contains(mQuickStrip) Then Controls.SetChildIndex(mQuickStrip, Controls.Count - 1)
        End Sub

        Private Sub ItemsChanged() Implements IItemHost.ItemsChanged
            If IsHandleCreated Then
                If mBuildPending Then Return
                mBuildPending = True
                BeginInvoke(New MethodInvoker(AddressOf BuildStrips))
            Else
                BuildStrips()
            End If
        End Sub

        Private Function ItemImage(ByVal index As Integer) As Image Implements IItemHost.ItemImage
            Return Nothing
        End Function

        Private Sub BuildStrips()
            mBuildPending = False
            Fill(mQuickStrip, mQuickToolbarItems)
            Fill(mTabStrip, mItems)
        End Sub

        Private Shared Sub Fill(ByVal strip As ToolStrip, ByVal items As SubItemsCollection)
            Dim old As New List(Of ToolStripItem)
            For Each v As ToolStripItem In strip.Items
                old.Add(v)
            Next
            strip.Items.Clear()
            For Each v As ToolStripItem In old
                v.Dispose()
            Next
            For Each it As BaseItem In items
                it.ClearViews()
                strip.Items.Add(it.CreateButtonView())
            Next
        End Sub
    End Class

    ''' <summary>A button; when it has SubItems, pressing it drops them down as a menu.</summary>
    Public Class ButtonX
        Inherits Button
        Implements IItemHost

        Private ReadOnly mSubItems As SubItemsCollection
        Private mMenu As ContextMenuStrip

        Public Sub New()
            mSubItems = New SubItemsCollection(Me)
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property AutoExpandOnClick As Boolean

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return mSubItems
            End Get
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            ' In this stub AutoExpandOnClick is never read, so any press of a button that has
            ' SubItems drops the menu down. The real ButtonX expands on a click only when
            ' AutoExpandOnClick is true.
            If mSubItems.Count > 0 Then
                If mMenu IsNot Nothing Then mMenu.Dispose()
                For Each it As BaseItem In mSubItems
                    it.ClearViews()
                Next
                mMenu = New ContextMenuStrip()
                mMenu.Items.AddRange(BaseItem.MenuViewsOf(mSubItems))
                mMenu.Show(Me, New Point(0, Height))
            End If
        End Sub

        ''' <summary>The menu is built afresh at each press, from the items as they are then.</summary>
        Private Sub ItemsChanged() Implements IItemHost.ItemsChanged
        End Sub

        Private Function ItemImage(ByVal index As Integer) As Image Implements IItemHost.ItemImage
            Return Nothing
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso mMenu IsNot Nothing Then mMenu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A side bar of groups; each group's title and items are stacked on one vertical
    ''' strip, and pressing an item raises its Click.</summary>
    Public Class ExplorerBar
        Inherits Control
        Implements IItemHost, System.ComponentModel.ISupportInitialize

        Private ReadOnly mStrip As New ToolStrip()
        Private ReadOnly mGroups As SubItemsCollection
        Private mBuildPending As Boolean

        Public Sub New()
            mGroups = New SubItemsCollection(Me)
            mStrip.Dock = DockStyle.Fill
            mStrip.GripStyle = ToolStripGripStyle.Hidden
            mStrip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Controls.Add(mStrip)
        End Sub

        ''' <summary>
        ''' In this stub BackStyle, GroupImages and StockStyle are only stored, and the strip is
        ''' built without them. Only Images is read, through ItemImage. The real ExplorerBar draws
        ''' the bar and its group headers with these settings.
        ''' </summary>
        Public ReadOnly Property BackStyle As New ElementStyle
        Public Property GroupImages As ImageList
        Public Property StockStyle As eExplorerBarStockStyle
        Public Property Images As ImageList

        Public ReadOnly Property Groups As SubItemsCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Sub ItemsChanged() Implements IItemHost.ItemsChanged
            If IsHandleCreated Then
                If mBuildPending Then Return
                mBuildPending = True
                BeginInvoke(New MethodInvoker(AddressOf BuildStrip))
            Else
                BuildStrip()
            End If
        End Sub

        Private Function ItemImage(ByVal index As Integer) As Image Implements IItemHost.ItemImage
            If Images Is Nothing OrElse index < 0 OrElse index >= Images.Images.Count Then Return Nothing
            Return Images.Images(index)
        End Function

        Private Sub BuildStrip()
            mBuildPending = False
            Dim old As New List(Of ToolStripItem)
            For Each v As ToolStripItem In mStrip.Items
                old.Add(v)
            Next
            mStrip.Items.Clear()
            For Each v As ToolStripItem In old
                v.Dispose()
            Next
            For Each g As BaseItem In mGroups
                g.ClearViews()
                Dim title As ToolStripItem = g.CreateTitleView()
                mStrip.Items.Add(title)
                Dim group As ExplorerBarGroupItem = TryCast(g, ExplorerBarGroupItem)
                If Not g.Visible OrElse (group IsNot Nothing AndAlso Not group.Expanded) Then Continue For
                For Each it As BaseItem In g.SubItems
                    mStrip.Items.Add(it.CreateButtonView())
                Next
                mStrip.Items.Add(New ToolStripSeparator())
            Next
        End Sub
    End Class

End Namespace
