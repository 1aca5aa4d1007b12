Imports System.IO
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim bytes As Byte() = CType(imageObj, Byte())
        Dim ms As MemoryStream = New MemoryStream(bytes)
        Using (ms)
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using
    End Function
    Public Function GetArgroupcode() As String
        Dim Count1 As Integer = 0
        Dim ch As String = ""

        ' Scans right to left, so the leftmost "=" wins, and the character just before it is
        ' dropped: "AB =X" gives "AB". With no "=" the result is "".
        Count1 = ComboArgroupcode.Text.Length - 1
        Do Until Count1 <= 0
            If Mid(ComboArgroupcode.Text, Count1, 1) = "=" Then ch = Mid(ComboArgroupcode.Text, 1, Count1 - 2)
            Count1 = Count1 - 1
        Loop
        Return ch
    End Function
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Exits when both rights are "N"; AddData and EditData each check their own right.
    ''' </summary>
    Private Sub SaveData()

        'Save record
        'IF NOT ALLOWED TO EDIT OR ADD THEN EXIT
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        'Check new mode or edit mode
        If myModule.ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
End Class
