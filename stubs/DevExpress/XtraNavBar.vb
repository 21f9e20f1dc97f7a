' Stand-in for DevExpress.XtraNavBar, written on plain WinForms: a scrolling panel with a header per group
' (a click folds the group) and a clickable label per item link, in the items' Appearance colours.
Imports System.Linq
Imports DevExpress.Utils

Namespace DevExpress.XtraNavBar

    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Public Event LinkClicked As NavBarLinkEventHandler

        Public ReadOnly Property Groups As New NavBarGroupCollection(Me)
        Public ReadOnly Property Items As New List(Of NavBarItem)
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        ''' <summary>
        ''' ActiveGroup, EachGroupHasSelectedLink and View are stored but never read in this stub.
        ''' In DevExpress, the navigation pane view uses ActiveGroup to pick the single group whose
        ''' links are shown, whereas Rebuild here lists the links of every unfolded group.
        ''' </summary>
        Public Property ActiveGroup As NavBarGroup
        Public Property EachGroupHasSelectedLink As Boolean
        Public Property View As ViewInfo.StandardSkinNavigationPaneViewInfoRegistrator

        Private Shared ReadOnly PaneBack As Color = Color.FromArgb(41, 57, 85)
        Private Shared ReadOnly HeaderBack As Color = Color.FromArgb(77, 96, 130)
        Private Shared ReadOnly HotBack As Color = Color.FromArgb(255, 242, 157)
        Private Shared ReadOnly PressedBack As Color = Color.FromArgb(255, 215, 115)

        Public Sub New()
            AutoScroll = True
            BackColor = PaneBack
        End Sub

        Friend Sub RaiseLinkClicked(link As NavBarItemLink)
            RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
        End Sub

        ''' <summary>Lays the groups and links out again; called when a group or link is added or removed.</summary>
        Friend Sub Rebuild()
            If Not IsHandleCreated Then Return
            SuspendLayout()
            For Each c As Control In Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            For Each g As NavBarGroup In Groups
                Dim grp As NavBarGroup = g
                Dim header As New Label With {.Text = g.Caption, .Dock = DockStyle.Top, .Height = 26, .BackColor = HeaderBack,
                    .ForeColor = Color.White, .Font = New Font(Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft,
                    .Padding = New Padding(6, 0, 0, 0), .Cursor = Cursors.Hand}
                AddHandler header.Click, Sub()
                                             grp.Folded = Not grp.Folded
                                             Rebuild()
                                         End Sub
                Controls.Add(header)
                header.BringToFront()
                If Not g.Folded Then
                    For Each l As NavBarItemLink In g.ItemLinks
                        Dim lbl As Label = MakeLinkLabel(l)
                        Controls.Add(lbl)
                        lbl.BringToFront()
                    Next
                End If
            Next
            ResumeLayout()
        End Sub

        Private Function MakeLinkLabel(link As NavBarItemLink) As Label
            Dim it As NavBarItem = link.Item
            Dim normal As Color = If(it.Appearance.ForeColor.IsEmpty, Color.White, it.Appearance.ForeColor)
            Dim lbl As New Label With {.Text = link.Caption, .Dock = DockStyle.Top, .Height = 24, .ForeColor = normal,
                .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(20, 0, 0, 0), .Cursor = Cursors.Hand}
            AddHandler lbl.MouseEnter, Sub() SetLook(lbl, HotBack, it.AppearanceHotTracked.ForeColor, normal)
            AddHandler lbl.MouseLeave, Sub() SetLook(lbl, Color.Transparent, normal, normal)
            AddHandler lbl.MouseDown, Sub() SetLook(lbl, PressedBack, it.AppearancePressed.ForeColor, normal)
            AddHandler lbl.MouseUp, Sub() SetLook(lbl, HotBack, it.AppearanceHotTracked.ForeColor, normal)
            AddHandler lbl.Click, Sub() link.PerformClick()
            Return lbl
        End Function

        Private Shared Sub SetLook(lbl As Label, back As Color, fore As Color, normal As Color)
            lbl.BackColor = back
            lbl.ForeColor = If(fore.IsEmpty, normal, fore)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub
    End Class

    Public Class OptionsNavPane
        ''' <summary>
        ''' ExpandedWidth is never read in this stub, unlike DevExpress, where it sets the pane's
        ''' width when expanded.
        ''' </summary>
        Public Property ExpandedWidth As Integer
    End Class

    Public Class NavBarGroupCollection
        Inherits Collections.ObjectModel.Collection(Of NavBarGroup)
        Private ReadOnly _owner As NavBarControl

        Friend Sub New(owner As NavBarControl)
            _owner = owner
        End Sub

        Public Sub AddRange(groups As NavBarGroup())
            For Each g As NavBarGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.Rebuild()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Rebuild()
        End Sub
    End Class

    Public Class NavBarGroup
        Public Property Caption As String = ""
        Public Property Name As String
        ''' <summary>
        ''' Expanded is never read, so setting it to False does not collapse the group as it does in
        ''' DevExpress. Here only a click on the header, through Folded, hides a group's links.
        ''' </summary>
        Public Property Expanded As Boolean
        Public ReadOnly Property ItemLinks As New NavBarItemLinkCollection(Me)
        Friend Owner As NavBarControl
        Friend Folded As Boolean
    End Class

    Public Class NavBarItemLinkCollection
        Inherits Collections.ObjectModel.Collection(Of NavBarItemLink)
        Private ReadOnly _group As NavBarGroup

        Friend Sub New(group As NavBarGroup)
            _group = group
        End Sub

        Public Overloads Function Add(item As NavBarItem) As NavBarItemLink
            Dim link As New NavBarItemLink(item)
            Add(link)
            Return link
        End Function

        Public Sub AddRange(links As NavBarItemLink())
            For Each l As NavBarItemLink In links
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItemLink)
            item.Group = _group
            MyBase.InsertItem(index, item)
            If _group.Owner IsNot Nothing Then _group.Owner.Rebuild()
        End Sub
    End Class

    Public Class NavBarItem
        Public Property Caption As String = ""
        Public Property Name As String
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
    End Class

    Public Class NavBarItemLink
        Public ReadOnly Property Item As NavBarItem
        Friend Group As NavBarGroup

        Public Sub New(item As NavBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property

        ''' <summary>Acts as a click on the link by the user: its nav bar raises LinkClicked.</summary>
        Public Sub PerformClick()
            If Group IsNot Nothing AndAlso Group.Owner IsNot Nothing Then Group.Owner.RaiseLinkClicked(Me)
        End Sub
    End Class

    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public ReadOnly Property Link As NavBarItemLink

        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo

    ''' <summary>The designer's choice of view and skin; the stand-in draws one look whatever the skin.</summary>
    Public Class StandardSkinNavigationPaneViewInfoRegistrator
        Public Sub New(skinName As String)
        End Sub
    End Class
End Namespace
