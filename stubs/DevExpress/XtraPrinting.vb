' Stand-in for DevExpress XtraPrinting.BarCode (QRCodeGenerator symbology) and XtraEditors.BarCodeControl:
' the control draws the QR code of its BinaryData (or Text) with the QRCoder package, so the code's
' PromptPay payload can be scanned from the screen.
Imports System.ComponentModel

Namespace DevExpress.XtraPrinting.BarCode

    Public Enum QRCodeCompactionMode
        AlphaNumeric = 0
        Numeric = 1
        [Byte] = 2
    End Enum

    Public Enum QRCodeVersion
        AutoVersion = 0
        Version1 = 1
        Version2 = 2
        Version3 = 3
        Version4 = 4
        Version5 = 5
        Version6 = 6
        Version7 = 7
        Version8 = 8
        Version9 = 9
        Version10 = 10
    End Enum

    Public Enum QRCodeErrorCorrectionLevel
        L = 0
        M = 1
        Q = 2
        H = 3
    End Enum

    Partial Public Class BarCodeGeneratorBase
    End Class

    Partial Public Class QRCodeGenerator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' CompactionMode and Version only hold their values: Encode never reads them and lets
        ''' QRCoder pick the data mode and symbol size, whereas DevExpress builds the symbol with
        ''' the mode and version set here.
        ''' </summary>
        Public Property CompactionMode As QRCodeCompactionMode = QRCodeCompactionMode.AlphaNumeric
        Public Property Version As QRCodeVersion = QRCodeVersion.AutoVersion
        Public Property ErrorCorrectionLevel As QRCodeErrorCorrectionLevel = QRCodeErrorCorrectionLevel.M
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Partial Public Class BarCodeControl
        Inherits Control
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private mBinaryData As Byte()
        Private mMatrix As List(Of BitArray)

        Public Property AutoModule As Boolean
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Public Property Symbology As DevExpress.XtraPrinting.BarCode.BarCodeGeneratorBase
        ''' <summary>
        ''' ShowText only holds its value and OnPaint draws no text, whereas DevExpress prints the
        ''' encoded text under the symbol when it is true.
        ''' </summary>
        Public Property ShowText As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.White
        End Sub

        Public Property BinaryData As Byte()
            Get
                Return mBinaryData
            End Get
            Set(ByVal value As Byte())
                mBinaryData = value
                Encode()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If mBinaryData Is Nothing Then Encode()
        End Sub

        Private Sub Encode()
            mMatrix = Nothing
            Dim level As QRCoder.QRCodeGenerator.ECCLevel = QRCoder.QRCodeGenerator.ECCLevel.M
            Dim qs = TryCast(Symbology, DevExpress.XtraPrinting.BarCode.QRCodeGenerator)
            If qs IsNot Nothing Then level = CType(CInt(qs.ErrorCorrectionLevel), QRCoder.QRCodeGenerator.ECCLevel)
            Using gen As New QRCoder.QRCodeGenerator()
                Dim data As QRCoder.QRCodeData = Nothing
                If mBinaryData IsNot Nothing AndAlso mBinaryData.Length > 0 Then
                    data = gen.CreateQrCode(mBinaryData, level)
                ElseIf Not String.IsNullOrEmpty(Text) Then
                    data = gen.CreateQrCode(Text, level)
                End If
                If data IsNot Nothing Then mMatrix = data.ModuleMatrix
            End Using
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mMatrix Is Nothing OrElse mMatrix.Count = 0 Then Return
            Dim n As Integer = mMatrix.Count
            Dim area As Rectangle = ClientRectangle
            area = New Rectangle(area.Left + Padding.Left, area.Top + Padding.Top, area.Width - Padding.Horizontal, area.Height - Padding.Vertical)
            Dim cell As Integer = Math.Max(1, Math.Min(area.Width, area.Height) \ n)
            Dim x0 As Integer = area.Left + (area.Width - cell * n) \ 2
            Dim y0 As Integer = area.Top + (area.Height - cell * n) \ 2
            For y As Integer = 0 To n - 1
                For x As Integer = 0 To n - 1
                    If mMatrix(y)(x) Then e.Graphics.FillRectangle(Brushes.Black, x0 + x * cell, y0 + y * cell, cell, cell)
                Next
            Next
        End Sub
    End Class

End Namespace
