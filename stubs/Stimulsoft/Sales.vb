' Stand-in for Stimulsoft.Report.StiReport (the report engine), the members the sales forms call:
' it keeps the template name, the variables set through its default property and the data
' registered with RegData. Show (and Design) opens a window listing the template, the variables and
' every table of the registered data; Print sends the same text to the default printer.
Imports System.Drawing.Printing

Namespace Stimulsoft.Report

    Public Enum StiReportLanguageType
        CSharp = 0
        VB = 1
    End Enum

    Partial Public Class StiReport
        Public Property ScriptLanguage As StiReportLanguageType = StiReportLanguageType.CSharp
        Public Property ReportFile As String = ""
        Public ReadOnly Variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Data As New DataSet("Data")

        Public Sub Load(ByVal path As String)
            ReportFile = path
        End Sub

        Public Sub Compile()
        End Sub

        Default Public Property Item(ByVal name As String) As Object
            Get
                Dim v As Object = Nothing
                Variables.TryGetValue(name, v)
                Return v
            End Get
            Set(ByVal value As Object)
                Variables(name) = value
            End Set
        End Property

        Public Sub RegData(ByVal value As Object)
            Dim ds = TryCast(value, DataSet)
            If ds IsNot Nothing Then
                For Each t As DataTable In ds.Tables
                    AddTable(t)
                Next
            ElseIf TypeOf value Is DataTable Then
                AddTable(CType(value, DataTable))
            End If
        End Sub

        Private Sub AddTable(ByVal t As DataTable)
            Dim c = t.Copy()
            Dim n = c.TableName
            Dim i = 1
            Do While Data.Tables.Contains(c.TableName)
                i += 1
                c.TableName = n & i
            Loop
            Data.Tables.Add(c)
        End Sub

        ' The report as text: template, variables, then each table's rows.
        Public Function ToText() As String
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(IO.Path.GetFileName(ReportFile.Replace("\", "/")))
            For Each kv In Variables
                sb.AppendLine(kv.Key & ": " & Convert.ToString(kv.Value))
            Next
            For Each t As DataTable In Data.Tables
                sb.AppendLine()
                sb.AppendLine("[" & t.TableName & "]")
                For Each r As DataRow In t.Rows
                    Dim cells As New List(Of String)
                    For Each col As DataColumn In t.Columns
                        cells.Add(col.ColumnName & "=" & Convert.ToString(r(col)))
                    Next
                    sb.AppendLine(String.Join("  ", cells))
                Next
            Next
            Return sb.ToString()
        End Function

        Public Sub Show()
            Dim f As New Form With {.Text = "Report " & IO.Path.GetFileName(ReportFile.Replace("\", "/")), .Size = New Size(900, 650), .Name = "StiReportViewer"}
            Dim vars As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Top, .Height = 150}
            Dim lines As New List(Of String) From {ReportFile}
            For Each kv In Variables
                lines.Add(kv.Key & ": " & Convert.ToString(kv.Value))
            Next
            vars.Text = String.Join(vbCrLf, lines)
            Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
            For Each t As DataTable In Data.Tables
                Dim page As New TabPage(t.TableName)
                page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = t})
                tabs.TabPages.Add(page)
            Next
            f.Controls.Add(tabs)
            f.Controls.Add(vars)
            f.Show()
        End Sub

        Public Sub Design()
            Show()
        End Sub

        Public Sub Print(Optional ByVal showPrintDialog As Boolean = True)
            Dim text = ToText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim line = 0
            Using doc As New PrintDocument
                doc.DocumentName = IO.Path.GetFileName(ReportFile.Replace("\", "/"))
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Using font As New Font("Tahoma", 9)
                            Dim y = e.MarginBounds.Top
                            Do While line < text.Length AndAlso y + font.Height <= e.MarginBounds.Bottom
                                e.Graphics.DrawString(text(line), font, Brushes.Black, e.MarginBounds.Left, y)
                                y += font.Height
                                line += 1
                            Loop
                        End Using
                        e.HasMorePages = line < text.Length
                    End Sub
                If showPrintDialog Then
                    Using d As New PrintDialog With {.Document = doc}
                        If d.ShowDialog() <> DialogResult.OK Then Exit Sub
                    End Using
                End If
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace
