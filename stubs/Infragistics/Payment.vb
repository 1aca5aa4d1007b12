' Stand-in for Infragistics UltraCalculator members the till's payment calculator sets
' (Frm_receivecashmoney): the font of the keys (ButtonAppearance) and of the figure shown
' (EditAppearance), as FontData.BoldAsString / SizeInPoints give them.

Namespace Infragistics.Win

    Partial Public Class FontData
        Public Property SizeInPoints As Single = 0!
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors.UltraWinCalc

    Partial Public Class UltraCalculator

        Private mButtonAppearance As Infragistics.Win.Appearance
        Private mEditAppearance As Infragistics.Win.Appearance

        Private Shared Function FontOf(ByVal a As Infragistics.Win.Appearance, ByVal f As Font) As Font
            Dim mSize As Single = If(a.FontData.SizeInPoints > 0, a.FontData.SizeInPoints, f.Size)
            Dim mStyle As FontStyle = If(a.FontData.BoldAsString = "True", FontStyle.Bold, FontStyle.Regular)
            Return New Font(f.FontFamily, mSize, mStyle)
        End Function

        Public Property ButtonAppearance As Infragistics.Win.Appearance
            Get
                Return mButtonAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mButtonAppearance = value
                If value Is Nothing Then Exit Property
                For Each b As Control In mKeys.Controls
                    b.Font = FontOf(value, b.Font)
                Next
            End Set
        End Property

        Public Property EditAppearance As Infragistics.Win.Appearance
            Get
                Return mEditAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mEditAppearance = value
                If value IsNot Nothing Then mDisplay.Font = FontOf(value, mDisplay.Font)
            End Set
        End Property

    End Class

End Namespace
