' Stand-in for the DevExpress editor settings (DevExpress.XtraEditors.Controls and .Repository) that
' src/ names, written on plain WinForms: the in-place editor settings of grid columns and the
' Properties of ComboBoxEdit. The grid reads them when a cell is edited.
Imports System.Collections.ObjectModel
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Ellipsis
        Combo
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    ''' <summary>A list that designers fill with AddRange.</summary>
    Public Class ItemCollection(Of T)
        Inherits Collection(Of T)
        Public Sub AddRange(items As T())
            For Each item As T In items
                Add(item)
            Next
        End Sub
    End Class

    ''' <summary>The entries of a combo box; Changed is raised after every change.</summary>
    Public Class ComboBoxItemCollection
        Inherits ItemCollection(Of Object)
        Public Event Changed As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Editor settings shared by the cells of a column (ColumnEdit).</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property AutoHeight As Boolean = True

        ' Designers bracket their settings with these; the settings are only read when a cell is edited.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItem
        Public ReadOnly Property Buttons As New Controls.ItemCollection(Of Controls.EditorButton)
        ''' <summary>Standard lets the user type; the other styles only let him pick an entry.</summary>
        Public Property TextEditStyle As Controls.TextEditStyles
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New Controls.ComboBoxItemCollection
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemButtonEdit
        Public Property View As GridView
    End Class
End Namespace
