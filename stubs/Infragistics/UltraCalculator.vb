' Stands in for Infragistics.Win (Appearance) and Infragistics.Win.UltraWinEditors.UltraWinCalc
' (UltraCalculator): a working calculator control. Its Text holds the number the user typed with
' the keys or the keyboard, or the result of + - * / % and =. Enter works out the result and then
' raises KeyDown as usual.
Imports System.ComponentModel

Namespace Infragistics.Win

    Partial Public Class FontData
        Public Property BoldAsString As String = ""
        Public Property SizeInPoints As Single
        Public Property Name As String = ""
    End Class

    Partial Public Class Appearance
        Public ReadOnly Property FontData As New FontData
        Public Property BackColor As Color
        Public Property ForeColor As Color

        ' The font these settings make from a base font.
        Friend Function MakeFont(baseFont As Font) As Font
            Dim size = If(FontData.SizeInPoints > 0, FontData.SizeInPoints, baseFont.SizeInPoints)
            Dim style = If(String.Equals(FontData.BoldAsString, "True", StringComparison.OrdinalIgnoreCase), FontStyle.Bold, FontStyle.Regular)
            Return New Font(If(FontData.Name <> "", FontData.Name, baseFont.FontFamily.Name), size, style)
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors.UltraWinCalc

    Partial Public Class UltraCalculator
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mDisplay As New Label
        Private ReadOnly mKeys As New TableLayoutPanel
        Private mAccum As Decimal
        Private mOp As String = ""
        Private mNewEntry As Boolean = True
        Private mKeying As Boolean
        Private mAppearance As Appearance
        Private mButtonAppearance As Appearance
        Private mEditAppearance As Appearance

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            TabStop = True
            mDisplay.Dock = DockStyle.Top
            mDisplay.Height = 48
            mDisplay.TextAlign = ContentAlignment.MiddleRight
            mDisplay.BorderStyle = BorderStyle.Fixed3D
            mDisplay.BackColor = Color.White
            mKeys.Dock = DockStyle.Fill
            mKeys.ColumnCount = 5
            mKeys.RowCount = 4
            For i = 0 To 4
                mKeys.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20))
            Next
            For i = 0 To 3
                mKeys.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
            Next
            For Each k In {"7", "8", "9", "/", "C", "4", "5", "6", "*", "CE", "1", "2", "3", "-", "%", "0", ".", "=", "+", "<"}
                ' labels, so that the calculator keeps the focus and its KeyDown
                Dim key As New Label With {.Text = k, .Name = "Key" & k, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                    .BorderStyle = BorderStyle.FixedSingle, .BackColor = SystemColors.Control, .Margin = New Padding(2)}
                AddHandler key.Click, Sub(s, e)
                                          Focus()
                                          PressKey(DirectCast(s, Label).Text)
                                      End Sub
                mKeys.Controls.Add(key)
            Next
            Controls.Add(mKeys)
            Controls.Add(mDisplay)
            Text = "0"
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = value
                If value IsNot Nothing Then Font = value.MakeFont(Font)
            End Set
        End Property

        Public Property ButtonAppearance As Appearance
            Get
                Return mButtonAppearance
            End Get
            Set(value As Appearance)
                mButtonAppearance = value
                If value IsNot Nothing Then mKeys.Font = value.MakeFont(Font)
            End Set
        End Property

        Public Property EditAppearance As Appearance
            Get
                Return mEditAppearance
            End Get
            Set(value As Appearance)
                mEditAppearance = value
                If value IsNot Nothing Then
                    mDisplay.Font = value.MakeFont(Font)
                    mDisplay.Height = mDisplay.Font.Height + 12
                End If
            End Set
        End Property

        ' The number shown.
        Public Property Value As Decimal
            Get
                Dim d As Decimal
                Decimal.TryParse(Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d)
                Return d
            End Get
            Set(v As Decimal)
                Text = v.ToString(Globalization.CultureInfo.InvariantCulture)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            mDisplay.Text = Text
            ' a figure the code puts in is a result: the next digit starts a new entry
            If Not mKeying Then mNewEntry = True
            MyBase.OnTextChanged(e)
        End Sub

        ' Clears the entry and the pending operation.
        Public Sub Clear()
            mAccum = 0
            mOp = ""
            mNewEntry = True
            Text = "0"
        End Sub

        ' One key of the calculator, as the buttons and the keyboard give them.
        Public Sub PressKey(key As String)
            mKeying = True
            Try
                Keyed(key)
            Finally
                mKeying = False
            End Try
        End Sub

        Private Sub Keyed(key As String)
            Select Case key
                Case "0" To "9"
                    If mNewEntry OrElse Text = "0" Then
                        Text = key
                    Else
                        Text &= key
                    End If
                    mNewEntry = False
                Case "."
                    If mNewEntry Then
                        Text = "0."
                    ElseIf Not Text.Contains(".") Then
                        Text &= "."
                    End If
                    mNewEntry = False
                Case "<"
                    If Not mNewEntry Then Text = If(Text.Length > 1, Text.Substring(0, Text.Length - 1), "0")
                Case "CE"
                    Text = "0"
                    mNewEntry = True
                Case "C"
                    Clear()
                Case "+", "-", "*", "/"
                    If Not mNewEntry OrElse mOp = "" Then Work()
                    mOp = key
                    mNewEntry = True
                Case "%"
                    If mOp <> "" Then Value = mAccum * Value / 100D
                    mNewEntry = True
                Case "="
                    Work()
                    mOp = ""
                    mNewEntry = True
            End Select
        End Sub

        Private Sub Work()
            Dim v = Value
            Select Case mOp
                Case "+" : mAccum += v
                Case "-" : mAccum -= v
                Case "*" : mAccum *= v
                Case "/" : mAccum = If(v = 0, 0, mAccum / v)
                Case Else : mAccum = v
            End Select
            Value = mAccum
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter OrElse keyData = Keys.Back OrElse keyData = Keys.Delete Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter : PressKey("=")
                Case Keys.Back : PressKey("<")
                Case Keys.Delete : PressKey("CE")
                Case Keys.Escape : PressKey("C")
            End Select
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c = e.KeyChar.ToString()
            If "0123456789.+-*/%=".Contains(c) Then
                PressKey(c)
                e.Handled = True
            ElseIf c = "," Then
                PressKey(".")
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace
