' The PromptPay QR checksum (EMVCo: CRC-16/CCITT, polynomial &H1021, start value &HFFFF),
' called by Frm_sale.QRCodeSeekSale.vb GenQRCode and Frm_promptpay.vb; ObdaBex compiles this same file
' (Frm_receivecashmoney.MemberscoreQRCode.vb). Callers: New CRC16CCITT(CRC16CCITT.InitialCRCValue.NonZero1),
' Format(.ComputeCheckSum(bytes), "X4"): the QR takes four hex digits.
Public Class CRC16CCITT
    Public Enum InitialCRCValue
        Zeros = 0
        NonZero1 = &HFFFF
        NonZero2 = &H1D0F
    End Enum

    Private Const Poly As Integer = &H1021
    Private ReadOnly mTable(255) As UShort
    Private ReadOnly mInitialValue As UShort

    Public Sub New(ByVal initialValue As InitialCRCValue)
        mInitialValue = CUShort(initialValue)
        For i As Integer = 0 To 255
            Dim mTemp As Integer = 0
            Dim mA As Integer = i << 8
            For j As Integer = 0 To 7
                If ((mTemp Xor mA) And &H8000) <> 0 Then
                    mTemp = ((mTemp << 1) Xor Poly) And &HFFFF
                Else
                    mTemp = (mTemp << 1) And &HFFFF
                End If
                mA = (mA << 1) And &HFFFF
            Next
            mTable(i) = CUShort(mTemp)
        Next
    End Sub

    Public Function ComputeCheckSum(ByVal bytes As Byte()) As UShort
        Dim mCrc As Integer = mInitialValue
        For i As Integer = 0 To bytes.Length - 1
            mCrc = ((mCrc << 8) And &HFFFF) Xor mTable(((mCrc >> 8) Xor bytes(i)) And &HFF)
        Next
        Return CUShort(mCrc)
    End Function
End Class
