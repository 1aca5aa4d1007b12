' Stand-in for DevExpress XtraEditors controls (TextEdit, ButtonEdit, CalcEdit, DateEdit,
' ComboBoxEdit, CheckEdit, XtraForm): plain WinForms controls that hold and show their value.
' TextEdit and its kin are TextBoxes; CalcEdit keeps a Decimal Value shown in its DisplayFormat,
' DateEdit a date (or Nothing) shown as a short date; ButtonEdit-like editors raise ButtonClick on
' F4 / Ctrl+Enter for their first button; CheckEdit is a CheckBox.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum NavigatorButtonsTextLocation
        None = 0
        Begin = 1
        [End] = 2
        Center = 3
    End Enum

    Partial Public Class XtraForm
        Inherits Form
    End Class

    Partial Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected mProperties As RepositoryItemTextEdit
        Protected mSettingText As Boolean
        Public Event EditValueChanged As EventHandler
        ''' <summary>
        ''' This stub never raises EditValueChanging. In DevExpress it is raised before the value
        ''' changes and lets handlers cancel the change.
        ''' </summary>
        Public Event EditValueChanging As EventHandler

        Public Sub New()
            mProperties = CreateProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                ' The stub returns the shown text, so a number or date put into EditValue reads
                ' back as its formatted String. A DevExpress TextEdit keeps the assigned object
                ' itself as its EditValue.
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Text = ""
                Else
                    Text = mProperties.GetDisplayText(value)
                End If
            End Set
        End Property

        Protected Sub SetTextQuiet(ByVal s As String)
            mSettingText = True
            Try
                MyBase.Text = s
            Finally
                mSettingText = False
            End Try
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not mSettingText Then OnUserText()
            MyBase.OnTextChanged(e)
        End Sub

        ' The text changed by typing or by Text =: the value follows it.
        Protected Overridable Sub OnUserText()
            OnEditValueChanged()
        End Sub

        ' Puts the settings of Properties on the TextBox.
        Protected Overridable Sub ApplyProperties()
            MyBase.ReadOnly = mProperties.ReadOnly
            If mProperties.CharacterCasing <> CharacterCasing.Normal Then MyBase.CharacterCasing = mProperties.CharacterCasing
            If mProperties.Appearance.Options.UseForeColor AndAlso Not mProperties.Appearance.ForeColor.IsEmpty Then MyBase.ForeColor = mProperties.Appearance.ForeColor
            If mProperties.Appearance.Options.UseBackColor AndAlso Not mProperties.Appearance.BackColor.IsEmpty Then MyBase.BackColor = mProperties.Appearance.BackColor
            If mProperties.Appearance.Options.UseFont AndAlso mProperties.Appearance.Font IsNot Nothing Then MyBase.Font = mProperties.Appearance.Font
            Select Case mProperties.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
            End Select
        End Sub

        Protected Overrides Sub OnCreateControl()
            ApplyProperties()
            MyBase.OnCreateControl()
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.ReadOnly = mProperties.ReadOnly
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim be = TryCast(mProperties, RepositoryItemButtonEdit)
            If be IsNot Nothing AndAlso be.Buttons.Count > 0 AndAlso (e.KeyCode = Keys.F4 OrElse (e.KeyCode = Keys.Enter AndAlso e.Control)) Then
                PerformButtonClick(be.Buttons(0))
                e.Handled = True
            End If
        End Sub

        Public Overridable Sub PerformButtonClick(ByVal button As EditorButton)
            Dim be = TryCast(mProperties, RepositoryItemButtonEdit)
            If be IsNot Nothing Then be.RaiseButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub

        Public Sub SelectAll2()
            SelectAll()
        End Sub
    End Class

    Partial Public Class ButtonEdit
        Inherits TextEdit
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return mProperties
            End Get
        End Property
        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(ByVal value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(ByVal value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
                Properties.RaiseButtonClick(sender, e)
            End RaiseEvent
        End Event
    End Class

    Partial Public Class PopupBaseEdit
        Inherits ButtonEdit
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemPopupBase
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return mProperties
            End Get
        End Property
        ''' <summary>
        ''' ShowPopup and ClosePopup do nothing in this stub, so no dropdown ever opens. In
        ''' DevExpress they open and close the editor's popup window.
        ''' </summary>
        Public Overridable Sub ShowPopup()
        End Sub
        Public Overridable Sub ClosePopup()
        End Sub
    End Class

    ' Numeric editor: Value is a Decimal; the text shows it in DisplayFormat when not being edited.
    Partial Public Class CalcEdit
        Inherits PopupBaseEdit

        Private mValue As Decimal

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            SetTextQuiet(FormatValue())
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemCalcEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Return mValue
            End Get
            Set(ByVal v As Decimal)
                Dim changed As Boolean = (v <> mValue)
                mValue = v
                SetTextQuiet(FormatValue())
                If changed Then OnEditValueChanged()
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(ByVal v As Object)
                ' Nothing, DBNull and blank text all become 0 here, so EditValue never reads back
                ' as Nothing. A DevExpress CalcEdit can hold a null EditValue.
                If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso Trim(v) = "") Then
                    Value = 0D
                Else
                    Value = CDec(v)
                End If
            End Set
        End Property

        Private Function FormatValue() As String
            If Focused Then
                If Properties IsNot Nothing AndAlso Properties.EditFormat.FormatString <> "" Then Return Properties.EditFormat.GetDisplayText(mValue)
                Return mValue.ToString()
            End If
            If Properties IsNot Nothing AndAlso Properties.DisplayFormat.FormatString <> "" Then Return Properties.DisplayFormat.GetDisplayText(mValue)
            Return mValue.ToString()
        End Function

        Protected Overrides Sub OnUserText()
            Dim d As Decimal
            Dim s As String = Trim(MyBase.Text)
            If s = "" Then
                d = 0D
            ElseIf Not Decimal.TryParse(s, d) Then
                Return
            End If
            If d <> mValue Then
                mValue = d
                OnEditValueChanged()
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c OrElse e.KeyChar = ","c OrElse e.KeyChar = "-"c) Then e.Handled = True
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            SetTextQuiet(FormatValue())
            SelectAll()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            OnUserText()
            mSettingText = True
            Try
                MyBase.Text = If(Properties.DisplayFormat.FormatString <> "", Properties.DisplayFormat.GetDisplayText(mValue), mValue.ToString())
            Finally
                mSettingText = False
            End Try
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            SetTextQuiet(FormatValue())
        End Sub
    End Class

    ' Date editor: EditValue is a Date or Nothing; the text is the short date.
    Partial Public Class DateEdit
        Inherits PopupBaseEdit

        Private mDate As Object

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return mDate
            End Get
            Set(ByVal v As Object)
                Dim nv As Object = Nothing
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then
                    If TypeOf v Is Date Then
                        nv = v
                    ElseIf Trim(Convert.ToString(v)) <> "" Then
                        nv = CDate(v)
                    End If
                End If
                Dim changed As Boolean = Not Object.Equals(nv, mDate)
                mDate = nv
                SetTextQuiet(If(mDate Is Nothing, "", CDate(mDate).ToShortDateString()))
                If changed Then OnEditValueChanged()
            End Set
        End Property

        Public Property DateTime As Date
            Get
                If mDate Is Nothing Then Return Date.MinValue
                Return CDate(mDate)
            End Get
            Set(ByVal v As Date)
                EditValue = v
            End Set
        End Property

        Protected Overrides Sub OnUserText()
            Dim s As String = Trim(MyBase.Text)
            Dim nv As Object = Nothing
            If s <> "" Then
                Dim d As Date
                If Not Date.TryParse(s, d) Then Return
                nv = d
            End If
            If Not Object.Equals(nv, mDate) Then
                mDate = nv
                OnEditValueChanged()
            End If
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            SetTextQuiet(If(mDate Is Nothing, "", CDate(mDate).ToShortDateString()))
            MyBase.OnLeave(e)
        End Sub

        ' Up/Down change the day, as the popup would.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Not Properties.ReadOnly AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                Dim d As Date = If(mDate Is Nothing, Date.Today, CDate(mDate))
                EditValue = d.AddDays(If(e.KeyCode = Keys.Up, 1, -1))
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ' Combo editor: the text, picked from Properties.Items with Up/Down or typed.
    Partial Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemComboBox
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return mProperties
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.IndexOf(Text)
            End Get
            Set(ByVal v As Integer)
                If v >= 0 AndAlso v < Properties.Items.Count Then Text = Convert.ToString(Properties.Items(v)) Else Text = ""
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Dim i As Integer = SelectedIndex
                If i < 0 Then Return Nothing
                Return Properties.Items(i)
            End Get
            Set(ByVal v As Object)
                Text = Convert.ToString(v)
            End Set
        End Property
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Properties.Items.Count > 0 AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                Dim i As Integer = SelectedIndex + If(e.KeyCode = Keys.Down, 1, -1)
                If i >= 0 AndAlso i < Properties.Items.Count Then SelectedIndex = i
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    Partial Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Properties As New RepositoryItemCheckEdit
        Public Event EditValueChanged As EventHandler
        Public Property EditValue As Object
            Get
                Return If(Checked, Properties.ValueChecked, Properties.ValueUnchecked)
            End Get
            Set(ByVal v As Object)
                Checked = Object.Equals(v, Properties.ValueChecked) OrElse (v IsNot Nothing AndAlso Properties.ValueChecked IsNot Nothing AndAlso Convert.ToString(v) = Convert.ToString(Properties.ValueChecked))
            End Set
        End Property
        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

End Namespace
