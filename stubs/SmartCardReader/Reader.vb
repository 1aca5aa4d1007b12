' Stands in for "Prisarix Smart Card Reader.exe", the program of the ID card reader that Frm_arcode,
' Frm_apcode and Frm_sale start and whose output they read after mySmartcardTime ms: id.txt beside
' it, one CSV line (0 tax ID or "Error", 1 title, 2-3 name, 7 birthday, 8 sex index, 11-12 address),
' and the card's photo as Img<tax ID>.jpg. There is no reader here: the card in it is the file
' SmartCard.txt beside the program (the same line; its photo SmartCard.jpg, else a blank picture);
' without it the reader reports "Error" (no card).
Imports System.IO

Module Reader
    Sub Main()
        Dim mFolder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim mCard As String = Path.Combine(mFolder, "SmartCard.txt")
        Dim mLine As String = "Error"
        If File.Exists(mCard) Then
            mLine = File.ReadAllLines(mCard)(0)
            Dim mPhoto As String = Path.Combine(mFolder, "SmartCard.jpg")
            Dim mImg As String = Path.Combine(mFolder, "Img" & Trim(Split(mLine, ",")(0)) & ".jpg")
            If File.Exists(mPhoto) Then
                File.Copy(mPhoto, mImg, True)
            Else
                Using mBmp As New Drawing.Bitmap(100, 120)
                    Drawing.Graphics.FromImage(mBmp).Clear(Drawing.Color.LightGray)
                    mBmp.Save(mImg, Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            End If
        End If
        File.WriteAllText(Path.Combine(mFolder, "id.txt"), mLine & vbCrLf)
    End Sub
End Module
