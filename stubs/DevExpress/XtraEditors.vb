' Stand-in for DevExpress.XtraEditors (forms, buttons, labels, text and combo editors, split container,
' validation provider), written on plain WinForms. Repository items and editor buttons are in Repository.vb.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub() If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    ''' <summary>A label that sizes itself to its text and paints with its Appearance colours and font.</summary>
    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
        End Sub

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            If Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub
    End Class

    ''' <summary>A text box whose EditValue is its Text and whose Properties.PasswordChar masks the input.</summary>
    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As TextEditProperties
        Public Property MenuManager As Object

        Public Sub New()
            Properties = New TextEditProperties(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property

        Public Class TextEditProperties
            Implements ISupportInitialize
            Private ReadOnly _owner As TextEdit

            Friend Sub New(owner As TextEdit)
                _owner = owner
            End Sub

            Public Property PasswordChar As Char
                Get
                    Return _owner.PasswordChar
                End Get
                Set(value As Char)
                    _owner.PasswordChar = value
                End Set
            End Property

            Public Property NullText As String

            Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            End Sub
            Public Sub EndInit() Implements ISupportInitialize.EndInit
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' A combo box that lists Properties.Items as they are (it follows every change of them) and lets the user only
    ''' pick an entry when Properties.TextEditStyle hides the text editor. SelectedIndexChanged is the combo box's own:
    ''' raised when the user picks an entry or code sets SelectedIndex or Text.
    ''' </summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Public ReadOnly Property Properties As New RepositoryItemComboBox
        Private _syncing As Boolean

        Public Sub New()
            AddHandler Properties.Items.Changed, Sub() SyncItems()
        End Sub

        Private Sub SyncItems()
            Dim style As TextEditStyles = Properties.TextEditStyle
            Dim wanted As ComboBoxStyle = If(style = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Dim same As Boolean = DropDownStyle = wanted AndAlso MyBase.Items.Count = Properties.Items.Count
            For i As Integer = 0 To MyBase.Items.Count - 1
                If Not same Then Exit For
                same = Object.Equals(MyBase.Items(i), Properties.Items(i))
            Next
            If same Then Return
            _syncing = True
            Try
                Dim oldText As String = Text
                BeginUpdate()
                DropDownStyle = wanted
                MyBase.Items.Clear()
                For Each item As Object In Properties.Items
                    MyBase.Items.Add(item)
                Next
                EndUpdate()
                Dim keep As Integer = FindStringExact(oldText)
                If keep >= 0 Then
                    SelectedIndex = keep
                ElseIf wanted = ComboBoxStyle.DropDown Then
                    Text = oldText
                End If
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overrides Sub OnCreateControl()
            SyncItems()
            MyBase.OnCreateControl()
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            SyncItems()
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not _syncing Then MyBase.OnSelectedIndexChanged(e)
        End Sub
    End Class

    ''' <summary>Two panels side by side; SplitterPosition is the width of Panel1, which keeps it when resized.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        ' Children anchored to the panels keep their designed bounds until the designer has sized the panels.
        Private ReadOnly _anchors As New Dictionary(Of Control, AnchorStyles)
        Private _initializing As Boolean

        Public Sub New()
            FixedPanel = FixedPanel.Panel1
            AddHandler Panel1.ControlAdded, AddressOf OnPanelControlAdded
            AddHandler Panel2.ControlAdded, AddressOf OnPanelControlAdded
        End Sub

        Private Sub OnPanelControlAdded(sender As Object, e As ControlEventArgs)
            If Not _initializing OrElse e.Control.Dock <> DockStyle.None Then Return
            _anchors(e.Control) = e.Control.Anchor
            e.Control.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        End Sub

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
            MyBase.BeginInit()
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            MyBase.EndInit()
            _initializing = False
            For Each pair As KeyValuePair(Of Control, AnchorStyles) In _anchors
                pair.Key.Anchor = pair.Value
            Next
            _anchors.Clear()
        End Sub

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                SplitterDistance = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Enum ValidationMode
        Auto
    End Enum

    Public Class DXValidationProvider
        Inherits Component
        Implements ISupportInitialize

        Public Property ValidationMode As ValidationMode

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
