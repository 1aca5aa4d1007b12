' The amount in words that the documents' reports
' take in their "Thaibaht"/"Engbaht" fields.
Partial Public Module myModule

    ''' <summary>
    ''' The amount in Thai words, e.g. 121.50 gives "หนึ่งร้อยยี่สิบเอ็ดบาทห้าสิบสตางค์".
    ''' </summary>
    Public Function ThaiBaht(ByVal mAmount As Object) As String
        ' Math.Round on a Decimal rounds halves to even, so 2.125 gives 2.12 and 2.135 gives 2.14.
        ' CDec throws on a value it cannot convert.
        Dim mMoney As Decimal = Math.Round(CDec(mAmount), 2)
        Dim mSign As String = ""
        If mMoney < 0 Then mSign = "ลบ" : mMoney = -mMoney
        Dim mBaht As Decimal = Decimal.Truncate(mMoney)
        ' After rounding, the fraction times 100 is a whole number from 0 to 99, so 121.50 gives
        ' 121 baht and 50 satang.
        Dim mSatang As Integer = CInt((mMoney - mBaht) * 100)
        Dim mText As String
        If mBaht = 0 AndAlso mSatang = 0 Then Return "ศูนย์บาทถ้วน"
        mText = ""
        ' With no whole baht the text starts straight at the satang, so 0.25 reads as twenty-five
        ' satang only.
        If mBaht > 0 Then mText = ThaiNumber(mBaht) & "บาท"
        If mSatang = 0 Then
            mText = mText & "ถ้วน"
        Else
            mText = mText & ThaiNumber(mSatang) & "สตางค์"
        End If
        Return mSign & mText
    End Function

    ''' <summary>
    ''' Spells 0 to 999,999 digit by digit with place words, handling the millions first by
    ''' recursion. For example, 2,500,000 becomes the words for 2, the million word, then 500,000.
    ''' </summary>
    Private Function ThaiNumber(ByVal mNumber As Decimal) As String
        Dim mDigit() As String = {"", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า"}
        Dim mPlace() As String = {"", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน"}
        Dim mText As String = ""
        If mNumber >= 1000000D Then
            mText = ThaiNumber(Decimal.Truncate(mNumber / 1000000D)) & "ล้าน"
            mNumber = mNumber Mod 1000000D
        End If
        Dim mStr As String = CLng(mNumber).ToString()
        ' A remainder of zero returns only the million part, and a plain zero returns an empty
        ' string.
        If CLng(mNumber) = 0 Then Return mText
        Dim mLen As Integer = mStr.Length
        For i As Integer = 0 To mLen - 1
            Dim d As Integer = CInt(mStr.Substring(i, 1))
            Dim p As Integer = mLen - 1 - i
            If d = 0 Then Continue For
            ' Ten is said without a leading one and twenty has its own word. A final one takes the
            ' special form after any higher digit or million part, so 1,000,001 ends in it, but 1
            ' alone gives the plain one.
            If p = 1 AndAlso d = 1 Then
                mText = mText & "สิบ"
            ElseIf p = 1 AndAlso d = 2 Then
                mText = mText & "ยี่สิบ"
            ElseIf p = 0 AndAlso d = 1 AndAlso (mLen > 1 OrElse mText.Length > 0) Then
                mText = mText & "เอ็ด"
            Else
                mText = mText & mDigit(d) & mPlace(p)
            End If
        Next
        Return mText
    End Function

    ''' <summary>
    ''' The amount in English words, e.g. 121.50 gives "One Hundred Twenty One Baht and Fifty
    ''' Satang". mUnit / mSubunit name the currency; blank means Baht / Satang.
    ''' </summary>
    Public Function EngBaht(ByVal mAmount As Object, ByVal mUnit As String, ByVal mSubunit As String) As String
        ' Blank unit names fall back to Baht and Satang.
        If Trim(mUnit).Length = 0 Then mUnit = "Baht"
        If Trim(mSubunit).Length = 0 Then mSubunit = "Satang"
        Dim mMoney As Decimal = Math.Round(CDec(mAmount), 2)
        Dim mSign As String = ""
        If mMoney < 0 Then mSign = "Minus " : mMoney = -mMoney
        Dim mWhole As Decimal = Decimal.Truncate(mMoney)
        Dim mCent As Integer = CInt((mMoney - mWhole) * 100)
        Dim mText As String
        ' A zero whole part still prints, so 0.50 gives Zero Baht and Fifty Satang. An amount with
        ' no cents ends in Only.
        If mWhole = 0 Then mText = "Zero" Else mText = EngNumber(mWhole)
        mText = mText & " " & mUnit
        If mCent = 0 Then
            mText = mText & " Only"
        Else
            mText = mText & " and " & EngNumber(mCent) & " " & mSubunit
        End If
        Return mSign & mText
    End Function

    ''' <summary>
    ''' Works in groups of three digits from the right, each group's words followed by its scale.
    ''' For example, 1,002,005 gives Five, then Two Thousand Five, then One Million Two Thousand
    ''' Five, and empty groups are skipped, so 1,000,000 is One Million.
    ''' </summary>
    Private Function EngNumber(ByVal mNumber As Decimal) As String
        Dim mOnes() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Dim mTens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
        Dim mScale() As String = {"", " Thousand", " Million", " Billion", " Trillion"}
        Dim mText As String = ""
        Dim mGroup As Integer = 0
        Dim n As Long = CLng(mNumber)
        While n > 0
            Dim h As Integer = CInt(n Mod 1000)
            If h > 0 Then
                Dim mPart As String = ""
                If h >= 100 Then mPart = mOnes(h \ 100) & " Hundred" : h = h Mod 100
                If h >= 20 Then
                    mPart = Trim(mPart & " " & mTens(h \ 10) & If(h Mod 10 > 0, " " & mOnes(h Mod 10), ""))
                ElseIf h > 0 Then
                    mPart = Trim(mPart & " " & mOnes(h))
                End If
                ' Trim drops the spaces left when a group has no hundreds or when nothing has been
                ' built yet.
                mText = Trim(mPart & mScale(mGroup) & " " & mText)
            End If
            n = n \ 1000
            mGroup += 1
        End While
        Return mText
    End Function

End Module
