' Stand-in for DevExpress docking (DockManager, DockPanel, ControlContainer), tabbed MDI and XtraTab's close-button
' mode, written on plain WinForms: a dock panel is a captioned panel docked to its side, and MDI children stay
' ordinary MDI windows.

Namespace DevExpress.XtraBars.Docking

    ''' <summary>Sides a dock panel can take, numbered as the WinForms DockStyle of the same name.</summary>
    Public Enum DockingStyle
        Left = DockStyle.Left
    End Enum

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Property Form As Control
        Public Property MenuManager As Object
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class

    ''' <summary>A panel docked to its side with its Text as a caption above its ControlContainer.</summary>
    Public Class DockPanel
        Inherits Panel

        Private Const CaptionHeight As Integer = 22
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public ReadOnly Property Options As New DockPanelOptions

        Public Sub New()
            Padding = New Padding(0, CaptionHeight, 0, 0)
        End Sub

        Public Shadows Property Dock As DockingStyle
            Get
                Return CType(MyBase.Dock, DockingStyle)
            End Get
            Set(value As DockingStyle)
                MyBase.Dock = CType(value, DockStyle)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width, CaptionHeight)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, r)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(6, 0, Width - 6, CaptionHeight), SystemColors.ActiveCaptionText,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    ''' <summary>The client area of a dock panel: fills it.</summary>
    Public Class ControlContainer
        Inherits Panel

        Public Sub New()
            MyBase.Dock = DockStyle.Fill
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab

    Public Enum ClosePageButtonShowMode
        InActiveTabPageHeader
    End Enum
End Namespace

Namespace DevExpress.XtraTabbedMdi

    ''' <summary>Kept for the designer; the MDI parent shows its children as ordinary MDI windows.</summary>
    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Public Property MdiParent As Form
        Public Property ClosePageButtonShowMode As XtraTab.ClosePageButtonShowMode

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
