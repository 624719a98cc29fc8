' Stand-in for DevComponents DotNetBar: the items (BaseItem, ButtonItem, RibbonTabItem,
' Office2007StartButton, ItemContainer, ExplorerBarGroupItem) and their SubItems collection.
' An item is a Component, not a control. A host control (RibbonControl, ExplorerBar, ButtonX)
' shows each item as a Windows Forms ToolStripItem (its "view"): a button on a tool strip, or a
' menu entry when the item sits in a drop-down. Text, Image, Visible, Enabled and Checked are
' copied to the views when they change; pressing a view raises the item's Click.

Namespace DevComponents.DotNetBar

    ''' <summary>A control that shows items; told when its item tree changes.</summary>
    Friend Interface IItemHost
        Sub ItemsChanged()
        Function ItemImage(ByVal index As Integer) As Image
    End Interface

    ''' <summary>The items of a host or of an item; changes rebuild the host's views.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly mOwnerItem As BaseItem
        Private ReadOnly mOwnerHost As IItemHost

        Friend Sub New(ByVal owner As BaseItem)
            mOwnerItem = owner
        End Sub

        Friend Sub New(ByVal host As IItemHost)
            mOwnerHost = host
        End Sub

        Public Sub AddRange(ByVal range As BaseItem())
            For Each it As BaseItem In range
                Items.Add(it)
                Adopt(it)
            Next
            Changed()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            Adopt(item)
            Changed()
        End Sub

        Private Sub Adopt(ByVal item As BaseItem)
            item.ParentItem = mOwnerItem
            item.Host = mOwnerHost
        End Sub

        Private Sub Changed()
            If mOwnerItem IsNot Nothing Then
                mOwnerItem.NotifyChanged()
            ElseIf mOwnerHost IsNot Nothing Then
                mOwnerHost.ItemsChanged()
            End If
        End Sub
    End Class

    Public Class BaseItem
        Inherits System.ComponentModel.Component

        Public Event Click As EventHandler

        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private ReadOnly mSubItems As SubItemsCollection

        Friend ParentItem As BaseItem
        Friend Host As IItemHost
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Sub New()
            mSubItems = New SubItemsCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property GlobalItem As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Cursor As Cursor

        Public Overridable Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = If(value, "")
                UpdateViews()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                UpdateViews()
            End Set
        End Property

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return mSubItems
            End Get
        End Property

        Protected Overridable Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ''' <summary>Raises Click as a press of the item does.</summary>
        Public Sub RaiseClick()
            If mEnabled Then OnClick(EventArgs.Empty)
        End Sub

        ''' <summary>The host that shows this item, found through the parents.</summary>
        Friend Function FindHost() As IItemHost
            Dim it As BaseItem = Me
            While it.ParentItem IsNot Nothing
                it = it.ParentItem
            End While
            Return it.Host
        End Function

        ''' <summary>Tells the host that the item tree changed, so it builds its views again.</summary>
        Friend Overridable Sub NotifyChanged()
            Dim h As IItemHost = FindHost()
            If h IsNot Nothing Then h.ItemsChanged()
        End Sub

        Friend Overridable Sub UpdateViews()
            For Each v As ToolStripItem In Views
                ApplyTo(v)
            Next
        End Sub

        Friend Overridable Sub ApplyTo(ByVal v As ToolStripItem)
            v.Text = mText
            v.Visible = mVisible
            v.Enabled = mEnabled
        End Sub

        Friend Sub ClearViews()
            Views.Clear()
            For Each it As BaseItem In mSubItems
                it.ClearViews()
            Next
        End Sub

        Friend Function HasVisibleSubItems() As Boolean
            For Each it As BaseItem In mSubItems
                If it.Visible Then Return True
            Next
            Return False
        End Function

        ''' <summary>The item as a tool strip button; a drop-down button when it has sub items.</summary>
        Friend Overridable Function CreateButtonView() As ToolStripItem
            Dim v As ToolStripItem
            If mSubItems.Count > 0 Then
                Dim d As New ToolStripDropDownButton()
                d.DropDownItems.AddRange(MenuViewsOf(mSubItems))
                v = d
            Else
                v = New ToolStripButton()
            End If
            Attach(v)
            Return v
        End Function

        ''' <summary>The item as a menu entry; its sub items open as a sub menu.</summary>
        Friend Function CreateMenuView() As ToolStripMenuItem
            Dim m As New ToolStripMenuItem()
            If mSubItems.Count > 0 Then m.DropDownItems.AddRange(MenuViewsOf(mSubItems))
            Attach(m)
            Return m
        End Function

        ''' <summary>The item as a bold title on a strip (an explorer bar group).</summary>
        Friend Function CreateTitleView() As ToolStripItem
            Dim v As New ToolStripButton()
            v.Font = New Font(v.Font, FontStyle.Bold)
            Attach(v)
            Return v
        End Function

        Protected Sub Attach(ByVal v As ToolStripItem)
            Views.Add(v)
            ApplyTo(v)
            AddHandler v.Click, AddressOf View_Click
        End Sub

        Private Sub View_Click(ByVal sender As Object, ByVal e As EventArgs)
            If mEnabled Then OnClick(EventArgs.Empty)
        End Sub

        ''' <summary>Menu entries for a list of items. An ItemContainer only groups: its items
        ''' come in its place, with a separator after the group when more entries follow.</summary>
        Friend Shared Function MenuViewsOf(ByVal items As IEnumerable(Of BaseItem)) As ToolStripItem()
            Dim list As New List(Of ToolStripItem)
            Dim afterGroup As Boolean = False
            For Each it As BaseItem In items
                If (it.BeginGroup OrElse afterGroup) AndAlso list.Count > 0 Then list.Add(New ToolStripSeparator())
                afterGroup = False
                If TypeOf it Is ItemContainer Then
                    If it.Visible Then
                        list.AddRange(MenuViewsOf(it.SubItems))
                        afterGroup = True
                    End If
                Else
                    list.Add(it.CreateMenuView())
                End If
            Next
            Return list.ToArray()
        End Function
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Private mImage As Image
        Private mIcon As Icon
        Private mIconImage As Image
        Private mImageIndex As Integer = -1
        Private mChecked As Boolean
        Private mForeColor As Color = Color.Empty
        Private mImagePosition As eImagePosition = eImagePosition.Left

        Public Property ButtonStyle As eButtonStyle
        Public Property SubItemsExpandWidth As Integer
        Public Property HotFontUnderline As Boolean
        Public Property HotForeColor As Color
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer
        Public Property AutoExpandOnClick As Boolean
        Public Property CanCustomize As Boolean = True
        Public Property ShowSubItems As Boolean = True

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                UpdateViews()
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return mIcon
            End Get
            Set(ByVal value As Icon)
                mIcon = value
                mIconImage = If(value Is Nothing, Nothing, value.ToBitmap())
                UpdateViews()
            End Set
        End Property

        ''' <summary>Index into the Images list of the host (the explorer bar).</summary>
        Public Property ImageIndex As Integer
            Get
                Return mImageIndex
            End Get
            Set(ByVal value As Integer)
                mImageIndex = value
                UpdateViews()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                UpdateViews()
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                Return mImagePosition
            End Get
            Set(ByVal value As eImagePosition)
                mImagePosition = value
                UpdateViews()
            End Set
        End Property

        Public Overridable Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(ByVal value As Boolean)
                SetChecked(value)
            End Set
        End Property

        Friend Sub SetChecked(ByVal value As Boolean)
            mChecked = value
            UpdateViews()
        End Sub

        Private Function ShownImage() As Image
            If mImage IsNot Nothing Then Return mImage
            If mIconImage IsNot Nothing Then Return mIconImage
            If mImageIndex >= 0 Then
                Dim h As IItemHost = FindHost()
                If h IsNot Nothing Then Return h.ItemImage(mImageIndex)
            End If
            Return Nothing
        End Function

        Friend Overrides Sub ApplyTo(ByVal v As ToolStripItem)
            MyBase.ApplyTo(v)
            v.Image = ShownImage()
            v.TextImageRelation = If(mImagePosition = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            ' Menus keep their own colours: a light text meant for a dark menu would vanish.
            If Not mForeColor.IsEmpty AndAlso Not TypeOf v Is ToolStripMenuItem Then v.ForeColor = mForeColor
            If TypeOf v Is ToolStripButton Then CType(v, ToolStripButton).Checked = mChecked
            If TypeOf v Is ToolStripMenuItem Then CType(v, ToolStripMenuItem).Checked = mChecked
        End Sub
    End Class

    ''' <summary>A tab of the ribbon; choosing it shows its Panel.</summary>
    Public Class RibbonTabItem
        Inherits ButtonItem

        Private mPanel As RibbonPanel

        Public Property Panel As RibbonPanel
            Get
                Return mPanel
            End Get
            Set(ByVal value As RibbonPanel)
                mPanel = value
                If Checked Then SelectMe()
            End Set
        End Property

        Public Overrides Property Checked As Boolean
            Get
                Return MyBase.Checked
            End Get
            Set(ByVal value As Boolean)
                SetChecked(value)
                If value Then SelectMe()
            End Set
        End Property

        Private Sub SelectMe()
            Dim r As RibbonControl = TryCast(FindHost(), RibbonControl)
            If r IsNot Nothing Then r.SelectTab(Me)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            SelectMe()
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>The round File button of the ribbon; its SubItems open as its menu.</summary>
    Public Class Office2007StartButton
        Inherits ButtonItem
    End Class

    ''' <summary>Groups items; in a menu its items come in its place.</summary>
    Public Class ItemContainer
        Inherits BaseItem

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public Property LayoutOrientation As eOrientation
        Public Property ItemSpacing As Integer
        Public Property MinimumSize As Size
    End Class

    ''' <summary>A group of the explorer bar: a title and, when Expanded, its items below it.</summary>
    Public Class ExplorerBarGroupItem
        Inherits BaseItem

        Private mExpanded As Boolean

        Public ReadOnly Property BackStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleHotStyle As New ElementStyle
        Public Property StockStyle As eExplorerBarStockStyle

        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(ByVal value As Boolean)
                If mExpanded = value Then Return
                mExpanded = value
                NotifyChanged()
            End Set
        End Property

        ''' <summary>Hiding or showing a group shows or hides its items too.</summary>
        Friend Overrides Sub UpdateViews()
            MyBase.UpdateViews()
            If Views.Count > 0 Then NotifyChanged()
        End Sub

        ''' <summary>The title toggles Expanded.</summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Expanded = Not Expanded
        End Sub
    End Class

End Namespace
