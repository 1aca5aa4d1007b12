' Stand-in for the outside program "Prisarix Smart Card Reader.exe" (a Thai ID card reader) that
' Frm_smartcard starts and whose output it reads mySmartcardTime ms later. There is no card
' reader here: the window takes what the card would hold, and "Read card" writes it as the reader
' does, beside the program (the till's folder): Id.txt, one comma-separated line (0 ID, 1 title,
' 2 first name, 3 last name, 7 birthday, 8 sex 0/1/2, 11 address 1, 12 address 2) and the photo
' as Img<ID>.jpg; "No card" writes "Error". The till reads Id.txt a few seconds after it starts the
' reader, so a reader started before any card was read answers "Error" at once; a card read in
' its window is what the till finds when its smart-card button is pressed again.
Imports System.IO

    Public Class Reader
        Inherits Form

        Private ReadOnly mFields As New Dictionary(Of Integer, TextBox)
        Private ReadOnly mPhoto As New TextBox With {.Width = 260}

        Public Sub New()
            Text = "Smart Card Reader (stand-in)"
            Width = 460 : Height = 420
            StartPosition = FormStartPosition.CenterScreen
            Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
            For Each f In {New With {.I = 0, .Name = "ID (13 digits)"}, New With {.I = 1, .Name = "Title"}, New With {.I = 2, .Name = "First name"},
                           New With {.I = 3, .Name = "Last name"}, New With {.I = 7, .Name = "Birthday"}, New With {.I = 8, .Name = "Sex (0 / 1 M / 2 F)"},
                           New With {.I = 11, .Name = "Address 1"}, New With {.I = 12, .Name = "Address 2"}}
                Dim box As New TextBox With {.Width = 260}
                mFields(f.I) = box
                table.Controls.Add(New Label With {.Text = f.Name, .AutoSize = True})
                table.Controls.Add(box)
            Next
            mFields(8).Text = "0"
            table.Controls.Add(New Label With {.Text = "Photo (.jpg file)", .AutoSize = True})
            table.Controls.Add(mPhoto)
            Dim read As New Button With {.Text = "Read card", .AutoSize = True}
            Dim none As New Button With {.Text = "No card", .AutoSize = True}
            AddHandler read.Click, AddressOf ReadCard
            AddHandler none.Click, Sub()
                                       Write("Error")
                                       Close()
                                   End Sub
            table.Controls.Add(read)
            table.Controls.Add(none)
            Controls.Add(table)
        End Sub

        Private Shared ReadOnly Property Folder As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory
            End Get
        End Property

        Private Shared Sub Write(line As String)
            File.WriteAllText(Path.Combine(Folder, "Id.txt"), line & vbCrLf)
        End Sub

        Private Sub ReadCard(sender As Object, e As EventArgs)
            Dim id = Trim(mFields(0).Text)
            Dim parts(12) As String
            For i = 0 To 12
                parts(i) = If(mFields.ContainsKey(i), Trim(mFields(i).Text).Replace(",", " "), "")
            Next
            Write(String.Join(",", parts))
            Dim photo = Path.Combine(Folder, "Img" & id & ".jpg")
            If File.Exists(Trim(mPhoto.Text)) Then
                File.Copy(Trim(mPhoto.Text), photo, True)
            Else
                ' A card without a readable photo gives a blank one.
                Using b As New Bitmap(120, 150)
                    Using g = Graphics.FromImage(b)
                        g.Clear(Color.White)
                    End Using
                    b.Save(photo, Imaging.ImageFormat.Jpeg)
                End Using
            End If
            Close()
        End Sub

        <STAThread>
        Public Shared Sub Main()
            If Not File.Exists(Path.Combine(Folder, "Id.txt")) Then Write("Error")
            Application.Run(New Reader())
        End Sub
    End Class
