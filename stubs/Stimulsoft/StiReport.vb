' Stands in for Stimulsoft Reports (Stimulsoft.Report.StiReport and what the code calls of it).
' There is no report engine here: the report keeps the template name it loads (a missing .mrt is no
' error), the variables the code sets (report("x") = ... or Dictionary.Variables("x").Value) and the
' data it registers (RegData). Show and Design open a plain window listing all of it; Print prints
' that listing through a PrintDocument to the default printer. The last shown/printed report and
' its listing stay reachable (LastShown, LastPrinted, LastText).
Imports System.Drawing.Printing
Imports System.Text

Namespace Stimulsoft.Report

    Public Enum StiReportLanguageType
        CSharp
        VB
        JS
    End Enum

    Partial Public Class StiVariable
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    ' Variables by name; asking for a new name makes it.
    Partial Public Class StiVariablesCollection
        Inherits List(Of StiVariable)

        Default Public Overloads ReadOnly Property Item(name As String) As StiVariable
            Get
                Dim v = Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If v Is Nothing Then
                    v = New StiVariable(name, Nothing)
                    Add(v)
                End If
                Return v
            End Get
        End Property

    End Class

    Partial Public Class StiDictionary
        Public ReadOnly Property Variables As New StiVariablesCollection
        ' The registered tables by the name they were registered under.
        Public ReadOnly Property DataStore As New List(Of KeyValuePair(Of String, DataTable))

    End Class

    Partial Public Class StiReport

        ' The report last shown in a window, and the one last printed.
        Public Shared Property LastShown As StiReport
        Public Shared Property LastPrinted As StiReport

        Public Property ScriptLanguage As StiReportLanguageType
        Public Property ReportFile As String = ""
        Public Property ReportName As String = ""
        Public Property IsCompiled As Boolean
        Public Property IsRendered As Boolean
        Public ReadOnly Property Dictionary As New StiDictionary
        ' The listing last made by Show, Design, Print or Render.
        Public Property LastText As String = ""
        ' The window Show or Design opened last.
        Public Property Window As Form

        ' Keeps the template name; a missing file is no error (the engine isn't here to read it).
        Public Sub Load(path As String)
            ReportFile = path
            ReportName = IO.Path.GetFileNameWithoutExtension(If(path, "").Replace("\"c, "/"c))
        End Sub

        Public Sub Compile()
            IsCompiled = True
        End Sub

        ' report("name") = value sets a variable.
        Default Public Property Item(name As String) As Object
            Get
                Return Dictionary.Variables(name).Value
            End Get
            Set(value As Object)
                Dictionary.Variables(name).Value = value
            End Set
        End Property

        Public Sub RegData(data As DataSet)
            For Each t As DataTable In data.Tables
                RegData(t)
            Next
        End Sub

        Public Sub RegData(data As DataTable)
            Dictionary.DataStore.RemoveAll(Function(p) p.Key = data.TableName)
            Dictionary.DataStore.Add(New KeyValuePair(Of String, DataTable)(data.TableName, data))
        End Sub

        ' What the report holds, as text: template, variables, then each table's rows.
        Public Function Listing() As String
            Dim sb As New StringBuilder()
            sb.AppendLine("Report: " & ReportFile)
            sb.AppendLine()
            sb.AppendLine("Variables:")
            For Each v In Dictionary.Variables
                sb.AppendLine("  " & v.Name & " = " & Convert.ToString(v.Value))
            Next
            For Each p In Dictionary.DataStore
                Dim t = p.Value
                sb.AppendLine()
                sb.AppendLine("Data: " & p.Key & " (" & t.Rows.Count & " rows)")
                sb.AppendLine("  " & String.Join(" | ", t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    sb.AppendLine("  " & String.Join(" | ", r.ItemArray.Select(Function(x) Convert.ToString(x))))
                Next
            Next
            Return sb.ToString()
        End Function


        Private Sub Render()
            LastText = Listing()
            IsRendered = True
        End Sub

        ' A plain window with the listing.
        Public Sub Show()
            OpenWindow("Report")
            LastShown = Me
        End Sub

        ' No designer here: the same listing, titled as the design of the template.
        Public Sub Design()
            OpenWindow("Design")
            LastShown = Me
        End Sub

        Private Sub OpenWindow(kind As String)
            Render()
            Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = LastText.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)}
            Window = New Form With {.Text = kind & ": " & ReportName, .Width = 800, .Height = 600, .StartPosition = FormStartPosition.CenterScreen}
            Window.Controls.Add(box)
            Window.Show()
        End Sub

        ' Prints the listing on the default printer (with the print dialog first when asked).
        Public Sub Print(showPrintDialog As Boolean)
            Render()
            Dim lines = LastText.Replace(vbCr, "").Split(CChar(vbLf))
            Dim nextLine = 0
            Using doc As New PrintDocument()
                doc.DocumentName = ReportName
                If showPrintDialog Then
                    Using dlg As New PrintDialog With {.Document = doc}
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                Using f As New Font("Tahoma", 9)
                    AddHandler doc.PrintPage, Sub(s, e)
                                                  Dim y As Single = e.MarginBounds.Top
                                                  Dim h = f.GetHeight(e.Graphics)
                                                  While nextLine < lines.Length AndAlso y + h <= e.MarginBounds.Bottom
                                                      e.Graphics.DrawString(lines(nextLine), f, Brushes.Black, e.MarginBounds.Left, y)
                                                      y += h
                                                      nextLine += 1
                                                  End While
                                                  e.HasMorePages = nextLine < lines.Length
                                              End Sub
                    doc.Print()
                End Using
            End Using
            LastPrinted = Me
        End Sub

    End Class

End Namespace
