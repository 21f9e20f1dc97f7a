' Stand-in for DevExpress.XtraBars, written on plain WinForms: the manager's main menu bar becomes a MenuStrip,
' its status bar a StatusStrip and any other bar a ToolStrip, placed in the form's bar dock controls.
Imports System.Linq
Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        Top
        Bottom
    End Enum

    Public Enum BarCanDockStyle
        Bottom
    End Enum

    ''' <summary>Holds the bars of a form and puts them on it at EndInit, or once the form's handle is created.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public Property DockManager As Object
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Private _form As Control
        Private _built As Boolean

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                AddHandler value.HandleCreated, Sub() Build()
            End Set
        End Property

        Private Sub Build()
            ' This runs only once, so a bar added to Bars afterwards never gets a strip, unlike
            ' DevExpress, where a bar added at run time appears.
            If _built OrElse _form Is Nothing Then Return
            _built = True
            For Each b As Bar In Bars
                Dim strip As ToolStrip
                If b Is MainMenu Then
                    strip = New MenuStrip
                ElseIf b Is StatusBar Then
                    ' The status bar's colours are fixed here, whereas DevExpress takes a bar's
                    ' colours from the active skin.
                    strip = New StatusStrip With {.SizingGrip = False, .BackColor = Color.FromArgb(41, 57, 85), .ForeColor = Color.White}
                Else
                    strip = New ToolStrip
                End If
                strip.Text = b.Text
                b.Strip = strip
                b.Rebuild()
                ' Only the side is used here. DockRow, DockCol, CanDockStyle and OptionsBar are
                ' ignored, so strips stack in the order of Bars, while DevExpress lays bars out by
                ' row and column.
                Dim side As DockStyle = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                Dim host As Control = _form
                For Each dc As BarDockControl In DockControls
                    If dc.Dock = side Then host = dc
                Next
                strip.Dock = side
                host.Controls.Add(strip)
                If host IsNot _form Then
                    strip.BringToFront()
                    Dim dock As Control = host
                    AddHandler strip.SizeChanged, Sub() FitHeight(dock)
                    FitHeight(host)
                End If
                If b Is MainMenu AndAlso TypeOf _form Is Form Then CType(_form, Form).MainMenuStrip = CType(strip, MenuStrip)
            Next
        End Sub

        ''' <summary>A dock control is as high as the strips in it.</summary>
        Private Shared Sub FitHeight(dock As Control)
            Dim h As Integer = 0
            For Each c As Control In dock.Controls
                h += c.Height
            Next
            dock.Height = h
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Build()
        End Sub
    End Class

    ''' <summary>A panel on the form's edge that holds the manager's strips docked to that side.</summary>
    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class BarOptions
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
    End Class

    ''' <summary>A row of item links; once its manager has placed it, its strip shows the links.</summary>
    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property CanDockStyle As BarCanDockStyle
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Friend Strip As ToolStrip

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
            ItemLinks.Changed = AddressOf Rebuild
        End Sub

        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        Friend Sub Rebuild()
            If Strip Is Nothing Then Return
            For Each old As ToolStripItem In Strip.Items.Cast(Of ToolStripItem).ToList()
                old.Dispose()
            Next
            Strip.Items.Clear()
            For Each l As BarItemLink In ItemLinks
                Strip.Items.Add(l.Item.CreateView(l, Strip))
            Next
        End Sub
    End Class

    ''' <summary>What a designer stores for a link; adding it links its item.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class LinksInfo
        Private ReadOnly _links As BarItemLinkCollection

        Friend Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub

        Public Sub AddRange(infos As LinkPersistInfo())
            For Each i As LinkPersistInfo In infos
                _links.Add(i.Item)
            Next
        End Sub
    End Class

    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem

        Friend Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class BarItemLinkCollection
        Inherits Collections.ObjectModel.Collection(Of BarItemLink)
        Friend Changed As Action

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Dim link As New BarItemLink(item)
            Add(link)
            Return link
        End Function

        ''' <summary>
        ''' Only inserting and clearing raise Changed. Removing or replacing a single link leaves an
        ''' already built strip showing the old links, unlike DevExpress, which updates the bar.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink

        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
    End Class

    ''' <summary>A command of a bar; every strip item made for it follows its Caption and raises its ItemClick.</summary>
    Public MustInherit Class BarItem
        Inherits Component

        Public Event ItemClick As ItemClickEventHandler
        Public Property Id As Integer
        Public Property Name As String
        Private _caption As String = ""
        Protected ReadOnly Views As New List(Of ToolStripItem)

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                UpdateViews()
            End Set
        End Property

        ''' <summary>Acts as a click of the item by the user: raises ItemClick.</summary>
        Public Sub PerformClick()
            PerformClick(New BarItemLink(Me))
        End Sub

        Friend Sub PerformClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        Friend Function CreateView(link As BarItemLink, owner As ToolStrip) As ToolStripItem
            Dim v As ToolStripItem = MakeView(owner)
            AddHandler v.Click, Sub() PerformClick(link)
            Views.Add(v)
            UpdateViews()
            Return v
        End Function

        Protected Overridable Function MakeView(owner As ToolStrip) As ToolStripItem
            If TypeOf owner Is MenuStrip OrElse TypeOf owner Is ToolStripDropDown Then Return New ToolStripMenuItem
            Return New ToolStripButton
        End Function

        Protected Sub UpdateViews()
            Views.RemoveAll(Function(v) v.IsDisposed)
            For Each v As ToolStripItem In Views
                UpdateView(v)
            Next
        End Sub

        Protected Overridable Sub UpdateView(v As ToolStripItem)
            v.Text = Caption
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Private _shortcut As String

        ''' <summary>Shown beside the caption in menus.</summary>
        Public Property ShortcutKeyDisplayString As String
            Get
                Return _shortcut
            End Get
            Set(value As String)
                _shortcut = value
                UpdateViews()
            End Set
        End Property

        Protected Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim mi As ToolStripMenuItem = TryCast(v, ToolStripMenuItem)
            If mi IsNot Nothing Then mi.ShortcutKeyDisplayString = _shortcut
        End Sub
    End Class

    ''' <summary>A menu whose drop-down lists its ItemLinks.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
            ItemLinks.Changed = AddressOf UpdateViews
        End Sub

        Protected Overrides Function MakeView(owner As ToolStrip) As ToolStripItem
            If TypeOf owner Is MenuStrip OrElse TypeOf owner Is ToolStripDropDown Then Return New ToolStripMenuItem
            Return New ToolStripDropDownButton
        End Function

        Protected Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim dd As ToolStripDropDownItem = CType(v, ToolStripDropDownItem)
            For Each old As ToolStripItem In dd.DropDownItems.Cast(Of ToolStripItem).ToList()
                old.Dispose()
            Next
            dd.DropDownItems.Clear()
            For Each l As BarItemLink In ItemLinks
                dd.DropDownItems.Add(l.Item.CreateView(l, dd.DropDown))
            Next
        End Sub
    End Class

    ''' <summary>Text on a bar, in Appearance.ForeColor.</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' This is a plain property, so changing it after the item is shown does not realign the
        ''' strip item. Of Appearance, only ForeColor is applied here, while DevExpress also uses
        ''' the appearance's BackColor and Font.
        ''' </summary>
        Public Property TextAlignment As StringAlignment

        Public Sub New()
            AddHandler Appearance.Changed, Sub() UpdateViews()
        End Sub

        Protected Overrides Function MakeView(owner As ToolStrip) As ToolStripItem
            If TypeOf owner Is StatusStrip Then Return New ToolStripStatusLabel
            Return New ToolStripLabel
        End Function

        Protected Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            If Not Appearance.ForeColor.IsEmpty Then v.ForeColor = Appearance.ForeColor
            v.TextAlign = If(TextAlignment = StringAlignment.Near, ContentAlignment.MiddleLeft,
                             If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter))
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>
    ''' This class holds no links and shows nothing, and its BeginInit and EndInit do nothing,
    ''' unlike DevExpress's ApplicationMenu, which is a popup menu of item links.
    ''' </summary>
    Public Class ApplicationMenu
        Inherits Component
        Implements ISupportInitialize

        Public Property Manager As BarManager
        Public Property Name As String

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
