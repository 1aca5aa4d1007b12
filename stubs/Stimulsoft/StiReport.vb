' Stand-in for the Stimulsoft report engine (a renderer, not rebuilt here). StiReport keeps what
' the code puts in: the template's file name, the variables and the registered data. Show and
' Design open a plain dialog that lists them; Print prints that listing through
' System.Drawing.Printing to the default printer. A template that is missing is no error: no
' template is rendered.
Imports System.Drawing.Printing

Namespace Stimulsoft.Report
    Public Enum StiReportLanguageType : CSharp : VB : End Enum

    Partial Public Class StiReport
        ' The report that was last shown, designed or printed, for whoever checks what went out.
        Public Shared Property LastReport As StiReport

        Public Property ScriptLanguage As StiReportLanguageType
        Public Property ReportFile As String = ""
        Public Property IsCompiled As Boolean
        ' "Show", "Design" or "Print" once the report has gone out.
        Public Property Output As String = ""
        Public ReadOnly Property Variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property DataSources As New DataSet("Data")

        Default Public Property Item(name As String) As Object
            Get
                Dim value As Object = Nothing
                Variables.TryGetValue(name, value)
                Return value
            End Get
            Set(value As Object)
                Variables(name) = value
            End Set
        End Property

        Public Sub Load(path As String)
            ReportFile = path
        End Sub

        Public Sub Compile()
            IsCompiled = True
        End Sub

        ' Registers the tables of a DataSet (or a single DataTable) under their own names.
        Public Sub RegData(data As Object)
            Dim tables As IEnumerable(Of DataTable)
            If TypeOf data Is DataSet Then
                tables = CType(data, DataSet).Tables.Cast(Of DataTable)()
            Else
                tables = {CType(data, DataTable)}
            End If
            For Each t In tables
                If DataSources.Tables.Contains(t.TableName) Then DataSources.Tables.Remove(t.TableName)
                DataSources.Tables.Add(t.Copy())
            Next
        End Sub

        Public Sub Show()
            GoOut("Show")
            Using view = Viewer()
                view.ShowDialog()
            End Using
        End Sub

        Public Sub Design()
            GoOut("Design")
            Using view = Viewer()
                view.ShowDialog()
            End Using
        End Sub

        Public Sub Print(showPrintDialog As Boolean)
            GoOut("Print")
            Dim lines = Listing().Split({vbCrLf}, StringSplitOptions.None)
            Dim line = 0
            Using doc As New PrintDocument With {.DocumentName = IO.Path.GetFileName(ReportFile)}
                AddHandler doc.PrintPage, Sub(sender, e)
                                              Using font As New Font(FontFamily.GenericMonospace, 8)
                                                  Dim y = e.MarginBounds.Top
                                                  Do While line < lines.Length AndAlso y + font.Height < e.MarginBounds.Bottom
                                                      e.Graphics.DrawString(lines(line), font, Brushes.Black, e.MarginBounds.Left, y)
                                                      y += font.Height
                                                      line += 1
                                                  Loop
                                              End Using
                                              e.HasMorePages = line < lines.Length
                                          End Sub
                doc.Print()
            End Using
        End Sub

        Private Sub GoOut(how As String)
            Output = how
            LastReport = Me
        End Sub

        ' The template, the variables and every registered row, as text.
        Public Function Listing() As String
            Dim text As New System.Text.StringBuilder
            text.AppendLine("Report: " & ReportFile)
            For Each v In Variables
                text.AppendLine(v.Key & " = " & Convert.ToString(v.Value))
            Next
            For Each t As DataTable In DataSources.Tables
                text.AppendLine()
                text.AppendLine("[" & t.TableName & "] " & t.Rows.Count & " rows")
                text.AppendLine(String.Join(" | ", t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Rows
                    text.AppendLine(String.Join(" | ", r.ItemArray.Select(Function(x) Convert.ToString(x))))
                Next
            Next
            Return text.ToString()
        End Function

        Private Function Viewer() As Form
            Dim view As New Form With {.Name = "StiReportViewer", .Text = Output & " : " & IO.Path.GetFileName(ReportFile), .Width = 900, .Height = 600, .StartPosition = FormStartPosition.CenterScreen}
            view.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                                .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = Listing()})
            Return view
        End Function
    End Class
End Namespace
