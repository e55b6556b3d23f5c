''' <summary>
''' Stand-in for the GoldPrinter printing library, which no package registry serves: only the
''' members that the program calls. It prints a title and a grid of text with
''' System.Drawing.Printing, one row of DataSource a line, over as many pages as it takes.
''' </summary>
Public Class MisGoldPrinter
    Implements IDisposable

    Public Title As String = ""
    ''' <summary>Rows × columns; row 0 holds the column titles.</summary>
    Public DataSource As String(,)

    Private WithEvents mDocument As New PrintDocument()
    Private mNextRow As Integer

    Public Sub PageSetup()
        Using dialog As New PageSetupDialog()
            dialog.Document = mDocument
            dialog.ShowDialog()
        End Using
    End Sub

    Public Sub Print()
        mDocument.Print()
    End Sub

    Public Sub Preview()
        ' The preview leaves its own controller on the document; a later Print needs the old one.
        Dim controller As PrintController = mDocument.PrintController
        Using dialog As New PrintPreviewDialog()
            dialog.Document = mDocument
            dialog.ShowDialog()
        End Using
        mDocument.PrintController = controller
    End Sub

    Private Sub mDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles mDocument.BeginPrint
        mNextRow = 0
    End Sub

    ''' <summary>
    ''' The title on the first page, then the rows in equal columns; row 0 is bold and repeats at
    ''' the top of each page.
    ''' </summary>
    Private Sub mDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mDocument.PrintPage
        ' A printer gets points, the one unit that its text and lines share on every platform; the
        ' preview keeps its own unit, hundredths of an inch like the margins, in which text shows.
        Dim scale As Single = 1
        If Not mDocument.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            scale = 0.72F
        End If
        Dim margins As Rectangle = e.MarginBounds
        Dim area As New RectangleF(margins.X * scale, margins.Y * scale, margins.Width * scale, margins.Height * scale)
        Dim y As Single = area.Top
        Using font As New Font(FontFamily.GenericSansSerif, 9), bold As New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold), titleFont As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
            If mNextRow = 0 Then
                e.Graphics.DrawString(Title, titleFont, Brushes.Black, area.Left, y)
                y += titleFont.GetHeight(e.Graphics) * 1.5F
            End If
            If DataSource Is Nothing OrElse DataSource.GetLength(0) = 0 Then Exit Sub
            Dim columns As Integer = DataSource.GetLength(1)
            Dim width As Single = area.Width / Math.Max(columns, 1)
            Dim height As Single = font.GetHeight(e.Graphics) * 1.4F
            DrawRow(e.Graphics, 0, bold, area.Left, y, width, height)
            y += height
            If mNextRow = 0 Then mNextRow = 1
            Do While mNextRow < DataSource.GetLength(0) AndAlso y + height <= area.Bottom
                DrawRow(e.Graphics, mNextRow, font, area.Left, y, width, height)
                y += height
                mNextRow += 1
            Loop
            e.HasMorePages = mNextRow < DataSource.GetLength(0)
        End Using
    End Sub

    Private Sub DrawRow(ByVal g As Graphics, ByVal row As Integer, ByVal font As Font, ByVal left As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        For j As Integer = 0 To DataSource.GetLength(1) - 1
            Dim cell As New RectangleF(left + j * width, y, width, height)
            g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
            g.DrawString(DataSource(row, j), font, Brushes.Black, cell)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mDocument.Dispose()
    End Sub

End Class
