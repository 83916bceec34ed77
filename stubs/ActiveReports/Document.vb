' Stand-in for GrapeCity ActiveReports' report document, because no package registry here serves
' ActiveReports: the pages that SectionReport.Run lays out, which the Viewer shows and XlsExport
' writes. Positions are in inches from the top left of the printable area.
Namespace Global.GrapeCity.ActiveReports.Document.Section

    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum

End Namespace

Namespace Global.GrapeCity.ActiveReports.Document

    ''' <summary>A piece of text (or a rule, when IsLine) placed on a page.</summary>
    Friend Class PageItem
        Friend Left As Single
        Friend Top As Single
        Friend Width As Single
        Friend Text As String
        Friend Align As HorizontalAlignment
        Friend IsLine As Boolean
    End Class

    Friend Class DocumentPage
        Friend Width As Single
        Friend ReadOnly Items As New List(Of PageItem)

        ''' <summary>
        ''' The page's items in rows, top to bottom, each row left to right. Text items whose tops
        ''' lie within 0.05 inch share a row; a rule is a row of its own.
        ''' </summary>
        Friend Function Rows() As List(Of List(Of PageItem))
            Dim result As New List(Of List(Of PageItem))
            Dim current As List(Of PageItem) = Nothing
            Dim rowTop As Single
            For Each item As PageItem In Items.OrderBy(Function(i) i.Top).ThenBy(Function(i) i.IsLine)
                If item.IsLine OrElse current Is Nothing OrElse current(0).IsLine OrElse item.Top - rowTop > 0.05 Then
                    current = New List(Of PageItem)
                    result.Add(current)
                    rowTop = item.Top
                End If
                current.Add(item)
            Next
            For Each row As List(Of PageItem) In result
                row.Sort(Function(a, b) a.Left.CompareTo(b.Left))
            Next
            Return result
        End Function
    End Class

    ''' <summary>The document a SectionReport fills when it runs.</summary>
    Public Class SectionDocument
        Friend ReadOnly Pages As New List(Of DocumentPage)

        ''' <summary>Raised when Run has laid out all the pages.</summary>
        Friend Event Loaded As EventHandler

        Friend Sub OnLoaded()
            RaiseEvent Loaded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The pages as plain text, 16 characters to the inch, pages parted by a rule of '='.</summary>
        Friend Function ToText() As String
            Const CharsPerInch As Single = 16
            Dim sb As New System.Text.StringBuilder
            For p As Integer = 0 To Pages.Count - 1
                If p > 0 Then sb.AppendLine().AppendLine(New String("="c, CInt(Pages(p).Width * CharsPerInch))).AppendLine()
                For Each row As List(Of PageItem) In Pages(p).Rows()
                    Dim line As Char() = New String(" "c, CInt(Math.Ceiling(Pages(p).Width * CharsPerInch))).ToCharArray()
                    For Each item As PageItem In row
                        Dim col As Integer = CInt(Math.Round(item.Left * CharsPerInch))
                        Dim w As Integer = Math.Min(CInt(Math.Round(item.Width * CharsPerInch)), line.Length - col)
                        If w <= 0 Then Continue For
                        Dim t As String = If(item.IsLine, New String("-"c, w), item.Text)
                        If t.Length > w Then t = t.Substring(0, w)
                        Select Case item.Align
                            Case HorizontalAlignment.Center : col += (w - t.Length) \ 2
                            Case HorizontalAlignment.Right : col += w - t.Length
                        End Select
                        t.CopyTo(0, line, col, t.Length)
                    Next
                    sb.AppendLine(New String(line).TrimEnd())
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
