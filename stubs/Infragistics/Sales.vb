' Stand-in for Infragistics.Win.Appearance and UltraWinEditors.UltraWinCalc.UltraCalculator, the
' members the calculator designers set: a calculator with a display and keys (digits, point,
' + - * /, =, C); Text is the figure shown, Clear resets it.
Imports System.ComponentModel

Namespace Infragistics.Win

    Partial Public Class FontData
        Public Property BoldAsString As String = ""
    End Class

    Partial Public Class Appearance
        Public ReadOnly Property FontData As New FontData
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors.UltraWinCalc

    Partial Public Class UltraCalculator
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mDisplay As New TextBox With {.ReadOnly = True, .TextAlign = HorizontalAlignment.Right, .Dock = DockStyle.Top, .Font = New Font("Tahoma", 16)}
        Private ReadOnly mKeys As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 4, .RowCount = 5}
        Private mAppearance As Infragistics.Win.Appearance
        Private mAccumulator As Decimal = 0D
        Private mOperator As String = ""
        Private mNewEntry As Boolean = True

        Public Sub New()
            For i = 0 To 3
                mKeys.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))
            Next
            For i = 0 To 4
                mKeys.RowStyles.Add(New RowStyle(SizeType.Percent, 20))
            Next
            For Each k In {"7", "8", "9", "/", "4", "5", "6", "*", "1", "2", "3", "-", "0", ".", "=", "+", "C"}
                Dim b As New Button With {.Text = k, .Dock = DockStyle.Fill, .TabStop = False}
                AddHandler b.Click, Sub(s, e) Press(CType(s, Button).Text)
                mKeys.Controls.Add(b)
            Next
            Controls.Add(mKeys)
            Controls.Add(mDisplay)
            mDisplay.Text = "0"
            ' The figure's changes are the calculator's TextChanged (Frm_receivecashmoney follows it).
            AddHandler mDisplay.TextChanged, Sub(s, e) OnTextChanged(e)
        End Sub

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return mAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mAppearance = value
                If value IsNot Nothing AndAlso value.FontData.BoldAsString = "True" Then mDisplay.Font = New Font(mDisplay.Font, FontStyle.Bold)
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return mDisplay.Text
            End Get
            Set(ByVal value As String)
                mDisplay.Text = value
                mNewEntry = True
            End Set
        End Property

        Public Sub Clear()
            mAccumulator = 0D
            mOperator = ""
            mDisplay.Text = "0"
            mNewEntry = True
        End Sub

        Private Function Value() As Decimal
            Dim d As Decimal
            Decimal.TryParse(mDisplay.Text, d)
            Return d
        End Function

        Private Sub Press(ByVal k As String)
            Select Case k
                Case "C"
                    Clear()
                Case "+", "-", "*", "/", "="
                    If mOperator <> "" Then
                        Select Case mOperator
                            Case "+" : mAccumulator += Value()
                            Case "-" : mAccumulator -= Value()
                            Case "*" : mAccumulator *= Value()
                            Case "/" : If Value() <> 0 Then mAccumulator /= Value()
                        End Select
                    Else
                        mAccumulator = Value()
                    End If
                    mDisplay.Text = mAccumulator.ToString()
                    mOperator = If(k = "=", "", k)
                    mNewEntry = True
                Case Else
                    If mNewEntry Then mDisplay.Text = If(k = ".", "0", "") : mNewEntry = False
                    If k = "." AndAlso mDisplay.Text.Contains(".") Then Exit Sub
                    mDisplay.Text = If(mDisplay.Text = "0" AndAlso k <> ".", k, mDisplay.Text & k)
            End Select
        End Sub


        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If "0123456789.+-*/=".Contains(e.KeyChar) Then Press(e.KeyChar.ToString()) : e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
