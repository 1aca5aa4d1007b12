' Stand-in for DevExpress XtraEditors repository items, buttons and masks
' (DevExpress.XtraEditors.Repository, .Controls, .Mask): the settings objects that editors and grid
' columns share. They hold their settings; RepositoryItemButtonEdit raises ButtonClick and
' RepositoryItemCheckEdit raises CheckedChanged when the grid cell that uses them is clicked.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ellipsis = 6
        Combo = 7
        SpinUp = 8
        SpinDown = 9
        SpinRight = 10
        SpinLeft = 11
        Plus = 12
        Minus = 13
        Redo = 14
        Undo = 15
        OK = 16
        Delete = 17
        DropDown = 18
        Search = 19
        Clear = 20
        Separator = 21
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum

    Public Enum FilterButtonShowMode
        [Default] = 0
        SmartTag = 1
        Button = 2
    End Enum

    ' A button of a button editor; Index is its place in the editor's Buttons.
    Partial Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property Shortcut As KeyShortcut
        Friend Collection As EditorButtonCollection
        Public Sub New()
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                If Collection Is Nothing Then Return -1
                Return Collection.IndexOf(Me)
            End Get
        End Property
    End Class

    Partial Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            item.Collection = Me
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Partial Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    ' Items of a combo box (strings or any objects).
    Partial Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Public Sub AddRange(ByVal items As Object())
            For Each o As Object In items
                Add(o)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
    End Enum

    Public Enum AutoCompleteType
        [Default] = 0
        None = 1
        Strong = 2
        Optimistic = 3
    End Enum

    Partial Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
        Public Property AutoComplete As AutoCompleteType = AutoCompleteType.Default
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ExportMode
        [Default] = 0
        Value = 1
        DisplayText = 2
    End Enum

    ' Settings shared by an editor control or by the cells of a grid column.
    Partial Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property Enabled As Boolean = True
        Public Property AccessibleRole As AccessibleRole = AccessibleRole.Default
        Public Property BorderStyle As Controls.BorderStyles = Controls.BorderStyles.Default
        Public Property ExportMode As ExportMode = ExportMode.Default
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Sub New()
        End Sub
        ' Text the item shows for a value (its DisplayFormat).
        Public Overridable Function GetDisplayText(ByVal value As Object) As String
            Return DisplayFormat.GetDisplayText(value)
        End Function
    End Class

    Partial Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(ByVal items As RepositoryItem())
            For Each r As RepositoryItem In items
                Add(r)
            Next
        End Sub
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property NullText As String = ""
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property MaxLength As Integer
        Public Property PasswordChar As Char
        Public Property EditValueChangedFiringMode As Controls.EditValueChangedFiringMode
        Public ReadOnly Property Mask As New Mask.MaskProperties
    End Class

    Partial Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection
        Public Property TextEditStyle As Controls.TextEditStyles = Controls.TextEditStyles.Standard
        Public Event ButtonClick As Controls.ButtonPressedEventHandler
        Public Event ButtonPressed As Controls.ButtonPressedEventHandler
        ' Raises ButtonClick for a button of this item (editor or grid cell).
        Public Sub RaiseButtonClick(ByVal sender As Object, ByVal e As Controls.ButtonPressedEventArgs)
            ' RaiseButtonClick also raises ButtonPressed here, just before ButtonClick. In
            ' DevExpress the two events are raised separately: ButtonPressed when the button is
            ' pressed down, and ButtonClick after it is clicked.
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property CloseUpKey As KeyShortcut = New KeyShortcut(Keys.F4)
    End Class

    Partial Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
    End Class

    Partial Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New Controls.ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
    End Class

    Partial Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Partial Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Property VistaDisplayMode As DefaultBoolean = DefaultBoolean.Default
        Public Property VistaEditTime As DefaultBoolean = DefaultBoolean.Default
    End Class

    Partial Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
    End Class

    Partial Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property Caption As String = ""
        Public Event CheckedChanged As EventHandler
        Public Sub RaiseCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

End Namespace
